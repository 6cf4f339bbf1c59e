' Holds one record of text keys and numbered Double series, with no behaviour of its own.
' FieldName lists column names as constants, and the properties hold the values. The two lists do
' not match one to one. Some constants have no property, one pair is named differently, and the
' order differs, so any mapping code must pair them by name and by hand. There is no constructor,
' so Id and every Double start at 0 and every String starts as Nothing.
Namespace eBook.EntityObjects.DefaultBooks
    Public Class CLS_SaldoInfo

        Public Class FieldName
            'ENC (ei)
            Public Const Id As String = "NUM_DOC"
            ''' <summary>
            ''' No property on this class matches CVE_BLOQ through CONT_ENC. Code that reads or
            ''' writes these columns has only the names to work with.
            ''' </summary>
            Public Const CVE_BLOQ As String = "CVE_BLOQ"
            Public Const FHA_ALTA As String = "FHA_ALTA"
            Public Const FHA_CAMBIO As String = "FHA_CAMBIO"
            Public Const USUARIO As String = "USUARIO"
            Public Const ULTIMOUSR As String = "ULTIMOUSR"
            Public Const ACTUALIZADO As String = "ACTUALIZADO"
            Public Const NUMDOCPADRE As String = "NUMDOCPADRE"
            Public Const BLQPADRE As String = "BLQPADRE"
            Public Const CONT_ENC As String = "CONT_ENC"
            'SALDO
            Public Const CveAnioEjer As String = "CveAnioEjer"
            ''' <summary>
            ''' This constant is TipoInfo, but the matching property is CveTipoInf. A mapping that
            ''' joins names automatically would miss this pair.
            ''' </summary>
            Public Const TipoInfo As String = "TipoInfo"
            Public Const CveCtaContable As String = "CveCtaContable"
            Public Const CveDepartamento As String = "CveDepartamento"
            Public Const DescripCuenta As String = "DescripCuenta"
            Public Const DescripDepto As String = "DescripDepto"
            Public Const CveEmpresa As String = "CveEmpresa"
            ''' <summary>
            ''' Saldo runs from 00 to 13, which is fourteen columns, while MovMes runs from 00 to
            ''' 12, which is thirteen. A loop over both series needs separate upper bounds.
            ''' </summary>
            Public Const Saldo00 As String = "Saldo00"
            Public Const Saldo01 As String = "Saldo01"
            Public Const Saldo02 As String = "Saldo02"
            Public Const Saldo03 As String = "Saldo03"
            Public Const Saldo04 As String = "Saldo04"
            Public Const Saldo05 As String = "Saldo05"
            Public Const Saldo06 As String = "Saldo06"
            Public Const Saldo07 As String = "Saldo07"
            Public Const Saldo08 As String = "Saldo08"
            Public Const Saldo09 As String = "Saldo09"
            Public Const Saldo10 As String = "Saldo10"
            Public Const Saldo11 As String = "Saldo11"
            Public Const Saldo12 As String = "Saldo12"
            Public Const Saldo13 As String = "Saldo13"
            Public Const MovMes00 As String = "MovMes00"
            Public Const MovMes01 As String = "MovMes01"
            Public Const MovMes02 As String = "MovMes02"
            Public Const MovMes03 As String = "MovMes03"
            Public Const MovMes04 As String = "MovMes04"
            Public Const MovMes05 As String = "MovMes05"
            Public Const MovMes06 As String = "MovMes06"
            Public Const MovMes07 As String = "MovMes07"
            Public Const MovMes08 As String = "MovMes08"
            Public Const MovMes09 As String = "MovMes09"
            Public Const MovMes10 As String = "MovMes10"
            Public Const MovMes11 As String = "MovMes11"
            Public Const MovMes12 As String = "MovMes12"
            Public Const SaldoOCTAnt As String = "SaldoOCTAnt"
            Public Const SaldoNOVAnt As String = "SaldoNOVAnt"
            Public Const SaldoDICAnt As String = "SaldoDICAnt"
        End Class

        ''' <summary>
        ''' Unlike CLS_ProductCategoryInfo, nothing sets defaults here, so string keys stay Nothing
        ''' until assigned.
        ''' </summary>
        Public Property Id() As Integer
        Public Property CveAnioEjer() As String
        Public Property CveTipoInf() As String
        Public Property CveCtaContable() As String
        Public Property CveDepartamento() As String
        Public Property DescripCuenta() As String
        ''' <summary>
        ''' CveEmpresa comes before DescripDepto here, but the constants list them the other way
        ''' round. Mapping properties to constants by position would swap these two.
        ''' </summary>
        Public Property CveEmpresa() As String
        Public Property DescripDepto() As String
        ''' <summary>
        ''' These are Doubles, so sums over the series can carry binary rounding. For example, 0.1 +
        ''' 0.2 gives 0.30000000000000004, not 0.3.
        ''' </summary>
        Public Property Saldo00() As Double
        Public Property Saldo01() As Double
        Public Property Saldo02() As Double
        Public Property Saldo03() As Double
        Public Property Saldo04() As Double
        Public Property Saldo05() As Double
        Public Property Saldo06() As Double
        Public Property Saldo07() As Double
        Public Property Saldo08() As Double
        Public Property Saldo09() As Double
        Public Property Saldo10() As Double
        Public Property Saldo11() As Double
        Public Property Saldo12() As Double
        Public Property Saldo13() As Double
        Public Property MovMes00() As Double
        Public Property MovMes01() As Double
        Public Property MovMes02() As Double
        Public Property MovMes03() As Double
        Public Property MovMes04() As Double
        Public Property MovMes05() As Double
        Public Property MovMes06() As Double
        Public Property MovMes07() As Double
        Public Property MovMes08() As Double
        Public Property MovMes09() As Double
        Public Property MovMes10() As Double
        Public Property MovMes11() As Double
        Public Property MovMes12() As Double
        ''' <summary>
        ''' These three stand outside the numbered series and each has its own column name. A loop
        ''' over Saldo or MovMes indexes will not reach them.
        ''' </summary>
        Public Property SaldoOCTAnt() As Double
        Public Property SaldoNOVAnt() As Double
        Public Property SaldoDICAnt() As Double

    End Class

End Namespace
