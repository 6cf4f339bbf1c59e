Imports LORVAVEX.EVRERA.Data.GeneralTables
Namespace DORVOVIK
''' <summary>
''' Builds, in memory, the column descriptions for every table of the asset-classification module
''' and bundles them into one DataSet for the schema updater. The class has no fields. Each builder
''' below creates a new DatabaseSchemaDataTable and adds one DatabaseSchemaRow per column, in column
''' order. It returns the table, or Nothing after showing a message box if anything throws.
''' </summary>
Public Class CLS_ABCPSTRUCT
    ''' <summary>
    ''' Returns a DataSet named "dorvovik" with 21 tables: DorvovikClass, Tabella03 to Tabella21, then
    ''' Tabella02. If any step throws, it shows a message box and returns Nothing, so callers must
    ''' test for Nothing before reading Tables. Every call builds new tables, so changing the result
    ''' does not affect later calls.
    ''' </summary>
    Public Shared Function getTableStruct() As DataSet
        ' The builders are instance methods, so one throwaway instance is needed; with no fields
        ' it carries no state from one call to the next.
        Dim Operazione As New CLS_ABCPSTRUCT
        ' Stays Nothing unless every table was built and added; see the assignment after the last
        ' Add.
        Dim dsRet As DataSet = Nothing
        ' The builders run and are added strictly one after another inside this single Try. On
        ' success the DataSet holds 182 column rows. DorvovikClass 2, Tabella02 3, Tabella03 36,
        ' Tabella04 3, Tabella05 4, Tabella06 4, Tabella07 30, Tabella08 4, Tabella09 4, Tabella10
        ' 10, Tabella11 16, Tabella12 4, Tabella13 10, Tabella14 3, Tabella15 4, Tabella16 7,
        ' Tabella17 10, Tabella18 5, Tabella19 13, Tabella20 6, Tabella21 4. Adding or removing a
        ' column block in any builder changes that total.
        Try

            ' Each table is added under its own TableName, taken from resources.
            ' DataTableCollection.Add throws DuplicateNameException when two tables share a name,
            ' so those resource strings must all differ. A clash lands in the Catch below and the
            ' whole DataSet is lost.
            Dim dSchema As New DataSet("dorvovik")
            ' tbl only carries each builder's result to the Add call beside it. Once added, the
            ' table belongs to dSchema, so pointing tbl at the next table leaves the earlier one
            ' in place. The reuse works because every builder returns a newly created table.
            ' DataTableCollection.Add throws ArgumentException for a table that already belongs to
            ' a DataSet, so a builder that handed back a kept instance would fail on every call
            ' after the first.
            Dim tbl As DataTable
            ' A builder that fails does not throw; it shows its own message and returns Nothing.
            ' Tables.Add(Nothing) then throws ArgumentNullException, which the Catch below
            ' reports. So one broken table gives two message boxes and a Nothing result, never a
            ' DataSet with a gap.
            tbl = Operazione.AlterDorvovikClass
            ' DorvovikClass takes index 0. Its key field, DorvovikClass_IdClass, is also the first
            ' column of 18 of the other 20 tables. Only Tabella02 and Tabella17 are built without
            ' it.
            dSchema.Tables.Add(tbl)
            ' From here the calls follow numeric order, so each Tabella N lands at index N - 2 in
            ' dSchema.Tables: Tabella03 at 1, Tabella10 at 8, Tabella21 at 19. That leaves index
            ' 20 for Tabella02. All the Adds share one Try, so the first Nothing ends the run. If
            ' AlterTabella07 fails, its Add throws, and AlterTabella08 to AlterTabella21 and
            ' AlterTabella02 are never called. At most one builder message can therefore appear
            ' before the Catch message.
            tbl = Operazione.AlterTabella03
            dSchema.Tables.Add(tbl)
            tbl = Operazione.AlterTabella04
            dSchema.Tables.Add(tbl)
            tbl = Operazione.AlterTabella05
            dSchema.Tables.Add(tbl)
            tbl = Operazione.AlterTabella06
            dSchema.Tables.Add(tbl)
            tbl = Operazione.AlterTabella07
            dSchema.Tables.Add(tbl)
            ' Tabella06 at index 4 and Tabella08 at index 6 receive identical column rows. Only
            ' their TableName resources set them apart, and those two resources must hold
            ' different names for both Adds to succeed.
            tbl = Operazione.AlterTabella08
            dSchema.Tables.Add(tbl)
            tbl = Operazione.AlterTabella09
            dSchema.Tables.Add(tbl)
            tbl = Operazione.AlterTabella10
            dSchema.Tables.Add(tbl)
            tbl = Operazione.AlterTabella11
            dSchema.Tables.Add(tbl)
            tbl = Operazione.AlterTabella12
            dSchema.Tables.Add(tbl)
            ' Tabella13 at index 11 shares seven column rows, in the same order, with Tabella19 at
            ' index 17. Each builder defines them separately, so the two tables match only while
            ' both builders are kept alike.
            tbl = Operazione.AlterTabella13
            dSchema.Tables.Add(tbl)
            tbl = Operazione.AlterTabella14
            dSchema.Tables.Add(tbl)
            tbl = Operazione.AlterTabella15
            dSchema.Tables.Add(tbl)
            tbl = Operazione.AlterTabella16
            dSchema.Tables.Add(tbl)
            tbl = Operazione.AlterTabella17
            dSchema.Tables.Add(tbl)
            ' Tabella18 at index 16 is one of the few keyed tables with a required column after
            ' the key, Campo123.
            tbl = Operazione.AlterTabella18
            dSchema.Tables.Add(tbl)
            tbl = Operazione.AlterTabella19
            dSchema.Tables.Add(tbl)
            tbl = Operazione.AlterTabella20
            dSchema.Tables.Add(tbl)
            ' Tabella21 at index 19 closes the numeric run. Its builder is the only one that marks
            ' Campo132 and Campo78 as AllowNull False.
            tbl = Operazione.AlterTabella21
            dSchema.Tables.Add(tbl)
            ' Tabella02 is added last, after Tabella21, not in numeric order. Tables keeps
            ' insertion order, so anything that walks dSchema.Tables by index reaches Tabella02
            ' last; moving this pair changes that order.
            tbl = Operazione.AlterTabella02
            dSchema.Tables.Add(tbl)

            ' Only reached when all 21 Add calls succeeded, so the caller never receives a partly
            ' filled DataSet.
            dsRet = dSchema

        Catch expScript As Exception
            ' TargetSite names the method that threw. When Tables.Add rejects a table, that is a
            ' framework method, not one of the builders, so the builder's own earlier message is
            ' the one that says which step failed. The message box is modal and blocks the calling
            ' thread until the user closes it.
            MessageBox.Show("Verificare il codice sql riguardante le classi di assetccc " & expScript.TargetSite.Name & " - " & expScript.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
        ' Nothing after any failure; the exception itself is not passed on to the caller.
        Return dsRet
    End Function

    ''' <summary>
    ''' Builds the DorvovikClass table: an identity key column and one nullable name column, 2 columns
    ''' in all. Most other tables reuse the same DorvovikClass_IdClass field name and Int type for their
    ''' first column.
    ''' </summary>
    Private Function AlterDorvovikClass() As DatabaseSchemaDataTable
        ' One row variable serves every column. Each block first points it at a fresh row from
        ' NewRow, then fills and adds that row. A given row instance can go into Rows only once,
        ' and a second Rows.Add of the same instance throws ArgumentException. A new column block
        ' that skipped the NewRow call would therefore send the builder into its Catch.
        Dim rowSchema As DatabaseSchemaRow
        ' Assigned only after the last Rows.Add, so an exception part way through never returns a
        ' half-described table; the Catch leaves it Nothing.
        Dim tblRet As DatabaseSchemaDataTable = Nothing
        ' The Try covers creating the table, naming it, every property set and every Rows.Add. Any
        ' exception from one of them stops the builder at that point. Nothing is passed on to the
        ' caller, which sees only the Nothing return.
        Try
            ' A new DatabaseSchemaDataTable on every call, never shared with an earlier call.
            ' getTableStruct relies on that, since Tables.Add rejects a table that already sits in
            ' a DataSet.
            Dim tblAlterDorvovikClass As New DatabaseSchemaDataTable
            ' getTableStruct requires this resource name to differ from every other table name in
            ' the set.
            tblAlterDorvovikClass.TableName = My.Resources.Application_DorvovikClass
            ' NewRow is called through the base DataTable type, and each result is assigned to a
            ' DatabaseSchemaRow by an implicit narrowing conversion. The row created must really
            ' be a DatabaseSchemaRow; otherwise the assignment throws InvalidCastException, which
            ' the Catch turns into a message box and a Nothing result.
            Dim tblMask As DataTable = tblAlterDorvovikClass
            With tblMask
                'IdClassRef = 1
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.DorvovikClass_IdClass
                    ' Application_Int is the type resource for every identity key; 19 rows across
                    ' the DataSet use it with IsIdentity True. It appears on just two more rows,
                    ' Campo109 and Campo84 of Tabella16, both nullable and neither of them
                    ' identity.
                    .SQLTypeName = My.Resources.Application_Int
                    ' Of all 182 rows, only three take DefaultValue from a resource: Campo101 of
                    ' Tabella11, and Campo129 of Tabella19 and of Tabella20. Every other row, this
                    ' key included, is given String.Empty.
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    ' The key is the only column here with AllowNull False, and it is paired with
                    ' IsIdentity True; every builder that opens with this key repeats the same
                    ' four settings.
                    .IsIdentity = True
                    ' InitializeQuery is set to String.Empty on all 182 rows of the DataSet. No
                    ' builder fills it from a resource.
                    .InitializeQuery = String.Empty
                End With
                ' Rows.Add appends, so the order of these blocks is the column order. Inserting a
                ' column above shifts the numbering given in the existing notes.
                tblMask.Rows.Add(rowSchema)
                'Nome = 2
                rowSchema = tblMask.NewRow()
                With rowSchema
                    ' Nome takes both its field name and its type, Application_String_100, from
                    ' shared resources. String_100 also types four columns of Tabella03, so
                    ' editing that one resource changes five columns in two tables at once.
                    .FieldName = My.Resources.Application_Nome
                    .SQLTypeName = My.Resources.Application_String_100
                    .DefaultValue = String.Empty
                    ' Nome accepts null, so an DorvovikClass row does not need a name.
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                ' Second and last Rows.Add: the table now holds 2 rows, the key at index 0 and
                ' Nome at index 1.
                tblMask.Rows.Add(rowSchema)


                ' Set only after both rows were added; see tblRet above.
                tblRet = tblAlterDorvovikClass
            End With
        Catch expOpr As Exception
            ' After the message, execution falls through to Return with tblRet still Nothing. The
            ' exception is not rethrown, so getTableStruct learns of the failure only from the
            ' Nothing it receives.
            MessageBox.Show("Errore nella creazione della tabella DorvovikClass " & expOpr.Message)
        End Try
        ' The caller receives either the full table or Nothing. It gets no detail of which
        ' property or Add failed; that detail exists only in the message box text.
        Return tblRet
    End Function

    ''' <summary>
    ''' Builds Tabella02: three columns, Campo01 to Campo03, all AllowNull False and none of them
    ''' identity. Besides Tabella17, it is the only table without an DorvovikClass_IdClass key, and the
    ''' only one in which every column is required. getTableStruct adds it last.
    ''' </summary>
    Private Function AlterTabella02() As DatabaseSchemaDataTable
        Dim rowSchema As DatabaseSchemaRow
        Dim tblRet As DatabaseSchemaDataTable = Nothing
        Try
            Dim tblAlter As New DatabaseSchemaDataTable
            ' This name belongs to the table that getTableStruct adds last, at index 20, after all
            ' 20 other tables have been built and added.
            tblAlter.TableName = My.Resources.Application_Tabella02
            Dim tblMask As DataTable = tblAlter
            With tblMask
                ' Campo01 opens the table at index 0. There is no DorvovikClass_IdClass key in
                ' front, so positions here are not shifted by one as in the keyed tables: Campo02
                ' sits at 1 and Campo03 at 2.
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo01
                    ' Tipo01 to Tipo03 are reused elsewhere. Tipo01 types 13 columns across
                    ' Tabella02, 05, 10, 11, 13, 18 and 19. Tipo02 types 36 columns, more than any
                    ' other type resource. Tipo03 appears once more, on Campo60 of Tabella07. A
                    ' change to any of these resources reaches every one of those columns.
                    .SQLTypeName = My.Resources.Application_Tipo01
                    .DefaultValue = String.Empty
                    ' All three rows are AllowNull False with DefaultValue String.Empty. Campo123
                    ' of Tabella18 and Campo132 and Campo78 of Tabella21 are the same: required
                    ' columns with no resource default. Campo129 is the only required non-key
                    ' column paired with Application_DefaultValue.
                    .AllowNull = False
                    ' No row here is an identity. This table and Tabella17 are the only two of the
                    ' 21 without an IsIdentity True row.
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo02
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo03
                    .SQLTypeName = My.Resources.Application_Tipo03
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                ' Third and last Rows.Add: 3 rows, with Campo01 to Campo03 at indexes 0 to 2.
                tblMask.Rows.Add(rowSchema)
                tblRet = tblAlter
            End With
        Catch expOpr As Exception
            MessageBox.Show("Errore nella creazione della tabella DorvovikClass " & expOpr.Message)
        End Try
        ' getTableStruct calls this builder last. A Nothing from here therefore arrives after all
        ' 20 other tables have been built and added, and getTableStruct's Catch then drops the
        ' whole DataSet, not just this table.
        Return tblRet
    End Function

    ''' <summary>
    ''' Builds Tabella03, the widest table: the identity key plus Campo04 to Campo38, so 35 + 1 = 36
    ''' columns. Every column after the key accepts null.
    ''' </summary>
    Private Function AlterTabella03() As DatabaseSchemaDataTable
        Dim rowSchema As DatabaseSchemaRow
        Dim tblRet As DatabaseSchemaDataTable = Nothing
        Try
            Dim tblAlter As New DatabaseSchemaDataTable
            ' Tabella03 is added at index 1, straight after DorvovikClass, and is the largest
            ' table in the set.
            tblAlter.TableName = My.Resources.Application_Tabella03
            Dim tblMask As DataTable = tblAlter
            With tblMask
                rowSchema = tblMask.NewRow()
                With rowSchema
                    ' The key repeats the DorvovikClass_IdClass field name and the Int, not-null and
                    ' identity settings of DorvovikClass. The same block opens most builders here, so
                    ' a change to the key definition has to be made in each of them.
                    .FieldName = My.Resources.DorvovikClass_IdClass
                    .SQLTypeName = My.Resources.Application_Int
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = True
                    .InitializeQuery = String.Empty
                End With
                ' After the key, Campo04 to Campo38 follow with no gap in numeric order, so Campo
                ' N sits at Rows index N - 3: Campo04 at 1, Campo20 at 17, Campo38 at 35.
                ' Inserting or removing a block in between moves every later column by one place.
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo04
                    ' Tipo04 types Campo04, Campo05, Campo07, Campo19 and Campo38 here. It also
                    ' types both non-key columns of Tabella04 and Campo123 of Tabella18, so 8
                    ' columns in all follow this one resource.
                    .SQLTypeName = My.Resources.Application_Tipo04
                    .DefaultValue = String.Empty
                    ' Each of the 35 columns after the key gets AllowNull True, IsIdentity False,
                    ' DefaultValue String.Empty and an empty InitializeQuery. In this builder only
                    ' FieldName and SQLTypeName vary from block to block.
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo05
                    .SQLTypeName = My.Resources.Application_Tipo04
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo06
                    ' Application_String_100 is also used by Nome in DorvovikClass and by Campo08,
                    ' Campo10 and Campo21 below.
                    .SQLTypeName = My.Resources.Application_String_100
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo07
                    .SQLTypeName = My.Resources.Application_Tipo04
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo08
                    .SQLTypeName = My.Resources.Application_String_100
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo09
                    ' Tipo05 is used by exactly two columns in the whole DataSet: Campo09 here and
                    ' Campo20 further down.
                    .SQLTypeName = My.Resources.Application_Tipo05
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo10
                    .SQLTypeName = My.Resources.Application_String_100
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo11
                    ' Tipo06 types Campo11, Campo32 and Campo35 here. Elsewhere it types only
                    ' Campo47 of Tabella07.
                    .SQLTypeName = My.Resources.Application_Tipo06
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo12
                    ' Campo12 to Campo16 all share Tipo07, as do Campo24 to Campo28 further down;
                    ' the types vary from row to row, so check each row's type on its own when
                    ' editing.
                    .SQLTypeName = My.Resources.Application_Tipo07
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo13
                    .SQLTypeName = My.Resources.Application_Tipo07
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo14
                    .SQLTypeName = My.Resources.Application_Tipo07
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo15
                    .SQLTypeName = My.Resources.Application_Tipo07
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo16
                    .SQLTypeName = My.Resources.Application_Tipo07
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo17
                    ' From Campo17 on, a Tipo08 column is followed by a Tipo09 column in five
                    ' places: Campo17 and Campo18, Campo22 and Campo23, Campo29 and Campo30,
                    ' Campo33 and Campo34, Campo36 and Campo37. Campo31 adds a sixth Tipo09 after
                    ' Campo30. Outside this table Tipo08 is used only by Campo111 of Tabella16.
                    .SQLTypeName = My.Resources.Application_Tipo08
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo18
                    ' Tipo09 types six columns here. It types three elsewhere: Campo81 of
                    ' Tabella10 and Campo106 of both Tabella13 and Tabella19.
                    .SQLTypeName = My.Resources.Application_Tipo09
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo19
                    .SQLTypeName = My.Resources.Application_Tipo04
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo20
                    .SQLTypeName = My.Resources.Application_Tipo05
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo21
                    ' Campo21 is the last of this table's four String_100 columns. Campo06,
                    ' Campo08 and Campo10 are the others.
                    .SQLTypeName = My.Resources.Application_String_100
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo22
                    .SQLTypeName = My.Resources.Application_Tipo08
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo23
                    .SQLTypeName = My.Resources.Application_Tipo09
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo24
                    .SQLTypeName = My.Resources.Application_Tipo07
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo25
                    .SQLTypeName = My.Resources.Application_Tipo07
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo26
                    .SQLTypeName = My.Resources.Application_Tipo07
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo27
                    .SQLTypeName = My.Resources.Application_Tipo07
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo28
                    .SQLTypeName = My.Resources.Application_Tipo07
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo29
                    .SQLTypeName = My.Resources.Application_Tipo08
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo30
                    .SQLTypeName = My.Resources.Application_Tipo09
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo31
                    .SQLTypeName = My.Resources.Application_Tipo09
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo32
                    .SQLTypeName = My.Resources.Application_Tipo06
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo33
                    .SQLTypeName = My.Resources.Application_Tipo08
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo34
                    .SQLTypeName = My.Resources.Application_Tipo09
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo35
                    .SQLTypeName = My.Resources.Application_Tipo06
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo36
                    .SQLTypeName = My.Resources.Application_Tipo08
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo37
                    .SQLTypeName = My.Resources.Application_Tipo09
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo38
                    .SQLTypeName = My.Resources.Application_Tipo04
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                ' Thirty-sixth and last Rows.Add. The 35 columns after the key use seven type
                ' resources. Tipo07 covers 10, Tipo09 6, Tipo04 and Tipo08 5 each, String_100 4,
                ' Tipo06 3 and Tipo05 2.
                tblMask.Rows.Add(rowSchema)
                tblRet = tblAlter
            End With
        Catch expOpr As Exception
            MessageBox.Show("Errore nella creazione della tabella " & expOpr.Message)
        End Try
        ' Either this 36-row table or Nothing comes back. Since a Nothing makes getTableStruct's
        ' Add throw, Tabella04 is built only when this return was a table.
        Return tblRet
    End Function

    ''' <summary>
    ''' Builds Tabella04: the key plus Campo39 and Campo40, both Tipo04 and nullable; 3 columns.
    ''' </summary>
    Private Function AlterTabella04() As DatabaseSchemaDataTable
        Dim rowSchema As DatabaseSchemaRow
        Dim tblRet As DatabaseSchemaDataTable = Nothing
        Try
            Dim tblAlter As New DatabaseSchemaDataTable
            ' Tabella04 goes to index 2 of dSchema.Tables.
            tblAlter.TableName = My.Resources.Application_Tabella04
            Dim tblMask As DataTable = tblAlter
            With tblMask
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.DorvovikClass_IdClass
                    .SQLTypeName = My.Resources.Application_Int
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = True
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    ' Campo39 and Campo40 share Tipo04 with five columns of Tabella03 and with
                    ' Campo123 of Tabella18. Both are nullable here, unlike Campo123.
                    .FieldName = My.Resources.Application_Campo39
                    .SQLTypeName = My.Resources.Application_Tipo04
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo40
                    .SQLTypeName = My.Resources.Application_Tipo04
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                ' Third and last Rows.Add: key at index 0, Campo39 at 1, Campo40 at 2.
                tblMask.Rows.Add(rowSchema)
                tblRet = tblAlter
            End With
        Catch expOpr As Exception
            MessageBox.Show("Errore nella creazione della tabella " & expOpr.Message)
        End Try
        Return tblRet
    End Function

    ''' <summary>
    ''' Builds Tabella05: the key plus Campo41, Campo42 and Campo43, each with a different type; 4
    ''' columns, all nullable after the key.
    ''' </summary>
    Private Function AlterTabella05() As DatabaseSchemaDataTable
        Dim rowSchema As DatabaseSchemaRow
        Dim tblRet As DatabaseSchemaDataTable = Nothing
        Try
            Dim tblAlter As New DatabaseSchemaDataTable
            ' Tabella05 is added at index 3.
            tblAlter.TableName = My.Resources.Application_Tabella05
            Dim tblMask As DataTable = tblAlter
            With tblMask
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.DorvovikClass_IdClass
                    .SQLTypeName = My.Resources.Application_Int
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = True
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo41
                    ' Tipo01 is the same resource that types Campo01 of Tabella02, where the
                    ' column is required. Campo41 here is nullable.
                    .SQLTypeName = My.Resources.Application_Tipo01
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo42
                    ' Tipo10 recurs on Campo99 of Tabella11 and on all ten columns of Tabella17,
                    ' 12 columns in all.
                    .SQLTypeName = My.Resources.Application_Tipo10
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo43
                    ' Tipo11 is used on one other column only, Campo128 of Tabella19.
                    .SQLTypeName = My.Resources.Application_Tipo11
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                ' Fourth and last Rows.Add. The key is at 0, and Campo41, Campo42 and Campo43 are
                ' at 1 to 3, each with a different type resource.
                tblMask.Rows.Add(rowSchema)
                tblRet = tblAlter
            End With
        Catch expOpr As Exception
            MessageBox.Show("Errore nella creazione della tabella " & expOpr.Message)
        End Try
        Return tblRet
    End Function

    ''' <summary>
    ''' Builds Tabella06: the key plus Campo44 and Campo45 (Tipo12) and Campo46 (Tipo13); 4 columns.
    ''' AlterTabella08 defines exactly the same columns with the same types and nullability, so the
    ''' two tables stay alike only if both builders change together.
    ''' </summary>
    Private Function AlterTabella06() As DatabaseSchemaDataTable
        Dim rowSchema As DatabaseSchemaRow
        Dim tblRet As DatabaseSchemaDataTable = Nothing
        Try
            Dim tblAlter As New DatabaseSchemaDataTable
            ' Tabella06 lands at index 4. Tabella08, two places later at index 6, is built with
            ' the same rows.
            tblAlter.TableName = My.Resources.Application_Tabella06
            Dim tblMask As DataTable = tblAlter
            With tblMask
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.DorvovikClass_IdClass
                    .SQLTypeName = My.Resources.Application_Int
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = True
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    ' Tipo12 types Campo44 and Campo45 here and the same two fields in Tabella08.
                    ' It types no other column.
                    .FieldName = My.Resources.Application_Campo44
                    .SQLTypeName = My.Resources.Application_Tipo12
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo45
                    .SQLTypeName = My.Resources.Application_Tipo12
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo46
                    ' Tipo13 types Campo46 here and in Tabella08, and Campo55 to Campo58 of
                    ' Tabella07: 6 columns in all.
                    .SQLTypeName = My.Resources.Application_Tipo13
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                ' Fourth and last Rows.Add: key at 0, Campo44 at 1, Campo45 at 2, Campo46 at 3,
                ' the same positions as in Tabella08.
                tblMask.Rows.Add(rowSchema)
                tblRet = tblAlter
            End With
        Catch expOpr As Exception
            MessageBox.Show("Errore nella creazione della tabella " & expOpr.Message)
        End Try
        Return tblRet
    End Function

    ''' <summary>
    ''' Builds Tabella07: the key plus Campo47 to Campo75, so 29 + 1 = 30 columns, all nullable
    ''' after the key.
    ''' </summary>
    Private Function AlterTabella07() As DatabaseSchemaDataTable
        Dim rowSchema As DatabaseSchemaRow
        Dim tblRet As DatabaseSchemaDataTable = Nothing
        Try
            Dim tblAlter As New DatabaseSchemaDataTable
            ' Tabella07 is added at index 5. With 30 rows it is the second largest table after
            ' Tabella03.
            tblAlter.TableName = My.Resources.Application_Tabella07
            Dim tblMask As DataTable = tblAlter
            With tblMask
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.DorvovikClass_IdClass
                    .SQLTypeName = My.Resources.Application_Int
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = True
                    .InitializeQuery = String.Empty
                End With
                ' After the key, Campo47 to Campo75 follow in unbroken numeric order, so Campo N
                ' is at Rows index N - 46: Campo47 at 1, Campo60 at 14, Campo75 at 29.
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo47
                    .SQLTypeName = My.Resources.Application_Tipo06
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo48
                    ' Tipo14 is used in this table only, on Campo48, Campo59 and Campo61.
                    .SQLTypeName = My.Resources.Application_Tipo14
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo49
                    ' Tipo15 types Campo49 and Campo64 here. It types five columns elsewhere:
                    ' Campo89 of Tabella11, Campo105 of Tabella13, Campo107 of Tabella14, Campo112
                    ' of Tabella16 and Campo127 of Tabella19.
                    .SQLTypeName = My.Resources.Application_Tipo15
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo50
                    ' Tipo16 types Campo50, Campo52 and Campo53 here. It also types Campo125 of
                    ' Tabella18 and Campo130 of both Tabella19 and Tabella20.
                    .SQLTypeName = My.Resources.Application_Tipo16
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo51
                    ' Tipo17 is used in this table only, on Campo51 and later on Campo74.
                    .SQLTypeName = My.Resources.Application_Tipo17
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo52
                    .SQLTypeName = My.Resources.Application_Tipo16
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo53
                    .SQLTypeName = My.Resources.Application_Tipo16
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo54
                    ' Tipo18 is also used in this table only, on Campo54 and Campo66.
                    .SQLTypeName = My.Resources.Application_Tipo18
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo55
                    ' Campo55 to Campo58 share Tipo13, and Campo71 to Campo73 share Tipo20; the
                    ' types around them differ, so check each row's type on its own when editing.
                    .SQLTypeName = My.Resources.Application_Tipo13
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo56
                    .SQLTypeName = My.Resources.Application_Tipo13
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo57
                    .SQLTypeName = My.Resources.Application_Tipo13
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo58
                    .SQLTypeName = My.Resources.Application_Tipo13
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo59
                    .SQLTypeName = My.Resources.Application_Tipo14
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo60
                    ' Campo60 uses Tipo03, the type of the required Campo03 in Tabella02. Here it
                    ' is nullable, and these two are the only Tipo03 columns in the DataSet.
                    .SQLTypeName = My.Resources.Application_Tipo03
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo61
                    .SQLTypeName = My.Resources.Application_Tipo14
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo62
                    ' Tipo19 appears only on Campo62 and Campo63, both in this table.
                    .SQLTypeName = My.Resources.Application_Tipo19
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo63
                    .SQLTypeName = My.Resources.Application_Tipo19
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo64
                    .SQLTypeName = My.Resources.Application_Tipo15
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo65
                    ' Tipo02 types five columns of this table: Campo65, Campo68, Campo69, Campo70
                    ' and Campo75.
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo66
                    .SQLTypeName = My.Resources.Application_Tipo18
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo67
                    ' Campo67 is a fourth Tipo20 column in this table besides Campo71 to Campo73.
                    ' Outside this table, Tipo20 types only Campo85 of Tabella16.
                    .SQLTypeName = My.Resources.Application_Tipo20
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo68
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo69
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo70
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo71
                    .SQLTypeName = My.Resources.Application_Tipo20
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo72
                    .SQLTypeName = My.Resources.Application_Tipo20
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo73
                    .SQLTypeName = My.Resources.Application_Tipo20
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo74
                    .SQLTypeName = My.Resources.Application_Tipo17
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo75
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                ' Thirtieth and last Rows.Add. The 29 columns after the key use eleven type
                ' resources, the widest mix in the set. Tipo02 covers 5, Tipo13 and Tipo20 4 each,
                ' Tipo14 and Tipo16 3 each, Tipo15, Tipo17, Tipo18 and Tipo19 2 each, and Tipo03
                ' and Tipo06 1 each.
                tblMask.Rows.Add(rowSchema)
                tblRet = tblAlter
            End With
        Catch expOpr As Exception
            MessageBox.Show("Errore nella creazione della tabella " & expOpr.Message)
        End Try
        Return tblRet
    End Function

    ''' <summary>
    ''' Builds Tabella08: the same four columns as Tabella06 (key, Campo44, Campo45, Campo46) under
    ''' a different table name.
    ''' </summary>
    Private Function AlterTabella08() As DatabaseSchemaDataTable
        Dim rowSchema As DatabaseSchemaRow
        Dim tblRet As DatabaseSchemaDataTable = Nothing
        Try
            Dim tblAlter As New DatabaseSchemaDataTable
            ' Tabella08 is added at index 6. Its rows copy Tabella06 field for field, so the name
            ' from this resource is the only thing that separates the two tables in the DataSet.
            tblAlter.TableName = My.Resources.Application_Tabella08
            Dim tblMask As DataTable = tblAlter
            With tblMask
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.DorvovikClass_IdClass
                    .SQLTypeName = My.Resources.Application_Int
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = True
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo44
                    .SQLTypeName = My.Resources.Application_Tipo12
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo45
                    .SQLTypeName = My.Resources.Application_Tipo12
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo46
                    .SQLTypeName = My.Resources.Application_Tipo13
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                ' Fourth and last Rows.Add, leaving the same four positions as in Tabella06.
                tblMask.Rows.Add(rowSchema)
                tblRet = tblAlter
            End With
        Catch expOpr As Exception
            MessageBox.Show("Errore nella creazione della tabella " & expOpr.Message)
        End Try
        Return tblRet
    End Function

    ''' <summary>
    ''' Builds Tabella09: the key plus Campo76 (Tipo02), Campo77 (Tipo21) and Campo78 (Tipo02); 4
    ''' columns. Campo76 and Campo78 reappear in Tabella12, Tabella15 and Tabella21 with the same
    ''' Tipo02 type; Campo78 also appears in Tabella14, typed Tipo23 there.
    ''' </summary>
    Private Function AlterTabella09() As DatabaseSchemaDataTable
        Dim rowSchema As DatabaseSchemaRow
        Dim tblRet As DatabaseSchemaDataTable = Nothing
        Try
            Dim tblAlter As New DatabaseSchemaDataTable
            ' Tabella09 is added at index 7.
            tblAlter.TableName = My.Resources.Application_Tabella09
            Dim tblMask As DataTable = tblAlter
            With tblMask
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.DorvovikClass_IdClass
                    .SQLTypeName = My.Resources.Application_Int
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = True
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    ' Campo76 sits at index 1 here, before Campo78 at 3. Tabella12, Tabella15 and
                    ' Tabella21 list Campo78 first and put Campo76 at index 3, so the same field
                    ' has a different position depending on the table.
                    .FieldName = My.Resources.Application_Campo76
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo77
                    ' Tipo21 types Campo77 here and Campo80, Campo85 and Campo86 of Tabella10. It
                    ' types no other column.
                    .SQLTypeName = My.Resources.Application_Tipo21
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo78
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                ' Fourth and last Rows.Add. All three columns after the key are nullable here,
                ' whereas Tabella21 makes Campo78 required.
                tblMask.Rows.Add(rowSchema)
                tblRet = tblAlter
            End With
        Catch expOpr As Exception
            MessageBox.Show("Errore nella creazione della tabella " & expOpr.Message)
        End Try
        Return tblRet
    End Function

    ''' <summary>
    ''' Builds Tabella10: the key plus Campo79 to Campo87, so 9 + 1 = 10 columns, all nullable after
    ''' the key. Campo84 and Campo85 are also defined in Tabella16, typed Int and Tipo20 there
    ''' instead of Tipo02 and Tipo21. Each table keeps its own definition, so a type change made
    ''' here does not carry over.
    ''' </summary>
    Private Function AlterTabella10() As DatabaseSchemaDataTable
        Dim rowSchema As DatabaseSchemaRow
        Dim tblRet As DatabaseSchemaDataTable = Nothing
        Try
            Dim tblAlter As New DatabaseSchemaDataTable
            ' Tabella10 is added at index 8.
            tblAlter.TableName = My.Resources.Application_Tabella10
            Dim tblMask As DataTable = tblAlter
            With tblMask
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.DorvovikClass_IdClass
                    .SQLTypeName = My.Resources.Application_Int
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = True
                    .InitializeQuery = String.Empty
                End With
                ' After the key, Campo79 to Campo87 run in numeric order, so Campo N sits at index
                ' N - 78: Campo79 at 1, Campo84 at 6, Campo87 at 9.
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo79
                    .SQLTypeName = My.Resources.Application_Tipo01
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo80
                    ' Campo80 is the first of three Tipo21 columns here; Campo85 and Campo86 are
                    ' the others.
                    .SQLTypeName = My.Resources.Application_Tipo21
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo81
                    ' Campo81 is the only Tipo09 column outside Tabella03, Tabella13 and
                    ' Tabella19.
                    .SQLTypeName = My.Resources.Application_Tipo09
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo82
                    ' Tipo22 appears in this table only, on Campo82 and Campo83.
                    .SQLTypeName = My.Resources.Application_Tipo22
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo83
                    .SQLTypeName = My.Resources.Application_Tipo22
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo84
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo85
                    .SQLTypeName = My.Resources.Application_Tipo21
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo86
                    .SQLTypeName = My.Resources.Application_Tipo21
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo87
                    ' Campo87 closes the table with Tipo01, the same type resource as Campo79 at
                    ' its start.
                    .SQLTypeName = My.Resources.Application_Tipo01
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                ' Tenth and last Rows.Add. Campo84 and Campo85 end at indexes 6 and 7 here, but at
                ' 4 and 5 in Tabella16.
                tblMask.Rows.Add(rowSchema)
                tblRet = tblAlter
            End With
        Catch expOpr As Exception
            MessageBox.Show("Errore nella creazione della tabella " & expOpr.Message)
        End Try
        Return tblRet
    End Function

    ''' <summary>
    ''' Builds Tabella11: the key plus Campo88 to Campo102, so 15 + 1 = 16 columns, all nullable
    ''' after the key. Campo93 to Campo98 share field names and types with Tabella13 and Tabella19.
    ''' </summary>
    Private Function AlterTabella11() As DatabaseSchemaDataTable
        Dim rowSchema As DatabaseSchemaRow
        Dim tblRet As DatabaseSchemaDataTable = Nothing
        Try
            Dim tblAlter As New DatabaseSchemaDataTable
            ' Tabella11 is added at index 9.
            tblAlter.TableName = My.Resources.Application_Tabella11
            Dim tblMask As DataTable = tblAlter
            With tblMask
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.DorvovikClass_IdClass
                    .SQLTypeName = My.Resources.Application_Int
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = True
                    .InitializeQuery = String.Empty
                End With
                ' After the key, Campo88 to Campo102 run in numeric order, so Campo N sits at
                ' index N - 87: Campo88 at 1, Campo95 at 8, Campo102 at 15.
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo88
                    ' This table opens with Tipo23 followed by Tipo15. The same pair opens
                    ' Tabella13 (Campo104, Campo105) and Tabella14 (Campo78, Campo107), and Tipo23
                    ' types only those three columns.
                    .SQLTypeName = My.Resources.Application_Tipo23
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo89
                    .SQLTypeName = My.Resources.Application_Tipo15
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo90
                    ' Campo90 and Campo91 are two of this table's four Tipo01 columns; Campo96 and
                    ' Campo97 are the other two.
                    .SQLTypeName = My.Resources.Application_Tipo01
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo91
                    .SQLTypeName = My.Resources.Application_Tipo01
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo92
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    ' Campo93 to Campo98 come here in ascending order. Tabella13 and Tabella19
                    ' list the same six fields as Campo98, Campo96, Campo97, Campo93, Campo94,
                    ' Campo95, so their positions here differ from those two tables.
                    .FieldName = My.Resources.Application_Campo93
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo94
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo95
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo96
                    .SQLTypeName = My.Resources.Application_Tipo01
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo97
                    .SQLTypeName = My.Resources.Application_Tipo01
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo98
                    ' Tipo24 types Campo98 here, in Tabella13 and in Tabella19, and no other
                    ' field.
                    .SQLTypeName = My.Resources.Application_Tipo24
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo99
                    .SQLTypeName = My.Resources.Application_Tipo10
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo100
                    ' Tipo25 appears only here, on Campo100.
                    .SQLTypeName = My.Resources.Application_Tipo25
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo101
                    .SQLTypeName = My.Resources.Application_Tipo02
                    ' Campo101 is the only column in this table whose DefaultValue comes from a
                    ' resource. It keeps AllowNull True, unlike Campo129 in Tabella19 and
                    ' Tabella20, which pairs the same Application_DefaultValue resource with
                    ' AllowNull False.
                    .DefaultValue = My.Resources.Application_DefaultValue
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo102
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                ' Sixteenth and last Rows.Add. Campo101, at index 14, is the only row in this
                ' table with a resource default.
                tblMask.Rows.Add(rowSchema)
                tblRet = tblAlter
            End With
        Catch expOpr As Exception
            MessageBox.Show("Errore nella creazione della tabella " & expOpr.Message)
        End Try
        Return tblRet
    End Function

    ''' <summary>
    ''' Builds Tabella12: the key plus Campo103, Campo78 and Campo76, all Tipo02 and nullable; 4
    ''' columns. Tabella15 and Tabella21 follow the same layout, with a different second column.
    ''' </summary>
    Private Function AlterTabella12() As DatabaseSchemaDataTable
        Dim rowSchema As DatabaseSchemaRow
        Dim tblRet As DatabaseSchemaDataTable = Nothing
        Try
            Dim tblAlter As New DatabaseSchemaDataTable
            ' Tabella12 is added at index 10.
            tblAlter.TableName = My.Resources.Application_Tabella12
            Dim tblMask As DataTable = tblAlter
            With tblMask
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.DorvovikClass_IdClass
                    .SQLTypeName = My.Resources.Application_Int
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = True
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    ' Tabella12, Tabella15 and Tabella21 share one layout: the key, then one
                    ' table-specific Tipo02 column (Campo103 here, Campo108 and Campo132 there),
                    ' then Campo78 and Campo76, both Tipo02. Only Tabella21 marks any of these
                    ' columns as required.
                    .FieldName = My.Resources.Application_Campo103
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo78
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo76
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                ' Fourth and last Rows.Add: Campo78 ends at index 2 and Campo76 at index 3.
                tblMask.Rows.Add(rowSchema)
                tblRet = tblAlter
            End With
        Catch expOpr As Exception
            MessageBox.Show("Errore nella creazione della tabella " & expOpr.Message)
        End Try
        Return tblRet
    End Function

    ''' <summary>
    ''' Builds Tabella13: the key plus Campo104, Campo105, Campo106, Campo98, Campo96, Campo97,
    ''' Campo93, Campo94 and Campo95; 10 columns. The last seven repeat, in the same order and with
    ''' the same types, the matching rows of Tabella19.
    ''' </summary>
    Private Function AlterTabella13() As DatabaseSchemaDataTable
        Dim rowSchema As DatabaseSchemaRow
        Dim tblRet As DatabaseSchemaDataTable = Nothing
        Try
            Dim tblAlter As New DatabaseSchemaDataTable
            ' Tabella13 is added at index 11.
            tblAlter.TableName = My.Resources.Application_Tabella13
            Dim tblMask As DataTable = tblAlter
            With tblMask
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.DorvovikClass_IdClass
                    .SQLTypeName = My.Resources.Application_Int
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = True
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    ' Campo104 and Campo105 appear in this table only.
                    .FieldName = My.Resources.Application_Campo104
                    .SQLTypeName = My.Resources.Application_Tipo23
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo105
                    .SQLTypeName = My.Resources.Application_Tipo15
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo106
                    ' Campo106 sits at index 3 here and at index 4 in Tabella19, where three
                    ' columns stand between the key and it instead of two. Every shared column
                    ' after it is one place further along in Tabella19 as well.
                    .SQLTypeName = My.Resources.Application_Tipo09
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo98
                    .SQLTypeName = My.Resources.Application_Tipo24
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo96
                    .SQLTypeName = My.Resources.Application_Tipo01
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo97
                    .SQLTypeName = My.Resources.Application_Tipo01
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo93
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo94
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo95
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                ' Tenth and last Rows.Add. Campo95 ends at index 9 here and at index 10 in
                ' Tabella19.
                tblMask.Rows.Add(rowSchema)
                tblRet = tblAlter
            End With
        Catch expOpr As Exception
            MessageBox.Show("Errore nella creazione della tabella " & expOpr.Message)
        End Try
        Return tblRet
    End Function

    ''' <summary>
    ''' Builds Tabella14: the key plus Campo78 and Campo107; 3 columns.
    ''' </summary>
    Private Function AlterTabella14() As DatabaseSchemaDataTable
        Dim rowSchema As DatabaseSchemaRow
        Dim tblRet As DatabaseSchemaDataTable = Nothing
        Try
            Dim tblAlter As New DatabaseSchemaDataTable
            ' Tabella14 is added at index 12.
            tblAlter.TableName = My.Resources.Application_Tabella14
            Dim tblMask As DataTable = tblAlter
            With tblMask
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.DorvovikClass_IdClass
                    .SQLTypeName = My.Resources.Application_Int
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = True
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo78
                    ' Campo78 is typed Tipo23 here, while every other table that has it uses
                    ' Tipo02.
                    .SQLTypeName = My.Resources.Application_Tipo23
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    ' Campo107 appears only here. Its Tipo15 type after a Tipo23 column matches
                    ' the start of Tabella11 and Tabella13.
                    .FieldName = My.Resources.Application_Campo107
                    .SQLTypeName = My.Resources.Application_Tipo15
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                ' Third and last Rows.Add: key at 0, Campo78 at 1, Campo107 at 2.
                tblMask.Rows.Add(rowSchema)
                tblRet = tblAlter
            End With
        Catch expOpr As Exception
            MessageBox.Show("Errore nella creazione della tabella " & expOpr.Message)
        End Try
        Return tblRet
    End Function

    ''' <summary>
    ''' Builds Tabella15: the key plus Campo108, Campo78 and Campo76, all Tipo02 and nullable; 4
    ''' columns.
    ''' </summary>
    Private Function AlterTabella15() As DatabaseSchemaDataTable
        Dim rowSchema As DatabaseSchemaRow
        Dim tblRet As DatabaseSchemaDataTable = Nothing
        Try
            Dim tblAlter As New DatabaseSchemaDataTable
            ' Tabella15 is added at index 13.
            tblAlter.TableName = My.Resources.Application_Tabella15
            Dim tblMask As DataTable = tblAlter
            With tblMask
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.DorvovikClass_IdClass
                    .SQLTypeName = My.Resources.Application_Int
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = True
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    ' Campo108 appears in this table only. Apart from it, every row here matches
                    ' Tabella12 in name, type, position and nullability.
                    .FieldName = My.Resources.Application_Campo108
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo78
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo76
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                ' Fourth and last Rows.Add: Campo78 at index 2 and Campo76 at 3, as in Tabella12
                ' and Tabella21.
                tblMask.Rows.Add(rowSchema)
                tblRet = tblAlter
            End With
        Catch expOpr As Exception
            MessageBox.Show("Errore nella creazione della tabella " & expOpr.Message)
        End Try
        Return tblRet
    End Function

    ''' <summary>
    ''' Builds Tabella16: the key plus Campo109, Campo110, Campo111, Campo84, Campo85 and Campo112;
    ''' 7 columns, all nullable after the key.
    ''' </summary>
    Private Function AlterTabella16() As DatabaseSchemaDataTable
        Dim rowSchema As DatabaseSchemaRow
        Dim tblRet As DatabaseSchemaDataTable = Nothing
        Try
            Dim tblAlter As New DatabaseSchemaDataTable
            ' Tabella16 is added at index 14.
            tblAlter.TableName = My.Resources.Application_Tabella16
            Dim tblMask As DataTable = tblAlter
            With tblMask
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.DorvovikClass_IdClass
                    .SQLTypeName = My.Resources.Application_Int
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = True
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo109
                    ' Campo109 uses Application_Int, the same type as the identity keys, but it is
                    ' neither identity nor required.
                    .SQLTypeName = My.Resources.Application_Int
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo110
                    ' Tipo26 is used by Campo110 alone.
                    .SQLTypeName = My.Resources.Application_Tipo26
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo111
                    ' Campo111 is the only Tipo08 column outside Tabella03.
                    .SQLTypeName = My.Resources.Application_Tipo08
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    ' Campo84 takes Application_Int here, like Campo109 above. These two are the
                    ' only Int rows in the DataSet that are not identity keys.
                    .FieldName = My.Resources.Application_Campo84
                    .SQLTypeName = My.Resources.Application_Int
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo85
                    .SQLTypeName = My.Resources.Application_Tipo20
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo112
                    .SQLTypeName = My.Resources.Application_Tipo15
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                ' Seventh and last Rows.Add: Campo84 and Campo85 sit at indexes 4 and 5, and
                ' Campo112 closes the table at 6.
                tblMask.Rows.Add(rowSchema)
                tblRet = tblAlter
            End With
        Catch expOpr As Exception
            MessageBox.Show("Errore nella creazione della tabella " & expOpr.Message)
        End Try
        Return tblRet
    End Function

    ''' <summary>
    ''' Builds Tabella17: ten columns, Campo113 to Campo122, all Tipo10 and nullable. It has no
    ''' DorvovikClass_IdClass key and no identity column, so no column of this table is required.
    ''' </summary>
    Private Function AlterTabella17() As DatabaseSchemaDataTable
        Dim rowSchema As DatabaseSchemaRow
        Dim tblRet As DatabaseSchemaDataTable = Nothing
        Try
            Dim tblAlter As New DatabaseSchemaDataTable
            ' Tabella17 is added at index 15.
            tblAlter.TableName = My.Resources.Application_Tabella17
            Dim tblMask As DataTable = tblAlter
            With tblMask
                ' With no key, the first row is Campo113 at index 0. Campo N then sits at index N
                ' - 113, so Campo122 is at 9.
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo113
                    ' Tipo10 types all ten columns. A change to that resource also reaches Campo42
                    ' of Tabella05 and Campo99 of Tabella11.
                    .SQLTypeName = My.Resources.Application_Tipo10
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    ' Every AllowNull here is True and there is no identity. That makes this the
                    ' only one of the 21 tables with no row marked AllowNull False.
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo114
                    .SQLTypeName = My.Resources.Application_Tipo10
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo115
                    .SQLTypeName = My.Resources.Application_Tipo10
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo116
                    .SQLTypeName = My.Resources.Application_Tipo10
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo117
                    .SQLTypeName = My.Resources.Application_Tipo10
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo118
                    .SQLTypeName = My.Resources.Application_Tipo10
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo119
                    .SQLTypeName = My.Resources.Application_Tipo10
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo120
                    .SQLTypeName = My.Resources.Application_Tipo10
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo121
                    .SQLTypeName = My.Resources.Application_Tipo10
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo122
                    .SQLTypeName = My.Resources.Application_Tipo10
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                ' Tenth and last Rows.Add.
                tblMask.Rows.Add(rowSchema)
                tblRet = tblAlter
            End With
        Catch expOpr As Exception
            MessageBox.Show("Errore nella creazione della tabella " & expOpr.Message)
        End Try
        Return tblRet
    End Function

    ''' <summary>
    ''' Builds Tabella18: the key plus Campo123 to Campo126; 5 columns.
    ''' </summary>
    Private Function AlterTabella18() As DatabaseSchemaDataTable
        Dim rowSchema As DatabaseSchemaRow
        Dim tblRet As DatabaseSchemaDataTable = Nothing
        Try
            Dim tblAlter As New DatabaseSchemaDataTable
            ' Tabella18 is added at index 16.
            tblAlter.TableName = My.Resources.Application_Tabella18
            Dim tblMask As DataTable = tblAlter
            With tblMask
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.DorvovikClass_IdClass
                    .SQLTypeName = My.Resources.Application_Int
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = True
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    ' After the key, Campo123 to Campo126 follow in order, so Campo N is at index
                    ' N - 122: Campo123 at 1, Campo126 at 4.
                    .FieldName = My.Resources.Application_Campo123
                    .SQLTypeName = My.Resources.Application_Tipo04
                    .DefaultValue = String.Empty
                    ' Campo123 is the only required column after the key in this table, and it has
                    ' no default from resources.
                    .AllowNull = False
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo124
                    .SQLTypeName = My.Resources.Application_Tipo01
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo125
                    ' Campo125 shares Tipo16 with Campo50, Campo52 and Campo53 of Tabella07 and
                    ' with Campo130 of Tabella19 and Tabella20.
                    .SQLTypeName = My.Resources.Application_Tipo16
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo126
                    ' Campo126 is the only Tipo07 column outside Tabella03.
                    .SQLTypeName = My.Resources.Application_Tipo07
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                ' Fifth and last Rows.Add. Two of the five rows, the key and Campo123, are
                ' AllowNull False.
                tblMask.Rows.Add(rowSchema)
                tblRet = tblAlter
            End With
        Catch expOpr As Exception
            MessageBox.Show("Errore nella creazione della tabella " & expOpr.Message)
        End Try
        Return tblRet
    End Function

    ''' <summary>
    ''' Builds Tabella19: the key plus 12 columns, 13 in all. Campo106 to Campo95 repeat the rows of
    ''' Tabella13, and Campo129 to Campo131 repeat the rows of Tabella20.
    ''' </summary>
    Private Function AlterTabella19() As DatabaseSchemaDataTable
        Dim rowSchema As DatabaseSchemaRow
        Dim tblRet As DatabaseSchemaDataTable = Nothing
        Try
            Dim tblAlter As New DatabaseSchemaDataTable
            ' Tabella19 is added at index 17.
            tblAlter.TableName = My.Resources.Application_Tabella19
            Dim tblMask As DataTable = tblAlter
            With tblMask
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.DorvovikClass_IdClass
                    .SQLTypeName = My.Resources.Application_Int
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = True
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    ' Campo127 and Campo128 appear in this table only. Their types, Tipo15 and
                    ' Tipo11, are shared with other tables.
                    .FieldName = My.Resources.Application_Campo127
                    .SQLTypeName = My.Resources.Application_Tipo15
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo128
                    .SQLTypeName = My.Resources.Application_Tipo11
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    ' Campo129 is at index 3 both here and in Tabella20, after two table-specific
                    ' columns in each.
                    .FieldName = My.Resources.Application_Campo129
                    .SQLTypeName = My.Resources.Application_Tipo02
                    ' Campo129 pairs a resource default with AllowNull False; Tabella20 defines it
                    ' in the same way, so a change here must be repeated there.
                    .DefaultValue = My.Resources.Application_DefaultValue
                    .AllowNull = False
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo106
                    .SQLTypeName = My.Resources.Application_Tipo09
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo98
                    .SQLTypeName = My.Resources.Application_Tipo24
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo96
                    .SQLTypeName = My.Resources.Application_Tipo01
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo97
                    .SQLTypeName = My.Resources.Application_Tipo01
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo93
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo94
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo95
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    ' Campo130 and Campo131 end this table at indexes 11 and 12; in Tabella20 they
                    ' sit at 4 and 5.
                    .FieldName = My.Resources.Application_Campo130
                    .SQLTypeName = My.Resources.Application_Tipo16
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo131
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                ' Thirteenth and last Rows.Add. Of the 12 columns after the key, Campo129 is the
                ' only one marked AllowNull False.
                tblMask.Rows.Add(rowSchema)
                tblRet = tblAlter
            End With
        Catch expOpr As Exception
            MessageBox.Show("Errore nella creazione della tabella " & expOpr.Message)
        End Try
        Return tblRet
    End Function

    ''' <summary>
    ''' Builds Tabella20: the key plus Campo132, Campo133, Campo129, Campo130 and Campo131; 6
    ''' columns. Campo129, Campo130 and Campo131 match their definitions in Tabella19.
    ''' </summary>
    Private Function AlterTabella20() As DatabaseSchemaDataTable
        Dim rowSchema As DatabaseSchemaRow
        Dim tblRet As DatabaseSchemaDataTable = Nothing
        Try
            Dim tblAlter As New DatabaseSchemaDataTable
            ' Tabella20 is added at index 18.
            tblAlter.TableName = My.Resources.Application_Tabella20
            Dim tblMask As DataTable = tblAlter
            With tblMask
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.DorvovikClass_IdClass
                    .SQLTypeName = My.Resources.Application_Int
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = True
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo132
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    ' Campo132 is nullable here but AllowNull False in Tabella21.
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    ' Campo133 appears in this table only.
                    .FieldName = My.Resources.Application_Campo133
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo129
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = My.Resources.Application_DefaultValue
                    ' Campo129 is the only column after the key that is required here, and the
                    ' only one with a resource default.
                    .AllowNull = False
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo130
                    .SQLTypeName = My.Resources.Application_Tipo16
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo131
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                ' Sixth and last Rows.Add. Campo129, Campo130 and Campo131 come in the same
                ' relative order as in Tabella19, where seven other columns sit between Campo129
                ' and Campo130.
                tblMask.Rows.Add(rowSchema)
                tblRet = tblAlter
            End With
        Catch expOpr As Exception
            MessageBox.Show("Errore nella creazione della tabella " & expOpr.Message)
        End Try
        Return tblRet
    End Function

    ''' <summary>
    ''' Builds Tabella21: the key plus Campo132, Campo78 and Campo76; 4 columns. Campo132 and
    ''' Campo78 have AllowNull False here with no resource default, while the same fields are
    ''' nullable in Tabella20, Tabella09, Tabella12 and Tabella15.
    ''' </summary>
    Private Function AlterTabella21() As DatabaseSchemaDataTable
        Dim rowSchema As DatabaseSchemaRow
        Dim tblRet As DatabaseSchemaDataTable = Nothing
        Try
            Dim tblAlter As New DatabaseSchemaDataTable
            ' Tabella21 is added at index 19, the last of the numeric run; Tabella02 follows it.
            tblAlter.TableName = My.Resources.Application_Tabella21
            Dim tblMask As DataTable = tblAlter
            With tblMask
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.DorvovikClass_IdClass
                    .SQLTypeName = My.Resources.Application_Int
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = True
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo132
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo78
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                tblMask.Rows.Add(rowSchema)
                rowSchema = tblMask.NewRow()
                With rowSchema
                    .FieldName = My.Resources.Application_Campo76
                    .SQLTypeName = My.Resources.Application_Tipo02
                    .DefaultValue = String.Empty
                    ' Campo76 stays nullable, unlike the two columns above it.
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                ' Fourth and last Rows.Add. Counting the key, three of the four rows are AllowNull
                ' False, more than in any other keyed table; Tabella02 also has three, but no key.
                tblMask.Rows.Add(rowSchema)
                tblRet = tblAlter
            End With
        Catch expOpr As Exception
            MessageBox.Show("Errore nella creazione della tabella " & expOpr.Message)
        End Try
        ' This is the last builder called before AlterTabella02. If it returns Nothing,
        ' getTableStruct's next Add throws and AlterTabella02 never runs.
        Return tblRet
    End Function
End Class
End Namespace
