' xEBC410011 - Constructor de condiciones de una plantilla (filter builder).
' No part holds this form. It is the plainest one its callers (xEBC440013, the template filters; xEBC140015's filter) can open:
' the template's fields in a list, a condition row (BuildFilterXtraUserControl) added for the field that is
' double-clicked, OK/Cancel, and the members that the caller reads (FiltersControl, FilterString).
Namespace eBook.Forms
    Public Class xEBC410011
        Inherits DevExpress.XtraEditors.XtraForm

        Friend WithEvents lstFields As System.Windows.Forms.ListBox
        Friend WithEvents btnOK As System.Windows.Forms.Button
        Friend WithEvents btnCancel As System.Windows.Forms.Button
        Private m_Fields As CLS_Template_Field_Collection

        Public Sub New()
            Me.Name = "xEBC410011"
            Me.Text = "Condiciones de la plantilla"
            Me.Size = New System.Drawing.Size(760, 420)
            Me.FiltersControl = New xEBC410011FiltersControl With {.Name = "FiltersControl", .Dock = DockStyle.Fill}
            Me.lstFields = New System.Windows.Forms.ListBox With {.Name = "lstFields", .Dock = DockStyle.Left, .Width = 200}
            Me.btnOK = New System.Windows.Forms.Button With {.Name = "btnOK", .Text = "Aceptar", .DialogResult = DialogResult.OK, .Dock = DockStyle.Right}
            Me.btnCancel = New System.Windows.Forms.Button With {.Name = "btnCancel", .Text = "Cancelar", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Right}
            Dim buttons As New System.Windows.Forms.Panel With {.Dock = DockStyle.Bottom, .Height = 30}
            buttons.Controls.AddRange(New Control() {Me.btnOK, Me.btnCancel})
            Me.Controls.AddRange(New Control() {Me.FiltersControl, Me.lstFields, buttons})
            Me.AcceptButton = Me.btnOK
            Me.CancelButton = Me.btnCancel
        End Sub

        ''' <summary>Lets a condition be asked when the filter runs (the Ask option of each row).</summary>
        Public Property AllowVariableFilters As Boolean

        ''' <summary>Field names go between brackets in FilterString.</summary>
        Public Property UseBrackets As Boolean = True

        Public ReadOnly Property FiltersControl As xEBC410011FiltersControl

        ''' <summary>The fields a condition can be built on, listed by description.</summary>
        Public Property Fields As CLS_Template_Field_Collection
            Get
                Return m_Fields
            End Get
            Set(value As CLS_Template_Field_Collection)
                m_Fields = value
                Me.lstFields.Items.Clear()
                If value IsNot Nothing Then
                    For Each field As CLS_Template_Fields In value
                        Me.lstFields.Items.Add(field)
                    Next
                End If
                Me.lstFields.DisplayMember = "Description"
            End Set
        End Property

        ''' <summary>The conditions of the rows as the filter text of the template.</summary>
        Public ReadOnly Property FilterString As String
            Get
                Return CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters.GenerateFilterString(Me.FiltersControl.ConvertFiltersToLogic(), Me.UseBrackets)
            End Get
        End Property

        Private Sub lstFields_DoubleClick(sender As Object, e As EventArgs) Handles lstFields.DoubleClick
            Dim field As CLS_Template_Fields = TryCast(Me.lstFields.SelectedItem, CLS_Template_Fields)
            If field Is Nothing Then Return
            Dim row As New eBook.Controls.BuildFilterXtraUserControl With {
                .FieldName = field.FieldName, .FieldDescription = field.Description, .SectionType = CStr(field.SectionType).Trim,
                .FieldType = field.FieldType, .FieldHelpId = field.HelpId, .DisplayAskCheckEdit = Me.AllowVariableFilters,
                .ShowRemoveControlButton = True, .FilterName = Me.FiltersControl.NextFilterName()}
            If row.AddControl(Me.FiltersControl.FilterContainerXtraScrollableControl) Then Me.FiltersControl.ArrangeFilters()
        End Sub
    End Class

    ''' <summary>The condition rows of xEBC410011, in the order they were added.</summary>
    Public Class xEBC410011FiltersControl
        Inherits DevExpress.XtraEditors.XtraUserControl

        Public ReadOnly Property FilterContainerXtraScrollableControl As New DevExpress.XtraEditors.XtraScrollableControl With {.Name = "FilterContainerXtraScrollableControl", .Dock = DockStyle.Fill}

        Public Sub New()
            Me.Controls.Add(Me.FilterContainerXtraScrollableControl)
        End Sub

        ''' <summary>The rows, first added first.</summary>
        Public Function Rows() As List(Of eBook.Controls.BuildFilterXtraUserControl)
            Return Me.FilterContainerXtraScrollableControl.Controls.OfType(Of eBook.Controls.BuildFilterXtraUserControl)().OrderBy(Function(r) r.FilterId).ToList()
        End Function

        ''' <summary>A variable name whose sixth character on is the next row number (xEBC440013 reads it back so).</summary>
        Public Function NextFilterName() As String
            Dim rows = Me.Rows()
            Dim nextId As Integer = If(rows.Count = 0, 0, rows.Max(Function(r) r.FilterId) + 1)
            Return "@FLTR" & nextId.ToString()
        End Function

        ''' <summary>Stacks the rows top-down in the order they were added; only rows after the first offer AND/OR.</summary>
        Public Sub ArrangeFilters()
            Dim rows = Me.Rows()
            For i As Integer = rows.Count - 1 To 0 Step -1
                rows(i).Dock = DockStyle.Top
                rows(i).BringToFront()
                rows(i).FilterUnionComboBoxEdit.Visible = i > 0
            Next
        End Sub

        ''' <summary>The rows as the filter details a template keeps.</summary>
        Public Function ConvertFiltersToLogic() As List(Of CLS_TemplateFilters_Detail)
            Dim details As New List(Of CLS_TemplateFilters_Detail)
            For Each row In Me.Rows()
                Dim isDate As Boolean = String.Compare(row.FieldType, CoreFoundation.Common.CustomTypes.eFieldType.FECHA, True) = 0
                details.Add(New CLS_TemplateFilters_Detail With {
                    .FieldName = row.FieldName, .FieldDescription = row.FieldDescription, .SectionType = row.SectionType,
                    .FieldBookType = row.FieldType, .VariableName = row.FilterName, .Operator = row.Operator,
                    .Concatena = row.FilterUnionComboBoxEdit.Text, .Ask = row.AskFilterCheckEdit.Checked,
                    .Obligatorio = row.ObligatorioCheckEdit.Checked, .FieldHelpId = row.FieldHelpId,
                    .DefValue = If(isDate, CStr(row.FilterValueDateEdit.EditValue), row.FilterValueTextEdit.Text)})
            Next
            Return details
        End Function
    End Class
End Namespace
