' Holds one book's settings as a serializable data object with no behavior: identity, folio
' counters, dates, status, processing hooks, table names and module-adaptation fields. The status
' enum adds Spanish aliases that share the value of Active, and a nested class keeps the module
' field names as constants. Callers read and write every auto-property directly, and nothing is
' checked or computed.
Namespace eBook.EntityObjects
    
    <Serializable()> _
    Public Class CLS_BookInfo
        ''' <summary>
        ''' The capture module's option id: its session parameters are P{MODULE_ID}Param01 (book) and Param02 (document).
        ''' Chosen for the build beside the ids the capture screen reads (1048312, 1048333, 1048337); no part writes them.
        ''' </summary>
        Public Const MODULE_ID As Integer = 1048310
        ''' <summary>
        ''' Underlying values run Active 0, Inactive 1, Pendiente 2 and Synchronized 3. Activo and
        ''' Abierto are also 0, so a status parsed from either name equals Active, and converting 0
        ''' back to text may give any of those three names.
        ''' </summary>
        Enum eStatus
            Active
            Inactive
            Pendiente
            Synchronized
            ''' <summary>The Spanish names some callers use for an open (ACTIVO) book.</summary>
            Activo = Active
            Abierto = Active
        End Enum
        Property [Id] As Integer
        Property [Name] As String = String.Empty
        Property [Description] As String = String.Empty
        Property [TemplateId] As Integer
        ''' <summary>
        ''' Today is read when each instance is built, so CreateDate, CloseDate and LastModification
        ''' start at midnight of the creation day, not at the current time.
        ''' </summary>
        Property [CreateDate] As Date = Today
        Property [CloseDate] As Date = Today
        Property [InitialFolio] As Integer = 1
        Property [ActualFolio] As Integer = 1
        Property [Status] As eStatus = eStatus.Active
        Property [LastUser] As String = String.Empty
        Property [LastModification] As Date = Today
        Property [Report1] As String = String.Empty
        Property [Position] As Integer

        ' 04-05-2017
        Property isMonthlyBook As Boolean = False
        Property [Report2] As String = String.Empty
        ' 13-07-2017
        Property [OptionalProcess] As String = String.Empty
        Property [OptionalParameters] As String = String.Empty
        Property [MandatoryProcess] As String = String.Empty
        Property [MandatoryParameters] As String = String.Empty
        ' 24022020 - FILTRO
        Property [IsVirtualBook] As Boolean = False
        ' 08-12-2021 ALLBOOKS
        Property [IsWorkSpace] As Boolean = False
        ' 05-09-2022
        Property IsInternalBook As Boolean = False
#Region "01-02-2023"
        Property [IsExcelBook] As Boolean = False
#End Region
#Region "OPTIMIZATION JUL-2023"
        Property [PartialName1] As String = String.Empty
        Property [PartialName2] As String = String.Empty
        Property [PartialName3] As String = String.Empty
        Property [PartialName4] As String = String.Empty
        Property [PartialName5] As String = String.Empty
        Property [TaskList1] As Integer
        Property [TaskList2] As Integer
        Property [Folder] As String = String.Empty
        Property [HeaderTableName] As String = String.Empty
        ''' <summary>
        ''' This property has no initializer, so it starts as Nothing rather than an empty string,
        ''' as do ModuleName and sobrenombre below.
        ''' </summary>
        Property [DetailTableName] As String
#End Region
#Region "ADAPTING MODULES"
        ''' <summary>
        ''' Each constant's text is exactly the name of one property declared after this class, so
        ''' code that refers to those properties by name shares one spelling.
        ''' </summary>
        Public Class FieldName
            Public Const IsForModule As String = "IsForModule"
            Public Const ModuleName As String = "ModuleName"
            Public Const IdObjetoObligatorio As String = "IdObjetoObligatorio"
        End Class

        Property IsForModule As Boolean = False
        Property ModuleName As String
        Property IdObjetoObligatorio As Integer
        Property projectId As Integer
        Property sobrenombre As String
#End Region
    End Class
End Namespace
