Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid


Namespace Forms.Generic
Public Class xFrmSimpleLookUpSelector
    ''' <summary>
    ''' When True, a Nothing EditValue keeps the dialog open on OK; when False, an empty selection
    ''' is accepted.
    ''' </summary>
    Public Property IsMandatory As Boolean
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub BtnSing_Click(sender As Object, e As EventArgs) Handles btnSing.Click
        ' OK marks a save; the cancel button already returns Cancel through its designer
        ' DialogResult.
        If Not ValidInput() Then Return
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Function ValidInput() As Boolean
        Try

            ' Only Nothing counts as empty, so any selected value passes, and focus moves back to
            ' the editor for the user to pick one.
            If IsMandatory AndAlso LookUpEdit.EditValue Is Nothing Then
                MessageBox.Show("El campo es obligatorio")
                LookUpEdit.Focus()
                Return False
            End If


            Return True
        Catch ex As Exception
            ' After this message the function ends without Return, so it yields False and the
            ' dialog stays open.
            MessageBox.Show(String.Format("Validation process failed. {0}", ex.Message))
        End Try
    End Function
End Class
End Namespace
