' Grid column for numeric template fields: it sets the numeric format and filters keystrokes so
' only input that ModFunciones.SoloNumeros accepts reaches the text box.
Option Explicit On
Option Strict On
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports DevExpress.XtraEditors

Namespace eBook
    Public Class CLS_GRIDNUMERO
        Inherits CLS_GRIDFieldBaseColumn

#Region "Constructor"
        Public Sub New(ByVal nCol As Integer, ByVal objNumero As CLS_Template_Fields)
            MyBase.New(nCol, objNumero)
            Format = VALOR_NUMERICO
            AddHandler TextBox.KeyPress, AddressOf TextBox_KeyPress
        End Sub
#End Region

#Region "Private Methods"
        Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

            ' Both conditions are always evaluated. A key is dropped when SoloNumeros rejects its
            ' code for the current text, or when the field has a nonzero HelpId, which blocks all
            ' typing.
            If Not CBool(CoreFoundation.eBook.ModFunciones.SoloNumeros(CShort(Asc(e.KeyChar)), DirectCast(sender, System.Windows.Forms.TextBox).Text)) Or CBool(m_Field.HelpId) Then
                e.Handled = True

            Else
                ' When the field's Validation text contains the decimal separator, a typed
                ' separator is rejected even if SoloNumeros allowed it.
                If m_Field.Validation.LastIndexOf(SEPARADOR_DECIMALES) > -1 Then
                    If e.KeyChar = SEPARADOR_DECIMALES Then
                        e.Handled = True
                    End If
                End If
            End If
        End Sub
#End Region

    End Class
End Namespace
