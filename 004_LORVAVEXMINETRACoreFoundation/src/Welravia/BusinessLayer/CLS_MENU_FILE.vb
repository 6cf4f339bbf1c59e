' Wraps a CLS_FILE01 instance and forwards menu-option reads, searches, saves and option-table
' queries to it. Save chooses between insert and update from the record's Id. GetMenuOption builds
' a search template from a menu id, returns the first match, and turns every failure into a
' console-logged, rewrapped exception. The ConnectionString setter keeps its own copy and also
' pushes the value to the wrapped instance.
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA.Classes

Namespace Welravia.BusinessLayer
Public Class CLS_MENU_FILE
    Dim _FilesDAL As CLS_FILE01
    Dim _ConnectionString As String
    Public Sub New()
        _FilesDAL = New CLS_FILE01
    End Sub
    ''' <summary>
    ''' The string is handed straight to CLS_FILE01 and _ConnectionString is left unset, so the
    ''' ConnectionString getter returns Nothing until the setter is used.
    ''' </summary>
    Public Sub New(ConnectionString As String)
        _FilesDAL = New CLS_FILE01(ConnectionString)
    End Sub
    Public Property ConnectionString() As String
        Get
            Return _ConnectionString
        End Get
        Set(value As String)
            _ConnectionString = value
            ' Both constructors create _FilesDAL, so the value is passed on unless the field has
            ' been cleared.
            If _FilesDAL IsNot Nothing Then
                _FilesDAL.ConnectionString = value
            End If
        End Set
    End Property
    Public Function GetEntityObject(ByVal Id As Integer, ByVal IncludeFile As Boolean) As CLS_MenuOptionInfo
        Return _FilesDAL.GetEntityObject(Id, IncludeFile)
    End Function
    Public Function Save(ByVal ItemConfig As CLS_MenuOptionInfo) As Integer
        ' Id 0 marks a new record and goes to Insert; any other value, negative included, goes to
        ' Update. Whatever that call returns is passed back unchanged.
        If ItemConfig.Id = 0 Then
            Return _FilesDAL.Insert(ItemConfig)
        Else
            Return _FilesDAL.Update(ItemConfig)
        End If
    End Function
    Public Function FindBy(ByVal ItemConfig As CLS_MenuOptionInfo, ByVal IncludeFile As Boolean) As List(Of CLS_MenuOptionInfo)
        Return _FilesDAL.FindBy(ItemConfig, IncludeFile)
    End Function

    Public Function GetMenuOption(ByVal MenuId As Integer) As CLS_MenuOptionInfo
        Try
            ' Only MenuId is set on the template; the other fields keep their defaults, and file
            ' data is not loaded because False is passed.
            Dim FindObject As New CLS_MenuOptionInfo
            FindObject.MenuId = MenuId
            Dim Options As List(Of CLS_MenuOptionInfo) = Me.FindBy(FindObject, False)
            If Options IsNot Nothing Then
                If Options.Count > 0 Then
                    ' When several options share the menu id, the first one in list order is
                    ' returned.
                    Return Options(0)
                End If
            End If
            ' Reached when FindBy returns Nothing or an empty list. The handler below catches this
            ' too, so callers see it with the "Error cargando el menu:" prefix added.
            Throw New Exception("No Exists el menu en la tabla o la invocacion SQL falla. Acerquese al Dpto de Sopote Tecnico")
        Catch ex As Exception
            ' Any failure is written to the console and rethrown as a plain Exception that carries
            ' only the message. The original exception type and stack trace are not passed on.
            Dim Message As String = String.Format("Error cargando el menu: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Function
    Public Function GetOptionTable() As DataTable
        Return _FilesDAL.GetOptionTable
    End Function
    Public Function GetOptionTableForUser(ByVal Usuario As CLS_USUARIO) As DataTable
        ' Usuario must not be Nothing. Its initials, position code and group code are sent to the
        ' data layer as three separate values.
        Return _FilesDAL.GetOptionTableForUSer(Usuario.Iniciales, Usuario.PositionCode, Usuario.GroupCode)
    End Function
    Public Function GetOptionTable(ByVal IncludeFileData As Boolean) As DataTable
        Return _FilesDAL.GetOptionTable(IncludeFileData)
    End Function

End Class
End Namespace
