' The suite's plain base window: the forms that inherit it place their
' controls on it, guard their handlers with bStart and bEnableEvents, and report through its status
' bar StatusMinetraXtraStatusBar (form name, version, user, program message).

Public Class MinetraGeneralXtraForm
    Inherits DevExpress.XtraEditors.XtraForm

    Protected bStart As Boolean = True
    Protected bEnableEvents As Boolean = True

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>Shows a message in the status bar.</summary>
    Public Sub SetProgramMessage(ByVal Message As String)
        If Me.StatusMinetraXtraStatusBar Is Nothing Then Exit Sub
        Me.StatusMinetraXtraStatusBar.ProgramMessage = Message
    End Sub

    Private Sub MinetraGeneralXtraForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If gUsuario IsNot Nothing Then Me.StatusMinetraXtraStatusBar.UserName = gUsuario.Nombre
    End Sub

End Class
