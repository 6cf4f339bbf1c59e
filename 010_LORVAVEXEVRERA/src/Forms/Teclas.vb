Namespace Forms
    ''' <summary>
    ''' Lists the shortcut keys of the calling form, one row per key with its description
    ''' (Funciones.Shortcuts_ and the help button of CTRL_TOOLHERRAMIENTAS). Without keys the
    ''' list is empty.
    ''' </summary>
    Public Class Teclas
        Inherits System.Windows.Forms.Form

        Private ReadOnly lstTeclas As New ListView

        Public Sub New()
            Me.Text = "Teclas"
            Me.StartPosition = FormStartPosition.CenterParent
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.MinimizeBox = False
            Me.MaximizeBox = False
            Me.KeyPreview = True
            Me.ClientSize = New Size(420, 300)
            lstTeclas.Dock = DockStyle.Fill
            lstTeclas.View = View.Details
            lstTeclas.FullRowSelect = True
            lstTeclas.Columns.Add("Tecla", 120)
            lstTeclas.Columns.Add("Descripción", 280)
            Me.Controls.Add(lstTeclas)
        End Sub

        Public Sub New(ByVal keys() As String, ByVal desc() As String)
            Me.New()
            If keys Is Nothing Then Return
            For i As Integer = 0 To keys.Length - 1
                Dim item As New ListViewItem(keys(i))
                item.SubItems.Add(If(desc IsNot Nothing AndAlso i < desc.Length, desc(i), String.Empty))
                lstTeclas.Items.Add(item)
            Next
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.Escape Then Me.Close()
            MyBase.OnKeyDown(e)
        End Sub

    End Class
End Namespace
