Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC270011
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC270011))
        Me.VerButton = New System.Windows.Forms.Button()
        Me.frmConfiguracion = New System.Windows.Forms.ImageList(Me.components)
        Me.lvAllCampos = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.CancelarButton = New System.Windows.Forms.Button()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(252, 27)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.VerButton)
        Me.ClientPanel.Controls.Add(Me.lvAllCampos)
        Me.ClientPanel.Controls.Add(Me.CancelarButton)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 27)
        Me.ClientPanel.Size = New System.Drawing.Size(252, 327)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("resource.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "undo")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "search")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "pencil")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "deshabilita")
        '
        'VerButton
        '
        Me.VerButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.VerButton.Location = New System.Drawing.Point(67, 297)
        Me.VerButton.Name = "VerButton"
        Me.VerButton.Size = New System.Drawing.Size(112, 24)
        Me.VerButton.TabIndex = 6
        Me.VerButton.Text = "Mostrar Campo"
        '
        'frmConfiguracion
        '
        Me.frmConfiguracion.ImageStream = CType(resources.GetObject("frmConfiguracion.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.frmConfiguracion.TransparentColor = System.Drawing.Color.Transparent
        Me.frmConfiguracion.Images.SetKeyName(0, "")
        Me.frmConfiguracion.Images.SetKeyName(1, "")
        Me.frmConfiguracion.Images.SetKeyName(2, "")
        Me.frmConfiguracion.Images.SetKeyName(3, "")
        '
        'lvAllCampos
        '
        Me.lvAllCampos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvAllCampos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader3})
        Me.lvAllCampos.FullRowSelect = True
        Me.lvAllCampos.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvAllCampos.HoverSelection = True
        Me.lvAllCampos.Location = New System.Drawing.Point(3, 6)
        Me.lvAllCampos.MultiSelect = False
        Me.lvAllCampos.Name = "lvAllCampos"
        Me.lvAllCampos.Size = New System.Drawing.Size(246, 285)
        Me.lvAllCampos.SmallImageList = Me.frmConfiguracion
        Me.lvAllCampos.TabIndex = 4
        Me.lvAllCampos.UseCompatibleStateImageBehavior = False
        Me.lvAllCampos.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Nombre Campo"
        Me.ColumnHeader1.Width = 143
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Tipo"
        Me.ColumnHeader3.Width = 39
        '
        'CancelarButton
        '
        Me.CancelarButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelarButton.Location = New System.Drawing.Point(67, 126)
        Me.CancelarButton.Name = "CancelarButton"
        Me.CancelarButton.Size = New System.Drawing.Size(72, 24)
        Me.CancelarButton.TabIndex = 5
        Me.CancelarButton.Text = "Cancelar"
        '
        'xEBC270011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(252, 385)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "xEBC270011"
        Me.Text = "Mostrar Controles"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VerButton As System.Windows.Forms.Button
    Friend WithEvents lvAllCampos As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents frmConfiguracion As System.Windows.Forms.ImageList
    Friend WithEvents CancelarButton As System.Windows.Forms.Button
End Class
End Namespace
