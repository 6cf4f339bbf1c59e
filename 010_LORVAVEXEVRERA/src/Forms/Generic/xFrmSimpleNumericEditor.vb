' Dialog that closes with OK only after its spin editor passes validation; a mandatory setting
' rejects an empty value, while Cancel just closes.
Option Explicit On
Option Strict On

Imports System
Imports System.Windows.Forms

Namespace Forms.Generic
Public Class xFrmSimpleNumericEditor
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' When True, OK is refused while the spin editor holds no value; set it before showing the
    ''' form.
    ''' </summary>
    Public Property IsMandatory As Boolean

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not Validar() Then Return
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Function Validar() As Boolean
        Try
            If Me.IsMandatory Then
                If Me.EditorSpinEdit.EditValue Is Nothing Then
                    MessageBox.Show(Cadena.a(155734905))
                    Me.EditorSpinEdit.Focus()
                    Return False
                End If
            End If

            Return True

        Catch ex As Exception
            MessageBox.Show(String.Format(Cadena.a(155734854), ex.Message))
        End Try
        ' Reached only after a caught exception, so an error during validation also keeps the
        ' dialog open.
        Return False
    End Function

End Class
End Namespace
