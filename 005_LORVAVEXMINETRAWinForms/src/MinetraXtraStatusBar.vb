' Shows a form name, version, user and program message in a status bar. Each property reads and
' writes the caption of its own bar item directly, so those captions are the only state. On load,
' the control fills the version from the application's product version and the user from the
' global user's name when one is set.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking.Helpers
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors
Imports LORVAVEX.EVRERA
'--------------------------------------------------------------------
'Controles Minetra
Public Class MinetraXtraStatusBar
#Region "Propiedades Públicas"
    Public Property FormName() As String
        Get
            Return FormBarStaticItem.Caption
        End Get
        Set(ByVal value As String)
            FormBarStaticItem.Caption = value
        End Set
    End Property
    ''' <summary>
    ''' The Load handler replaces any value set before the control loads with the product version.
    ''' </summary>
    Public Property Version() As String
        Get
            Return VersionBarStaticItem.Caption
        End Get
        Set(ByVal value As String)
            VersionBarStaticItem.Caption = value
        End Set
    End Property
    Public Property UserName() As String
        Get
            Return UserBarStaticItem.Caption
        End Get
        Set(ByVal value As String)
            UserBarStaticItem.Caption = value
        End Set
    End Property
    Public Property ProgramMessage() As String
        Get
            Return ProgramMessageBarStaticItem.Caption
        End Get
        Set(ByVal value As String)
            ProgramMessageBarStaticItem.Caption = value
        End Set
    End Property
#End Region
#Region "Eventos"

    Private Sub MinetraXtraStatusBar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Versión
        VersionBarStaticItem.Caption = Application.ProductVersion
        'Usuario
        If Not [GLOBAL].gUsuario Is Nothing Then
            ' Null or empty names are skipped, so a caption set earlier through UserName is kept.
            If Not String.IsNullOrEmpty([GLOBAL].gUsuario.Nombre) Then
                UserBarStaticItem.Caption = [GLOBAL].gUsuario.Nombre
            End If
        End If
    End Sub
#End Region

End Class
