Namespace eBook.Forms
''' <summary>
''' xEBR200011: the "Variables del informe" dialog of the executive reports list xEBR160011, in no part.
''' Its content can't be known beyond what its one caller reads: on OK, the check box of its bottom panel
''' (CollapsedBottomPanel.prilazaShowUniqueQuestion) chooses the editor that opens next, checked for the
''' cover wizard xEBR120011, unchecked for the question editor xEBR210012. This is the plainest such form.
''' </summary>
Public Class xEBR200011
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>The bottom panel the caller shows, holding the one choice it reads.</summary>
    Public Class BottomPanel
        Inherits Panel
        Public ReadOnly prilazaShowUniqueQuestion As New CheckBox With {.Name = "prilazaShowUniqueQuestion", .Text = "Portada de informe ejecutivo", .Dock = DockStyle.Fill}
        Public Sub New()
            Me.Controls.Add(prilazaShowUniqueQuestion)
        End Sub
    End Class

    Public ReadOnly CollapsedBottomPanel As New BottomPanel With {.Name = "CollapsedBottomPanel", .Dock = DockStyle.Top, .Height = 32}
    Private ReadOnly OkButton As New Button With {.Name = "OkButton", .Text = "Aceptar", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
    Private ReadOnly CancelDialogButton As New Button With {.Name = "CancelDialogButton", .Text = "Cancelar", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Bottom}

    Public Sub New()
        Me.Name = "xEBR200011"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(360, 110)
        Me.Controls.AddRange(New Control() {CollapsedBottomPanel, CancelDialogButton, OkButton})
        Me.AcceptButton = OkButton
        Me.CancelButton = CancelDialogButton
    End Sub
End Class
End Namespace
