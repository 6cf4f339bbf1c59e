' EC200020: the query settings of a new book, shown by its caller (xEBC100013's guardarPlantilla,
' which offers it after a new template is saved): it is handed the book's description (Book_Description, shown in
' txt_Descripcion) and the new template's id (TemplateId), and shows them until it is closed.
Namespace eBook.Forms
    Public Class EC200020
        Inherits System.Windows.Forms.Form

        Public WithEvents txt_Descripcion As System.Windows.Forms.TextBox
        Friend WithEvents lblTemplateId As System.Windows.Forms.Label
        Friend WithEvents btnCerrar As System.Windows.Forms.Button
        Private m_TemplateId As Integer

        Public Sub New()
            Me.txt_Descripcion = New System.Windows.Forms.TextBox With {.Name = "txt_Descripcion", .Dock = DockStyle.Top}
            Me.lblTemplateId = New System.Windows.Forms.Label With {.Name = "lblTemplateId", .Dock = DockStyle.Top}
            Me.btnCerrar = New System.Windows.Forms.Button With {.Name = "btnCerrar", .Text = "Cerrar", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
            Me.Controls.AddRange(New Control() {Me.lblTemplateId, Me.txt_Descripcion, Me.btnCerrar})
            Me.AcceptButton = Me.btnCerrar
            Me.CancelButton = Me.btnCerrar
            Me.Name = "EC200020"
            Me.Size = New System.Drawing.Size(400, 140)
            Me.StartPosition = FormStartPosition.CenterParent
        End Sub

        ''' <summary>The description of the book the template belongs to.</summary>
        Public Property Book_Description As String = String.Empty

        ''' <summary>The template whose queries are set.</summary>
        Public Property TemplateId As Integer
            Get
                Return m_TemplateId
            End Get
            Set(value As Integer)
                m_TemplateId = value
                Me.lblTemplateId.Text = value.ToString()
            End Set
        End Property
    End Class
End Namespace
