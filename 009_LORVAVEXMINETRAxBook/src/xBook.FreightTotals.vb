' Recomputes a row's money fields from values on the form reached through a. It reads base price,
' discount, freight and tax inputs, works out the discount and tax amounts and a first total, and
' writes them back. It then reads that total again and subtracts up to five deductions to get a
' further subtotal. Success returns True; any failure shows a message box and returns False.
Partial Public Class xBook

    Private Shared Function RecalculateRow(a As Object, b As Object) As Boolean
        Try
            Dim preciobase As Double = 0
            Dim ImporteDimPesos As Double = 0
            Dim subtotal As Double = 0
            Dim cantidaddescontada As Double = 0
            Dim tasaImpuesto As Double = 0
            Dim flete As Double = 0
            ' tipo picks the discount mode: "%" takes a share of the base price, "$" is a fixed
            ' amount, and blank means none. Any other value matches no Case, so the discount stays
            ' at its initial 0.
            Dim tipo As String = a.Form.GetTextBoxValue("Disc").ToString().Trim
            Dim impuesto As Double = 0
            ' A blank or non-numeric discount value counts as zero.
            Try
                impuesto = CDbl(a.Form.GetTextBoxValue("ImptPOnly").ToString.Trim)
            Catch ex As Exception
                impuesto = 0
            End Try
            ' importante picks the tax mode in the same way, and also decides whether ITAX is set
            ' static below.
            Dim importante As String = a.Form.GetTextBoxValue("Tax").ToString().Trim
            Try
                preciobase = CDbl(a.Form.GetTextBoxValue("TPRC").ToString().Trim)
            Catch ex As Exception
                preciobase = 0
            End Try
            Try
                flete = CDbl(a.Form.GetTextBoxValue("Flete").ToString().Trim)
            Catch ex As Exception
                flete = 0
            End Try
            Try
                tasaImpuesto = CDbl(a.Form.GetTextBoxValue("").ToString().Trim)
            Catch ex As Exception
                tasaImpuesto = 0
            End Try
            Try
                ' ITAX is read first so that in "$" mode the entered tax passes through unchanged;
                ' "%" mode overwrites it below.
                ImporteDimPesos = CDbl(a.Form.GetTextBoxValue("ITAX").ToString().Trim)
            Catch ex As Exception
                ImporteDimPesos = 0
            End Try
            Select Case tipo
                Case ""
                    cantidaddescontada = 0
                Case "%"
                    ' With base 200 and discount 10, this gives 20.
                    cantidaddescontada = preciobase * (impuesto / 100)
                Case "$"
                    cantidaddescontada = impuesto
            End Select
            If importante = "%" Then
                ' Tax is charged on the discounted price: base 200, discount 20 and rate 16 give
                ' 28.8.
                ImporteDimPesos = (preciobase - cantidaddescontada) * (tasaImpuesto / 100)
                a.Form.SetStaticTextBoxValue("ITAX", True)
            ElseIf importante = "$" Then
                a.Form.SetStaticTextBoxValue("ITAX", False)
            Else
                a.Form.SetStaticTextBoxValue("ITAX", True)
            End If
            ' Example: 200 + 28.8 - 20 + 15 freight = 223.8.
            subtotal = preciobase + ImporteDimPesos - cantidaddescontada + flete
            ' Each value is rounded to five decimals before it is written, so the TOT1 read back
            ' below carries that rounding.
            a.Form.SetTextBoxValue("TPRC", Math.Round(CDbl(preciobase), 5).ToString)
            a.Form.SetTextBoxValue("TDIM", Math.Round(CDbl(cantidaddescontada), 5).ToString)
            a.Form.SetTextBoxValue("ITAX", Math.Round(CDbl(ImporteDimPesos), 5).ToString)
            a.Form.SetTextBoxValue("TOT1", Math.Round(CDbl(subtotal), 5).ToString)


            Dim tot1 As Double
            tot1 = CDbl(a.Form.GetTextBoxValue("TOT1"))

            Dim ade, det, tpm, tsd, tsd2 As Double

            ' Each deduction counts as zero when its field is empty.
            ade = IIf(String.IsNullOrEmpty(a.Form.GetTextBoxValue("ADE1")), 0, a.Form.GetTextBoxValue("ADE1"))
            det = IIf(String.IsNullOrEmpty(a.Form.GetTextBoxValue("DET1")), 0, a.Form.GetTextBoxValue("DET1"))
            tpm = IIf(String.IsNullOrEmpty(a.Form.GetTextBoxValue("TPM1")), 0, a.Form.GetTextBoxValue("TPM1"))
            tsd = IIf(String.IsNullOrEmpty(a.Form.GetTextBoxValue("TS11")), 0, a.Form.GetTextBoxValue("TS11"))
            tsd2 = IIf(String.IsNullOrEmpty(a.Form.GetTextBoxValue("")), 0, a.Form.GetTextBoxValue(""))
            ' Example: TOT1 223.8 minus deductions of 10 and 5 gives 208.8. SUBT is written
            ' unrounded.
            Dim subtotalUnitarioAlmacen As Double = tot1 - ade - det - tpm - tsd - tsd2
            a.Form.SetTextBoxValue("SUBT", subtotalUnitarioAlmacen.ToString)

            Return True
        Catch ex As Exception
            ' After the message, control falls through to return False.
            MsgBox(String.Format("Error al actializar los datos de la cantidad: {0}", ex.Message))
        End Try
        Return False
    End Function


    Private Shared Function Validate(a As Object, b As Object) As Boolean
        Return True
    End Function

End Class
