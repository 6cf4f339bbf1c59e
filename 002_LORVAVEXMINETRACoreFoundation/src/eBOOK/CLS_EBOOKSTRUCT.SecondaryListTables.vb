' Builds in-memory schema descriptions for four secondary tables of a book: chapters, screens,
' documents and infographs. Each is a DatabaseSchemaDataTable in which every row describes one
' column by its name, SQL type text, default value, nullability, identity flag and initialization
' query. Each private builder works on its own and shares no state with the others. It fills a
' fresh table and returns it only once every column row has been added; on an exception it reports
' the error in a message box and returns Nothing instead. The rows are added in a fixed order,
' which is the column order anything reading the table sees. The tables are related only by
' matching column names and types: SCREENS and DOCUMENTS carry an INT IDCHAPTER like the CHAPTERS
' key, and INFOGRAPHS carries an INT IDDOCUMENT like the DOCUMENTS key.
Imports LORVAVEX.EVRERA.Display
Imports LORVAVEX.EVRERA.Data
Imports LORVAVEX.EVRERA.Util
Imports LORVAVEX.EVRERA.Data.GeneralTables
Imports LORVAVEX.EVRERA.Queries

Namespace eBook
    Partial Public Class CLS_EBOOKSTRUCT


#Region "DEFINICION DE LA ESTRUCTURA DE DATOS DE LAS LISTAS SECUNDARIAS DE UN BOOK"


        ''' <summary>
        ''' Describes CHAPTERS as sixteen column rows, from IDCHAPTER first to ORDERCHAPTER last.
        ''' Apart from the key, every column is nullable NVARCHAR(MAX), including the ones named for
        ''' dates, order and URLs, so anything built from this schema stores all of them as text.
        ''' </summary>
        Private Function fn_GET_DT_CHAPTERS_STRUCTURE() As DatabaseSchemaDataTable

            ' Stays Nothing unless the Try block reaches its last assignment, so a failure at any
            ' row yields Nothing rather than a half-filled table; callers have to test for Nothing
            ' before using the result.
            Dim RS_STRUCTURE As DatabaseSchemaDataTable = Nothing

            Try

                Dim DT_CHAPTERS_STRUCTURE As New DatabaseSchemaDataTable
                ' Inside this With, a leading dot refers to the table. Each nested With below
                ' rebinds the dot to the row being filled, and after its End With the dot points
                ' at the table again, which is why .Rows.Add reaches the table's Rows collection.
                With DT_CHAPTERS_STRUCTURE
                    .TableName = "CHAPTERS"


                    ' NewRow creates a row shaped by this table's columns but not yet in it. The
                    ' row joins the table only at the Rows.Add that follows, so every property is
                    ' set before the row becomes visible in the table.
                    Dim DR_STRUCTURE As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE
                        .FieldName = "IDCHAPTER"
                        .SQLTypeName = "INT"
                        .DefaultValue = String.Empty
                        ' Unlike the keys of the other three tables, IDCHAPTER is a plain INT with
                        ' IsIdentity False, so nothing in this description generates its values
                        ' and each chapter row needs its IDCHAPTER supplied. AllowNull False also
                        ' makes it the only non-nullable column in this table.
                        .AllowNull = False
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE)

                    Dim DR_STRUCTURE1 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE1
                        .FieldName = "NMCHAPTER"
                        .SQLTypeName = "NVARCHAR(MAX)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE1)

                    Dim DR_STRUCTURE2 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE2
                        .FieldName = "DSCHAPTER"
                        .SQLTypeName = "NVARCHAR(MAX)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE2)

                    Dim DR_STRUCTURE3 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE3
                        .FieldName = "OTHERNAMECHAPTER"
                        .SQLTypeName = "NVARCHAR(MAX)"
                        ' OTHERNAMECHAPTER is one of only two columns in this file whose default
                        ' comes from ValorDefecto.VALOR_NE instead of String.Empty; the other is
                        ' NMILLUSTRATOR in DOCUMENTS.
                        .DefaultValue = ValorDefecto.VALOR_NE
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE3)

                    Dim DR_STRUCTURE4 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE4
                        ' FLGCHAPTER is unbounded text, while the corresponding flag column in
                        ' INFOGRAPHS, FLGINFOGRAPH, is limited to three characters.
                        .FieldName = "FLGCHAPTER"
                        .SQLTypeName = "NVARCHAR(MAX)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE4)

                    Dim DR_STRUCTURE5 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE5
                        .FieldName = "CHAPTERIMPORTER"
                        .SQLTypeName = "NVARCHAR(MAX)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE5)

                    Dim DR_STRUCTURE6 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE6
                        .FieldName = "CHAPTERUSER"
                        .SQLTypeName = "NVARCHAR(MAX)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE6)

                    Dim DR_STRUCTURE7 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE7
                        .FieldName = "CHAPTERMANUFAC"
                        .SQLTypeName = "NVARCHAR(MAX)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE7)

                    Dim DR_STRUCTURE8 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE8
                        ' URLCHAPTER and the columns after it repeat the same nullable
                        ' NVARCHAR(MAX) pattern; only the field name changes, so adding a column
                        ' here means copying one With block and giving it a new row variable.
                        .FieldName = "URLCHAPTER"
                        .SQLTypeName = "NVARCHAR(MAX)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE8)

                    Dim DR_STRUCTURE9 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE9
                        .FieldName = "URMEDCHAPTER"
                        .SQLTypeName = "NVARCHAR(MAX)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE9)

                    Dim DR_STRUCTURE10 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE10
                        .FieldName = "UT20PERIOD"
                        .SQLTypeName = "NVARCHAR(MAX)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE10)

                    Dim DR_STRUCTURE11 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE11
                        .FieldName = "UTCHAPTER"
                        .SQLTypeName = "NVARCHAR(MAX)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE11)

                    Dim DR_STRUCTURE12 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE12
                        .FieldName = "UT20TIME"
                        .SQLTypeName = "NVARCHAR(MAX)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE12)

                    Dim DR_STRUCTURE13 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE13
                        .FieldName = "OBSCHAPTER"
                        .SQLTypeName = "NVARCHAR(MAX)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE13)

                    Dim DR_STRUCTURE14 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE14
                        ' DTCHAPTER and ORDERCHAPTER are text as well. If values are compared or
                        ' sorted as text, "10" orders before "9", and date strings order by their
                        ' characters rather than by the dates they name.
                        .FieldName = "DTCHAPTER"
                        .SQLTypeName = "NVARCHAR(MAX)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE14)

                    Dim DR_STRUCTURE15 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE15
                        .FieldName = "ORDERCHAPTER"
                        .SQLTypeName = "NVARCHAR(MAX)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE15)

                End With
                ' This assignment is reached only after all sixteen rows are added, which is why
                ' the returned value is either the complete table or Nothing.
                RS_STRUCTURE = DT_CHAPTERS_STRUCTURE

            Catch ex As Exception
                ' The function name is put in front of the exception text so that the failing
                ' builder can be identified. Control then falls through to the Return with
                ' RS_STRUCTURE still Nothing, after the user closes the blocking message box.
                MessageBox.Show("fn_GET_DT_CHAPTERS_STRUCTURE " & ex.Message)
            End Try

            Return RS_STRUCTURE

        End Function

        ''' <summary>
        ''' Describes SCREENS as seven columns. The key IDSCREEN is marked as identity in two
        ''' places: the SQL type text itself contains IDENTITY(1,1), and IsIdentity is True. A
        ''' reader of either field therefore sees the column as auto-numbered from 1 in steps of 1,
        ''' so the two settings have to be kept in agreement when either one changes.
        ''' </summary>
        Private Function fn_GET_DT_SCREENS_STRUCTURE() As DatabaseSchemaDataTable

            Dim RS_STRUCTURE As DatabaseSchemaDataTable = Nothing

            Try

                Dim DT_STRUCTURE As New DatabaseSchemaDataTable
                With DT_STRUCTURE
                    .TableName = "SCREENS"


                    Dim DR_STRUCTURE As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE
                        .FieldName = "IDSCREEN"
                        .SQLTypeName = "INT IDENTITY(1,1)"
                        .DefaultValue = String.Empty
                        ' The identity key is the only column in this table with AllowNull False;
                        ' every other column here accepts nulls.
                        .AllowNull = False
                        .IsIdentity = True
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE)

                    Dim DR_STRUCTURE1 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE1
                        .FieldName = "NMSCREEN"
                        ' NMSCREEN, and DSSCREEN further down, are capped at 200 characters,
                        ' unlike the unbounded name and description columns of the other three
                        ' tables.
                        .SQLTypeName = "NVARCHAR(200)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE1)

                    Dim DR_STRUCTURE2 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE2
                        .FieldName = "SCREENPLAN"
                        ' SCREENPLAN and PDFDOCUMENT in DOCUMENTS are the only binary columns in
                        ' this file; both are nullable VARBINARY(MAX).
                        .SQLTypeName = "VARBINARY(MAX)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE2)

                    Dim DR_STRUCTURE3 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE3
                        ' This IDCHAPTER has the name and INT type of the CHAPTERS key but is
                        ' nullable, so a screen row may carry no chapter. No constraint between
                        ' the two tables is declared in this description.
                        .FieldName = "IDCHAPTER"
                        .SQLTypeName = "INT"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE3)

                    Dim DR_STRUCTURE4 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE4
                        ' NUMBERMAP is an integer column, nullable like the other non-key columns.
                        .FieldName = "NUMBERMAP"
                        .SQLTypeName = "INT"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE4)

                    Dim DR_STRUCTURE5 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE5
                        .FieldName = "DSSCREEN"
                        .SQLTypeName = "NVARCHAR(200)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE5)

                    Dim DR_STRUCTURE6 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE6
                        .FieldName = "ORDERSCREEN"
                        ' ORDERSCREEN is INT, so, unlike ORDERCHAPTER, it sorts numerically: 9
                        ' comes before 10.
                        .SQLTypeName = "INT"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE6)

                End With
                ' This assignment is reached only after all seven rows are in the table, so a
                ' partially built SCREENS description is never returned.
                RS_STRUCTURE = DT_STRUCTURE

            Catch ex As Exception
                ' On failure the builder's name and the exception message are shown, and Nothing
                ' is returned.
                MessageBox.Show("fn_GET_DT_SCREENS_STRUCTURE " & ex.Message)
            End Try

            Return RS_STRUCTURE

        End Function

        ''' <summary>
        ''' Describes DOCUMENTS as eight columns. It has an auto-numbered IDDOCUMENT key, with
        ''' IDENTITY(1,1) in the type text and IsIdentity True, and a nullable INT IDCHAPTER that
        ''' matches the CHAPTERS key by name and type.
        ''' </summary>
        Private Function fn_GET_DT_DOCUMENTS_STRUCTURE() As DatabaseSchemaDataTable

            Dim RS_STRUCTURE As DatabaseSchemaDataTable = Nothing

            Try

                Dim DT_STRUCTURE As New DatabaseSchemaDataTable
                With DT_STRUCTURE
                    .TableName = "DOCUMENTS"


                    Dim DR_STRUCTURE As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE
                        .FieldName = "IDDOCUMENT"
                        .SQLTypeName = "INT IDENTITY(1,1)"
                        .DefaultValue = String.Empty
                        .AllowNull = False
                        .IsIdentity = True
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE)

                    Dim DR_STRUCTURE1 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE1
                        ' This IDCHAPTER is declared exactly like the one in SCREENS, nullable
                        ' INT, so documents and screens refer to chapters in the same way.
                        .FieldName = "IDCHAPTER"
                        .SQLTypeName = "INT"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE1)

                    Dim DR_STRUCTURE2 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE2
                        .FieldName = "NMDOCUMENT"
                        .SQLTypeName = "NVARCHAR(MAX)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE2)

                    Dim DR_STRUCTURE3 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE3
                        .FieldName = "TYPEDOCUMENT"
                        ' TYPEDOCUMENT is limited to 100 characters, so a value of 101 characters
                        ' exceeds the declared length.
                        .SQLTypeName = "NVARCHAR(100)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE3)


                    Dim DR_STRUCTURE4 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE4
                        .FieldName = "NMILLUSTRATOR"
                        .SQLTypeName = "NVARCHAR(100)"
                        ' NMILLUSTRATOR takes its default from ValorDefecto.VALOR_NE. The similar
                        ' ILLUSTRATORINFOGRAPH column in INFOGRAPHS has the same NVARCHAR(100)
                        ' type but an empty default.
                        .DefaultValue = ValorDefecto.VALOR_NE
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE4)

                    Dim DR_STRUCTURE5 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE5
                        ' PDFDOCUMENT holds the document's binary content as nullable
                        ' VARBINARY(MAX), so a document row can exist without it.
                        .FieldName = "PDFDOCUMENT"
                        .SQLTypeName = "VARBINARY(MAX)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE5)

                    Dim DR_STRUCTURE6 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE6
                        ' The column is spelled NUMBEROFSCREEN here but NUMBERSCREEN in
                        ' INFOGRAPHS, so code that matches columns by name has to use each table's
                        ' own spelling.
                        .FieldName = "NUMBEROFSCREEN"
                        .SQLTypeName = "INT"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE6)

                    Dim DR_STRUCTURE7 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE7
                        .FieldName = "DSDOCUMENT"
                        .SQLTypeName = "NVARCHAR(MAX)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE7)


                End With
                ' This assignment is reached only after all eight rows are added; before that,
                ' RS_STRUCTURE still holds Nothing.
                RS_STRUCTURE = DT_STRUCTURE

            Catch ex As Exception
                ' As in the other builders, the message names the function, and Nothing is
                ' returned after the box is closed.
                MessageBox.Show("fn_GET_DT_DOCUMENTS_STRUCTURE " & ex.Message)
            End Try

            Return RS_STRUCTURE

        End Function

        ''' <summary>
        ''' Describes INFOGRAPHS as ten columns, with an auto-numbered IDINFOGRAPH key and a
        ''' nullable INT IDDOCUMENT that matches the DOCUMENTS key by name and type. This makes it
        ''' the third level below CHAPTERS and DOCUMENTS in the chain of matching columns.
        ''' </summary>
        Private Function fn_GET_DT_INFOGRAPH_STRUCTURE() As DatabaseSchemaDataTable

            Dim RS_STRUCTURE As DatabaseSchemaDataTable = Nothing

            Try

                Dim DT_STRUCTURE As New DatabaseSchemaDataTable
                With DT_STRUCTURE
                    .TableName = "INFOGRAPHS"


                    Dim DR_STRUCTURE As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE
                        .FieldName = "IDINFOGRAPH"
                        .SQLTypeName = "INT IDENTITY(1,1)"
                        .DefaultValue = String.Empty
                        ' The identity key is again the only non-nullable column; every other
                        ' column in this table allows nulls.
                        .AllowNull = False
                        .IsIdentity = True
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE)

                    Dim DR_STRUCTURE1 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE1
                        .FieldName = "NMINFOGRAPH"
                        .SQLTypeName = "NVARCHAR(MAX)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE1)

                    Dim DR_STRUCTURE2 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE2
                        .FieldName = "FLGINFOGRAPH"
                        ' FLGINFOGRAPH allows at most three characters, so a four-character flag
                        ' value would not fit this declared type.
                        .SQLTypeName = "NVARCHAR(3)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE2)

                    Dim DR_STRUCTURE3 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE3
                        ' IDDOCUMENT is nullable, so an infograph row may exist without naming a
                        ' document; no constraint is declared here.
                        .FieldName = "IDDOCUMENT"
                        .SQLTypeName = "INT"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE3)

                    Dim DR_STRUCTURE4 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE4
                        ' NUMBERINFOGRAPH and NUMBERSCREEN are integers, so, unlike the text order
                        ' columns of CHAPTERS, they compare numerically.
                        .FieldName = "NUMBERINFOGRAPH"
                        .SQLTypeName = "INT"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE4)

                    Dim DR_STRUCTURE5 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE5
                        .FieldName = "ILLUSTRATORINFOGRAPH"
                        .SQLTypeName = "NVARCHAR(100)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE5)

                    Dim DR_STRUCTURE6 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE6
                        .FieldName = "NUMBERSCREEN"
                        .SQLTypeName = "INT"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE6)

                    Dim DR_STRUCTURE7 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE7
                        .FieldName = "DSINFOGRAPH"
                        .SQLTypeName = "NVARCHAR(MAX)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE7)

                    Dim DR_STRUCTURE8 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE8
                        ' URLINFOGRAPH and OBSINFOGRAPH are unbounded nullable text, matching the
                        ' URL and observation columns of CHAPTERS.
                        .FieldName = "URLINFOGRAPH"
                        .SQLTypeName = "NVARCHAR(MAX)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE8)

                    Dim DR_STRUCTURE9 As DatabaseSchemaRow = .NewRow
                    With DR_STRUCTURE9
                        .FieldName = "OBSINFOGRAPH"
                        .SQLTypeName = "NVARCHAR(MAX)"
                        .DefaultValue = String.Empty
                        .AllowNull = True
                        .IsIdentity = False
                        .InitializeQuery = String.Empty
                    End With
                    .Rows.Add(DR_STRUCTURE9)

                End With
                ' This assignment is reached only once all ten rows are in the table, which keeps
                ' the all-or-nothing result shared by the four builders.
                RS_STRUCTURE = DT_STRUCTURE

            Catch ex As Exception
                ' On any exception during construction, the user sees this function's name with
                ' the message, and the caller receives Nothing.
                MessageBox.Show("fn_GET_DT_INFOGRAPH_STRUCTURE " & ex.Message)
            End Try

            ' Callers get either the complete INFOGRAPHS description or Nothing; there is no
            ' partial result.
            Return RS_STRUCTURE

        End Function

#End Region

    End Class

End Namespace
