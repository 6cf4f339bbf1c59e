<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MemoEditorForm
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents plinCriteri As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents pgrdCriterios As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents psbtNuevaBusqueda As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents psbtRepetirBusqueda As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents plitNuevaBusqueda As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents plitRepetirBusqueda As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents pgrpCriteri As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents plitBusquedaGroup As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents pmemCriteri As DevExpress.XtraEditors.MemoEdit

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.plinCriteri = New DevExpress.XtraLayout.LayoutControl
        Me.psbtNuevaBusqueda = New DevExpress.XtraEditors.SimpleButton
        Me.psbtRepetirBusqueda = New DevExpress.XtraEditors.SimpleButton
        Me.pmemCriteri = New DevExpress.XtraEditors.MemoEdit
        Me.pgrpCriteri = New DevExpress.XtraLayout.LayoutControlGroup
        Me.pgrdCriterios = New DevExpress.XtraLayout.LayoutControlGroup
        Me.plitNuevaBusqueda = New DevExpress.XtraLayout.LayoutControlItem
        Me.plitRepetirBusqueda = New DevExpress.XtraLayout.LayoutControlItem
        Me.plitBusquedaGroup = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.plinCriteri, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.plinCriteri.SuspendLayout()
        CType(Me.pmemCriteri.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pgrpCriteri, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pgrdCriterios, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.plitNuevaBusqueda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.plitRepetirBusqueda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.plitBusquedaGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'plinCriteri
        '
        Me.plinCriteri.Controls.Add(Me.psbtNuevaBusqueda)
        Me.plinCriteri.Controls.Add(Me.psbtRepetirBusqueda)
        Me.plinCriteri.Controls.Add(Me.pmemCriteri)
        Me.plinCriteri.Dock = System.Windows.Forms.DockStyle.Fill
        Me.plinCriteri.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.pgrpCriteri})
        Me.plinCriteri.Location = New System.Drawing.Point(0, 0)
        Me.plinCriteri.Name = "plinCriteri"
        Me.plinCriteri.Root = Me.pgrdCriterios
        Me.plinCriteri.Size = New System.Drawing.Size(290, 218)
        Me.plinCriteri.TabIndex = 0
        Me.plinCriteri.Text = "LayoutControl1"
        '
        'psbtNuevaBusqueda
        '
        Me.psbtNuevaBusqueda.Location = New System.Drawing.Point(12, 184)
        Me.psbtNuevaBusqueda.Name = "psbtNuevaBusqueda"
        Me.psbtNuevaBusqueda.Size = New System.Drawing.Size(131, 22)
        Me.psbtNuevaBusqueda.StyleController = Me.plinCriteri
        Me.psbtNuevaBusqueda.TabIndex = 4
        Me.psbtNuevaBusqueda.Text = "Nueva búsqueda"
        '
        'psbtRepetirBusqueda
        '
        Me.psbtRepetirBusqueda.Location = New System.Drawing.Point(147, 184)
        Me.psbtRepetirBusqueda.Name = "psbtRepetirBusqueda"
        Me.psbtRepetirBusqueda.Size = New System.Drawing.Size(131, 22)
        Me.psbtRepetirBusqueda.StyleController = Me.plinCriteri
        Me.psbtRepetirBusqueda.TabIndex = 5
        Me.psbtRepetirBusqueda.Text = "Repetir búsqueda"
        '
        'pmemCriteri
        '
        Me.pmemCriteri.Location = New System.Drawing.Point(12, 12)
        Me.pmemCriteri.Name = "pmemCriteri"
        Me.pmemCriteri.Properties.ReadOnly = True
        Me.pmemCriteri.Properties.UseReadOnlyAppearance = False
        Me.pmemCriteri.Size = New System.Drawing.Size(266, 168)
        Me.pmemCriteri.StyleController = Me.plinCriteri
        Me.pmemCriteri.TabIndex = 8
        '
        'pgrpCriteri
        '
        Me.pgrpCriteri.Location = New System.Drawing.Point(0, 0)
        Me.pgrpCriteri.Name = "pgrpCriteri"
        Me.pgrpCriteri.Size = New System.Drawing.Size(453, 222)
        Me.pgrpCriteri.Text = "pgrpCriteri"
        '
        'pgrdCriterios
        '
        Me.pgrdCriterios.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.pgrdCriterios.GroupBordersVisible = False
        Me.pgrdCriterios.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.plitNuevaBusqueda, Me.plitRepetirBusqueda, Me.plitBusquedaGroup})
        Me.pgrdCriterios.Name = "pgrdCriterios"
        Me.pgrdCriterios.Size = New System.Drawing.Size(290, 218)
        Me.pgrdCriterios.TextVisible = False
        '
        'plitNuevaBusqueda
        '
        Me.plitNuevaBusqueda.Control = Me.psbtNuevaBusqueda
        Me.plitNuevaBusqueda.Location = New System.Drawing.Point(0, 172)
        Me.plitNuevaBusqueda.Name = "plitNuevaBusqueda"
        Me.plitNuevaBusqueda.Size = New System.Drawing.Size(135, 26)
        Me.plitNuevaBusqueda.TextSize = New System.Drawing.Size(0, 0)
        Me.plitNuevaBusqueda.TextVisible = False
        '
        'plitRepetirBusqueda
        '
        Me.plitRepetirBusqueda.Control = Me.psbtRepetirBusqueda
        Me.plitRepetirBusqueda.Location = New System.Drawing.Point(135, 172)
        Me.plitRepetirBusqueda.Name = "plitRepetirBusqueda"
        Me.plitRepetirBusqueda.Size = New System.Drawing.Size(135, 26)
        Me.plitRepetirBusqueda.TextSize = New System.Drawing.Size(0, 0)
        Me.plitRepetirBusqueda.TextVisible = False
        '
        'plitBusquedaGroup
        '
        Me.plitBusquedaGroup.Control = Me.pmemCriteri
        Me.plitBusquedaGroup.Location = New System.Drawing.Point(0, 0)
        Me.plitBusquedaGroup.MinSize = New System.Drawing.Size(50, 25)
        Me.plitBusquedaGroup.Name = "plitBusquedaGroup"
        Me.plitBusquedaGroup.Size = New System.Drawing.Size(270, 172)
        Me.plitBusquedaGroup.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.plitBusquedaGroup.TextSize = New System.Drawing.Size(0, 0)
        Me.plitBusquedaGroup.TextVisible = False
        '
        'DadesBuscades
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(290, 218)
        Me.Controls.Add(Me.plinCriteri)
        Me.IconOptions.ShowIcon = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DadesBuscades"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Criterios de búsqueda"
        CType(Me.plinCriteri, System.ComponentModel.ISupportInitialize).EndInit()
        Me.plinCriteri.ResumeLayout(False)
        CType(Me.pmemCriteri.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pgrpCriteri, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pgrdCriterios, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.plitNuevaBusqueda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.plitRepetirBusqueda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.plitBusquedaGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
