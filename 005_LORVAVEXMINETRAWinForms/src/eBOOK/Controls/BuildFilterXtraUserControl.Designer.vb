Imports DevExpress.XtraEditors.Repository
Imports System.Data
Namespace eBook.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BuildFilterXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl invalida a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.FilterValueTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.FilterValueDateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.btnHelp = New DevExpress.XtraEditors.SimpleButton()
        Me.AskFilterCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.FilterUnionComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.FieldNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.EnvironmentVariablesComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.dtOperadores = New System.Data.DataTable()
        Me.dataColumn5 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.ds = New System.Data.DataSet()
        Me.FilterContainerGroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.txtHelp = New DevExpress.XtraEditors.ButtonEdit()
        Me.ObligatorioCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.ReadOnlyCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.OperatorLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        CType(Me.FilterValueTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FilterValueDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FilterValueDateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AskFilterCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FilterUnionComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FieldNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnvironmentVariablesComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtOperadores, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ds, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FilterContainerGroupControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FilterContainerGroupControl.SuspendLayout()
        CType(Me.txtHelp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ObligatorioCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReadOnlyCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OperatorLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FilterValueTextEdit
        '
        Me.FilterValueTextEdit.Location = New System.Drawing.Point(294, 12)
        Me.FilterValueTextEdit.Name = "FilterValueTextEdit"
        Me.FilterValueTextEdit.Size = New System.Drawing.Size(104, 20)
        Me.FilterValueTextEdit.TabIndex = 15
        '
        'FilterValueDateEdit
        '
        Me.FilterValueDateEdit.EditValue = Nothing
        Me.FilterValueDateEdit.Location = New System.Drawing.Point(294, 13)
        Me.FilterValueDateEdit.Name = "FilterValueDateEdit"
        Me.FilterValueDateEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.FilterValueDateEdit.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.FilterValueDateEdit.Size = New System.Drawing.Size(104, 20)
        Me.FilterValueDateEdit.TabIndex = 14
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(493, 14)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(21, 18)
        Me.btnHelp.TabIndex = 13
        Me.btnHelp.Text = "#"
        '
        'AskFilterCheckEdit
        '
        Me.AskFilterCheckEdit.Location = New System.Drawing.Point(412, 12)
        Me.AskFilterCheckEdit.Name = "AskFilterCheckEdit"
        Me.AskFilterCheckEdit.Properties.Caption = "Pedir"
        Me.AskFilterCheckEdit.Size = New System.Drawing.Size(75, 19)
        Me.AskFilterCheckEdit.TabIndex = 12
        '
        'FilterUnionComboBoxEdit
        '
        Me.FilterUnionComboBoxEdit.Location = New System.Drawing.Point(6, 11)
        Me.FilterUnionComboBoxEdit.Name = "FilterUnionComboBoxEdit"
        Me.FilterUnionComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.FilterUnionComboBoxEdit.Properties.Items.AddRange(New Object() {"AND", "OR"})
        Me.FilterUnionComboBoxEdit.Size = New System.Drawing.Size(50, 20)
        Me.FilterUnionComboBoxEdit.TabIndex = 10
        '
        'FieldNameTextEdit
        '
        Me.FieldNameTextEdit.EditValue = "Campo"
        Me.FieldNameTextEdit.Location = New System.Drawing.Point(64, 11)
        Me.FieldNameTextEdit.Name = "FieldNameTextEdit"
        Me.FieldNameTextEdit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldNameTextEdit.Properties.Appearance.Options.UseFont = True
        Me.FieldNameTextEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.FieldNameTextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.FieldNameTextEdit.Size = New System.Drawing.Size(155, 20)
        Me.FieldNameTextEdit.TabIndex = 9
        '
        'EnvironmentVariablesComboBoxEdit
        '
        Me.EnvironmentVariablesComboBoxEdit.Location = New System.Drawing.Point(64, 37)
        Me.EnvironmentVariablesComboBoxEdit.Name = "EnvironmentVariablesComboBoxEdit"
        Me.EnvironmentVariablesComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.EnvironmentVariablesComboBoxEdit.Size = New System.Drawing.Size(104, 20)
        Me.EnvironmentVariablesComboBoxEdit.TabIndex = 8
        Me.EnvironmentVariablesComboBoxEdit.Visible = False
        '
        'dtOperadores
        '
        Me.dtOperadores.Columns.AddRange(New System.Data.DataColumn() {Me.dataColumn5, Me.DataColumn2})
        Me.dtOperadores.TableName = "operadores"
        '
        'dataColumn5
        '
        Me.dataColumn5.ColumnName = "id"
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "dec"
        '
        'ds
        '
        Me.ds.DataSetName = "NewDataSet"
        Me.ds.Locale = New System.Globalization.CultureInfo("es-ES")
        Me.ds.Tables.AddRange(New System.Data.DataTable() {Me.dtOperadores})
        '
        'FilterContainerGroupControl
        '
        Me.FilterContainerGroupControl.Controls.Add(Me.txtHelp)
        Me.FilterContainerGroupControl.Controls.Add(Me.ObligatorioCheckEdit)
        Me.FilterContainerGroupControl.Controls.Add(Me.ReadOnlyCheckEdit)
        Me.FilterContainerGroupControl.Controls.Add(Me.OperatorLookUpEdit)
        Me.FilterContainerGroupControl.Controls.Add(Me.FilterUnionComboBoxEdit)
        Me.FilterContainerGroupControl.Controls.Add(Me.btnHelp)
        Me.FilterContainerGroupControl.Controls.Add(Me.FilterValueTextEdit)
        Me.FilterContainerGroupControl.Controls.Add(Me.AskFilterCheckEdit)
        Me.FilterContainerGroupControl.Controls.Add(Me.EnvironmentVariablesComboBoxEdit)
        Me.FilterContainerGroupControl.Controls.Add(Me.FieldNameTextEdit)
        Me.FilterContainerGroupControl.Controls.Add(Me.FilterValueDateEdit)
        Me.FilterContainerGroupControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FilterContainerGroupControl.Location = New System.Drawing.Point(0, 0)
        Me.FilterContainerGroupControl.Name = "FilterContainerGroupControl"
        Me.FilterContainerGroupControl.ShowCaption = False
        Me.FilterContainerGroupControl.Size = New System.Drawing.Size(537, 63)
        Me.FilterContainerGroupControl.TabIndex = 1
        Me.FilterContainerGroupControl.Text = "Filtro"
        '
        'txtHelp
        '
        Me.txtHelp.Location = New System.Drawing.Point(174, 37)
        Me.txtHelp.Name = "txtHelp"
        Me.txtHelp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtHelp.Size = New System.Drawing.Size(98, 20)
        ToolTipTitleItem3.Text = "Ayuda"
        SuperToolTip1.Items.Add(ToolTipTitleItem3)
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Seleccione la ayuda asociada al filtro."
        SuperToolTip1.Items.Add(ToolTipItem2)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem3)
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "<F4> Mostrar Ayuda"
        SuperToolTip1.Items.Add(ToolTipTitleItem4)
        Me.txtHelp.SuperTip = SuperToolTip1
        Me.txtHelp.TabIndex = 19
        Me.txtHelp.Visible = False
        '
        'ObligatorioCheckEdit
        '
        Me.ObligatorioCheckEdit.Location = New System.Drawing.Point(292, 39)
        Me.ObligatorioCheckEdit.Name = "ObligatorioCheckEdit"
        Me.ObligatorioCheckEdit.Properties.Caption = "Oblig."
        Me.ObligatorioCheckEdit.Size = New System.Drawing.Size(75, 19)
        Me.ObligatorioCheckEdit.TabIndex = 18
        Me.ObligatorioCheckEdit.Visible = False
        '
        'ReadOnlyCheckEdit
        '
        Me.ReadOnlyCheckEdit.Location = New System.Drawing.Point(412, 39)
        Me.ReadOnlyCheckEdit.Name = "ReadOnlyCheckEdit"
        Me.ReadOnlyCheckEdit.Properties.Caption = "Solo lectura"
        Me.ReadOnlyCheckEdit.Size = New System.Drawing.Size(92, 19)
        Me.ReadOnlyCheckEdit.TabIndex = 17
        Me.ReadOnlyCheckEdit.Visible = False
        '
        'OperatorLookUpEdit
        '
        Me.OperatorLookUpEdit.Location = New System.Drawing.Point(225, 11)
        Me.OperatorLookUpEdit.Name = "OperatorLookUpEdit"
        Me.OperatorLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.OperatorLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("dec", "dec")})
        Me.OperatorLookUpEdit.Properties.DataSource = Me.ds
        Me.OperatorLookUpEdit.Properties.DisplayMember = "dec"
        Me.OperatorLookUpEdit.Properties.NullText = String.Empty
        Me.OperatorLookUpEdit.Size = New System.Drawing.Size(63, 20)
        Me.OperatorLookUpEdit.TabIndex = 16
        '
        'BuildFilterXtraUserControl
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.Controls.Add(Me.FilterContainerGroupControl)
        Me.Name = "BuildFilterXtraUserControl"
        Me.Size = New System.Drawing.Size(537, 63)
        CType(Me.FilterValueTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FilterValueDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FilterValueDateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AskFilterCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FilterUnionComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FieldNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnvironmentVariablesComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtOperadores, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ds, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FilterContainerGroupControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FilterContainerGroupControl.ResumeLayout(False)
        CType(Me.txtHelp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ObligatorioCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReadOnlyCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OperatorLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents ds As DataSet
    Public WithEvents dtOperadores As DataTable
    Friend WithEvents dataColumn5 As DataColumn
    Public WithEvents EnvironmentVariablesComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Public WithEvents AskFilterCheckEdit As DevExpress.XtraEditors.CheckEdit
    Public WithEvents FilterUnionComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Public WithEvents FieldNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnHelp As DevExpress.XtraEditors.SimpleButton
    Public WithEvents FilterValueTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents FilterValueDateEdit As DevExpress.XtraEditors.DateEdit
    Public WithEvents FilterContainerGroupControl As DevExpress.XtraEditors.GroupControl
    Public WithEvents OperatorLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Public WithEvents ObligatorioCheckEdit As DevExpress.XtraEditors.CheckEdit
    Public WithEvents ReadOnlyCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtHelp As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents DataColumn2 As DataColumn

End Class
End Namespace
