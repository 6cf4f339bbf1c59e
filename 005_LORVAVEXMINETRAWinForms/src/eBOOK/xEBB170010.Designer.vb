Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBB170010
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBB170010))
        Me.BookHeaderXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.eBook.Controls.BookHeaderXtraUserControl()
        Me.BookBindingNavigator = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ButtonsPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SaveSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookBindingNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BookBindingNavigator.SuspendLayout()
        CType(Me.ButtonsPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonsPanelControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(786, 49)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.BookHeaderXtraUserControl1)
        Me.ClientPanel.Controls.Add(Me.ButtonsPanelControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 74)
        Me.ClientPanel.Size = New System.Drawing.Size(786, 474)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "add_big.gif")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "BookPublish.gif")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "BookFolder.gif")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "copy.gif")
        '
        'BookHeaderXtraUserControl1
        '
        Me.BookHeaderXtraUserControl1.Book = Nothing
        Me.BookHeaderXtraUserControl1.BookBindingSource = Nothing
        Me.BookHeaderXtraUserControl1.BookDataset = Nothing
        Me.BookHeaderXtraUserControl1.BookId = 0
        Me.BookHeaderXtraUserControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BookHeaderXtraUserControl1.Fields = Nothing
        Me.BookHeaderXtraUserControl1.frmNotes = Nothing
        Me.BookHeaderXtraUserControl1.Location = New System.Drawing.Point(0, 0)
        Me.BookHeaderXtraUserControl1.Name = "ctl"
        Me.BookHeaderXtraUserControl1.objDocumentUI = Nothing
        Me.BookHeaderXtraUserControl1.Pages = Nothing
        Me.BookHeaderXtraUserControl1.PredefinedFilter = String.Empty
        Me.BookHeaderXtraUserControl1.ProgramMessageStaticBarItem = Nothing
        Me.BookHeaderXtraUserControl1.Size = New System.Drawing.Size(786, 430)
        Me.BookHeaderXtraUserControl1.TabIndex = 0
        Me.BookHeaderXtraUserControl1.TemplateId = 0
        '
        'BookBindingNavigator
        '
        Me.BookBindingNavigator.AddNewItem = Me.BindingNavigatorAddNewItem
        Me.BookBindingNavigator.AllowMerge = False
        Me.BookBindingNavigator.CountItem = Me.BindingNavigatorCountItem
        Me.BookBindingNavigator.DeleteItem = Me.BindingNavigatorDeleteItem
        Me.BookBindingNavigator.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem})
        Me.BookBindingNavigator.Location = New System.Drawing.Point(0, 49)
        Me.BookBindingNavigator.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BookBindingNavigator.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BookBindingNavigator.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BookBindingNavigator.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BookBindingNavigator.Name = "c"
        Me.BookBindingNavigator.PositionItem = Me.BindingNavigatorPositionItem
        Me.BookBindingNavigator.Size = New System.Drawing.Size(786, 25)
        Me.BookBindingNavigator.TabIndex = 5
        Me.BookBindingNavigator.Text = "BindingNavigator1"
        '
        'BindingNavigatorAddNewItem
        '
        Me.BindingNavigatorAddNewItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorAddNewItem.Image = CType(resources.GetObject("d.Image"), System.Drawing.Image)
        Me.BindingNavigatorAddNewItem.Name = "ToolStripButton1"
        Me.BindingNavigatorAddNewItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorAddNewItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorAddNewItem.Text = "Agregar nuevo"
        Me.BindingNavigatorAddNewItem.Visible = False
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "ToolStripLabel1"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(36, 22)
        Me.BindingNavigatorCountItem.Text = "de {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Número total de elementos"
        '
        'BindingNavigatorDeleteItem
        '
        Me.BindingNavigatorDeleteItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorDeleteItem.Image = CType(resources.GetObject("f.Image"), System.Drawing.Image)
        Me.BindingNavigatorDeleteItem.Name = "ToolStripButton3"
        Me.BindingNavigatorDeleteItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorDeleteItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorDeleteItem.Text = "Eliminar"
        Me.BindingNavigatorDeleteItem.Visible = False
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("g.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem.Name = "ToolStripButton4"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem.Text = "Mover primero"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("h.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem.Name = "ToolStripButton1"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousItem.Text = "Mover atrás"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "ToolStripSeparator1"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.AccessibleName = "Posición"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Name = "ToolStripTextBox1"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "Posición actual"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "ToolStripSeparator2"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("l.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem.Name = "ToolStripButton3"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem.Text = "Mover siguiente"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("m.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem.Name = "ToolStripButton2"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastItem.Text = "Mover al final"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "ToolStripSeparator3"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ButtonsPanelControl
        '
        Me.ButtonsPanelControl.Controls.Add(Me.CancelSimpleButton)
        Me.ButtonsPanelControl.Controls.Add(Me.SaveSimpleButton)
        Me.ButtonsPanelControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonsPanelControl.Location = New System.Drawing.Point(0, 430)
        Me.ButtonsPanelControl.Name = "o"
        Me.ButtonsPanelControl.Size = New System.Drawing.Size(786, 44)
        Me.ButtonsPanelControl.TabIndex = 1
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelSimpleButton.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.button_cancel
        Me.CancelSimpleButton.Location = New System.Drawing.Point(693, 5)
        Me.CancelSimpleButton.Name = "cancel_button"
        Me.CancelSimpleButton.Size = New System.Drawing.Size(81, 23)
        Me.CancelSimpleButton.TabIndex = 1
        Me.CancelSimpleButton.Text = "&Cancelar"
        '
        'SaveSimpleButton
        '
        Me.SaveSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveSimpleButton.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.cerrar
        Me.SaveSimpleButton.Location = New System.Drawing.Point(599, 5)
        Me.SaveSimpleButton.Name = "Save"
        Me.SaveSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.SaveSimpleButton.TabIndex = 0
        Me.SaveSimpleButton.Text = "&Salvar"
        '
        'xEBB170010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.CancelSimpleButton
        Me.ClientSize = New System.Drawing.Size(786, 579)
        Me.Controls.Add(Me.BookBindingNavigator)
        Me.Name = "eBB_IMAGE"
        Me.Text = "Cara del libro"
        Me.Controls.SetChildIndex(Me.RibbonControl, 0)
        Me.Controls.SetChildIndex(Me.BookBindingNavigator, 0)
        Me.Controls.SetChildIndex(Me.ClientPanel, 0)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookBindingNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BookBindingNavigator.ResumeLayout(False)
        Me.BookBindingNavigator.PerformLayout()
        CType(Me.ButtonsPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonsPanelControl.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BookHeaderXtraUserControl1 As LORVAVEX.MINETRA.WinForms.eBook.Controls.BookHeaderXtraUserControl

    Friend WithEvents BookBindingNavigator As System.Windows.Forms.BindingNavigator

    Friend WithEvents BindingNavigatorAddNewItem As System.Windows.Forms.ToolStripButton

    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel

    Friend WithEvents BindingNavigatorDeleteItem As System.Windows.Forms.ToolStripButton

    Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton

    Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton

    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator

    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox

    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator

    Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton

    Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton

    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator

    Friend WithEvents ButtonsPanelControl As DevExpress.XtraEditors.PanelControl

    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton

    Friend WithEvents SaveSimpleButton As DevExpress.XtraEditors.SimpleButton

End Class
End Namespace
