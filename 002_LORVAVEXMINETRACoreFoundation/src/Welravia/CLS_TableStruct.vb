Imports System.Windows.Forms
Imports LORVAVEX.EVRERA.Data.GeneralTables

Namespace Welravia
''' <summary>
''' Holds one private getter per table. Each returns a DatabaseSchemaDataTable whose TableName is
''' the table name and whose rows describe its columns by name, SQL type, default, nullability,
''' identity and initial query. getTableStruct gathers them into one DataSet.
''' </summary>
Public Class CLS_TableStruct
    ''' <summary>
    ''' Defines CATEGORIES, keyed by the identity column CATE_ID.
    ''' </summary>
    Private Function GETCATEGORIES() As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable
        ' Each call builds a new table from scratch, so two calls return two independent tables,
        ' and a change made to one never reaches the other.
        Try
            ''Se declara la tabla
            Dim tblInventory As New DatabaseSchemaDataTable With {.TableName = "CATEGORIES"}
            ' One row variable serves every column in turn. Each column costs exactly one NewRow
            ' call and one Rows.Add call, and a new column must follow the same pair in that
            ' order.
            Dim RowAdd As DatabaseSchemaRow
            ''Se Agregan los campos
            RowAdd = tblInventory.NewRow
            ' CATE_ID also appears as a plain nullable INT in SCIENCELIBRARY and RESOURCEFREEDOM.
            ' Renaming it here does not rename it there.
            RowAdd.FieldName = "CATE_ID"
            RowAdd.SQLTypeName = "INT"
            ' String.Empty and "" are the same value, so the two spellings used across this class
            ' give identical defaults. Which one a row uses changes nothing in the stored schema.
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = False
            ' This is an identity column and is also marked not-null, as every identity column in
            ' this class is.
            RowAdd.IsIdentity = True
            ' None of the seven named columns of CATEGORIES sets an InitializeQuery, so this table
            ' gets no seed statement from this class.
            RowAdd.InitializeQuery = String.Empty
            ' Rows.Add attaches the row built by NewRow, and a row made by NewRow but never added
            ' is not part of the table. Rows keep the order in which they are added, so row order
            ' is the column order.
            tblInventory.Rows.Add(RowAdd)

            ' Assigning a fresh NewRow to RowAdd leaves the CATE_ID row already in Rows unchanged,
            ' because the variable only points at the row currently being filled and Rows.Add has
            ' already stored the earlier one.
            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "CATE_NAME"
            ' NVARCHAR(200) caps CATE_NAME at 200 byte-pairs, which is 200 characters for text in
            ' the Basic Multilingual Plane. A longer value is rejected or cut by the server,
            ' depending on the session's ANSI_WARNINGS setting.
            RowAdd.SQLTypeName = "NVARCHAR(200)"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "CATE_DESCRIPCION"
            ' CATE_DESCRIPCION allows up to 500 such characters, more than twice the limit of
            ' CATE_NAME and CATE_CODIGO.
            RowAdd.SQLTypeName = "NVARCHAR(500)"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "CATE_CODIGO"
            RowAdd.SQLTypeName = "NVARCHAR(200)"
            RowAdd.DefaultValue = ""
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "CATE_IMAGE"
            ' IMAGE is a variable-length binary type holding up to 2^31-1 bytes, so CATE_IMAGE
            ' stores raw bytes, not text.
            RowAdd.SQLTypeName = "IMAGE"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "CATE_ACTIVE"
            ' CATE_ACTIVE is a nullable INT, so it can hold any integer or NULL, not just two
            ' states.
            RowAdd.SQLTypeName = "INT"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "CATE_LABLE"
            ' NVARCHAR(MAX) lifts the length cap up to the server limit of 2^31-1 bytes of storage
            ' per value.
            RowAdd.SQLTypeName = "NVARCHAR(MAX)"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            ' This row and the five after it carry an empty FieldName and SQLTypeName, but they
            ' still count in Rows. CATEGORIES therefore has 13 rows, of which 7 name a column.
            RowAdd.FieldName = ""
            RowAdd.SQLTypeName = ""
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = ""
            RowAdd.SQLTypeName = ""
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = ""
            RowAdd.SQLTypeName = ""
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = ""
            RowAdd.SQLTypeName = ""
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = ""
            RowAdd.SQLTypeName = ""
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = ""
            RowAdd.SQLTypeName = ""
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            ' The return name is assigned only after the last Rows.Add, so it is set only when
            ' every row above succeeded.
            GETCATEGORIES = tblInventory
        Catch ex As Exception
            ' This handler only shows the message, and execution continues past the Try. The
            ' return name stays unset, so the caller receives Nothing. Every getter below handles
            ' errors the same way.
            MessageBox.Show("Opss :) " & vbNewLine & ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Defines the States table. Besides its key and name it carries LBL_POINTER and Lang, and Lang
    ''' has a culture-based default.
    ''' </summary>
    Private Function Getstates() As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable
        ' States is one of three tables here with no identity column. The other two are
        ' RESOURCEFREEDOM and RESOURCEFREEDOMMATRIX.
        Try
            ''Se declara la tabla
            Dim tblinv As New DatabaseSchemaDataTable With {.TableName = "States"}
            Dim rowa As DatabaseSchemaRow
            ''Se Agregan los campos
            rowa = tblinv.NewRow
            ' STAT_KEY is required and is not an identity, so whoever inserts a state must supply
            ' its key.
            rowa.FieldName = "STAT_KEY"
            ' NVARCHAR(5) allows at most five characters. A two-letter key fits, and a six-letter
            ' key does not.
            rowa.SQLTypeName = "NVARCHAR(5)"
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = False
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = "STAT_SPANISH_NAME"
            ' STAT_SPANISH_NAME is capped at 30 characters and accepts null.
            rowa.SQLTypeName = "NVARCHAR(30)"
            rowa.DefaultValue = ""
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            ' This blank row sits between two named columns, at index 2, so LBL_POINTER lands at
            ' index 3 rather than 2. Positions in Rows count blank rows as well as named ones.
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = ""
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = "LBL_POINTER"
            ' LBL_POINTER is VARCHAR(50) here and in THEUSERS and THEUSERS_DESIGNER. It is
            ' nvarchar(max) in STRINGCONTRIBUTOR and int in CONTRIBUTOR, so values moved between
            ' these tables may need conversion.
            rowa.SQLTypeName = "VARCHAR(50)"
            rowa.DefaultValue = ""
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = ""
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = ""
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = ""
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = ""
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = ""
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = ""
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = ""
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = ""
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = ""
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            ' String.Format with an empty format string ignores its arguments and returns an empty
            ' string. Neither DefaultValue nor InitializeQuery on this row therefore depends on
            ' the current directory.
            rowa.DefaultValue = String.Format("", Environment.CurrentDirectory)
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Format("", Environment.CurrentDirectory)
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = ""
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = ""
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            ' This Format call also has an empty format string, so its two extra arguments have no
            ' effect on the result.
            rowa.InitializeQuery = String.Format("", "", "")
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = ""
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = ""
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = ""
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = ""
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = ""
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = ""
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = ""
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = ""
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = ""
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = ""
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            ' Lang sits at index 28 of Rows, after 24 blank rows that follow LBL_POINTER. Of the
            ' 30 rows in States, only 5 name a column, so code reading this row by position must
            ' count the blank rows too.
            rowa.FieldName = "Lang"
            rowa.SQLTypeName = "NVARCHAR(30)"
            ' The culture name is wrapped in single quotes so the default is an SQL string
            ' literal. With culture es-MX this gives 'es-MX'. It is read from the calling thread
            ' each time this method runs, so the stored default follows that thread's culture, not
            ' the database server's.
            rowa.DefaultValue = $"'{Threading.Thread.CurrentThread.CurrentCulture.Name}'"
            ' Lang is the only column in this class whose DefaultValue is computed when the method
            ' runs. Two calls on threads with different cultures therefore yield different schema
            ' tables.
            rowa.AllowNull = True
            rowa.IsIdentity = False
            ' This is the same culture name as the default but without the quotes, so es-MX is
            ' stored here as es-MX.
            rowa.InitializeQuery = $"{Threading.Thread.CurrentThread.CurrentCulture.Name}"
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = ""
            tblinv.Rows.Add(rowa)
            ' The return name is set only after the final blank row is added. A failure while
            ' reading the culture name leaves it unset.
            Getstates = tblinv
        Catch ex As Exception
            ' This handler builds its text with String.Format and a {0} placeholder, which
            ' produces the same message as the plain concatenation most other getters use.
            MessageBox.Show(String.Format("Opss :) " & vbNewLine & "{0}", ex.Message))
        End Try

    End Function
    ''' <summary>
    ''' Defines SCIENCELIBRARY, keyed by the identity column SCLIB_ID. CATE_ID, ESTS_ID and
    ''' SCLIB_MESSAGES all accept null.
    ''' </summary>
    Private Function GETSCIENCELIBRARY() As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable
        ' The whole build sits in the Try, so one failing row discards the rows already added.
        Try
            ''Se declara la tabla
            Dim tblInventory As New DatabaseSchemaDataTable With {.TableName = "SCIENCELIBRARY"}
            Dim RowAdd As DatabaseSchemaRow
            ''Se Agregan los campos
            RowAdd = tblInventory.NewRow
            ' SCLIB_ID is the identity, so the server numbers the rows of this table independently
            ' of every other table defined here.
            RowAdd.FieldName = "SCLIB_ID"
            RowAdd.SQLTypeName = "INT"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = False
            RowAdd.IsIdentity = True
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            '  CATE_ID
            RowAdd = tblInventory.NewRow
            ' This column has the same name and type as the identity of CATEGORIES, with no
            ' relation declared here and null allowed.
            RowAdd.FieldName = "CATE_ID"
            RowAdd.SQLTypeName = "INT"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            '  ESTS_ID
            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "ESTS_ID"
            ' ESTS_ID here is NVARCHAR(MAX), whereas ESTS_Id in RESOURCEFREEDOM,
            ' RESOURCEFREEDOMMATRIX and RESOURCESOURCES is INT. Comparing them needs a conversion
            ' on one side.
            RowAdd.SQLTypeName = "NVARCHAR(MAX)"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            '  SCLIB_MESSAGES
            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "SCLIB_MESSAGES"
            ' SCLIB_MESSAGES is also NVARCHAR(MAX), so both text columns of this table share the
            ' same length limit.
            RowAdd.SQLTypeName = "NVARCHAR(MAX)"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            ' This getter adds no blank rows, so its Rows.Count of 4 equals its number of named
            ' columns.
            GETSCIENCELIBRARY = tblInventory
        Catch ex As Exception
            ' MessageBox.Show is modal, so the build pauses here until the user closes the box.
            ' Only then does this method return Nothing to getTableStruct.
            MessageBox.Show("Opss :) " & vbNewLine & ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Defines RESOURCEFREEDOM, which has no identity column. USER_ID and ESTS_Id are both
    ''' required, so every insert must supply both.
    ''' </summary>
    Private Function GETRESOURCEFREEDOM() As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable
        ' The table is rebuilt on each call, so the ISVISIBLE value set below belongs to that
        ' call's table only.
        Try
            ''Se declara la tabla
            Dim tblInventory As New DatabaseSchemaDataTable With {.TableName = "RESOURCEFREEDOM"}
            Dim RowAdd As DatabaseSchemaRow
            ''Se Agregan los campos
            RowAdd = tblInventory.NewRow
            ' USER_ID is required here, in RESOURCEFREEDOMMATRIX and in RESOURCESOURCES, while
            ' DIRECTOR leaves its USER_ID nullable.
            RowAdd.FieldName = "USER_ID"
            RowAdd.SQLTypeName = "INT"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = False
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            ' ESTS_Id is required here but nullable in RESOURCEFREEDOMMATRIX, so the same pair of
            ' values is checked more strictly in this table.
            RowAdd.FieldName = "ESTS_Id"
            RowAdd.SQLTypeName = "INT"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = False
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            ' CATE_ID is the only nullable INT among the first three columns. A row can be stored
            ' without a category as long as USER_ID and ESTS_Id are given.
            RowAdd.FieldName = "CATE_ID"
            RowAdd.SQLTypeName = "INT"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "KEY_STAT_DEL"
            ' VARCHAR(1) holds a single non-Unicode character. A longer value is rejected or cut
            ' by the server, depending on ANSI_WARNINGS.
            RowAdd.SQLTypeName = "VARCHAR(1)"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            ' KEY_STAT is an INT while KEY_STAT_DEL is a one-character string, so the two columns
            ' take different kinds of values.
            RowAdd.FieldName = "KEY_STAT"
            RowAdd.SQLTypeName = "INT"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = ""
            RowAdd.SQLTypeName = ""
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = False
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = ""
            RowAdd.SQLTypeName = ""
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = ""
            RowAdd.SQLTypeName = ""
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = ""
            RowAdd.SQLTypeName = ""
            RowAdd.DefaultValue = ""
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = ""
            RowAdd.SQLTypeName = ""
            RowAdd.DefaultValue = ""
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = ""
            RowAdd.SQLTypeName = ""
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = ""
            RowAdd.SQLTypeName = ""
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = ""
            RowAdd.SQLTypeName = ""
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            ' String.Empty here and "" in the blank rows above are the same value, so this last
            ' row's name and type match those rows.
            RowAdd.FieldName = String.Empty
            RowAdd.SQLTypeName = String.Empty
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = False
            RowAdd.IsIdentity = False
            ' ISVISIBLE is set through the row indexer by column name, not through a typed
            ' property. If the schema table has no column of that name, the indexer throws and the
            ' whole table is lost to the catch below.
            RowAdd("ISVISIBLE") = False
            RowAdd.InitializeQuery = ""
            tblInventory.Rows.Add(RowAdd)

            ' RESOURCEFREEDOM ends with 14 rows: 5 named columns, 8 blank rows and the final
            ' ISVISIBLE row.
            GETRESOURCEFREEDOM = tblInventory
        Catch ex As Exception
            MessageBox.Show("Opss :) " & vbNewLine & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Defines DIRECTOR, keyed by the identity column DIRE_ID. Every other column, including
    ''' USER_ID and DIRE_CREATE_AT, accepts null.
    ''' </summary>
    Private Function GETDIRECTOR() As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable
        ' The Try spans every row, so a failure anywhere leaves DIRECTOR unbuilt and the caller
        ' receives Nothing.
        Try
            ''Se declara la tabla
            Dim tblInventory As New DatabaseSchemaDataTable With {.TableName = "DIRECTOR"}
            Dim RowAdd As DatabaseSchemaRow
            ''Se Agregan los campos
            RowAdd = tblInventory.NewRow
            ' DIRE_ID is the identity, and it is the only column of DIRECTOR that refuses null.
            RowAdd.FieldName = "DIRE_ID"
            RowAdd.SQLTypeName = "INT"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = False
            RowAdd.IsIdentity = True
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            ' NAME_DIRE_EXT and NAME_DIRE_INT share the type NVARCHAR(200), so a value fits in one
            ' exactly when it fits in the other.
            RowAdd.FieldName = "NAME_DIRE_EXT"
            RowAdd.SQLTypeName = "NVARCHAR(200)"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "NAME_DIRE_INT"
            RowAdd.SQLTypeName = "NVARCHAR(200)"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "USER_ID"
            RowAdd.SQLTypeName = "INT"
            RowAdd.DefaultValue = String.Empty
            ' Unlike USER_ID in RESOURCEFREEDOM, RESOURCEFREEDOMMATRIX and RESOURCESOURCES, this
            ' one accepts null, so a director row can be stored without it.
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "DIRE_KEY_CLST"
            ' DIRE_KEY_CLST is text of unlimited length up to the server maximum, not an INT, even
            ' though several other key-like columns here are INT.
            RowAdd.SQLTypeName = "NVARCHAR(MAX)"
            RowAdd.DefaultValue = ""
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "DIRE_CREATE_AT"
            ' Type names are passed as written, and DATETIME stores date and time rounded to
            ' increments of .000, .003 or .007 seconds.
            RowAdd.SQLTypeName = "Datetime"
            RowAdd.DefaultValue = ""
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = ""
            RowAdd.SQLTypeName = ""
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = ""
            RowAdd.SQLTypeName = ""
            RowAdd.DefaultValue = ""
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = ""
            RowAdd.SQLTypeName = ""
            RowAdd.DefaultValue = ""
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = ""
            tblInventory.Rows.Add(RowAdd)

            ' DIRECTOR has 9 rows: 6 named columns followed by 3 blank rows.
            GETDIRECTOR = tblInventory
        Catch ex As Exception
            ' The box shows the fixed prefix, a line break from vbNewLine, and then the
            ' exception's own message.
            MessageBox.Show("Opss :) " & vbNewLine & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Defines RESOURCEFREEDOMMATRIX, which has no identity column. USER_ID and ESCLST_Id are
    ''' required, and the rest accept null.
    ''' </summary>
    Private Function GETRESOURCEFREEDOMMATRIX() As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable
        ' As in the other getters, the table is new on each call, so its ISVISIBLE row is never
        ' shared with another data set.
        Try
            ''Se declara la tabla
            Dim tblInventory As New DatabaseSchemaDataTable With {.TableName = "RESOURCEFREEDOMMATRIX"}
            Dim RowAdd As DatabaseSchemaRow
            ' USER_ID
            RowAdd = tblInventory.NewRow
            ' USER_ID is the first column and is required, so every row of this table must carry a
            ' user value.
            RowAdd.FieldName = "USER_ID"
            RowAdd.SQLTypeName = "INT"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = False
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            ' ESTS_Id
            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "ESTS_Id"
            RowAdd.SQLTypeName = "INT"
            RowAdd.DefaultValue = String.Empty
            ' ESTS_Id accepts null here, while RESOURCEFREEDOM requires it.
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            ' RESO_ID
            RowAdd = tblInventory.NewRow
            ' RESO_ID has the same name and type as the identity of RESOURCESOURCES. Here it is
            ' nullable, and no relation between the two is declared in this class.
            RowAdd.FieldName = "RESO_ID"
            RowAdd.SQLTypeName = "INT"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            ' RESO_COMMENT
            RowAdd = tblInventory.NewRow
            ' RESO_COMMENT, ESTS_ID_TP_RE_S, RESO_STAT, ESCLST_Id and KEY_RE_F also appear in
            ' RESOURCESOURCES with the same types. A type change to one of them should be weighed
            ' for both tables.
            RowAdd.FieldName = "RESO_COMMENT"
            RowAdd.SQLTypeName = "NVARCHAR(MAX)"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            ' ESTS_ID_TP_RE_S
            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "ESTS_ID_TP_RE_S"
            RowAdd.SQLTypeName = "INT"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            ' RESO_STAT
            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "RESO_STAT"
            RowAdd.SQLTypeName = "INT"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            ' ESCLST_Id
            RowAdd = tblInventory.NewRow
            ' This column is required here, unlike the nullable ESCLST_Id of RESOURCESOURCES, so
            ' each insert into this table must carry a value for it.
            RowAdd.FieldName = "ESCLST_Id"
            RowAdd.SQLTypeName = "INT"
            RowAdd.DefaultValue = ""
            RowAdd.AllowNull = False
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            ' KEY_RE_F
            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "KEY_RE_F"
            ' VARCHAR(10) holds up to ten non-Unicode characters, and the same limit applies to
            ' KEY_RE_F in RESOURCESOURCES.
            RowAdd.SQLTypeName = "VARCHAR(10)"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = ""
            RowAdd.SQLTypeName = ""
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = ""
            RowAdd.SQLTypeName = ""
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = String.Empty
            RowAdd.SQLTypeName = String.Empty
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = False
            RowAdd.IsIdentity = False
            ' ISVISIBLE is set by column name, as in RESOURCEFREEDOM, and it fails the same way if
            ' that column is absent.
            RowAdd("ISVISIBLE") = False
            RowAdd.InitializeQuery = ""
            tblInventory.Rows.Add(RowAdd)
            ' RESOURCEFREEDOMMATRIX ends with 11 rows: 8 named columns, 2 blank rows and the
            ' ISVISIBLE row.
            GETRESOURCEFREEDOMMATRIX = tblInventory
        Catch ex As Exception
            ' If this getter fails, getTableStruct has already added the eleven tables before it.
            ' Those tables are lost along with the data set, because that function returns
            ' Nothing.
            MessageBox.Show("Opss :) " & vbNewLine & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Defines FORMULAS. Its last row carries the seed insert for the table.
    ''' </summary>
    Private Function Getformulas() As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable
        ' FORMULAS is the only table here that carries a seed statement, so it is the only one
        ' whose creation can also put a row into the database.
        Try
            ''Se declara la tabla
            Dim tblinv As New DatabaseSchemaDataTable With {.TableName = "FORMULAS"}
            Dim rowa As DatabaseSchemaRow
            ''Se Agregan los campos
            rowa = tblinv.NewRow
            rowa.FieldName = "SYST_Id"
            ' Type names are plain text and their case varies between tables, and SQL Server reads
            ' int and INT alike.
            rowa.SQLTypeName = "int"
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = False
            ' SYST_Id is the identity, so the seed insert on the last row names only SYST_FORMULAS
            ' and leaves this value to the server.
            rowa.IsIdentity = True
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = "SYST_FORMULAS"
            ' nvarchar(max) lets SYST_FORMULAS hold a long text, and the seed stores just the
            ' one-character string '1' in it.
            rowa.SQLTypeName = "nvarchar(max)"
            rowa.DefaultValue = String.Empty
            ' This column is required and has no default here, so every insert into this table
            ' must supply it. The seed insert on the last row does so.
            rowa.AllowNull = False
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            ' Four blank rows follow the two named columns, so the seed row ends up at index 6 of
            ' Rows.
            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = ""
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = String.Empty
            rowa.SQLTypeName = String.Empty
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = False
            rowa.IsIdentity = False
            ' ISVISIBLE is set by name here too, before the seed query on the same row.
            rowa("ISVISIBLE") = False
            ' This is the only InitializeQuery in this class written as an SQL statement. It
            ' inserts one row that gives SYST_FORMULAS the value '1'.
            rowa.InitializeQuery = "insert into [dbo].[Formulas]    ([SYST_FORMULAS])     values ('1')"
            tblinv.Rows.Add(rowa)
            ' The seed statement writes [dbo].[Formulas] while TableName is FORMULAS. Both name
            ' the same table only where the database collation ignores case in identifiers.
            Getformulas = tblinv
        Catch ex As Exception
            ' A failure here costs the data set its FORMULAS table and with it the only seed
            ' statement built by this class.
            MessageBox.Show("Opss :) " & vbNewLine & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Defines STRINGCONTRIBUTOR with only two columns, the identity Id_String and a nullable
    ''' LBL_POINTER.
    ''' </summary>
    Private Function Getstringcontributor() As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable
        ' STRINGCONTRIBUTOR is built with no blank rows at all, unlike most of its neighbours.
        Try
            ''Se declara la tabla
            Dim tblinv As New DatabaseSchemaDataTable With {.TableName = "STRINGCONTRIBUTOR"}
            Dim rowa As DatabaseSchemaRow
            ''Se Agregan los campos
            rowa = tblinv.NewRow
            ' Id_String is the identity, and it is the only required column of this table.
            rowa.FieldName = "Id_String"
            rowa.SQLTypeName = "int"
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = False
            rowa.IsIdentity = True
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = "LBL_POINTER"
            ' LBL_POINTER here is nvarchar(max), wider than the VARCHAR(50) used under the same
            ' name in States and THEUSERS.
            rowa.SQLTypeName = "nvarchar(max)"
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)


            ' Rows.Count is 2, the smallest table built in this class.
            Getstringcontributor = tblinv
        Catch ex As Exception
            ' This handler formats its message with {0}, which gives the same text as plain
            ' concatenation.
            MessageBox.Show(String.Format("Opss :) " & vbNewLine & "{0}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Defines CONTRIBUTORS, keyed by the identity column Id_Contributors. Id_Contributor and
    ''' FORM_ID are required.
    ''' </summary>
    Private Function Getcontributors() As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable
        ' CONTRIBUTORS has three required columns, so an insert must supply Id_Contributor and
        ' FORM_ID, while the server fills Id_Contributors.
        Try
            ''Se declara la tabla
            Dim tblinv As New DatabaseSchemaDataTable With {.TableName = "CONTRIBUTORS"}
            Dim rowa As DatabaseSchemaRow
            ''Se Agregan los campos
            rowa = tblinv.NewRow
            ' Id_Contributors differs from Id_Contributor on the next row only by its final s, so
            ' the two are easy to confuse when editing this table.
            rowa.FieldName = "Id_Contributors"
            rowa.SQLTypeName = "int"
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = False
            rowa.IsIdentity = True
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            ' This column has the same name and type as the identity column of CONTRIBUTOR. No
            ' relation is declared in this class, so keeping the values matched falls to the code
            ' that writes rows.
            rowa.FieldName = "Id_Contributor"
            rowa.SQLTypeName = "int"
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = False
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            ' This column has the same name and type as the identity column of THEUSERS, again
            ' with no relation declared here.
            rowa.FieldName = "FORM_ID"
            rowa.SQLTypeName = "int"
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = False
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = False
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            ' CONTRIBUTORS has 7 rows: 3 named columns and 4 blank rows.
            Getcontributors = tblinv
        Catch ex As Exception
            ' CONTRIBUTORS is added last in getTableStruct, so a failure here discards a data set
            ' that already holds fifteen tables.
            MessageBox.Show("Opss :) " & vbNewLine & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Defines COUNTRY, keyed by the identity column CNTY_ID.
    ''' </summary>
    Private Function Getcountry() As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable
        Try
            ''Se declara la tabla
            Dim tblinv As New DatabaseSchemaDataTable With {.TableName = "COUNTRY"}
            Dim rowa As DatabaseSchemaRow
            ''Se Agregan los campos
            rowa = tblinv.NewRow
            ' CNTY_ID is the identity. CITYS refers to it by name only, through a nullable column.
            rowa.FieldName = "CNTY_ID"
            rowa.SQLTypeName = "INT"
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = False
            rowa.IsIdentity = True
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = "CNTY_NAME"
            ' nvarchar(50) caps country names at 50 characters.
            rowa.SQLTypeName = "nvarchar(50)"
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = "CODE"
            ' CHAR(3) is fixed width, so the server pads a shorter code with spaces to three
            ' characters.
            rowa.SQLTypeName = "CHAR(3)"
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = "IMAGE_FLAG"
            ' IMAGE_FLAG is text, nvarchar(max), not the binary IMAGE type used by CATE_IMAGE, so
            ' it holds characters rather than bytes.
            rowa.SQLTypeName = "nvarchar(max)"
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = "CNTY_STAT"
            ' CNTY_STAT is a nullable int, as are the status columns of RESOURCESOURCES and
            ' PAYMENTFORMS.
            rowa.SQLTypeName = "int"
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)
            ' COUNTRY has 17 rows: 5 named columns and 12 blank rows.
            Getcountry = tblinv
        Catch ex As Exception
            MessageBox.Show("Opss :) " & vbNewLine & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Defines RESOURCESOURCES, keyed by the identity column RESO_ID.
    ''' </summary>
    Private Function GETRESOURCESOURCES() As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable
        ' RESOURCESOURCES has no blank rows, and its 11 named columns are the most of any table
        ' built here.
        Try
            ''Se declara la tabla
            Dim tblInventory As New DatabaseSchemaDataTable With {.TableName = "RESOURCESOURCES"}
            Dim RowAdd As DatabaseSchemaRow
            ''Se Agregan los campos
            RowAdd = tblInventory.NewRow
            ' RESO_ID is the identity, and RESOURCEFREEDOMMATRIX repeats its name as a nullable
            ' INT.
            RowAdd.FieldName = "RESO_ID"
            RowAdd.SQLTypeName = "INT"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = False
            RowAdd.IsIdentity = True
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "RESO_NAME"
            RowAdd.SQLTypeName = "NVARCHAR(200)"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "RESO_SOURCE"
            ' RESO_SOURCE is unlimited text up to the server maximum, while RESO_NAME beside it is
            ' capped at 200 characters.
            RowAdd.SQLTypeName = "NVARCHAR(MAX)"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)


            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "RESO_FECHA_CRE"
            ' RESO_FECHA_CRE uses DATETIME, with the same rounding of fractional seconds as
            ' DIRE_CREATE_AT in DIRECTOR.
            RowAdd.SQLTypeName = "DATETIME"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "RESO_STAT"
            RowAdd.SQLTypeName = "INT"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)


            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "USER_ID"
            RowAdd.SQLTypeName = "INT"
            RowAdd.DefaultValue = String.Empty
            ' USER_ID is required, while every other column after the identity accepts null.
            RowAdd.AllowNull = False
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            ' ESTS_Id
            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "ESTS_Id"
            RowAdd.SQLTypeName = "INT"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "RESO_COMMENT"
            RowAdd.SQLTypeName = "NVARCHAR(MAX)"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "ESTS_ID_TP_RE_S"
            RowAdd.SQLTypeName = "INT"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "ESCLST_Id"
            RowAdd.SQLTypeName = "INT"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            ' KEY_RE_F
            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "KEY_RE_F"
            RowAdd.SQLTypeName = "VARCHAR(10)"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)
            ' All 11 rows name a column, so Rows.Count here equals the column count.
            GETRESOURCESOURCES = tblInventory
        Catch ex As Exception
            MessageBox.Show("Opss :) " & vbNewLine & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Defines THEUSERS, keyed by the identity column FORM_ID.
    ''' </summary>
    Private Function GETTHEUSERS() As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable
        ' THEUSERS and THEUSERS_DESIGNER are built from the same four-row pattern. Only the second
        ' column differs between them.
        Try
            ''Se declara la tabla
            Dim tblInventory As New DatabaseSchemaDataTable With {.TableName = "THEUSERS"}
            Dim RowAdd As DatabaseSchemaRow
            ''Se Agregan los campos
            RowAdd = tblInventory.NewRow
            ' FORM_ID is the identity. CONTRIBUTORS holds a required INT with the same name.
            RowAdd.FieldName = "FORM_ID"
            RowAdd.SQLTypeName = "INT"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = False
            RowAdd.IsIdentity = True
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "FORM_CODE"
            ' FORM_CODE is a nullable INT, so it can hold any integer value or none.
            RowAdd.SQLTypeName = "INT"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "LBL_POINTER"
            RowAdd.SQLTypeName = "VARCHAR(50)"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "COL_ID"
            ' COL_ID is text, NVARCHAR(MAX), so it can hold values that are not integers.
            RowAdd.SQLTypeName = "NVARCHAR(MAX)"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            ' THEUSERS has 4 rows and no blank rows.
            GETTHEUSERS = tblInventory
        Catch ex As Exception
            MessageBox.Show("Opss :) " & vbNewLine & ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Defines CONTRIBUTOR, keyed by the identity column Id_Contributor.
    ''' </summary>
    Private Function Getcontributor() As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable
        ' Id_Contributor is the identity of CONTRIBUTOR. CONTRIBUTORS repeats the name as a
        ' required column.
        Try
            ''Se declara la tabla
            Dim tblinv As New DatabaseSchemaDataTable With {.TableName = "CONTRIBUTOR"}
            Dim rowa As DatabaseSchemaRow
            ''Se Agregan los campos
            rowa = tblinv.NewRow
            rowa.FieldName = "Id_Contributor"
            rowa.SQLTypeName = "int"
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = False
            rowa.IsIdentity = True
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = "CONT_NAME"
            rowa.SQLTypeName = "nvarchar(max)"
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = "LBL_POINTER"
            ' LBL_POINTER is an int here, so text values kept under the same name in States or
            ' THEUSERS cannot be copied into it without conversion.
            rowa.SQLTypeName = "int"
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            ' CONTRIBUTOR has 9 rows: 3 named columns and 6 blank rows.
            Getcontributor = tblinv
        Catch ex As Exception
            MessageBox.Show("Opss :) " & vbNewLine & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Defines CITYS, keyed by the identity column IdCity.
    ''' </summary>
    Private Function Getcitys() As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable
        Try
            ''Se declara la tabla
            Dim tblinv As New DatabaseSchemaDataTable With {.TableName = "CITYS"}
            Dim rowa As DatabaseSchemaRow
            ''Se Agregan los campos
            rowa = tblinv.NewRow
            ' IdCity is the identity of CITYS and is the table's only required column.
            rowa.FieldName = "IdCity"
            rowa.SQLTypeName = "int"
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = False
            rowa.IsIdentity = True
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = "CITY_NAME"
            ' nvarchar(100) caps city names at 100 characters, twice the 50 allowed for country
            ' names.
            rowa.SQLTypeName = "nvarchar(100)"
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            ' This column has the same name and type as the identity column of COUNTRY. Nothing in
            ' this class declares a relation between them, and this column accepts null.
            rowa.FieldName = "CNTY_ID"
            rowa.SQLTypeName = "int"
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = ""
            rowa.SQLTypeName = ""
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            ' CITYS has 10 rows: 3 named columns and 7 blank rows.
            Getcitys = tblinv
        Catch ex As Exception
            MessageBox.Show("Opss :) " & vbNewLine & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Defines THEUSERS_DESIGNER, which has the same shape as THEUSERS except that FORM_CODE is
    ''' replaced by FORM_ID_USER. A change to one table should be weighed against the other.
    ''' </summary>
    Private Function GETTHEUSERS_DESIGNER() As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable
        Try
            ''Se declara la tabla
            Dim tblInventory As New DatabaseSchemaDataTable With {.TableName = "THEUSERS_DESIGNER"}
            Dim RowAdd As DatabaseSchemaRow
            ''Se Agregan los campos
            RowAdd = tblInventory.NewRow
            ' This FORM_ID is a separate identity from FORM_ID in THEUSERS. The server numbers
            ' each table on its own, so the same value can appear in both for unrelated rows.
            RowAdd.FieldName = "FORM_ID"
            RowAdd.SQLTypeName = "INT"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = False
            RowAdd.IsIdentity = True
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            ' FORM_ID_USER has the same type as the FORM_ID of THEUSERS, but no relation between
            ' them is declared in this class, and it accepts null.
            RowAdd.FieldName = "FORM_ID_USER"
            RowAdd.SQLTypeName = "INT"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "LBL_POINTER"
            RowAdd.SQLTypeName = "VARCHAR(50)"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            RowAdd = tblInventory.NewRow
            RowAdd.FieldName = "COL_ID"
            RowAdd.SQLTypeName = "NVARCHAR(MAX)"
            RowAdd.DefaultValue = String.Empty
            RowAdd.AllowNull = True
            RowAdd.IsIdentity = False
            RowAdd.InitializeQuery = String.Empty
            tblInventory.Rows.Add(RowAdd)

            ' THEUSERS_DESIGNER has 4 rows and no blank rows, the same count as THEUSERS.
            GETTHEUSERS_DESIGNER = tblInventory
        Catch ex As Exception
            MessageBox.Show("Opss :) " & vbNewLine & ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Defines PAYMENTFORMS, keyed by the identity column PAYMENT_ID.
    ''' </summary>
    Private Function Getpaymentforms() As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable
        Try
            ''Se declara la tabla
            Dim tblinv As New DatabaseSchemaDataTable With {.TableName = "PAYMENTFORMS"}
            Dim rowa As DatabaseSchemaRow
            ''Se Agregan los campos
            rowa = tblinv.NewRow
            ' PAYMENT_ID is the identity, and it is the only required column of PAYMENTFORMS.
            rowa.FieldName = "PAYMENT_ID"
            rowa.SQLTypeName = "int"
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = False
            rowa.IsIdentity = True
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = "PAYMENT_NAME"
            ' nvarchar(150) caps payment names at 150 characters.
            rowa.SQLTypeName = "nvarchar(150)"
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)
            rowa = tblinv.NewRow
            rowa.FieldName = "PAYMENT_CODE"
            ' CHAR(2) is fixed width, so a one-letter code is stored padded to two characters.
            rowa.SQLTypeName = "CHAR(2)"
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)

            rowa = tblinv.NewRow
            rowa.FieldName = "PAYMENT_STAT"
            rowa.SQLTypeName = "int"
            rowa.DefaultValue = String.Empty
            rowa.AllowNull = True
            rowa.IsIdentity = False
            rowa.InitializeQuery = String.Empty
            tblinv.Rows.Add(rowa)
            ' PAYMENTFORMS has 4 rows, all of them named columns.
            Getpaymentforms = tblinv
        Catch ex As Exception
            ' This handler formats its message with a {0} placeholder, the same style used by
            ' Getstates and Getstringcontributor.
            MessageBox.Show(String.Format("Opss :) " & vbNewLine & "{0}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Builds and returns the full schema set, one table per getter. It returns Nothing if any
    ''' table fails.
    ''' </summary>
    Public Shared Function getTableStruct() As DataSet
        ' The getters are private instance methods, so this shared entry point needs an instance
        ' to call them.
        Dim TableStruct As New CLS_TableStruct
        ' The string passed here becomes the DataSetName, which WriteXml uses as the name of the
        ' root element.
        Dim ds As New DataSet("LORVAVEX.DATA.TableSTRUCT")
        ' The data set is created before the Try, so it exists when the catch runs, but it is not
        ' returned in that case.
        Try

            ' Tables enter the data set in the order of these calls, and ds.Tables lists them in
            ' that order.
            Dim DbSchemaTables As DatabaseSchemaDataTable = TableStruct.GETCATEGORIES()
            ' Each getter builds a fresh table, so no table is ever added to two data sets. The
            ' data set rejects a second table with the same TableName, so every getter must keep a
            ' distinct name.
            ds.Tables.Add(DbSchemaTables)

            ' Reassigning the variable does not touch the table just added, because the data set
            ' keeps its own reference.
            DbSchemaTables = TableStruct.Getstates()
            ' Each getter runs only after the previous table was added. An exception from a
            ' Nothing result jumps straight to the catch, so the getters after the failing one are
            ' never called.
            ds.Tables.Add(DbSchemaTables)

            DbSchemaTables = TableStruct.GETSCIENCELIBRARY()
            ds.Tables.Add(DbSchemaTables)

            ' The add order differs from the order in which the getters are declared. COUNTRY is
            ' declared tenth but added fourth, at index 3 of ds.Tables.
            DbSchemaTables = TableStruct.Getcountry()
            ds.Tables.Add(DbSchemaTables)

            DbSchemaTables = TableStruct.GETRESOURCESOURCES()
            ' RESOURCESOURCES enters at index 4, well before RESOURCEFREEDOMMATRIX at index 12,
            ' which shares several of its columns.
            ds.Tables.Add(DbSchemaTables)

            DbSchemaTables = TableStruct.GETTHEUSERS()
            ds.Tables.Add(DbSchemaTables)

            DbSchemaTables = TableStruct.Getcontributor()
            ' CONTRIBUTOR enters at index 6, while CONTRIBUTORS, whose Id_Contributor shares this
            ' table's identity name, comes last at index 15.
            ds.Tables.Add(DbSchemaTables)

            DbSchemaTables = TableStruct.Getcitys()
            ' CITYS enters at index 7, after COUNTRY at index 3, the table whose identity name
            ' CITYS repeats.
            ds.Tables.Add(DbSchemaTables)

            DbSchemaTables = TableStruct.GETTHEUSERS_DESIGNER()
            ds.Tables.Add(DbSchemaTables)

            DbSchemaTables = TableStruct.Getpaymentforms()
            ' PAYMENTFORMS enters at index 9.
            ds.Tables.Add(DbSchemaTables)

            DbSchemaTables = TableStruct.GETDIRECTOR()
            ds.Tables.Add(DbSchemaTables)

            DbSchemaTables = TableStruct.GETRESOURCEFREEDOM()
            ' RESOURCEFREEDOM enters at index 11, directly before RESOURCEFREEDOMMATRIX.
            ds.Tables.Add(DbSchemaTables)

            DbSchemaTables = TableStruct.GETRESOURCEFREEDOMMATRIX()
            ds.Tables.Add(DbSchemaTables)

            DbSchemaTables = TableStruct.Getformulas()
            ' FORMULAS enters at index 13. Its seed statement travels with its last row inside the
            ' data set.
            ds.Tables.Add(DbSchemaTables)

            DbSchemaTables = TableStruct.Getstringcontributor()
            ds.Tables.Add(DbSchemaTables)

            DbSchemaTables = TableStruct.Getcontributors()
            ' CONTRIBUTORS is the sixteenth table added, so a complete data set holds 16 tables,
            ' at indexes 0 through 15.
            ds.Tables.Add(DbSchemaTables)

            ' This line is reached only when every getter returned a table. If one failed, its own
            ' handler has already shown a message and returned Nothing. Tables.Add then throws,
            ' and this function returns Nothing instead of a partial data set.
            getTableStruct = ds
        Catch ex As Exception
            ' A failing getter shows its own message first. The Add of its Nothing result then
            ' lands here, so one broken table produces two message boxes.
            MessageBox.Show(String.Format("Opss :) " & vbNewLine & "This Error in {0} :  {1}", ex.TargetSite.Name, ex.Message), "Error en el modelo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function
End Class
End Namespace
