' Computes and checks the CLABE bank-account check digit, and masks card numbers so only their
' last four characters show.
Imports System.Security.Cryptography
Namespace BusinessLayer
Public Class CLS_Banco
    Public Function EsDigitoVerificadorClabeCorrecto(ByVal CuentaClabe() As Char) As Boolean
        If CuentaClabe Is Nothing OrElse CuentaClabe.Length <> 18 Then
            Throw New ArgumentException(String.Format("Parámetro incorrecto 'Cuenta Clabe'={0}", If(CuentaClabe Is Nothing, "", New String(CuentaClabe))))
        End If
        ' Val of a non-digit character yields 0, so a non-numeric last character is compared as 0.
        Return Val(CuentaClabe(17)) = DigitoVerificadorClabeRGSP(CuentaClabe)
    End Function
    Public Function DigitoVerificadorClabeRGSP(ByVal CuentaClabe() As Char) As Integer
        If CuentaClabe Is Nothing OrElse CuentaClabe.Length <> 18 Then
            Throw New ArgumentException(String.Format("Parámetro incorrecto 'Cuenta Clabe'={0}", If(CuentaClabe Is Nothing, "", New String(CuentaClabe))))
        End If
        Dim ponderador() As Char
        ponderador = "37137137137137137".ToCharArray()
        Dim Multiplicacion() As Char
        Multiplicacion = New Char(17) {}
        Dim x, j, aux As Integer
        aux = 0
        x = 0

        ' Multiplies each of the first 17 digits by the repeating weights 3, 7, 1 and keeps only
        ' the last digit of each product; for example, 9 × 3 = 27 keeps 7.
        While x <= 16
            j = Val(CuentaClabe(x)) * Val(ponderador(x))
            Multiplicacion(x) = Microsoft.VisualBasic.Right(j.ToString(), 1)
            x = x + 1
        End While
        x = 0

        While x <= 16
            aux = aux + Val(Multiplicacion(x))
            x = x + 1
        End While

        ' Gives the digit that brings the sum up to a multiple of ten: a sum of 123 gives (10 − 3)
        ' mod 10 = 7, and a sum of 120 gives 0 rather than 10.
        Return ((10 - (aux Mod 10)) Mod 10)
    End Function
    Public Function HideCreditCardDigits(ByVal CreditCardNumber As String) As String
        Dim Resultado As String = CreditCardNumber
        If Not String.IsNullOrEmpty(CreditCardNumber) Then
            If (CreditCardNumber.Length >= 4) Then
                ' Keeps the last four characters and fills the rest with asterisks at the original
                ' length, so 1234567812345678 becomes ************5678; input that is shorter than
                ' four characters, empty or Nothing comes back unchanged.
                Resultado = CreditCardNumber.Substring(CreditCardNumber.Length - 4).PadLeft(CreditCardNumber.Length, CType("*", Char))
            End If
        End If

        Return Resultado
    End Function
End Class
End Namespace
