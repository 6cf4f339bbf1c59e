' The suite's main MDI ribbon window, the base of the programs' main windows (001 MainMenuForm,
' 006 MainCoverForm, 007 MainMenuForm). Written from its callers: they fill the ribbon, the
' application menu and the image lists that this base creates, and report through its status bar.
Imports LORVAVEX.EVRERA

Public Class MinetraMainMenuRibbonMDIForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Protected bEnableEvents As Boolean = True
    Private _AlertControl As Control

    ''' <summary>Raised when the main window is activated while the alert panel set in AlertControl is hidden.</summary>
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
        Me.FormNameBarStaticItem.Caption = Name
    End Sub

    ''' <summary>Shows the signed-in user in the status bar.</summary>
    Protected Sub RecognizeUser()
        If gUsuario IsNot Nothing Then
            Me.UserNameBarStaticItem.Caption = gUsuario.Nombre
        Else
            Me.UserNameBarStaticItem.Caption = String.Empty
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
        GetCenterPanelImage()
        SetProgramMessage(String.Empty)
    End Sub

    Private Sub MinetraMainMenuRibbonMDIForm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If _AlertControl IsNot Nothing AndAlso Not _AlertControl.Visible Then RaiseEvent ActivateControl()
    End Sub

    Private Sub MinetraMainMenuRibbonMDIForm_MdiChildActivate(sender As Object, e As EventArgs) Handles Me.MdiChildActivate
        If Me.ActiveMdiChild IsNot Nothing Then
            SetChildFormName(Me.ActiveMdiChild.Name)
        Else
            SetChildFormName(Me.Name)
        End If
    End Sub

End Class
