' Holds a user's id, login, name, boss id and level, and shows the name indented by level so a
' flat list reads as a tree.
Namespace DORVOVIK
Public Class UserTreeInfo
    Public Property Id As Integer
    Public Property Login As String
    Public Property Name As String
    Public Property BossId As Integer
    Public Property Level As Integer

    Public Sub New(ByVal UserId As Integer ,ByVal UserLogin As String, ByVal UserName As String, UserBossId As Integer, UserLevel As Integer)
        Me.Id = UserId
        Me.Login = UserLogin
        Me.Name = UserName
        Me.BossId = UserBossId
        Me.Level = UserLevel
    End Sub

    Public Overrides Function ToString() As String
        ' Each level adds five spaces, so Level 2 puts ten spaces before the name.
        Return System.String.Format("{0}{1}", Space(5 * Level), Me.Name)
    End Function

End Class
End Namespace
