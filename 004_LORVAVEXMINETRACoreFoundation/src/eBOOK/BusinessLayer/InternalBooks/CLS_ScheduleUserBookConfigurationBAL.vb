' Defines the internal book that stores per-user schedule color settings and supplies the metadata
' the book framework reads through IInternalBook. GetTemplateFieldStruct builds the header field
' layout. Save writes one configuration, choosing Update or Insert on the data layer by whether
' the header table already holds any row. CreateInitialCatalog seeds an empty header table with a
' default-user row copied from the iUser row whose ID is 1. Save and CreateInitialCatalog both
' find the physical table by passing m_BookName to CLS_Book.GetBook, so the book must already be
' registered under that name before either runs.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.BusinessLayer.InternalBooks
''' <summary>
''' Contains all information of the InternalBook called ScheduleUserConfiguration
''' The idea for this class is to define a list of colors used to fill the schedule
''' background, so that each user can be distinguished from the others, according to the
''' color specified for that user in this class.
''' </summary>
Public Class CLS_ScheduleUserBookConfigurationBAL
    Inherits CLS_InternalBook
    Implements IInternalBook

    ''' <summary>
    ''' Key that Save and CreateInitialCatalog pass to CLS_Book.GetBook to find the book record and
    ''' its HeaderTableName. If this text stops matching the registered book, both methods fail to
    ''' resolve the table they query.
    ''' </summary>
    Public Const m_BookName As String = "iScheduleUserConfig"
    ''' <summary>
    ''' Plain literal text returned by BookDescription; unlike the field labels below, it is not
    ''' fetched through ResourceStrings2.
    ''' </summary>
    Public Const m_BookDescription As String = "Config. Colores de la Agenda"
    ''' <summary>
    ''' Despite its name this is a Boolean flag. FixedHeaderTable returns it, and here it is True.
    ''' </summary>
    Public Const m_FixedTableName As Boolean = True

    Public ReadOnly Property BookName As String Implements BusinessLayer.InternalBooks.IInternalBook.BookName
        Get
            Return m_BookName
        End Get
    End Property

    Public ReadOnly Property BookDescription As String Implements BusinessLayer.InternalBooks.IInternalBook.BookDescription
        Get
            Return m_BookDescription
        End Get
    End Property

    Public ReadOnly Property Version As String Implements BusinessLayer.InternalBooks.IInternalBook.Version
        Get
            ' Returned as a literal inside the getter rather than from a Const field, so callers
            ' cannot read it as a Shared member the way they can read the name and description.
            Return "5.1.4"
        End Get
    End Property

    Public ReadOnly Property FixedHeaderTable As Boolean Implements BusinessLayer.InternalBooks.IInternalBook.FixedHeaderTable
        Get
            Return m_FixedTableName
        End Get
    End Property


    ''' <summary>
    ''' Builds a new collection of 22 header field definitions on every call; nothing is cached. All
    ''' fields are placed at X = 5 with Y rising by 20, use section 'E', length 50, BaseField 0 and
    ''' TabIndex 5, and are editable. The first twenty are mandatory and share one field-type
    ''' lookup. The last two are optional and use a different type. The order of the Add calls sets
    ''' the order of the collection.
    ''' </summary>
    Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements BusinessLayer.InternalBooks.IInternalBook.GetTemplateFieldStruct

        Dim m_Template_Field_Collection As New BusinessLayer.CLS_Template_Field_Collection

        ''' FIELDS OF THE HEADER
        Dim Template_Field As CLS_Template_Fields

        ' Each block assigns a New instance before setting properties, so every collection entry
        ' is a separate object. Without the New, later blocks would overwrite the properties of
        ' objects already added, and the collection would end up holding one object many times.
        Template_Field = New CLS_Template_Fields
        Template_Field.BaseField = 0
        Template_Field.Coord_X = 5
        ' Vertical positions step by 20: 5, 25, 45 and so on, so the 22nd field sits at 5 + 21 ×
        ' 20 = 425. Adding a field in the middle means shifting the Y of every field after it.
        Template_Field.Coord_Y = 5
        Template_Field.Description = ResourceStrings2.Lookup(889402500)
        Template_Field.FieldName = ResourceStrings2.Lookup(889402522)
        ' All of the first twenty fields use this same type resource id. Only the final two switch
        ' to another one.
        Template_Field.FieldType = ResourceStrings2.Lookup(889376154)
        Template_Field.isMandatory = True
        ' Letter is left empty for every field in this layout.
        Template_Field.Letter = String.Empty
        Template_Field.Length = 50
        Template_Field.Read_Only = False
        Template_Field.SectionType = "E"c
        ' Every field here shares TabIndex 5, so this value does not set an order among them.
        Template_Field.TabIndex = 5
        m_Template_Field_Collection.Add(Template_Field)

        Template_Field = New CLS_Template_Fields
        Template_Field.BaseField = 0
        Template_Field.Coord_X = 5
        Template_Field.Coord_Y = 25
        Template_Field.Description = ResourceStrings2.Lookup(889402535)
        Template_Field.FieldName = ResourceStrings2.Lookup(889402551)
        Template_Field.FieldType = ResourceStrings2.Lookup(889376154)
        Template_Field.isMandatory = True
        Template_Field.Letter = String.Empty
        Template_Field.Length = 50
        Template_Field.Read_Only = False
        Template_Field.SectionType = "E"c
        Template_Field.TabIndex = 5
        m_Template_Field_Collection.Add(Template_Field)

        Template_Field = New CLS_Template_Fields
        Template_Field.BaseField = 0
        Template_Field.Coord_X = 5
        Template_Field.Coord_Y = 45
        Template_Field.Description = ResourceStrings2.Lookup(889402556)
        Template_Field.FieldName = ResourceStrings2.Lookup(889402445)
        Template_Field.FieldType = ResourceStrings2.Lookup(889376154)
        Template_Field.isMandatory = True
        Template_Field.Letter = String.Empty
        Template_Field.Length = 50
        Template_Field.Read_Only = False
        Template_Field.SectionType = "E"c
        Template_Field.TabIndex = 5
        m_Template_Field_Collection.Add(Template_Field)

        Template_Field = New CLS_Template_Fields
        Template_Field.BaseField = 0
        Template_Field.Coord_X = 5
        Template_Field.Coord_Y = 65
        Template_Field.Description = ResourceStrings2.Lookup(889402457)
        Template_Field.FieldName = ResourceStrings2.Lookup(889402482)
        Template_Field.FieldType = ResourceStrings2.Lookup(889376154)
        Template_Field.isMandatory = True
        Template_Field.Letter = String.Empty
        Template_Field.Length = 50
        Template_Field.Read_Only = False
        Template_Field.SectionType = "E"c
        Template_Field.TabIndex = 5
        m_Template_Field_Collection.Add(Template_Field)

        Template_Field = New CLS_Template_Fields
        Template_Field.BaseField = 0
        Template_Field.Coord_X = 5
        Template_Field.Coord_Y = 85
        Template_Field.Description = ResourceStrings2.Lookup(889402495)
        Template_Field.FieldName = ResourceStrings2.Lookup(889402395)
        Template_Field.FieldType = ResourceStrings2.Lookup(889376154)
        Template_Field.isMandatory = True
        Template_Field.Letter = String.Empty
        Template_Field.Length = 50
        Template_Field.Read_Only = False
        Template_Field.SectionType = "E"c
        Template_Field.TabIndex = 5
        m_Template_Field_Collection.Add(Template_Field)


        Template_Field = New CLS_Template_Fields
        Template_Field.BaseField = 0
        Template_Field.Coord_X = 5
        Template_Field.Coord_Y = 105
        Template_Field.Description = ResourceStrings2.Lookup(889402400)
        Template_Field.FieldName = ResourceStrings2.Lookup(889402420)
        Template_Field.FieldType = ResourceStrings2.Lookup(889376154)
        Template_Field.isMandatory = True
        Template_Field.Letter = String.Empty
        Template_Field.Length = 50
        Template_Field.Read_Only = False
        Template_Field.SectionType = "E"c
        Template_Field.TabIndex = 5
        m_Template_Field_Collection.Add(Template_Field)

        Template_Field = New CLS_Template_Fields
        Template_Field.BaseField = 0
        Template_Field.Coord_X = 5
        Template_Field.Coord_Y = 125
        Template_Field.Description = ResourceStrings2.Lookup(889402817)
        Template_Field.FieldName = ResourceStrings2.Lookup(889402833)
        Template_Field.FieldType = ResourceStrings2.Lookup(889376154)
        Template_Field.isMandatory = True
        Template_Field.Letter = String.Empty
        Template_Field.Length = 50
        Template_Field.Read_Only = False
        Template_Field.SectionType = "E"c
        Template_Field.TabIndex = 5
        m_Template_Field_Collection.Add(Template_Field)

        Template_Field = New CLS_Template_Fields
        Template_Field.BaseField = 0
        Template_Field.Coord_X = 5
        Template_Field.Coord_Y = 145
        Template_Field.Description = ResourceStrings2.Lookup(889402846)
        Template_Field.FieldName = ResourceStrings2.Lookup(889402864)
        Template_Field.FieldType = ResourceStrings2.Lookup(889376154)
        Template_Field.isMandatory = True
        Template_Field.Letter = String.Empty
        Template_Field.Length = 50
        Template_Field.Read_Only = False
        Template_Field.SectionType = "E"c
        Template_Field.TabIndex = 5
        m_Template_Field_Collection.Add(Template_Field)

        Template_Field = New CLS_Template_Fields
        Template_Field.BaseField = 0
        Template_Field.Coord_X = 5
        Template_Field.Coord_Y = 165
        Template_Field.Description = ResourceStrings2.Lookup(889402877)
        Template_Field.FieldName = ResourceStrings2.Lookup(889402776)
        Template_Field.FieldType = ResourceStrings2.Lookup(889376154)
        Template_Field.isMandatory = True
        Template_Field.Letter = String.Empty
        Template_Field.Length = 50
        Template_Field.Read_Only = False
        Template_Field.SectionType = "E"c
        Template_Field.TabIndex = 5
        m_Template_Field_Collection.Add(Template_Field)

        Template_Field = New CLS_Template_Fields
        Template_Field.BaseField = 0
        Template_Field.Coord_X = 5
        Template_Field.Coord_Y = 185
        Template_Field.Description = ResourceStrings2.Lookup(889402788)
        Template_Field.FieldName = ResourceStrings2.Lookup(889402691)
        Template_Field.FieldType = ResourceStrings2.Lookup(889376154)
        Template_Field.isMandatory = True
        Template_Field.Letter = String.Empty
        Template_Field.Length = 50
        Template_Field.Read_Only = False
        Template_Field.SectionType = "E"c
        Template_Field.TabIndex = 5
        m_Template_Field_Collection.Add(Template_Field)

        Template_Field = New CLS_Template_Fields
        Template_Field.BaseField = 0
        Template_Field.Coord_X = 5
        Template_Field.Coord_Y = 205
        Template_Field.Description = ResourceStrings2.Lookup(889402703)
        Template_Field.FieldName = ResourceStrings2.Lookup(889402728)
        Template_Field.FieldType = ResourceStrings2.Lookup(889376154)
        Template_Field.isMandatory = True
        Template_Field.Letter = String.Empty
        Template_Field.Length = 50
        Template_Field.Read_Only = False
        Template_Field.SectionType = "E"c
        Template_Field.TabIndex = 5
        m_Template_Field_Collection.Add(Template_Field)

        Template_Field = New CLS_Template_Fields
        Template_Field.BaseField = 0
        Template_Field.Coord_X = 5
        Template_Field.Coord_Y = 225
        Template_Field.Description = ResourceStrings2.Lookup(889402740)
        Template_Field.FieldName = ResourceStrings2.Lookup(889402640)
        Template_Field.FieldType = ResourceStrings2.Lookup(889376154)
        Template_Field.isMandatory = True
        Template_Field.Letter = String.Empty
        Template_Field.Length = 50
        Template_Field.Read_Only = False
        Template_Field.SectionType = "E"c
        Template_Field.TabIndex = 5
        m_Template_Field_Collection.Add(Template_Field)

        Template_Field = New CLS_Template_Fields
        Template_Field.BaseField = 0
        Template_Field.Coord_X = 5
        Template_Field.Coord_Y = 245
        Template_Field.Description = ResourceStrings2.Lookup(889402652)
        Template_Field.FieldName = ResourceStrings2.Lookup(889402676)
        Template_Field.FieldType = ResourceStrings2.Lookup(889376154)
        Template_Field.isMandatory = True
        Template_Field.Letter = String.Empty
        Template_Field.Length = 50
        Template_Field.Read_Only = False
        Template_Field.SectionType = "E"c
        Template_Field.TabIndex = 5
        m_Template_Field_Collection.Add(Template_Field)

        Template_Field = New CLS_Template_Fields
        Template_Field.BaseField = 0
        Template_Field.Coord_X = 5
        Template_Field.Coord_Y = 265
        Template_Field.Description = ResourceStrings2.Lookup(889404096)
        Template_Field.FieldName = ResourceStrings2.Lookup(889404130)
        Template_Field.FieldType = ResourceStrings2.Lookup(889376154)
        Template_Field.isMandatory = True
        Template_Field.Letter = String.Empty
        Template_Field.Length = 50
        Template_Field.Read_Only = False
        Template_Field.SectionType = "E"c
        Template_Field.TabIndex = 5
        m_Template_Field_Collection.Add(Template_Field)

        Template_Field = New CLS_Template_Fields
        Template_Field.BaseField = 0
        Template_Field.Coord_X = 5
        Template_Field.Coord_Y = 285
        Template_Field.Description = ResourceStrings2.Lookup(889404142)
        Template_Field.FieldName = ResourceStrings2.Lookup(889404041)
        Template_Field.FieldType = ResourceStrings2.Lookup(889376154)
        Template_Field.isMandatory = True
        Template_Field.Letter = String.Empty
        Template_Field.Length = 50
        Template_Field.Read_Only = False
        Template_Field.SectionType = "E"c
        Template_Field.TabIndex = 5
        m_Template_Field_Collection.Add(Template_Field)

        Template_Field = New CLS_Template_Fields
        Template_Field.BaseField = 0
        Template_Field.Coord_X = 5
        Template_Field.Coord_Y = 305
        Template_Field.Description = ResourceStrings2.Lookup(889404053)
        Template_Field.FieldName = ResourceStrings2.Lookup(889404076)
        Template_Field.FieldType = ResourceStrings2.Lookup(889376154)
        Template_Field.isMandatory = True
        Template_Field.Letter = String.Empty
        Template_Field.Length = 50
        Template_Field.Read_Only = False
        Template_Field.SectionType = "E"c
        Template_Field.TabIndex = 5
        m_Template_Field_Collection.Add(Template_Field)

        Template_Field = New CLS_Template_Fields
        Template_Field.BaseField = 0
        Template_Field.Coord_X = 5
        Template_Field.Coord_Y = 325
        Template_Field.Description = ResourceStrings2.Lookup(889404088)
        Template_Field.FieldName = ResourceStrings2.Lookup(889403993)
        Template_Field.FieldType = ResourceStrings2.Lookup(889376154)
        Template_Field.isMandatory = True
        Template_Field.Letter = String.Empty
        Template_Field.Length = 50
        Template_Field.Read_Only = False
        Template_Field.SectionType = "E"c
        Template_Field.TabIndex = 5
        m_Template_Field_Collection.Add(Template_Field)

        Template_Field = New CLS_Template_Fields
        Template_Field.BaseField = 0
        Template_Field.Coord_X = 5
        Template_Field.Coord_Y = 345
        Template_Field.Description = ResourceStrings2.Lookup(889404005)
        Template_Field.FieldName = ResourceStrings2.Lookup(889403911)
        Template_Field.FieldType = ResourceStrings2.Lookup(889376154)
        Template_Field.isMandatory = True
        Template_Field.Letter = String.Empty
        Template_Field.Length = 50
        Template_Field.Read_Only = False
        Template_Field.SectionType = "E"c
        Template_Field.TabIndex = 5
        m_Template_Field_Collection.Add(Template_Field)

        Template_Field = New CLS_Template_Fields
        Template_Field.BaseField = 0
        Template_Field.Coord_X = 5
        Template_Field.Coord_Y = 365
        Template_Field.Description = ResourceStrings2.Lookup(889403923)
        Template_Field.FieldName = ResourceStrings2.Lookup(889403945)
        Template_Field.FieldType = ResourceStrings2.Lookup(889376154)
        Template_Field.isMandatory = True
        Template_Field.Letter = String.Empty
        Template_Field.Length = 50
        Template_Field.Read_Only = False
        Template_Field.SectionType = "E"c
        Template_Field.TabIndex = 5
        m_Template_Field_Collection.Add(Template_Field)

        Template_Field = New CLS_Template_Fields
        Template_Field.BaseField = 0
        Template_Field.Coord_X = 5
        Template_Field.Coord_Y = 385
        Template_Field.Description = ResourceStrings2.Lookup(889403957)
        Template_Field.FieldName = ResourceStrings2.Lookup(889404373)
        Template_Field.FieldType = ResourceStrings2.Lookup(889376154)
        Template_Field.isMandatory = True
        Template_Field.Letter = String.Empty
        Template_Field.Length = 50
        Template_Field.Read_Only = False
        Template_Field.SectionType = "E"c
        Template_Field.TabIndex = 5
        m_Template_Field_Collection.Add(Template_Field)

        ' From here the pattern changes. The field is not mandatory, its type comes from a
        ' different resource id, and FieldName and Description use the same lookup id.
        Template_Field = New CLS_Template_Fields
        Template_Field.BaseField = 0
        Template_Field.Coord_X = 5
        Template_Field.Coord_Y = 405
        Template_Field.Description = ResourceStrings2.Lookup(889404385)
        Template_Field.FieldName = ResourceStrings2.Lookup(889404385)
        Template_Field.FieldType = ResourceStrings2.Lookup(889378241)
        Template_Field.isMandatory = False
        Template_Field.Letter = String.Empty
        Template_Field.Length = 50
        Template_Field.Read_Only = False
        Template_Field.SectionType = "E"c
        Template_Field.TabIndex = 5
        m_Template_Field_Collection.Add(Template_Field)

        ' Last field of the layout, built the same way as the one before it, one row lower at Y =
        ' 425.
        Template_Field = New CLS_Template_Fields
        Template_Field.BaseField = 0
        Template_Field.Coord_X = 5
        Template_Field.Coord_Y = 425
        Template_Field.Description = ResourceStrings2.Lookup(889404401)
        Template_Field.FieldName = ResourceStrings2.Lookup(889404401)
        Template_Field.FieldType = ResourceStrings2.Lookup(889378241)
        Template_Field.isMandatory = False
        Template_Field.Letter = String.Empty
        Template_Field.Length = 50
        Template_Field.Read_Only = False
        Template_Field.SectionType = "E"c
        Template_Field.TabIndex = 5
        m_Template_Field_Collection.Add(Template_Field)

        ' Hands the caller a freshly built collection, so changes made to it do not affect later
        ' calls.
        Return m_Template_Field_Collection
    End Function

    ''' <summary>
    ''' Save
    ''' </summary>
    Public Overloads Shared Function Save(ByVal ScheduleUserConfigurationInfo As CLS_ScheduleUserConfigurationInfo) As Integer

        ' Created before the Try block, so an exception thrown while constructing the data-layer
        ' object reaches the caller directly instead of being turned into a message box and -1.
        Dim m_ScheduleUserConfigurationBAL As New DataLayer.InternalBooks.CLS_ScheduleUserBookConfigurationDAL

        Try

            ' The book record supplies the table name used in the query below.
            Dim m_Book_BAL As New BusinessLayer.CLS_Book
            Dim m_BookInfo As New CLS_BookInfo

            ' The CLS_BookInfo created on the line above is replaced by what GetBook returns. Any
            ' exception from here on, including one from reading HeaderTableName, is caught below
            ' and reported.
            m_BookInfo = m_Book_BAL.GetBook(CLS_ScheduleUserBookConfigurationBAL.m_BookName)

            ' Reads at most one row from the header table, with a resource string appended to the
            ' query. The aim is only to learn whether the table has any row, so TOP 1 avoids
            ' pulling the whole table.
            Dim dt As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT TOP 1 * FROM " & m_BookInfo.HeaderTableName & ResourceStrings2.Lookup(889404292), LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
            ' A Nothing result skips both Insert and Update and goes to the informational message
            ' instead.
            If Not dt Is Nothing Then
                ' Chooses between Update and Insert by whether the table has any row at all, not
                ' by the user inside ScheduleUserConfigurationInfo. For example, with one row
                ' already stored, every later save goes to Update. With an empty table, the first
                ' save goes to Insert.
                If dt.Rows.Count > 0 Then
                    ' Which rows Update changes is decided by the data-layer class; this method
                    ' only decides that an update, not an insert, is needed.
                    m_ScheduleUserConfigurationBAL.Update(ScheduleUserConfigurationInfo)

                Else
                    ' Reached only when the query returned a table with zero rows.
                    m_ScheduleUserConfigurationBAL.Insert(ScheduleUserConfigurationInfo)

                End If

            Else

                ' Shows a message and writes nothing. The function then ends without a Return, so
                ' the caller gets the same value as after a successful save.
                System.Windows.Forms.MessageBox.Show("FastReports. " & vbNewLine &
                                                     "Table does not have date formats defined.", String.Empty,
                                                     System.Windows.Forms.MessageBoxButtons.OK,
                                                     System.Windows.Forms.MessageBoxIcon.Information)

            End If

        Catch ex As System.Exception

            ' Errors are shown to the user and not rethrown. A failed save returns -1, while the
            ' other paths return 0.
            System.Windows.Forms.MessageBox.Show("Error. ScheduleUserConfiguration." & vbNewLine & ex.Message,
                                                 String.Empty, System.Windows.Forms.MessageBoxButtons.OK,
                                                 System.Windows.Forms.MessageBoxIcon.Information)
            Return -1

        End Try

    End Function

    ''' <summary>
    ''' Gets a CLS_ScheduleUserConfigurationInfo created with its default values.
    ''' </summary>
    ''' <returns>An instance of CLS_ScheduleUserConfigurationInfo.</returns>
    Public Overloads Shared Function GetEntityObject() As CLS_ScheduleUserConfigurationInfo

        ' Delegates to a new data-layer instance each time, so default values come from the data
        ' layer and no state is kept here. The method is Shared and needs no book instance.
        Return (New DataLayer.InternalBooks.CLS_ScheduleUserBookConfigurationDAL).GetEntityObject()

    End Function

    ''' <summary>
    ''' Seeds the header table with one default row, but only when the table is empty. Unlike Save,
    ''' it is an instance method, and on failure it logs to the console and rethrows instead of
    ''' showing a message box. When no exception occurs it returns 0, because no Return statement is
    ''' reached.
    ''' </summary>
    Public Overloads Function CreateInitialCatalog() As Integer

        Try

            ''' Get the table name
            Dim m_Book_BAL As New BusinessLayer.CLS_Book
            Dim m_BookInfo As New CLS_BookInfo

            ' Uses the same book-name key as Save, read directly because this is an instance
            ' member of the same class.
            m_BookInfo = m_Book_BAL.GetBook(m_BookName)

            ''' Look if exits the colors added in the exceltable.
            Dim dt As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT TOP 1 * FROM " & m_BookInfo.HeaderTableName & ResourceStrings2.Lookup(889404292), LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
            ' If the query yields Nothing, nothing is seeded and nothing is reported; the method
            ' just returns.
            If Not dt Is Nothing Then
                ' Inserts only when there are zero rows, so after a successful seed later calls
                ' find the row and do nothing. The insert copies iEmisor and the remaining listed
                ' columns from the iUser row with ID = 1. It fixes the names to 'Default' and
                ' 'User', sets iDefaultUser to 1 and iSignatureUser to 0, and leaves
                ' iSignatureUserName empty. If iUser has no row with ID 1, the SELECT returns
                ' nothing and no row is inserted, so the next call tries again.
                If dt.Rows.Count = 0 Then

                    ''' Insert the first line for the default user (and other elements).
                    LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO " & m_BookInfo.HeaderTableName & " (iEmisor, iLastName, iFirstName, iDefaultUser, iSignatureUser, iSignatureUserName, iBCB, iLCB, iBCTB, iLCTB, iBCPB, iLCPB, iBCPFB, iLCPFB, iBCNB, iLCNB, iBCPRB, iLCPRB, iBCRB, iLCRB) SELECT iEmisor, 'Default', 'User', 1 AS iDefaultUser, 0 AS iSignatureUser, '', iBCB, iLCB, iBCTB, iLCTB, iBCPB, iLCPB, iBCPFB, iLCPFB, iBCNB, iLCNB, iBCPRB, iLCPRB, iBCRB, iLCRB FROM iUser WHERE ID = 1", LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)

                End If

            End If

        Catch ex As System.Exception

            ' Writes the failure to the console before rethrowing it, so the caller still receives
            ' the exception and must handle it.
            System.Console.WriteLine("ScheduleUserConfiguration." & vbNewLine & ex.Message)
            Throw ex

        End Try

    End Function

End Class
End Namespace
