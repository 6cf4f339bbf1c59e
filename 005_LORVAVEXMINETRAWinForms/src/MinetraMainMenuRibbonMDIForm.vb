' The suite's main MDI ribbon window, the base of the programs' main windows (001 MainMenuForm,
' 006 MainCoverForm, 007 MainMenuForm). They fill the ribbon, the
' application menu and the image lists that this base creates, and report through its status bar.

Public Class MinetraMainMenuRibbonMDIForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Protected bEnableEvents As Boolean = True
    Private _AlertControl As Control

    ''' <summary>Raised when the status bar's alert item is clicked: the window shows the alert panel set in AlertControl.</summary>
    Public Event ActivateControl()

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>The picture shown in the MDI client area.</summary>
    Public Property BackgroundImageStore As Image
    Public Property BackgroundImageLayoutStore As ImageLayout = ImageLayout.Tile

    ''' <summary>The alert panel of the window; ActivateControl asks the window to show it.</summary>
    Public Property AlertControl As Control
        Get
            Return _AlertControl
        End Get
        Set(value As Control)
            _AlertControl = value
        End Set
    End Property

    ''' <summary>Shows a message in the status bar.</summary>
    Public Sub SetProgramMessage(ByVal Message As String)
        If Me.ProgramMessageBarStaticItem Is Nothing Then Exit Sub
        Me.ProgramMessageBarStaticItem.Caption = Message
    End Sub

    ''' <summary>Shows the name of the active child window in the status bar.</summary>
    Public Sub SetChildFormName(ByVal Name As String)
        Me.blblForma.Caption = Name
    End Sub

    ''' <summary>Shows the signed-in user in the status bar.</summary>
    Protected Sub RecognizeUser()
        If gUsuario IsNot Nothing Then
            Me.blblUsuario.Caption = gUsuario.Nombre
        Else
            Me.blblUsuario.Caption = String.Empty
        End If
    End Sub

    ''' <summary>Puts BackgroundImageStore in the MDI client area.</summary>
    Protected Overridable Sub GetCenterPanelImage()
        For Each c As Control In Me.Controls
            If TypeOf c Is MdiClient Then
                c.BackgroundImage = Me.BackgroundImageStore
                c.BackgroundImageLayout = Me.BackgroundImageLayoutStore
            End If
        Next
    End Sub

    Private Sub MinetraMainMenuRibbonMDIForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RecognizeUser()
        Me.ActualTimeBarStaticItem.Caption = Now.ToString("g")
        GetCenterPanelImage()
        SetProgramMessage(String.Empty)
    End Sub

    Private Sub AlertBarStaticItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AlertBarStaticItem.ItemClick
        If _AlertControl IsNot Nothing AndAlso Not _AlertControl.Visible Then RaiseEvent ActivateControl()
    End Sub

    ''' <summary>Sets the status bar's alert item after the alert panel changed: shown while the panel waits hidden.</summary>
    Protected Sub ActivateButtons()
        If _AlertControl IsNot Nothing AndAlso Not _AlertControl.Visible Then
            Me.AlertBarStaticItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Else
            Me.AlertBarStaticItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If
    End Sub

    ''' <summary>Reads the configuration file again and copies its connection strings, as the programs do at start.</summary>
    Protected Sub ReloadConfiguration()
        CONFIG.Read()
        CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString
        CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
        CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString
    End Sub

    ''' <summary>The version of a deployment manifest (its assemblyIdentity's version), or String.Empty where there is none.</summary>
    Protected Function GetAssemblyVersion(manifestFile As String) As String
        If Not IO.File.Exists(manifestFile) Then Return String.Empty
        Dim doc As XDocument = XDocument.Load(manifestFile)
        Dim identity As XElement = doc.Descendants().FirstOrDefault(Function(x) x.Name.LocalName = "assemblyIdentity")
        If identity Is Nothing OrElse identity.Attribute("version") Is Nothing Then Return String.Empty
        Return identity.Attribute("version").Value
    End Function

    Private Sub MinetraMainMenuRibbonMDIForm_MdiChildActivate(sender As Object, e As EventArgs) Handles Me.MdiChildActivate
        If Me.ActiveMdiChild IsNot Nothing Then
            SetChildFormName(Me.ActiveMdiChild.Name)
        Else
            SetChildFormName(Me.Name)
        End If
    End Sub

End Class
