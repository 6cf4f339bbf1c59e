' Builds in memory the column descriptions of three database tables, one private function per
' table. Each function returns a GeneralTables.DatabaseSchemaDataTable in which every row
' describes one column by field name, SQL type, default value, nullability, identity flag and
' initialization query. All three follow the same path: create the table with its name, append
' rows one after another with NewRow and Rows.Add, assign the finished table as the result, and on
' any exception show a message box instead of rethrowing. The functions share no state beyond the
' resource strings they read, so they can be called in any order and each call yields a new table.
Imports LORVAVEX.EVRERA.Data

Namespace eBook
Partial Public Class CLS_EBOOKSTRUCT


    ''' <summary>
    ''' Describes the table named by the EBOOK_WIDGETS resource with twelve column rows, the first
    ''' being an identity primary key; if any step throws, the result is never assigned, a message
    ''' box is shown and the caller receives Nothing.
    ''' </summary>
    Private Function WidgetsTableSchema() As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable

        ' One variable is reused for all twelve rows; after Rows.Add the row belongs to the
        ' table's Rows collection, so pointing w0 at the next NewRow result does not alter rows
        ' already added.
        Dim w0 As GeneralTables.DatabaseSchemaRow
        Try
            ' The object initializer sets TableName before any rows exist, so the name is already
            ' in place when the table is returned.
            Dim widgetsTable As New GeneralTables.DatabaseSchemaDataTable With {.TableName = My.Resources.EBOOK_WIDGETS}
            With widgetsTable


                ' NewRow gives a detached row with this table's columns; it is not part of the
                ' table until Rows.Add runs, so a block that skips the Add leaves that column out
                ' of the schema.
                w0 = .NewRow()
                w0.FieldName = My.Resources.ID_WIDGET
                w0.SQLTypeName = My.Resources.TYPE_PRIMARYKEY
                w0.DefaultValue = String.Empty
                w0.AllowNull = False
                ' This is the only row in the table with AllowNull False, and it is also the only
                ' one marked IsIdentity.
                w0.IsIdentity = True
                w0.InitializeQuery = String.Empty
                .Rows.Add(w0)

                ' Row order is the order of the Rows.Add calls, so this column sits at index 1,
                ' directly after the key; inserting a block above it shifts every later index by
                ' one.
                w0 = .NewRow()
                w0.FieldName = My.Resources.EBOOK
                w0.SQLTypeName = My.Resources.TYPE_INT
                w0.DefaultValue = String.Empty
                ' Every row after the key, through ESTADO_WIDGET, is nullable and not an identity;
                ' they differ only in name, type, default and initialization query.
                w0.AllowNull = True
                w0.IsIdentity = False
                w0.InitializeQuery = String.Empty
                .Rows.Add(w0)

                w0 = .NewRow()
                w0.FieldName = My.Resources.NOMBRE_ESPECIALIDAD
                w0.SQLTypeName = My.Resources.TYPE_VARCHAR50_
                w0.DefaultValue = String.Empty
                w0.AllowNull = True
                w0.IsIdentity = False
                w0.InitializeQuery = String.Empty
                .Rows.Add(w0)

                w0 = .NewRow()
                ' This and several later field names are written as literals rather than read from
                ' My.Resources, so editing the resource file does not rename these columns.
                w0.FieldName = "NOMBRE_SUBESPECIALIDAD"
                w0.SQLTypeName = My.Resources.TYPE_VARCHAR500_
                w0.DefaultValue = String.Empty
                w0.AllowNull = True
                w0.IsIdentity = False
                w0.InitializeQuery = String.Empty
                .Rows.Add(w0)


                w0 = .NewRow()
                w0.FieldName = "NOMBRE_AUTOR"
                w0.SQLTypeName = ""
                w0.DefaultValue = String.Empty
                w0.AllowNull = True
                w0.IsIdentity = False
                w0.InitializeQuery = String.Empty
                .Rows.Add(w0)

                w0 = .NewRow()
                w0.FieldName = "DESCRIPCION_WIDGET"
                w0.SQLTypeName = My.Resources.TYPE_VARCHAR150_
                w0.DefaultValue = String.Empty
                w0.AllowNull = True
                w0.IsIdentity = False
                w0.InitializeQuery = String.Empty
                .Rows.Add(w0)
                w0 = .NewRow()
                w0.FieldName = "UBICACION"
                w0.SQLTypeName = My.Resources.TYPE_VARCHAR50_
                w0.DefaultValue = String.Empty
                w0.AllowNull = True
                w0.IsIdentity = False
                w0.InitializeQuery = String.Empty
                .Rows.Add(w0)

                ' FECHA_RENOVACION is the first of the twelve rows to fill DefaultValue or
                ' InitializeQuery, taking them from DEFAULT_GETDATE and FORMAT_DATE.
                w0 = .NewRow()
                w0.FieldName = "FECHA_RENOVACION"
                w0.SQLTypeName = My.Resources.TYPE_DATE
                w0.DefaultValue = My.Resources.DEFAULT_GETDATE
                w0.AllowNull = True
                w0.IsIdentity = False
                w0.InitializeQuery = My.Resources.FORMAT_DATE
                .Rows.Add(w0)

                w0 = .NewRow()
                w0.FieldName = ""
                w0.SQLTypeName = My.Resources.TYPE_DATE
                w0.DefaultValue = My.Resources.DEFAULT_GETDATE
                w0.AllowNull = True
                w0.IsIdentity = False
                w0.InitializeQuery = ""
                .Rows.Add(w0)


                ' The year column takes its default from DEFAULT_FECHA_ACTUAL and its
                ' initialization query from a literal T-SQL expression; YEAR(GETDATE()) evaluates
                ' on the server to the year part of the current server date as an integer.
                w0 = .NewRow()
                w0.FieldName = My.Resources.ANIO
                w0.SQLTypeName = ""
                w0.DefaultValue = My.Resources.DEFAULT_FECHA_ACTUAL
                w0.AllowNull = True
                w0.IsIdentity = False
                w0.InitializeQuery = "(YEAR(GETDATE()))"
                .Rows.Add(w0)


                ' ID_MES is declared with the same type and default resources as FECHA_RENOVACION,
                ' but with no initialization query.
                w0 = .NewRow()
                w0.FieldName = "ID_MES"
                w0.SQLTypeName = My.Resources.TYPE_DATE
                w0.DefaultValue = My.Resources.DEFAULT_GETDATE
                w0.AllowNull = True
                w0.IsIdentity = False
                w0.InitializeQuery = String.Empty
                .Rows.Add(w0)


                ' Last of the twelve rows; the result is assigned only after it is added, so a
                ' caller never receives a partly built widgets schema.
                w0 = .NewRow()
                w0.FieldName = "ESTADO_WIDGET"
                w0.SQLTypeName = My.Resources.TYPE_VARCHAR500_
                w0.DefaultValue = String.Empty
                w0.AllowNull = True
                w0.IsIdentity = False
                w0.InitializeQuery = ""
                .Rows.Add(w0)

                ' Assigning to the function name sets the return value without leaving the
                ' function; because it sits inside Try after every Add, an exception on any
                ' earlier line skips it and the function ends returning Nothing.
                WidgetsTableSchema = widgetsTable
            End With
        Catch ex As Exception
            ' ERR_NEW_DATATABLE is used as a composite format string with ex.Message as argument
            ' {0}; the modal box blocks the calling thread until the user closes it, and the
            ' exception is not rethrown.
            Windows.Forms.MessageBox.Show(String.Format(My.Resources.ERR_NEW_DATATABLE, ex.Message))
        End Try

    End Function


    ''' <summary>
    ''' Describes the table named by the eBook_ADMIN_TYPES resource with twenty column rows, the key
    ''' followed by nineteen more. It declares a separate variable per row instead of reusing one,
    ''' but follows the same create, append, assign sequence and returns Nothing after a message box
    ''' on failure.
    ''' </summary>
    Private Function ebookCategoriaTypesSchema() As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable

        Try
            Dim MyAdminTypesTableSchema As New GeneralTables.DatabaseSchemaDataTable With {.TableName = My.Resources.eBook_ADMIN_TYPES}
            With MyAdminTypesTableSchema


                ' The key row is added first so it lands at index 0; its field name comes from
                ' ID_CATEGORIA, the same resource that names the key in EbookRecordsTableSchema.
                Dim WiA3 As GeneralTables.DatabaseSchemaRow = .NewRow()
                WiA3.FieldName = My.Resources.ID_CATEGORIA
                WiA3.SQLTypeName = My.Resources.TYPE_PRIMARYKEY
                WiA3.DefaultValue = String.Empty
                ' As in the widgets table, only this key row disallows nulls and only it is an
                ' identity; all nineteen rows after it set AllowNull True and IsIdentity False.
                WiA3.AllowNull = False
                WiA3.IsIdentity = True
                WiA3.InitializeQuery = String.Empty
                .Rows.Add(WiA3)


                ' The name and description rows use the same TYPE_VARCHAR50_ and TYPE_VARCHAR150_
                ' resources that the widgets builder uses for its name and description fields.
                Dim Wi1 As GeneralTables.DatabaseSchemaRow = .NewRow()
                Wi1.FieldName = My.Resources.NOMBRE_CATEGORIA
                Wi1.SQLTypeName = My.Resources.TYPE_VARCHAR50_
                Wi1.DefaultValue = String.Empty
                Wi1.AllowNull = True
                Wi1.IsIdentity = False
                Wi1.InitializeQuery = String.Empty
                .Rows.Add(Wi1)

                Dim Wi2 As GeneralTables.DatabaseSchemaRow = .NewRow()
                Wi2.FieldName = My.Resources.DESCRIPCION_CATEGORIA
                Wi2.SQLTypeName = My.Resources.TYPE_VARCHAR150_
                Wi2.DefaultValue = String.Empty
                Wi2.AllowNull = True
                Wi2.IsIdentity = False
                Wi2.InitializeQuery = ""
                .Rows.Add(Wi2)

                ' Each block from here to the end still sets all six properties explicitly, so
                ' every row added carries an assigned value for each field.
                Dim Wi3 As GeneralTables.DatabaseSchemaRow = .NewRow()
                Wi3.FieldName = ""
                Wi3.SQLTypeName = My.Resources.TYPE_INT
                Wi3.DefaultValue = String.Empty
                Wi3.AllowNull = True
                Wi3.IsIdentity = False
                Wi3.InitializeQuery = ""
                .Rows.Add(Wi3)

                Dim Wi4 As GeneralTables.DatabaseSchemaRow = .NewRow()
                Wi4.FieldName = ""
                Wi4.SQLTypeName = ""
                Wi4.DefaultValue = String.Empty
                Wi4.AllowNull = True
                Wi4.IsIdentity = False
                Wi4.InitializeQuery = String.Empty
                .Rows.Add(Wi4)

                Dim Wi5 As GeneralTables.DatabaseSchemaRow = .NewRow()
                Wi5.FieldName = ""
                Wi5.SQLTypeName = ""
                Wi5.DefaultValue = String.Empty
                Wi5.AllowNull = True
                Wi5.IsIdentity = False
                Wi5.InitializeQuery = String.Empty
                .Rows.Add(Wi5)

                Dim Wi6 As GeneralTables.DatabaseSchemaRow = .NewRow()
                Wi6.FieldName = ""
                Wi6.SQLTypeName = ""
                Wi6.DefaultValue = String.Empty
                Wi6.AllowNull = True
                Wi6.IsIdentity = False
                Wi6.InitializeQuery = String.Empty
                .Rows.Add(Wi6)

                Dim Wi7 As GeneralTables.DatabaseSchemaRow = .NewRow()
                Wi7.FieldName = ""
                Wi7.SQLTypeName = ""
                Wi7.DefaultValue = String.Empty
                Wi7.AllowNull = True
                Wi7.IsIdentity = False
                Wi7.InitializeQuery = String.Empty
                .Rows.Add(Wi7)

                Dim Wi8 As GeneralTables.DatabaseSchemaRow = .NewRow()
                Wi8.FieldName = ""
                Wi8.SQLTypeName = ""
                Wi8.DefaultValue = String.Empty
                Wi8.AllowNull = True
                Wi8.IsIdentity = False
                Wi8.InitializeQuery = String.Empty
                .Rows.Add(Wi8)

                Dim Wi9 As GeneralTables.DatabaseSchemaRow = .NewRow()
                Wi9.FieldName = ""
                Wi9.SQLTypeName = ""
                Wi9.DefaultValue = String.Empty
                Wi9.AllowNull = True
                Wi9.IsIdentity = False
                Wi9.InitializeQuery = String.Empty
                .Rows.Add(Wi9)

                Dim Wi10 As GeneralTables.DatabaseSchemaRow = .NewRow()
                Wi10.FieldName = ""
                Wi10.SQLTypeName = ""
                Wi10.DefaultValue = String.Empty
                Wi10.AllowNull = True
                Wi10.IsIdentity = False
                Wi10.InitializeQuery = String.Empty
                .Rows.Add(Wi10)

                Dim Wi11 As GeneralTables.DatabaseSchemaRow = .NewRow()
                Wi11.FieldName = ""
                ' Of the date-typed rows in this table, Wi11 alone leaves DefaultValue empty; Wi12
                ' and Wi18 take DEFAULT_GETDATE.
                Wi11.SQLTypeName = My.Resources.TYPE_DATE
                Wi11.DefaultValue = ""
                Wi11.AllowNull = True
                Wi11.IsIdentity = False
                Wi11.InitializeQuery = ""
                .Rows.Add(Wi11)

                Dim Wi12 As GeneralTables.DatabaseSchemaRow = .NewRow()
                Wi12.FieldName = ""
                Wi12.SQLTypeName = My.Resources.TYPE_DATE
                Wi12.DefaultValue = My.Resources.DEFAULT_GETDATE
                Wi12.AllowNull = True
                Wi12.IsIdentity = False
                Wi12.InitializeQuery = String.Empty
                .Rows.Add(Wi12)

                Dim Wi13 As GeneralTables.DatabaseSchemaRow = .NewRow()
                Wi13.FieldName = ""
                Wi13.SQLTypeName = My.Resources.TYPE_VARCHAR50_
                Wi13.DefaultValue = ""
                Wi13.AllowNull = True
                Wi13.IsIdentity = False
                Wi13.InitializeQuery = String.Empty
                .Rows.Add(Wi13)

                ' As in the widgets table, the year row takes DEFAULT_FECHA_ACTUAL as its default,
                ' but here its initialization query is left empty instead of the YEAR(GETDATE())
                ' expression.
                Dim Wi14 As GeneralTables.DatabaseSchemaRow = .NewRow()
                Wi14.FieldName = My.Resources.ANIO
                Wi14.SQLTypeName = ""
                Wi14.DefaultValue = My.Resources.DEFAULT_FECHA_ACTUAL
                Wi14.AllowNull = True
                Wi14.IsIdentity = False
                Wi14.InitializeQuery = ""
                .Rows.Add(Wi14)

                ' ID_MES here keeps the DEFAULT_GETDATE default without a type resource, while the
                ' widgets version also sets TYPE_DATE; a change meant for both tables has to be
                ' made in both blocks.
                Dim Wi15 As GeneralTables.DatabaseSchemaRow = .NewRow()
                Wi15.FieldName = "ID_MES"
                Wi15.SQLTypeName = ""
                Wi15.DefaultValue = My.Resources.DEFAULT_GETDATE
                Wi15.AllowNull = True
                Wi15.IsIdentity = False
                Wi15.InitializeQuery = ""
                .Rows.Add(Wi15)

                Dim Wi16 As GeneralTables.DatabaseSchemaRow = .NewRow()
                Wi16.FieldName = ""
                Wi16.SQLTypeName = ""
                Wi16.DefaultValue = My.Resources.DEFAULT_GETDATE
                Wi16.AllowNull = True
                Wi16.IsIdentity = False
                Wi16.InitializeQuery = ""
                .Rows.Add(Wi16)

                Dim Wi17 As GeneralTables.DatabaseSchemaRow = .NewRow()
                Wi17.FieldName = ""
                Wi17.SQLTypeName = ""
                Wi17.DefaultValue = My.Resources.DEFAULT_GETDATE
                Wi17.AllowNull = True
                Wi17.IsIdentity = False
                Wi17.InitializeQuery = ""
                .Rows.Add(Wi17)

                Dim Wi18 As GeneralTables.DatabaseSchemaRow = .NewRow()
                Wi18.FieldName = ""
                Wi18.SQLTypeName = My.Resources.TYPE_DATE
                Wi18.DefaultValue = My.Resources.DEFAULT_GETDATE
                Wi18.AllowNull = True
                Wi18.IsIdentity = False
                Wi18.InitializeQuery = ""
                .Rows.Add(Wi18)

                Dim Wi19 As GeneralTables.DatabaseSchemaRow = .NewRow()
                Wi19.FieldName = ""
                Wi19.SQLTypeName = ""
                Wi19.DefaultValue = ""
                Wi19.AllowNull = True
                Wi19.IsIdentity = False
                Wi19.InitializeQuery = ""
                .Rows.Add(Wi19)

                ' Reached only when all twenty rows were added; the table is returned as built,
                ' with no further check of its rows.
                ebookCategoriaTypesSchema = MyAdminTypesTableSchema
            End With
        Catch ex As Exception
            ' This message is a fixed literal joined to ex.Message rather than a resource format,
            ' so changes to ERR_NEW_DATATABLE do not affect it; the exception is swallowed and the
            ' function returns Nothing.
            Windows.Forms.MessageBox.Show("New my ADMIN TYPE STRING Upload Error : " & ex.Message)
        End Try

    End Function


    ''' <summary>
    ''' Builds fifteen column rows in the same way as the other two functions, setting TableName
    ''' through the initializer, and again answers any failure with a message box and a Nothing
    ''' result.
    ''' </summary>
    Private Function EbookRecordsTableSchema() As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable

        Try
            Dim recordsTable As New GeneralTables.DatabaseSchemaDataTable With {.TableName = ""}
            With recordsTable


                ' The first row is again the only non-nullable one and the only identity, and its
                ' field name comes from ID_CATEGORIA, so this table and the one from
                ' ebookCategoriaTypesSchema name their keys with the same resource.
                Dim eRow1 As GeneralTables.DatabaseSchemaRow = .NewRow()
                eRow1.FieldName = My.Resources.ID_CATEGORIA
                eRow1.SQLTypeName = My.Resources.TYPE_PRIMARYKEY
                eRow1.DefaultValue = String.Empty
                eRow1.AllowNull = False
                eRow1.IsIdentity = True
                eRow1.InitializeQuery = String.Empty
                .Rows.Add(eRow1)

                ' Rows two through fifteen all set AllowNull True and IsIdentity False; they
                ' differ only in their type and default resources.
                Dim eRow2 As GeneralTables.DatabaseSchemaRow = .NewRow()
                eRow2.FieldName = ""
                eRow2.SQLTypeName = My.Resources.TYPE_VARCHAR50_
                eRow2.DefaultValue = String.Empty
                eRow2.AllowNull = True
                eRow2.IsIdentity = False
                eRow2.InitializeQuery = String.Empty
                .Rows.Add(eRow2)

                Dim eRow3 As GeneralTables.DatabaseSchemaRow = .NewRow()
                eRow3.FieldName = ""
                eRow3.SQLTypeName = ""
                eRow3.DefaultValue = String.Empty
                eRow3.AllowNull = True
                eRow3.IsIdentity = False
                eRow3.InitializeQuery = String.Empty
                .Rows.Add(eRow3)

                Dim eRow4 As GeneralTables.DatabaseSchemaRow = .NewRow()
                eRow4.FieldName = ""
                eRow4.SQLTypeName = ""
                eRow4.DefaultValue = String.Empty
                eRow4.AllowNull = True
                eRow4.IsIdentity = False
                eRow4.InitializeQuery = String.Empty
                .Rows.Add(eRow4)

                Dim eRow5 As GeneralTables.DatabaseSchemaRow = .NewRow()
                eRow5.FieldName = ""
                eRow5.SQLTypeName = ""
                eRow5.DefaultValue = String.Empty
                eRow5.AllowNull = True
                eRow5.IsIdentity = False
                eRow5.InitializeQuery = String.Empty
                .Rows.Add(eRow5)

                Dim eRow6 As GeneralTables.DatabaseSchemaRow = .NewRow()
                eRow6.FieldName = ""
                eRow6.SQLTypeName = My.Resources.TYPE_VARCHAR50_
                eRow6.DefaultValue = String.Empty
                eRow6.AllowNull = True
                eRow6.IsIdentity = False
                eRow6.InitializeQuery = String.Empty
                .Rows.Add(eRow6)

                Dim eRow7 As GeneralTables.DatabaseSchemaRow = .NewRow()
                eRow7.FieldName = ""
                eRow7.SQLTypeName = ""
                eRow7.DefaultValue = String.Empty
                eRow7.AllowNull = True
                eRow7.IsIdentity = False
                eRow7.InitializeQuery = String.Empty
                .Rows.Add(eRow7)

                Dim eRow8 As GeneralTables.DatabaseSchemaRow = .NewRow()
                eRow8.FieldName = ""
                eRow8.SQLTypeName = ""
                eRow8.DefaultValue = String.Empty
                eRow8.AllowNull = True
                eRow8.IsIdentity = False
                eRow8.InitializeQuery = String.Empty
                .Rows.Add(eRow8)

                ' eRow9 through eRow13 are the date-typed rows; only eRow9 leaves DefaultValue
                ' empty, while the four after it take DEFAULT_GETDATE.
                Dim eRow9 As GeneralTables.DatabaseSchemaRow = .NewRow()
                eRow9.FieldName = ""
                eRow9.SQLTypeName = My.Resources.TYPE_DATE
                eRow9.DefaultValue = String.Empty
                eRow9.AllowNull = True
                eRow9.IsIdentity = False
                eRow9.InitializeQuery = String.Empty
                .Rows.Add(eRow9)

                Dim eRow10 As GeneralTables.DatabaseSchemaRow = .NewRow()
                eRow10.FieldName = ""
                eRow10.SQLTypeName = My.Resources.TYPE_DATE
                eRow10.DefaultValue = My.Resources.DEFAULT_GETDATE
                eRow10.AllowNull = True
                eRow10.IsIdentity = False
                eRow10.InitializeQuery = ""
                .Rows.Add(eRow10)

                Dim eRow11 As GeneralTables.DatabaseSchemaRow = .NewRow()
                eRow11.FieldName = ""
                eRow11.SQLTypeName = My.Resources.TYPE_DATE
                eRow11.DefaultValue = My.Resources.DEFAULT_GETDATE
                eRow11.AllowNull = True
                eRow11.IsIdentity = False
                eRow11.InitializeQuery = ""
                .Rows.Add(eRow11)

                Dim eRow12 As GeneralTables.DatabaseSchemaRow = .NewRow()
                eRow12.FieldName = ""
                eRow12.SQLTypeName = My.Resources.TYPE_DATE
                eRow12.DefaultValue = My.Resources.DEFAULT_GETDATE
                eRow12.AllowNull = True
                eRow12.IsIdentity = False
                eRow12.InitializeQuery = ""
                .Rows.Add(eRow12)

                Dim eRow13 As GeneralTables.DatabaseSchemaRow = .NewRow()
                eRow13.FieldName = ""
                eRow13.SQLTypeName = My.Resources.TYPE_DATE
                eRow13.DefaultValue = My.Resources.DEFAULT_GETDATE
                eRow13.AllowNull = True
                eRow13.IsIdentity = False
                eRow13.InitializeQuery = ""
                .Rows.Add(eRow13)

                ' eRow14 returns to the TYPE_VARCHAR50_ resource used by eRow2 and eRow6, the
                ' other text-typed rows in this table.
                Dim eRow14 As GeneralTables.DatabaseSchemaRow = .NewRow()
                eRow14.FieldName = ""
                eRow14.SQLTypeName = My.Resources.TYPE_VARCHAR50_
                eRow14.DefaultValue = String.Empty
                eRow14.AllowNull = True
                eRow14.IsIdentity = False
                eRow14.InitializeQuery = ""
                .Rows.Add(eRow14)

                Dim eRow15 As GeneralTables.DatabaseSchemaRow = .NewRow()
                eRow15.FieldName = ""
                eRow15.SQLTypeName = ""
                eRow15.DefaultValue = String.Empty
                eRow15.AllowNull = True
                eRow15.IsIdentity = False
                eRow15.InitializeQuery = ""
                .Rows.Add(eRow15)

                ' Assigned after the fifteenth Add, so a returned table holds all fifteen rows in
                ' the order they were built.
                EbookRecordsTableSchema = recordsTable
            End With
        Catch ex As Exception
            ' Shows only the exception message with no prefix, unlike the other two builders; the
            ' modal box blocks until closed, the exception is swallowed and the function returns
            ' Nothing.
            Windows.Forms.MessageBox.Show("" & ex.Message)
        End Try

    End Function
End Class
End Namespace
