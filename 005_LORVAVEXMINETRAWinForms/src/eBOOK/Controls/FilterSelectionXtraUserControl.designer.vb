Namespace eBook.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterSelectionXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    'XtraUserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.txtPrompt = New DevExpress.XtraEditors.TextEdit()
        Me.dteValue = New DevExpress.XtraEditors.DateEdit()
        Me.lkpOperator = New DevExpress.XtraEditors.LookUpEdit()
        Me.ds = New System.Data.DataSet()
        Me.dtOperadores = New System.Data.DataTable()
        Me.colOpValue = New System.Data.DataColumn()
        Me.colOpCaption = New System.Data.DataColumn()
        Me.txtValue = New DevExpress.XtraEditors.ButtonEdit()
        CType(Me.txtPrompt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteValue.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteValue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lkpOperator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ds, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtOperadores, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtValue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtPrompt
        '
        Me.txtPrompt.EditValue = "Prompt"
        Me.txtPrompt.Location = New System.Drawing.Point(15, 8)
        Me.txtPrompt.Name = "txtPrompt"
        Me.txtPrompt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtPrompt.Properties.Appearance.Options.UseFont = True
        Me.txtPrompt.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPrompt.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPrompt.Properties.ReadOnly = True
        Me.txtPrompt.Size = New System.Drawing.Size(211, 20)
        Me.txtPrompt.TabIndex = 7
        Me.txtPrompt.TabStop = False
        '
        'dteValue
        '
        Me.dteValue.EditValue = Nothing
        Me.dteValue.Location = New System.Drawing.Point(338, 8)
        Me.dteValue.Name = "dteValue"
        Me.dteValue.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteValue.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteValue.Size = New System.Drawing.Size(184, 20)
        Me.dteValue.TabIndex = 9
        '
        'lkpOperator
        '
        Me.lkpOperator.Location = New System.Drawing.Point(233, 8)
        Me.lkpOperator.Name = "lkpOperator"
        Me.lkpOperator.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lkpOperator.Properties.DataSource = Me.ds
        Me.lkpOperator.Properties.DisplayMember = "dtOperadores.ColOpCaption"
        Me.lkpOperator.Properties.NullText = ""
        Me.lkpOperator.Properties.ReadOnly = True
        Me.lkpOperator.Properties.ValueMember = "dtOperadores.ColOPValue"
        Me.lkpOperator.Size = New System.Drawing.Size(100, 20)
        Me.lkpOperator.TabIndex = 12
        Me.lkpOperator.TabStop = False
        '
        'ds
        '
        Me.ds.DataSetName = "ds"
        Me.ds.Locale = New System.Globalization.CultureInfo("es")
        Me.ds.Tables.AddRange(New System.Data.DataTable() {Me.dtOperadores})
        '
        'dtOperadores
        '
        Me.dtOperadores.Columns.AddRange(New System.Data.DataColumn() {Me.colOpValue, Me.colOpCaption})
        Me.dtOperadores.TableName = "dtOperadores"
        '
        'colOpValue
        '
        Me.colOpValue.ColumnName = "ColOPValue"
        '
        'colOpCaption
        '
        Me.colOpCaption.ColumnName = "ColOpCaption"
        '
        'txtValue
        '
        Me.txtValue.Location = New System.Drawing.Point(339, 8)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtValue.Size = New System.Drawing.Size(183, 20)
        ToolTipTitleItem1.Text = "Ayuda"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Presione F4, haga doble clic o use el botón para seleccionar un valor."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "F4"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.txtValue.SuperTip = SuperToolTip1
        Me.txtValue.TabIndex = 13
        '
        'FilterSelectionXtraUserControl
        '
        Me.Controls.Add(Me.txtValue)
        Me.Controls.Add(Me.txtPrompt)
        Me.Controls.Add(Me.dteValue)
        Me.Controls.Add(Me.lkpOperator)
        Me.Name = "FilterSelectionXtraUserControl"
        Me.Size = New System.Drawing.Size(533, 35)
        CType(Me.txtPrompt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteValue.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lkpOperator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ds, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtOperadores, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dteValue As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lkpOperator As DevExpress.XtraEditors.LookUpEdit
    Public WithEvents ds As System.Data.DataSet
    Public WithEvents dtOperadores As System.Data.DataTable
    Friend WithEvents colOpValue As System.Data.DataColumn
    Friend WithEvents colOpCaption As System.Data.DataColumn
    Friend WithEvents txtValue As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtPrompt As DevExpress.XtraEditors.TextEdit
End Class
End Namespace
