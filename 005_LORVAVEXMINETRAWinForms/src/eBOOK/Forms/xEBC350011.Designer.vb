Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC350011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GeneralLargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents VerBorradoSeleccionBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BasePage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LDAPSettingsButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents AutomaticActionsButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SMTPSettingsButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ManagerButton As DevExpress.XtraBars.BarButtonItem

    'Nota: La siguiente declaración es exigida por el Diseñador de Windows Forms.
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC350011))
        Me.GeneralLargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.VerBorradoSeleccionBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.LDAPSettingsButton = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.AutomaticActionsButton = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.SMTPSettingsButton = New DevExpress.XtraEditors.SimpleButton()
        Me.BasePage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.ManagerButton = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.VerBorradoSeleccionBarButtonItem, Me.ManagerButton})
        Me.RibbonControl.LargeImages = Me.GeneralLargeImageCollection
        Me.RibbonControl.MaxItemId = 10
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.BasePage})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 404)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "fileopen.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "filesave.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "close.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "database.png")
        '
        'GeneralLargeImageCollection
        '
        Me.GeneralLargeImageCollection.ImageSize = New System.Drawing.Size(40, 40)
        Me.GeneralLargeImageCollection.ImageStream = CType(resources.GetObject("GeneralLargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralLargeImageCollection.Images.SetKeyName(0, "folder_yellow_open.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(1, "disk_blue.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(2, "close.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(3, "database_go.png")
        '
        'VerBorradoSeleccionBarButtonItem
        '
        Me.VerBorradoSeleccionBarButtonItem.Caption = "VerBorradoSeleccionBarButtonItem"
        Me.VerBorradoSeleccionBarButtonItem.Id = 8
        Me.VerBorradoSeleccionBarButtonItem.Name = "VerBorradoSeleccionBarButtonItem"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.GroupControl5)
        Me.GroupControl2.Controls.Add(Me.GroupControl4)
        Me.GroupControl2.Controls.Add(Me.GroupControl3)
        Me.GroupControl2.Location = New System.Drawing.Point(8, 147)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(766, 395)
        Me.GroupControl2.TabIndex = 67
        '
        'GroupControl5
        '
        Me.GroupControl5.Controls.Add(Me.LDAPSettingsButton)
        Me.GroupControl5.Location = New System.Drawing.Point(120, 248)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(552, 112)
        Me.GroupControl5.TabIndex = 9
        '
        'LDAPSettingsButton
        '
        Me.LDAPSettingsButton.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LDAPSettingsButton.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.LDAPSettingsButton.Appearance.Options.UseFont = True
        Me.LDAPSettingsButton.Appearance.Options.UseForeColor = True
        Me.LDAPSettingsButton.ImageIndex = 2
        Me.LDAPSettingsButton.ImageList = Me.GeneralLargeImageCollection
        Me.LDAPSettingsButton.Location = New System.Drawing.Point(8, 24)
        Me.LDAPSettingsButton.Name = "LDAPSettingsButton"
        Me.LDAPSettingsButton.Size = New System.Drawing.Size(536, 86)
        Me.LDAPSettingsButton.TabIndex = 2
        Me.LDAPSettingsButton.Text = "Configurar servidor LDAP"
        '
        'GroupControl4
        '
        Me.GroupControl4.Controls.Add(Me.AutomaticActionsButton)
        Me.GroupControl4.Location = New System.Drawing.Point(120, 136)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(552, 112)
        Me.GroupControl4.TabIndex = 8
        '
        'AutomaticActionsButton
        '
        Me.AutomaticActionsButton.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutomaticActionsButton.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.AutomaticActionsButton.Appearance.Options.UseFont = True
        Me.AutomaticActionsButton.Appearance.Options.UseForeColor = True
        Me.AutomaticActionsButton.ImageIndex = 0
        Me.AutomaticActionsButton.ImageList = Me.GeneralLargeImageCollection
        Me.AutomaticActionsButton.Location = New System.Drawing.Point(8, 24)
        Me.AutomaticActionsButton.Name = "AutomaticActionsButton"
        Me.AutomaticActionsButton.Size = New System.Drawing.Size(536, 86)
        Me.AutomaticActionsButton.TabIndex = 1
        Me.AutomaticActionsButton.Text = "Configurar acciones automáticas"
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.SMTPSettingsButton)
        Me.GroupControl3.Location = New System.Drawing.Point(120, 24)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(552, 112)
        Me.GroupControl3.TabIndex = 7
        '
        'SMTPSettingsButton
        '
        Me.SMTPSettingsButton.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SMTPSettingsButton.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.SMTPSettingsButton.Appearance.Options.UseFont = True
        Me.SMTPSettingsButton.Appearance.Options.UseForeColor = True
        Me.SMTPSettingsButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.SMTPSettingsButton.ImageIndex = 3
        Me.SMTPSettingsButton.ImageList = Me.GeneralLargeImageCollection
        Me.SMTPSettingsButton.Location = New System.Drawing.Point(8, 23)
        Me.SMTPSettingsButton.Name = "SMTPSettingsButton"
        Me.SMTPSettingsButton.Size = New System.Drawing.Size(536, 86)
        Me.SMTPSettingsButton.TabIndex = 0
        Me.SMTPSettingsButton.Text = "Configurar SMTP / Correo"
        '
        'BasePage
        '
        Me.BasePage.Name = "BasePage"
        Me.BasePage.Text = "Página Principal"
        '
        'ManagerButton
        '
        Me.ManagerButton.Caption = "ManagerButton"
        Me.ManagerButton.Id = 9
        Me.ManagerButton.Name = "ManagerButton"
        '
        'xEBC350011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Controls.Add(Me.GroupControl2)
        Me.Name = "xEBC350011"
        Me.Text = "xEBC350011"
        Me.UrlDocumentation = "203.0.113.10/eBook/frmEBC350011"
        Me.Controls.SetChildIndex(Me.RibbonControl, 0)
        Me.Controls.SetChildIndex(Me.ClientPanel, 0)
        Me.Controls.SetChildIndex(Me.GroupControl2, 0)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
