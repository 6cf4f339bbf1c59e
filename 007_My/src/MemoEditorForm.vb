''' <summary>
''' Modal editor for a text value that the caller passes in with SetText before showing it and
''' checks afterwards with GetAccepted. The new-search button closes it with Accepted True. Every
''' other close, including the repeat-search button, first asks for confirmation and leaves Accepted
''' False.
''' </summary>
Public NotInheritable Class MemoEditorForm

    Private strNomCriteri As String

    Private pblnRepetirBusqueda As Boolean

    ''' <summary>
    ''' Stays No until the new-search button sets it to Yes, which lets FormClosing skip the prompt
    ''' for that close only.
    ''' </summary>
    Private pres As DialogResult = System.Windows.Forms.DialogResult.No

#Region "Constructor"

    Public Sub New()
        MyBase.New()
        Me.SetAccepted(False)
        InitializeComponent()
    End Sub

#End Region

#Region "Propietats"

    Public Function GetText() As String
        GetText = Me.strNomCriteri
    End Function

    Public Sub SetText(ByVal Value As String)
        Me.strNomCriteri = Value
    End Sub

    Public Function GetAccepted() As Boolean
        GetAccepted = Me.pblnRepetirBusqueda
    End Function

    Public Sub SetAccepted(ByVal Value As Boolean)
        Me.pblnRepetirBusqueda = Value
    End Sub

#End Region

#Region "Events"

    Private Sub Me_Activated(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs on Load, so SetText must be called before the form is shown for the text to appear.
        Me.pmemCriteri.Text = Me.GetText()
        Me.pmemCriteri.Select()
    End Sub

    Private Sub btnNuevaBusqueda_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) Handles psbtNuevaBusqueda.Click
        Me.SetAccepted(True)
        Me.pres = System.Windows.Forms.DialogResult.Yes
        ' Setting DialogResult closes a modal form, and pres being Yes makes FormClosing close
        ' without asking.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnRepetirBusqueda_Click(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) Handles psbtRepetirBusqueda.Click
        Me.SetAccepted(False)
        ' pres is still No here, so this close goes through the confirmation prompt.
        Me.Close()
    End Sub

    Private Sub Me_FormClosing(ByVal sender As System.Object, _
                               ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Me.pres = System.Windows.Forms.DialogResult.No Then
            Dim salir As DialogResult = _
                    System.Windows.Forms.MessageBox.Show("¿Realmente desea cerrar la ventana?", "Cerrar ventana", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Information)
            If salir = System.Windows.Forms.DialogResult.No Then
                e.Cancel = True
            Else
                Me.SetAccepted(False)
                ' The caller gets OK from both buttons, so only GetAccepted tells them apart.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

#End Region

End Class
