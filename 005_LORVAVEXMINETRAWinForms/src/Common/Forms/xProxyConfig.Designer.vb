Namespace Common.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xProxyConfig
    Inherits MinetraGeneralXtraForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xProxyConfig))
        Me.layControlPrincipal = New DevExpress.XtraLayout.LayoutControl()
        Me.ProxyConfigurationXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.Common.Controls.ProxyConfigurationXtraUserControl()
        Me.butCancelar = New DevExpress.XtraEditors.SimpleButton()
        Me.MinetraImageCollection1 = New DevExpress.Utils.ImageCollection()
        Me.butAplicar = New DevExpress.XtraEditors.SimpleButton()
        Me.GDConfiguracionProxy = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ItemAplicar = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ItemCancelar = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.layControlPrincipal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.layControlPrincipal.SuspendLayout()
        CType(Me.MinetraImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GDConfiguracionProxy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemAplicar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemCancelar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusMinetraXtraStatusBar
        '
        Me.StatusMinetraXtraStatusBar.Location = New System.Drawing.Point(0, 196)
        Me.StatusMinetraXtraStatusBar.Size = New System.Drawing.Size(417, 27)
        Me.StatusMinetraXtraStatusBar.Version = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Global_GeneralResources.VersionDLLStatusBar
        '
        'layControlPrincipal
        '
        Me.layControlPrincipal.Controls.Add(Me.ProxyConfigurationXtraUserControl1)
        Me.layControlPrincipal.Controls.Add(Me.butCancelar)
        Me.layControlPrincipal.Controls.Add(Me.butAplicar)
        Me.layControlPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.layControlPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.layControlPrincipal.Name = "layControlPrincipal"
        Me.layControlPrincipal.OptionsView.UseDefaultDragAndDropRendering = False
        Me.layControlPrincipal.Root = Me.GDConfiguracionProxy
        Me.layControlPrincipal.Size = New System.Drawing.Size(417, 196)
        Me.layControlPrincipal.TabIndex = 1
        Me.layControlPrincipal.Text = "LayoutControl1"
        '
        'ProxyConfigurationXtraUserControl1
        '
        Me.ProxyConfigurationXtraUserControl1.Location = New System.Drawing.Point(12, 12)
        Me.ProxyConfigurationXtraUserControl1.Name = "ProxyConfigurationXtraUserControl1"
        Me.ProxyConfigurationXtraUserControl1.ProxyDomain = String.Empty
        Me.ProxyConfigurationXtraUserControl1.ProxyPass = Nothing
        Me.ProxyConfigurationXtraUserControl1.ProxyPort = 80
        Me.ProxyConfigurationXtraUserControl1.ProxyServer = Nothing
        Me.ProxyConfigurationXtraUserControl1.ProxyUserName = Nothing
        Me.ProxyConfigurationXtraUserControl1.Size = New System.Drawing.Size(393, 146)
        Me.ProxyConfigurationXtraUserControl1.TabIndex = 8
        '
        'butCancelar
        '
        Me.butCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancelar.ImageIndex = 1
        Me.butCancelar.ImageList = Me.MinetraImageCollection1
        Me.butCancelar.Location = New System.Drawing.Point(315, 162)
        Me.butCancelar.Name = "butCancelar"
        Me.butCancelar.Size = New System.Drawing.Size(90, 22)
        Me.butCancelar.StyleController = Me.layControlPrincipal
        Me.butCancelar.TabIndex = 7
        Me.butCancelar.Text = "Cancelar"
        '
        'MinetraImageCollection1
        '
        Me.MinetraImageCollection1.ImageStream = CType(resources.GetObject("MinetraImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.MinetraImageCollection1.Images.SetKeyName(0, "accept.png")
        Me.MinetraImageCollection1.Images.SetKeyName(1, "close_16.png")
        '
        'butAplicar
        '
        Me.butAplicar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butAplicar.ImageIndex = 0
        Me.butAplicar.ImageList = Me.MinetraImageCollection1
        Me.butAplicar.Location = New System.Drawing.Point(225, 162)
        Me.butAplicar.Name = "butAplicar"
        Me.butAplicar.Size = New System.Drawing.Size(86, 22)
        Me.butAplicar.StyleController = Me.layControlPrincipal
        Me.butAplicar.TabIndex = 6
        Me.butAplicar.Text = "Aplicar"
        '
        'GDConfiguracionProxy
        '
        Me.GDConfiguracionProxy.CustomizationFormText = "GDConfiguracionProxy"
        Me.GDConfiguracionProxy.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.GDConfiguracionProxy.GroupBordersVisible = False
        Me.GDConfiguracionProxy.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ItemAplicar, Me.ItemCancelar, Me.EmptySpaceItem1, Me.LayoutControlItem1})
        Me.GDConfiguracionProxy.Location = New System.Drawing.Point(0, 0)
        Me.GDConfiguracionProxy.Name = "GDConfiguracionProxy"
        Me.GDConfiguracionProxy.Size = New System.Drawing.Size(417, 196)
        Me.GDConfiguracionProxy.Text = "GDConfiguracionProxy"
        Me.GDConfiguracionProxy.TextVisible = False
        '
        'ItemAplicar
        '
        Me.ItemAplicar.Control = Me.butAplicar
        Me.ItemAplicar.CustomizationFormText = "ItemAplicar"
        Me.ItemAplicar.Location = New System.Drawing.Point(213, 150)
        Me.ItemAplicar.Name = "ItemAplicar"
        Me.ItemAplicar.Size = New System.Drawing.Size(90, 26)
        Me.ItemAplicar.Text = "ItemAplicar"
        Me.ItemAplicar.TextSize = New System.Drawing.Size(0, 0)
        Me.ItemAplicar.TextToControlDistance = 0
        Me.ItemAplicar.TextVisible = False
        '
        'ItemCancelar
        '
        Me.ItemCancelar.Control = Me.butCancelar
        Me.ItemCancelar.CustomizationFormText = "ItemCancelar"
        Me.ItemCancelar.Location = New System.Drawing.Point(303, 150)
        Me.ItemCancelar.Name = "ItemCancelar"
        Me.ItemCancelar.Size = New System.Drawing.Size(94, 26)
        Me.ItemCancelar.Text = "ItemCancelar"
        Me.ItemCancelar.TextSize = New System.Drawing.Size(0, 0)
        Me.ItemCancelar.TextToControlDistance = 0
        Me.ItemCancelar.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 150)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(213, 26)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ProxyConfigurationXtraUserControl1
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(397, 150)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'xProxyConfig
        '
        Me.AcceptButton = Me.butAplicar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.butCancelar
        Me.ClientSize = New System.Drawing.Size(417, 223)
        Me.Controls.Add(Me.layControlPrincipal)
        Me.Name = "xProxyConfig"
        Me.Text = "Proxy Configuration"
        Me.Controls.SetChildIndex(Me.StatusMinetraXtraStatusBar, 0)
        Me.Controls.SetChildIndex(Me.layControlPrincipal, 0)
        CType(Me.layControlPrincipal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.layControlPrincipal.ResumeLayout(False)
        CType(Me.MinetraImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GDConfiguracionProxy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemAplicar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemCancelar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents layControlPrincipal As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents GDConfiguracionProxy As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents butCancelar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents butAplicar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ItemAplicar As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ItemCancelar As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents MinetraImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents ProxyConfigurationXtraUserControl1 As LORVAVEX.MINETRA.WinForms.Common.Controls.ProxyConfigurationXtraUserControl
End Class
End Namespace
