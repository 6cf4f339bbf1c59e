Namespace eBook.Forms
    ''' <summary>
    ''' The e-mail template editor used by its caller (xEBC570011,
    ''' which fills it from a CLS_EmailTemplateInfo, shows it and on OK reads the sender, display name,
    ''' subject, body, web-service flag and attached files back): one field each, an attach button, and
    ''' the web-service check box, hidden unless the caller shows it. The send button is hidden when
    ''' DisplaySendButton is False; as this editor sends nothing itself, it then only closes with OK.
    ''' </summary>
    Public Class xFrmMailTemplate
        Inherits System.Windows.Forms.Form

        Public Property IdMailTemplate As Integer
        Public Property IntegradorId As Integer
        Public Property FilesPath As New List(Of String)
        ''' <summary>The ids of the reports to attach; the caller stores them with the template. This editor has no
        ''' report picker (nothing in the tree says which reports it offered).</summary>
        Public Property ReportList As New List(Of Integer)

        Friend txtSender As New TextBox With {.Dock = DockStyle.Top}
        Friend txtDisplayName As New TextBox With {.Dock = DockStyle.Top}
        Friend txtSubject As New TextBox With {.Dock = DockStyle.Top}
        Friend txtBody As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ScrollBars = ScrollBars.Vertical}
        Friend prilazaSendViaMinetraWebService As New CheckBox With {.Dock = DockStyle.Bottom, .Visible = False, .Text = "Web service"}
        Friend WithEvents btnAdjuntar As New Button With {.Dock = DockStyle.Bottom, .Text = "Adjuntar..."}
        Friend btnEnviar As New Button With {.Dock = DockStyle.Bottom, .Text = "Enviar", .DialogResult = DialogResult.OK}
        Friend btnAceptar As New Button With {.Dock = DockStyle.Bottom, .Text = "Aceptar", .DialogResult = DialogResult.OK}
        Friend btnCancelar As New Button With {.Dock = DockStyle.Bottom, .Text = "Cancelar", .DialogResult = DialogResult.Cancel}

        Public Sub New()
            Me.Name = "xFrmMailTemplate"
            Me.ClientSize = New Size(520, 420)
            Me.StartPosition = FormStartPosition.CenterParent
            Me.Controls.AddRange({txtBody, txtSubject, txtDisplayName, txtSender, prilazaSendViaMinetraWebService, btnAdjuntar, btnEnviar, btnAceptar, btnCancelar})
            Me.CancelButton = btnCancelar
        End Sub

        Private _DisplaySendButton As Boolean = True
        Public Property DisplaySendButton As Boolean
            Get
                Return _DisplaySendButton
            End Get
            Set(value As Boolean)
                _DisplaySendButton = value
                btnEnviar.Visible = value
            End Set
        End Property

        Public Property SenderEmailAddress As String
            Get
                Return txtSender.Text
            End Get
            Set(value As String)
                txtSender.Text = value
            End Set
        End Property

        Public Property DisplayName As String
            Get
                Return txtDisplayName.Text
            End Get
            Set(value As String)
                txtDisplayName.Text = value
            End Set
        End Property

        Public Property Subject As String
            Get
                Return txtSubject.Text
            End Get
            Set(value As String)
                txtSubject.Text = value
            End Set
        End Property

        Public Property EmailBody As String
            Get
                Return txtBody.Text
            End Get
            Set(value As String)
                txtBody.Text = value
            End Set
        End Property

        Public Property SendViaMinetraWebService As Boolean
            Get
                Return prilazaSendViaMinetraWebService.Checked
            End Get
            Set(value As Boolean)
                prilazaSendViaMinetraWebService.Checked = value
            End Set
        End Property

        Private Sub btnAdjuntar_Click(sender As Object, e As EventArgs) Handles btnAdjuntar.Click
            Using dlg As New OpenFileDialog With {.Multiselect = True}
                If dlg.ShowDialog(Me) = DialogResult.OK Then FilesPath.AddRange(dlg.FileNames)
            End Using
        End Sub

    End Class
End Namespace
