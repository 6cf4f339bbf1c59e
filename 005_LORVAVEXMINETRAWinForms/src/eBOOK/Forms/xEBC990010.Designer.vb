Imports LORVAVEX.MINETRA.WinForms.eBook.ResultsControls
Imports DevExpress.XtraEditors

Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC990010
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
        Dim ProcInfo As LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonInfo = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonInfo()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC990010))
        Me.CTRL_ButtonConfig1 = New LORVAVEX.MINETRA.WinForms.CTRL_ButtonConfig()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(393, 49)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.SimpleButton1)
        Me.ClientPanel.Controls.Add(Me.CTRL_ButtonConfig1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(393, 511)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Check_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Form_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "ModuleFlags_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "ImportData_16x16.png")
        '
        'CTRL_ButtonConfig1
        '
        Me.CTRL_ButtonConfig1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CTRL_ButtonConfig1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CTRL_ButtonConfig1.Location = New System.Drawing.Point(0, 0)
        Me.CTRL_ButtonConfig1.Name = "CTRL_ButtonConfig1"
        ProcInfo.MinetraParameters = Nothing
        Me.CTRL_ButtonConfig1.ProcessInfo = ProcInfo
        Me.CTRL_ButtonConfig1.Size = New System.Drawing.Size(393, 476)
        Me.CTRL_ButtonConfig1.StatusBar = Nothing
        Me.CTRL_ButtonConfig1.TabIndex = 0
        '
        'SimpleButton1
        '
        Me.SimpleButton1.ImageIndex = 0
        Me.SimpleButton1.ImageList = Me.ImageCollection1
        Me.SimpleButton1.Location = New System.Drawing.Point(154, 468)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(74, 38)
        Me.SimpleButton1.TabIndex = 1
        Me.SimpleButton1.Text = "Ok"
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(20, 20)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "Forward_16x16.png")
        '
        'xEBC990010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(393, 591)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(403, 592)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(401, 580)
        Me.Name = "xEBC990010"
        Me.ShowIcon = False
        Me.Text = "Importar Procesos de otro Archivo"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CTRL_ButtonConfig1 As CTRL_ButtonConfig
    Friend WithEvents SimpleButton1 As SimpleButton
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
End Class
End Namespace
