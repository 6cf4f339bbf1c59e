' Describes the columns of two database tables as data: each private function fills a
' DatabaseSchemaDataTable with one DatabaseSchemaRow per column, holding its field name, SQL type
' constant, default, nullability, identity flag and setup query. All names, types and query texts
' come from DatabaseNames and DatabaseValues constants. This file therefore fixes which columns
' exist, their sequence and their flags, while the constants fix the SQL wording. The two
' functions share no state, may be called in either order and build a new table on every call. An
' exception is shown in a message box and yields Nothing, so a caller gets the whole table or
' Nothing, never part of one.
Imports LORVAVEX.EVRERA.Data
Imports LORVAVEX.EVRERA.Data.GeneralTables
Imports System.Windows.Forms

Namespace eBook

    ''' <summary>
    ''' Digital Library
    ''' </summary>
    Partial Public Class CLS_EBOOKSTRUCT


#Region " Alfresco Tables Create "


        ''' <summary>
        ''' CREATE Alf_Data_Subscriber
        ''' </summary>
        Private Function CREATE_Alf_Data_Subscriber() As DatabaseSchemaDataTable
            ' Assigning to the function name sets the VB return value up front, so if anything in
            ' the Try block throws, control passes through the Catch and the function returns
            ' Nothing. Being Private, it can only be called from inside CLS_EBOOKSTRUCT, and any
            ' such caller has to test for Nothing before reading the table.
            CREATE_Alf_Data_Subscriber = Nothing

            Try
                ' A new schema table is created on each call, and the object initializer sets
                ' TableName from the subscriber table constant before any row is added. Because
                ' nothing is cached, two calls give two independent tables, and changes one caller
                ' makes to its table do not reach another.
                Dim DT As DatabaseSchemaDataTable = New DatabaseSchemaDataTable With {.TableName = DatabaseNames.TABLE_eBook_eSubscriber}
                ' DR is a single variable reused for every column. Each block below first points
                ' it at a fresh row from DT.NewRow, fills it and adds it. A DataRow that already
                ' belongs to the table cannot be added again, so every new column block must start
                ' with its own NewRow call.
                Dim DR As DatabaseSchemaRow

                DR = DT.NewRow
                With DR
                    ' The first column, and the only one in this table marked IsIdentity with the
                    ' counter type. It is also the only subscriber column with AllowNull set to
                    ' False; every other column here accepts nulls.
                    .FieldName = DatabaseNames.FIELD_eSubscriber_ID
                    .SQLTypeName = DatabaseNames.TYPE_SQL_COUNTER
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = True
                    .InitializeQuery = String.Empty
                    ' Rows.Add appends, so the column sequence of the table is the order of these
                    ' blocks, and a block inserted between two others lands at that position.
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_Subscriber_Name
                    ' TYPE_SQL_Subscriber_Name is reused as the type of fifteen columns across
                    ' both tables: three here (this one, the country column and Field14) and
                    ' twelve in the digitizing center table. Editing that constant retypes all of
                    ' them at once, so a column that needs its own type has to point at another
                    ' constant.
                    .SQLTypeName = DatabaseNames.TYPE_SQL_Subscriber_Name
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_Subscriber_Alias
                    .SQLTypeName = DatabaseNames.TYPE_SQL_Subscriber_Alias
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_SubscriberDepartment
                    .SQLTypeName = DatabaseNames.TYPE_SQL_SubscriberDepartment
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_SubscriberOrganization
                    .SQLTypeName = DatabaseNames.TYPE_SQL_SubscriberOrganization
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_SubscriberCountry
                    .SQLTypeName = DatabaseNames.TYPE_SQL_Subscriber_Name
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_SubscriberState
                    .SQLTypeName = DatabaseNames.TYPE_SQL_SubscriberState
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_CreatedDate
                    .SQLTypeName = DatabaseNames.TYPE_SQL_Subscriber_CreatedDate
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_SubscriberEMail
                    ' TYPE_SQL_VARCHAR350 is shared by this e-mail column and the four identifier
                    ' columns after it. It also types the two identifier columns of the digitizing
                    ' center table.
                    .SQLTypeName = DatabaseNames.TYPE_SQL_VARCHAR350
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_GlobalUniqueIdentifier
                    .SQLTypeName = DatabaseNames.TYPE_SQL_VARCHAR350
                    ' The four columns from here through Field13 share the
                    ' DatabaseValues.UUID_OSSP_Alfresco default, but each is paired with its own
                    ' UUIDGenerate constant as setup query. The query text can therefore differ
                    ' per column while the default stays common.
                    .DefaultValue = DatabaseValues.UUID_OSSP_Alfresco
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = DatabaseNames.FIELD_UUIDGenerate_OSSP_Alfresco
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_GUID
                    .SQLTypeName = DatabaseNames.TYPE_SQL_VARCHAR350
                    .DefaultValue = DatabaseValues.UUID_OSSP_Alfresco
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = DatabaseNames.FIELD_UUIDGenerate_Subscriber_GUID
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    ' Numbered field names follow position, counting the identity column as 1:
                    ' Name 2, Alias 3, Department 4, Organization 5, Country 6, State 7,
                    ' CreatedDate 8, EMail 9, GlobalUniqueIdentifier 10 and GUID 11. That makes
                    ' this row the 12th, with Field13 to Field15 the 13th to 15th; moving blocks
                    ' breaks that match.
                    .FieldName = DatabaseNames.FIELD_Subscriber_Field12
                    .SQLTypeName = DatabaseNames.TYPE_SQL_VARCHAR350
                    .DefaultValue = DatabaseValues.UUID_OSSP_Alfresco
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = DatabaseNames.FIELD_UUIDGenerate_Subscriber_Field12
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_Subscriber_Field13
                    .SQLTypeName = DatabaseNames.TYPE_SQL_VARCHAR350
                    .DefaultValue = DatabaseValues.UUID_OSSP_Alfresco
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = DatabaseNames.FIELD_UUIDGenerate_Subscriber_Field13
                    DT.Rows.Add(DR)
                End With

                ' Field14 and Field15 are the only two columns in this table whose DefaultValue is
                ' String.Empty while InitializeQuery still names a FIELD_Initialize constant.
                ' Every other subscriber column either has both empty or pairs a UUID default with
                ' a UUIDGenerate query.
                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_Subscriber_Field14
                    .SQLTypeName = DatabaseNames.TYPE_SQL_Subscriber_Name
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = DatabaseNames.FIELD_Initialize_Subscriber_Field14
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_Subscriber_Field15
                    .SQLTypeName = DatabaseNames.TYPE_SQL_Subscriber_Field15
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = DatabaseNames.FIELD_Initialize_Subscriber_Field15
                    DT.Rows.Add(DR)
                End With

                ' The result is assigned only after all fifteen rows have been added, so a failure
                ' on any column leaves the earlier Nothing in place rather than returning a table
                ' with missing columns.
                CREATE_Alf_Data_Subscriber = DT

            Catch ex As Exception
                ' The exception is shown with the table name as a prefix and then swallowed;
                ' nothing is rethrown or logged here. MessageBox.Show is modal, so the build waits
                ' at this point until the user closes the box.
                MessageBox.Show("Create Alf_Data_Subscriber: " & ex.Message)
            End Try

        End Function


        ''' <summary>
        ''' TABLE Alf_Data_Digitizing_Center
        ''' </summary>
        Private Function CREATE_Alf_Data_Digitizing_Center() As DatabaseSchemaDataTable
            ' Same contract as the subscriber builder: Nothing stays the result until the last
            ' line of the Try block, so any exception leaves the caller with Nothing.
            CREATE_Alf_Data_Digitizing_Center = Nothing

            Try
                ' This table gets 37 columns, and the numbered fields again match their position.
                ' Field27 is the 27th row, Field28 to Field30 are the 28th to 30th, and Field35 to
                ' Field37 are the 35th to 37th. CreatedDate, the two identifier columns and
                ' CreatedBy fill positions 31 to 34.
                Dim DT As DatabaseSchemaDataTable = New DatabaseSchemaDataTable With {.TableName = DatabaseNames.TABLE_eBook_eDigitizingCenter}
                Dim DR As DatabaseSchemaRow

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_eDigitizingCenter_ID
                    .SQLTypeName = DatabaseNames.TYPE_SQL_COUNTER
                    .DefaultValue = String.Empty
                    ' As in the subscriber table, only the first column is the counter identity.
                    .AllowNull = False
                    .IsIdentity = True
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_DigitizingCenter_Label
                    .SQLTypeName = DatabaseNames.TYPE_SQL_Subscriber_Name
                    .DefaultValue = String.Empty
                    ' With the identity column, Label is one of only two columns in this table
                    ' with AllowNull False; every other column here is nullable.
                    .AllowNull = False
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_DigitizingCenter_Code
                    .SQLTypeName = DatabaseNames.TYPE_SQL_Subscriber_Name
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_DigitizingCenterAdministratorName
                    .SQLTypeName = DatabaseNames.TYPE_SQL_Subscriber_Name
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_DigitizingCenterAdministratorJobFunction
                    ' TYPE_SQL_DigitizingCenterAdministratorJobFunction types five columns: this
                    ' one, the open archive name, the TOC file extension, the TOC file size and
                    ' the library e-mail. A change to it affects all five.
                    .SQLTypeName = DatabaseNames.TYPE_SQL_DigitizingCenterAdministratorJobFunction
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_DigitizingCenterAdministratorPhone
                    ' TYPE_SQL_DigitizingCenterAdministratorPhone types four columns: this one,
                    ' the administrator e-mail, and the open archive code and EAD columns.
                    ' Changing that constant changes all four.
                    .SQLTypeName = DatabaseNames.TYPE_SQL_DigitizingCenterAdministratorPhone
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_DigitizingCenterAdministratorEMail
                    .SQLTypeName = DatabaseNames.TYPE_SQL_DigitizingCenterAdministratorPhone
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_OpenArchiveName
                    .SQLTypeName = DatabaseNames.TYPE_SQL_DigitizingCenterAdministratorJobFunction
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_OpenArchiveCode
                    .SQLTypeName = DatabaseNames.TYPE_SQL_DigitizingCenterAdministratorPhone
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_OpenArchiveEAD
                    .SQLTypeName = DatabaseNames.TYPE_SQL_DigitizingCenterAdministratorPhone
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    ' Only this column and the columns from the TOC file size onward, except
                    ' Field27, carry a setup query in this table. Every column between here and
                    ' the TOC file size keeps InitializeQuery as String.Empty.
                    .InitializeQuery = DatabaseNames.FIELD_Initialize_OpenArchiveEAD
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_OpenArchiveTrustworthyDigitalRepository
                    .SQLTypeName = DatabaseNames.TYPE_SQL_Subscriber_Name
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_OpenArchiveMicroFormatID
                    .SQLTypeName = DatabaseNames.TYPE_SQL_Subscriber_Name
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_OpenArchivePersistentIdentifier
                    .SQLTypeName = DatabaseNames.TYPE_SQL_Subscriber_Name
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_OpenArchiveDocumentTypeDefinitionFormat
                    .SQLTypeName = DatabaseNames.TYPE_SQL_Subscriber_Name
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_eBookCodeSeries
                    .SQLTypeName = DatabaseNames.TYPE_SQL_Subscriber_Name
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_eBookNumberSeries
                    ' TYPE_SQL_eBookNumberSeries types six columns: this one, the title, the
                    ' subtitle and the TOC MIME type, plus Field30 and Field35 further down.
                    .SQLTypeName = DatabaseNames.TYPE_SQL_eBookNumberSeries
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_eBookName
                    .SQLTypeName = DatabaseNames.TYPE_SQL_Subscriber_Name
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_eBookTitle
                    .SQLTypeName = DatabaseNames.TYPE_SQL_eBookNumberSeries
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_eBookSubTitle
                    .SQLTypeName = DatabaseNames.TYPE_SQL_eBookNumberSeries
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_eBookDescription
                    .SQLTypeName = DatabaseNames.TYPE_SQL_Subscriber_Name
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_eBookTOCFileName
                    .SQLTypeName = DatabaseNames.TYPE_SQL_Subscriber_Name
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_eBookTOCFileExtension
                    .SQLTypeName = DatabaseNames.TYPE_SQL_DigitizingCenterAdministratorJobFunction
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_eBookTOCFileMimeType
                    .SQLTypeName = DatabaseNames.TYPE_SQL_eBookNumberSeries
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_eBookTOCFileSize
                    .SQLTypeName = DatabaseNames.TYPE_SQL_DigitizingCenterAdministratorJobFunction
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = DatabaseNames.FIELD_Initialize_eBookTOCFileSize
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_DigitizingCenterLibraryEMail
                    .SQLTypeName = DatabaseNames.TYPE_SQL_DigitizingCenterAdministratorJobFunction
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = DatabaseNames.FIELD_Initialize_DigitizingCenterLibraryEMail
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_Comments
                    .SQLTypeName = DatabaseNames.TYPE_SQL_Subscriber_Name
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = DatabaseNames.FIELD_Initialize_Comments
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_DigitizingCenter_Field27
                    ' Field27 and CreatedDate are the two TYPE_SQL_TIME columns. Field27 keeps
                    ' both DefaultValue and InitializeQuery as String.Empty, unlike every column
                    ' after it.
                    .SQLTypeName = DatabaseNames.TYPE_SQL_TIME
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_DigitizingCenter_Field28
                    ' TYPE_SQL_DigitizingCenter_Field28 is shared by Field28, Field29 and
                    ' CreatedBy. Each of the three names a separate FIELD_Initialize constant, so
                    ' their setup queries can differ even though their type cannot.
                    .SQLTypeName = DatabaseNames.TYPE_SQL_DigitizingCenter_Field28
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = DatabaseNames.FIELD_Initialize_DigitizingCenter_Field28
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_DigitizingCenter_Field29
                    .SQLTypeName = DatabaseNames.TYPE_SQL_DigitizingCenter_Field28
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = DatabaseNames.FIELD_Initialize_DigitizingCenter_Field29
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_DigitizingCenter_Field30
                    .SQLTypeName = DatabaseNames.TYPE_SQL_eBookNumberSeries
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = DatabaseNames.FIELD_Initialize_DigitizingCenter_Field30
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    ' This is the same field name constant as in the subscriber table, but here it
                    ' has its own type constant and a setup query. Its value comes from the setup
                    ' query rather than from a default.
                    .FieldName = DatabaseNames.FIELD_CreatedDate
                    .SQLTypeName = DatabaseNames.TYPE_SQL_TIME
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = DatabaseNames.FIELD_CurrentDateTime
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_DigitizingCenter_GlobalUniqueIdentifier
                    .SQLTypeName = DatabaseNames.TYPE_SQL_VARCHAR350
                    ' The two identifier columns of this table use the same
                    ' DatabaseValues.UUID_OSSP_Alfresco default and VARCHAR350 type as their
                    ' counterparts in the subscriber table. Each, however, points to a
                    ' UUIDGenerate constant specific to the digitizing center.
                    .DefaultValue = DatabaseValues.UUID_OSSP_Alfresco
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = DatabaseNames.FIELD_UUIDGenerate_DigitizingCenter_GlobalUniqueIdentifier
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    ' FIELD_GUID is also a column name in the subscriber table. Here it is paired
                    ' with FIELD_UUIDGenerate_DigitizingCenter_GUID rather than the subscriber
                    ' GUID query, so the two tables share the column name but not the setup query.
                    .FieldName = DatabaseNames.FIELD_GUID
                    .SQLTypeName = DatabaseNames.TYPE_SQL_VARCHAR350
                    .DefaultValue = DatabaseValues.UUID_OSSP_Alfresco
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = DatabaseNames.FIELD_UUIDGenerate_DigitizingCenter_GUID
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_CreatedBy
                    .SQLTypeName = DatabaseNames.TYPE_SQL_DigitizingCenter_Field28
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = DatabaseNames.FIELD_Initialize_CreatedBy
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_DigitizingCenter_Field35
                    .SQLTypeName = DatabaseNames.TYPE_SQL_eBookNumberSeries
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = DatabaseNames.FIELD_Initialize_DigitizingCenter_Field35
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_DigitizingCenter_Field36
                    ' Field36 and Field37 are the only users of TYPE_SQL_DigitizingCenter_Field36,
                    ' and each has its own setup query constant.
                    .SQLTypeName = DatabaseNames.TYPE_SQL_DigitizingCenter_Field36
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = DatabaseNames.FIELD_Initialize_DigitizingCenter_Field36
                    DT.Rows.Add(DR)
                End With

                DR = DT.NewRow
                With DR
                    .FieldName = DatabaseNames.FIELD_DigitizingCenter_Field37
                    .SQLTypeName = DatabaseNames.TYPE_SQL_DigitizingCenter_Field36
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = DatabaseNames.FIELD_Initialize_DigitizingCenter_Field37
                    DT.Rows.Add(DR)
                End With

                ' Reached only when all 37 rows were added without an exception; otherwise the
                ' function keeps the Nothing set at its start.
                CREATE_Alf_Data_Digitizing_Center = DT

            Catch ex As Exception
                ' Mirrors the subscriber handler: the message names the table being built, and the
                ' exception is not rethrown. The failure is therefore visible only through that
                ' box and the Nothing result.
                MessageBox.Show("Create Alf_Data_Digitizing_Center: " & ex.Message)
            End Try

        End Function

#End Region

    End Class

End Namespace
