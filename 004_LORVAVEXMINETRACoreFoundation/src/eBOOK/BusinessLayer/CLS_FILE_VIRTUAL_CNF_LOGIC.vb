' Holds a book's file import configuration as read by the data-layer CLS_FILE_VIRTUAL_CNF_DATA.
' Each constructor builds that data object, with or without a BookId, and then Load copies every
' value into the public properties. The properties are a snapshot taken at construction, and
' nothing here writes them back or reloads them.
Imports LORVAVEX
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.EVRERA

Namespace eBook.BusinessLayer
Public Class CLS_FILE_VIRTUAL_CNF_LOGIC
    Private Shared CONFIG As CLS_Config99 = [GLOBAL].CONFIG
    ''' <summary>
    ''' Created by the constructors before Load runs, because Load reads every value from it.
    ''' </summary>
    Private _loadData As LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_FILE_VIRTUAL_CNF_DATA
#Region "Constructors"
    Public Sub New()
        Me._loadData = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_FILE_VIRTUAL_CNF_DATA()
        Me.Load()
    End Sub
    Public Sub New(ByVal BookId As Integer)
        Me._loadData = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_FILE_VIRTUAL_CNF_DATA(BookId)
        Me.Load()
    End Sub
#End Region
#Region "Properties"
    Public Property lastImportDate As Date
    Public Property lastFileImported As String
    Public Property bookCode As Integer
    Public Property templateCode As Integer
    Public Property WorkSheetName As String
    Public Property BookName As String
    Public Property IncludeColumn() As String()
    Public Property KeyColumn() As String()
    Public Property ColumnName() As String()
    Public Property ColumnType() As String()
    Public Property ColumnCode() As Integer()
    Public Property OriginalName() As String()
#End Region

#Region "Methods"
    ''' <summary>
    ''' Property assignment gives the array properties the same array references the data object
    ''' returns, so this class makes no copy of them.
    ''' </summary>
    Private Sub Load()
        bookCode = Me._loadData.bookCode
        BookName = Me._loadData.BookName
        ColumnCode = Me._loadData.ColumnCode
        ColumnName = Me._loadData.ColumnName
        ColumnType = Me._loadData.ColumnType
        IncludeColumn = Me._loadData.IncludeColumn
        KeyColumn = Me._loadData.KeyColumn
        lastFileImported = Me._loadData.lastFileImported
        lastImportDate = Me._loadData.lastImportDate
        templateCode = Me._loadData.templateCode
        WorkSheetName = Me._loadData.WorkSheetName
        OriginalName = Me._loadData.OriginalName
    End Sub
#End Region
End Class
End Namespace
