Imports DevExpress.XtraNavBar

Namespace DORVOVIK.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xPWC260010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xPWC260010))
        Me.ButtonUpdate = New DevExpress.XtraBars.BarButtonItem()
        Me.NewMsgWebBrowser = New System.Windows.Forms.WebBrowser()
        Me.ImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GalleryControlGallery1 = New DevExpress.XtraBars.Ribbon.Gallery.GalleryControlGallery()
        Me.NavBarControl = New DevExpress.XtraNavBar.NavBarControl()
        Me.NavBarGroup1 = New DevExpress.XtraNavBar.NavBarGroup()
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.LblCreationDate = New DevExpress.XtraEditors.LabelControl()
        Me.LblAsunto = New DevExpress.XtraEditors.LabelControl()
        Me.LblUser = New DevExpress.XtraEditors.LabelControl()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NavBarControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        '
        '
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ButtonUpdate})
        Me.RibbonControl.LargeImages = Me.ImageCollection
        Me.RibbonControl.MaxItemId = 9
        Me.RibbonControl.Size = New System.Drawing.Size(782, 49)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.LblUser)
        Me.ClientPanel.Controls.Add(Me.LblAsunto)
        Me.ClientPanel.Controls.Add(Me.LblCreationDate)
        Me.ClientPanel.Controls.Add(Me.PictureEdit1)
        Me.ClientPanel.Controls.Add(Me.NavBarControl)
        Me.ClientPanel.Controls.Add(Me.NewMsgWebBrowser)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 499)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Contact.bmp")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Calendar.bmp")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Telephone.bmp")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Edit.bmp")
        '
        'ButtonUpdate
        '
        Me.ButtonUpdate.Caption = "Actualizar"
        Me.ButtonUpdate.Id = 8
        Me.ButtonUpdate.LargeImageIndex = 0
        Me.ButtonUpdate.Name = "ButtonUpdate"
        '
        'NewMsgWebBrowser
        '
        Me.NewMsgWebBrowser.AllowWebBrowserDrop = False
        Me.NewMsgWebBrowser.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NewMsgWebBrowser.Location = New System.Drawing.Point(0, 124)
        Me.NewMsgWebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.NewMsgWebBrowser.Name = "NewMsgWebBrowser"
        Me.NewMsgWebBrowser.Size = New System.Drawing.Size(779, 375)
        Me.NewMsgWebBrowser.TabIndex = 0
        '
        'ImageCollection
        '
        Me.ImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollection.ImageStream = CType(resources.GetObject("ImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection.Images.SetKeyName(0, "accepted-48.png")
        '
        'NavBarControl
        '
        Me.NavBarControl.ActiveGroup = Me.NavBarGroup1
        Me.NavBarControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.NavBarControl.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.NavBarGroup1})
        Me.NavBarControl.Location = New System.Drawing.Point(0, 0)
        Me.NavBarControl.LookAndFeel.SkinName = "DevExpress Style"
        Me.NavBarControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.NavBarControl.Name = "NavBarControl"
        Me.NavBarControl.OptionsNavPane.ExpandedWidth = 782
        Me.NavBarControl.PaintStyleKind = DevExpress.XtraNavBar.NavBarViewKind.NavigationPane
        Me.NavBarControl.Size = New System.Drawing.Size(782, 118)
        Me.NavBarControl.StoreDefaultPaintStyleName = True
        Me.NavBarControl.TabIndex = 8
        Me.NavBarControl.Text = "Correo"
        '
        'NavBarGroup1
        '
        Me.NavBarGroup1.Caption = "Correo"
        Me.NavBarGroup1.Name = "NavBarGroup1"
        '
        'PictureEdit1
        '
        Me.PictureEdit1.EditValue = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.Contact
        Me.PictureEdit1.Location = New System.Drawing.Point(3, 34)
        Me.PictureEdit1.MenuManager = Me.RibbonControl
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.PictureEdit1.Size = New System.Drawing.Size(109, 81)
        Me.PictureEdit1.TabIndex = 9
        '
        'LblCreationDate
        '
        Me.LblCreationDate.Appearance.BackColor = System.Drawing.Color.White
        Me.LblCreationDate.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCreationDate.Location = New System.Drawing.Point(126, 48)
        Me.LblCreationDate.Name = "LblCreationDate"
        Me.LblCreationDate.Size = New System.Drawing.Size(67, 18)
        Me.LblCreationDate.TabIndex = 10
        Me.LblCreationDate.Text = "LblUser"
        '
        'LblAsunto
        '
        Me.LblAsunto.Appearance.BackColor = System.Drawing.Color.White
        Me.LblAsunto.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAsunto.Location = New System.Drawing.Point(126, 68)
        Me.LblAsunto.Name = "LblAsunto"
        Me.LblAsunto.Size = New System.Drawing.Size(46, 18)
        Me.LblAsunto.TabIndex = 11
        Me.LblAsunto.Text = "LblUser"
        '
        'LblUser
        '
        Me.LblUser.Appearance.BackColor = System.Drawing.Color.White
        Me.LblUser.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUser.Location = New System.Drawing.Point(126, 89)
        Me.LblUser.Name = "LblUser"
        Me.LblUser.Size = New System.Drawing.Size(96, 15)
        Me.LblUser.TabIndex = 12
        Me.LblUser.Text = "LblCreationDate"
        '
        'xPWC260010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xPWC260010"
        Me.Text = "Ver Mensaje"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ClientPanel.PerformLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NavBarControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents NewMsgWebBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents ButtonUpdate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents GalleryControlGallery1 As DevExpress.XtraBars.Ribbon.Gallery.GalleryControlGallery
    Friend WithEvents LblCreationDate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblAsunto As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblUser As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents NavBarControl As NavBarControl
    Friend WithEvents NavBarGroup1 As NavBarGroup

End Class
End Namespace
