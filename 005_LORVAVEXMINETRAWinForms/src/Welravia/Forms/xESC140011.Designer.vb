Namespace Welravia.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xESC140011
    Inherits eBookGeneralRibbonForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xESC140011))
        Me.RibbonPageXESC140011 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection()
        Me.TREEVIEWmodules = New System.Windows.Forms.TreeView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TEXTEDITclvGroup = New DevExpress.XtraEditors.TextEdit()
        Me.TEXTEDITdesGroup = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New System.Windows.Forms.Label()
        Me.LabelControl1 = New System.Windows.Forms.Label()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.TEXTEDITclvGroup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TEXTEDITdesGroup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem})
        Me.RibbonControl.LargeImages = Me.ImageCollection1
        Me.RibbonControl.MaxItemId = 9
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPageXESC140011})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.Panel1)
        Me.ClientPanel.Controls.Add(Me.TREEVIEWmodules)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 404)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "consulta.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "guarda.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "paginas.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "campanas.png")
        '
        'RibbonPageXESC140011
        '
        Me.RibbonPageXESC140011.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPageXESC140011.Name = "RibbonPageXESC140011"
        Me.RibbonPageXESC140011.Text = "RibbonPageXESC140011"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Menu_de_Contexto"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Id = 8
        Me.SaveBarButtonItem.LargeImageIndex = 1
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "Add_Row.png")
        Me.ImageCollection1.Images.SetKeyName(1, "Save.png")
        '
        'TREEVIEWmodules
        '
        Me.TREEVIEWmodules.CheckBoxes = True
        Me.TREEVIEWmodules.Location = New System.Drawing.Point(3, 114)
        Me.TREEVIEWmodules.Name = "TREEVIEWmodules"
        Me.TREEVIEWmodules.Size = New System.Drawing.Size(776, 286)
        Me.TREEVIEWmodules.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.TEXTEDITclvGroup)
        Me.Panel1.Controls.Add(Me.TEXTEDITdesGroup)
        Me.Panel1.Controls.Add(Me.LabelControl2)
        Me.Panel1.Controls.Add(Me.LabelControl1)
        Me.Panel1.Location = New System.Drawing.Point(3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(779, 104)
        Me.Panel1.TabIndex = 6
        '
        'TEXTEDITclvGroup
        '
        Me.TEXTEDITclvGroup.Location = New System.Drawing.Point(88, 13)
        Me.TEXTEDITclvGroup.MenuManager = Me.RibbonControl
        Me.TEXTEDITclvGroup.Name = "TEXTEDITclvGroup"
        Me.TEXTEDITclvGroup.Size = New System.Drawing.Size(92, 20)
        Me.TEXTEDITclvGroup.TabIndex = 5
        '
        'TEXTEDITdesGroup
        '
        Me.TEXTEDITdesGroup.Location = New System.Drawing.Point(88, 42)
        Me.TEXTEDITdesGroup.MenuManager = Me.RibbonControl
        Me.TEXTEDITdesGroup.Name = "TEXTEDITdesGroup"
        Me.TEXTEDITdesGroup.Properties.ReadOnly = True
        Me.TEXTEDITdesGroup.Size = New System.Drawing.Size(287, 20)
        Me.TEXTEDITdesGroup.TabIndex = 6
        '
        'LabelControl2
        '
        Me.LabelControl2.AutoSize = True
        Me.LabelControl2.Location = New System.Drawing.Point(16, 40)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl2.TabIndex = 1
        Me.LabelControl2.Text = "Descrip :"
        '
        'LabelControl1
        '
        Me.LabelControl1.AutoSize = True
        Me.LabelControl1.Location = New System.Drawing.Point(16, 16)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(38, 13)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Clave :"
        '
        'xESC140011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xESC140011"
        Me.Text = "Menu de permisos por grupo"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.TEXTEDITclvGroup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TEXTEDITdesGroup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonPageXESC140011 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents TREEVIEWmodules As System.Windows.Forms.TreeView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelControl2 As System.Windows.Forms.Label
    Friend WithEvents LabelControl1 As System.Windows.Forms.Label
    Friend WithEvents TEXTEDITclvGroup As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TEXTEDITdesGroup As DevExpress.XtraEditors.TextEdit
End Class
End Namespace
