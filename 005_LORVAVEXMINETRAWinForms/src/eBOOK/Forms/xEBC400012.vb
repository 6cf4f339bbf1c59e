' xEBC400012: the order of the template's calculated fields, opened by its caller (xEBC100013's
' NumerosdeRow): it is handed the fields (Fields), lets the user set each field's letter, calculation order and
' formula, and returns OK to have them written back, or Cancel to leave them as they were.
Namespace eBook.Forms
    Public Class xEBC400012
        Inherits System.Windows.Forms.Form

        Friend WithEvents dgFields As System.Windows.Forms.DataGridView
        Friend WithEvents btnAceptar As System.Windows.Forms.Button
        Friend WithEvents btnCancelar As System.Windows.Forms.Button
        Private m_Fields As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection

        Public Sub New()
            Me.dgFields = New System.Windows.Forms.DataGridView With {.Name = "dgFields", .Dock = DockStyle.Fill, .AutoGenerateColumns = False, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False}
            Me.dgFields.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "FieldName", .DataPropertyName = "FieldName", .HeaderText = "Campo", .ReadOnly = True})
            Me.dgFields.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Letter", .DataPropertyName = "Letter", .HeaderText = "Letra"})
            Me.dgFields.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "CalculationOrder", .DataPropertyName = "CalculationOrder", .HeaderText = "Orden"})
            Me.dgFields.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Formula", .DataPropertyName = "Formula", .HeaderText = "Fórmula", .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill})
            Me.btnAceptar = New System.Windows.Forms.Button With {.Name = "btnAceptar", .Text = "Aceptar", .DialogResult = DialogResult.OK, .Dock = DockStyle.Right}
            Me.btnCancelar = New System.Windows.Forms.Button With {.Name = "btnCancelar", .Text = "Cancelar", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Right}
            Dim buttons As New System.Windows.Forms.Panel With {.Dock = DockStyle.Bottom, .Height = 30}
            buttons.Controls.AddRange(New Control() {Me.btnAceptar, Me.btnCancelar})
            Me.Controls.AddRange(New Control() {Me.dgFields, buttons})
            Me.AcceptButton = Me.btnAceptar
            Me.CancelButton = Me.btnCancelar
            Me.Name = "xEBC400012"
            Me.Size = New System.Drawing.Size(600, 400)
            Me.StartPosition = FormStartPosition.CenterParent
        End Sub

        ''' <summary>The fields shown; edits go into these same field objects.</summary>
        Public Property Fields As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
            Get
                Return m_Fields
            End Get
            Set(value As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection)
                m_Fields = value
                Dim list As New List(Of CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Fields)
                If value IsNot Nothing Then
                    For Each field As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Fields In value
                        list.Add(field)
                    Next
                End If
                Me.dgFields.DataSource = list
            End Set
        End Property
    End Class
End Namespace
