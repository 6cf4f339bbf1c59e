Imports Evrera
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.Forms
Imports System.Windows.Forms
Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_TOOLHERRAMIENTAS
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Public WithEvents tbbAyuda As System.Windows.Forms.ToolBarButton
	Public WithEvents tbbCalculadora As System.Windows.Forms.ToolBarButton
	Public WithEvents tbbCalendario As System.Windows.Forms.ToolBarButton
	Public WithEvents tbbMensajes As System.Windows.Forms.ToolBarButton
	Public WithEvents tbbDirectorio As System.Windows.Forms.ToolBarButton
	Public WithEvents tbbPreguntas As System.Windows.Forms.ToolBarButton
	Public WithEvents tbbPass As System.Windows.Forms.ToolBarButton
	Public WithEvents tbbAgenda As System.Windows.Forms.ToolBarButton
	Public WithEvents tbbSalir As System.Windows.Forms.ToolBarButton
    Public WithEvents imgTool As System.Windows.Forms.ImageList
    Public WithEvents ToolBarHerramientas As System.Windows.Forms.ToolBar

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(CTRL_TOOLHERRAMIENTAS))
        Me.ToolBarHerramientas = New System.Windows.Forms.ToolBar()
        Me.tbbAyuda = New System.Windows.Forms.ToolBarButton()
        Me.tbbCalculadora = New System.Windows.Forms.ToolBarButton()
        Me.tbbCalendario = New System.Windows.Forms.ToolBarButton()
        Me.tbbMensajes = New System.Windows.Forms.ToolBarButton()
        Me.tbbDirectorio = New System.Windows.Forms.ToolBarButton()
        Me.tbbPreguntas = New System.Windows.Forms.ToolBarButton()
        Me.tbbPass = New System.Windows.Forms.ToolBarButton()
        Me.tbbAgenda = New System.Windows.Forms.ToolBarButton()
        Me.tbbSalir = New System.Windows.Forms.ToolBarButton()
        Me.imgTool = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'ToolBarHerramientas
        '
        Me.ToolBarHerramientas.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbbAyuda, Me.tbbCalculadora, Me.tbbCalendario, Me.tbbMensajes, Me.tbbDirectorio, Me.tbbPreguntas, Me.tbbPass, Me.tbbAgenda, Me.tbbSalir})
        Me.ToolBarHerramientas.ButtonSize = New System.Drawing.Size(39, 36)
        Me.ToolBarHerramientas.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolBarHerramientas.DropDownArrows = True
        Me.ToolBarHerramientas.ImageList = Me.imgTool
        Me.ToolBarHerramientas.Location = New System.Drawing.Point(0, -2)
        Me.ToolBarHerramientas.Name = "ToolBarHerramientas"
        Me.ToolBarHerramientas.ShowToolTips = True
        Me.ToolBarHerramientas.Size = New System.Drawing.Size(39, 384)
        Me.ToolBarHerramientas.TabIndex = 0
        '
        'tbbAyuda
        '
        Me.tbbAyuda.ImageIndex = 0
        '
        'tbbCalculadora
        '
        Me.tbbCalculadora.ImageIndex = 1
        '
        'tbbCalendario
        '
        Me.tbbCalendario.ImageIndex = 2
        '
        'tbbMensajes
        '
        Me.tbbMensajes.ImageIndex = 3
        '
        'tbbDirectorio
        '
        Me.tbbDirectorio.ImageIndex = 4
        '
        'tbbPreguntas
        '
        Me.tbbPreguntas.ImageIndex = 5
        '
        'tbbPass
        '
        Me.tbbPass.ImageIndex = 6
        '
        'tbbAgenda
        '
        Me.tbbAgenda.ImageIndex = 9
        '
        'tbbSalir
        '
        Me.tbbSalir.ImageIndex = 7
        '
        'imgTool
        '
        Me.imgTool.ImageSize = New System.Drawing.Size(36, 36)
        Me.imgTool.ImageStream = CType(resources.GetObject("imgTool.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgTool.TransparentColor = System.Drawing.Color.Transparent
        '
        'CTRL_TOOLHERRAMIENTAS
        '
        Me.Controls.Add(Me.ToolBarHerramientas)
        Me.Name = "CTRL_TOOLHERRAMIENTAS"
        Me.Size = New System.Drawing.Size(48, 496)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
