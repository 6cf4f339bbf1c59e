''' <summary>
''' The block wizard (router key OPCION_41). Its caller, MenuCommandRouter,
''' creates it with no arguments and shows it as a dialog. No
''' file of the suite holds its data, layout or code, so it opens empty under its caption.
''' </summary>
Public NotInheritable Class BlockWizardForm
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        MyBase.New()
        Me.Name = "BlockWizardForm"
        Me.Text = "Asistente de Bloques"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(640, 420)
    End Sub

End Class
