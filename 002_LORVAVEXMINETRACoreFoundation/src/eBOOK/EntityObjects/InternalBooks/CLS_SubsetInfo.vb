Namespace eBook.EntityObjects.InternalBooks
    ''' <summary>
    ''' Configuration of a subset (SubSet book): a filtered view of a book, report or view with the
    ''' buttons and permissions its grid offers, and the processes it can run.
    ''' </summary>
    Public Class CLS_SubsetInfo
        ''' <summary>
        ''' Where the subset takes its rows from. The names in capitals are the ones the forms use.
        ''' </summary>
        Public Enum eSubSetSourceType
            None = 0
            Book = 1
            Report = 2
            View = 3
            NotSet = None
            NULL = None
            CUSTOMTEMPLATE = Book
            STANDARDTEMPLATE = View
        End Enum

        Public Property Id As Integer
        Public Property Code As String = String.Empty
        Public Property Title As String = String.Empty
        Public Property SourceType As eSubSetSourceType = eSubSetSourceType.None
        Public Property SourceId As Integer
        Public Property FilterId As Integer
        Public Property AllowNew As Boolean
        Public Property AllowEdit As Boolean
        Public Property AllowDelete As Boolean
        Public Property AllowEditOnGrid As Boolean
        Public Property [ReadOnly] As Boolean
        Public Property MultiSelect As Boolean
        Public Property DisplayExcelButton As Boolean
        Public Property DisplayEmailButton As Boolean
        Public Property DisplayPreviewButton As Boolean
        Public Property EmailTemplate As Integer
        Public Property IdCicloDeFirmas As Integer
        Public Property PermisoABC As Integer
        Public Property GenerateFile As Integer
        Public Property SourceTypeDetail As eSubSetSourceType = eSubSetSourceType.None
        Public Property SourceIdDetail As Integer
        Public Property SourceDetail As Boolean
        Public Property RelationShipFieldDet As String = String.Empty
        Public Property RelationShipFieldEnc As String = String.Empty
        Public Property Processes As List(Of CLS_SubsetProcessInfo)
    End Class

    ''' <summary>
    ''' A process that a subset can run (a detail row of the SubSet book).
    ''' </summary>
    Public Class CLS_SubsetProcessInfo
        Public Property ProcessName As String = String.Empty
        Public Property FullPath As String = String.Empty
        Public Property Parameters As String = String.Empty
        Public Property UpdateAfterExecution As Boolean
        Public Property Visible As Boolean
    End Class
End Namespace
