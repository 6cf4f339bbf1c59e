Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects

Namespace DORVOVIK.BusinessLayer
Public Class CLS_SuperUser


    ''' <summary>
    ''' Handles the user row itself; group memberships are written through a separate data-layer
    ''' object that Save creates as needed.
    ''' </summary>
    Private m_DataLayer As DataLayer.CLS_SuperUser

    Public Sub New()
        m_DataLayer = New DataLayer.CLS_SuperUser()
    End Sub


    ''' <summary>
    ''' The given connection string goes to the data layer's constructor, and Save later reads it
    ''' back through ConnectionString for the membership inserts.
    ''' </summary>
    Public Sub New(ByVal ConnectionString As String)
        m_DataLayer = New DataLayer.CLS_SuperUser(ConnectionString)
    End Sub


    Public Property ConnectionString() As String
        Get
            Return m_DataLayer.ConnectionString
        End Get
        Set(ByVal value As String)
            m_DataLayer.ConnectionString = value
        End Set
    End Property

    ''' <summary>
    ''' Save validates first, then inserts when Id is 0 and updates for any other Id. On insert, the
    ''' Id returned by m_DataLayer.Insert is written into every MemberOf entry before that entry is
    ''' inserted, so each membership row points at the new user. An update touches only the user
    ''' row, leaves MemberOf unwritten and returns the Id the caller already had.
    ''' </summary>
    Public Function Save(ByVal UserInfo As CLS_SuperUserInfo, ByVal License As String) As Integer
        If ConfigurationIsValid(UserInfo) Then
            If UserInfo.Id = 0 Then
                Dim Id As Integer = 0
                Id = m_DataLayer.Insert(UserInfo, License)
                If UserInfo.MemberOf IsNot Nothing Then
                    If UserInfo.MemberOf.Count > 0 Then
                        ' This object is built only when there is at least one membership, and it
                        ' uses the same connection string as the user insert.
                        Dim DL_RelGroupUser As New DataLayer.CLS_RelGroupUser(Me.ConnectionString)
                        For Each RelGroupUser As CLS_RelGroupUserInfo In UserInfo.MemberOf
                            ' This changes the caller's own list items, so after Save they carry
                            ' the new user Id.
                            RelGroupUser.UserId = Id
                            DL_RelGroupUser.Insert(RelGroupUser, License)
                        Next
                    End If
                End If
                Return Id
            Else
                m_DataLayer.Update(UserInfo)
                Return UserInfo.Id
            End If
        End If
    End Function

    ''' <summary>
    ''' A failed check throws instead of returning False, so callers get either True or an exception
    ''' that names the missing field. Only Initials and Login are required; Email, Password and Code
    ''' are not checked.
    ''' </summary>
    Public Function ConfigurationIsValid(ByVal UserInfo As CLS_SuperUserInfo) As Boolean
        If UserInfo Is Nothing Then
            Throw New Exception("El usuario no puede estar nulo")
        End If
        If String.IsNullOrEmpty(UserInfo.Initials) Then
            Throw New Exception("El campo de 'iniciales' es requerido para guardar el usuario.")
        End If
        If String.IsNullOrEmpty(UserInfo.Login) Then
            Throw New Exception("El campo de 'userName' es requerido para guardar el usuario.")
        End If
        Return True
    End Function

    ''' <summary>
    ''' UserInfo starts as Nothing, so the block always runs and builds a record with Id 0. That
    ''' makes Save take the insert path, which also inserts the single membership with ClaveGroup
    ''' "1" and License passed through.
    ''' </summary>
    Public Function CreateSuperUser(ByVal Name As String, ByVal Initials As String, ByVal Email As String, ByVal Telefono As String, ByVal UserName As String, ByVal Password As String, ByVal License As String) As Integer
        Dim UserInfo As CLS_SuperUserInfo
        If UserInfo Is Nothing Then
            UserInfo = New CLS_SuperUserInfo()
            UserInfo.Id = 0
            UserInfo.ChiefId = 1
            UserInfo.Code = String.Empty
            UserInfo.Days = "1|2|3|4|5"
            UserInfo.Email = Email
            UserInfo.FinalDay = 31
            ' The time window is built on today's date and ends at 23:59:00, whereas CLS_User ends
            ' its window at 23:59:59.
            UserInfo.FinalHour = New DateTime(Now.Year, Now.Month, Now.Day, 23, 59, 0)
            UserInfo.InitialDay = 1
            UserInfo.InitialHour = New DateTime(Now.Year, Now.Month, Now.Day, 0, 0, 0)
            UserInfo.Initials = Initials
            UserInfo.Level = 1
            UserInfo.Login = UserName
            UserInfo.MemberOf = New List(Of CLS_RelGroupUserInfo)
            UserInfo.MemberOf.Add(New CLS_RelGroupUserInfo() With {.CreateDate = Now, .CreateUser = 1, .ClaveGroup = "1", .Status = 0})
            UserInfo.Name = Name
            UserInfo.Password = Password
            UserInfo.PositionId = 1
            UserInfo.Telefono = Telefono
            UserInfo.UseMail = True
        End If
        Return Save(UserInfo, License)
    End Function

    ''' <summary>
    ''' Searches with a probe that has only Initials set and returns the first match. It returns
    ''' Nothing when FindBy gives back Nothing or an empty list.
    ''' </summary>
    Public Function GetUser(ByVal Initials As String) As CLS_SuperUserInfo
        GetUser = Nothing
        Dim usuarios As List(Of CLS_SuperUserInfo)
        usuarios = FindBy(New CLS_SuperUserInfo() With {.Initials = Initials})
        If usuarios IsNot Nothing AndAlso usuarios.Count > 0 Then
            Return usuarios(0)
        End If
    End Function

    Public Function FindBy(ByVal UserInfo As CLS_SuperUserInfo) As List(Of CLS_SuperUserInfo)
        Return m_DataLayer.FindBy(UserInfo)
    End Function

End Class
End Namespace
