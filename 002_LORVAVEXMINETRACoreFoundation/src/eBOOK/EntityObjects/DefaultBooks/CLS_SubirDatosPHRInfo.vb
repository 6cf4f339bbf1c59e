' Holds one row of account figures as plain auto-properties: an identifying group (year, report
' type, account, department, branch), an opening column sal00, twelve monthly columns and some
' trailing totals. The nested FieldNames class gives each column name as a constant. Code that
' fills or reads the row can then use those constants instead of literal strings. No logic runs
' here, so every value is whatever the caller assigns, or the type default when unset.
Namespace eBook.EntityObjects.DefaultBooks
Public Class CLS_SubirDatosPHRInfo

#Region "Public Variables"
    ''' <summary>
    ''' These five identifying values are listed first in FieldNames in the same order, with
    ''' capitalised column spellings such as "Anio" and "TipoInf".
    ''' </summary>
    Public Property anio As Integer
    Public Property tipoinf As Integer
    Public Property cuenta As Integer
    Public Property depto As Integer
    Public Property sucursal As Integer
    ''' <summary>
    ''' sal00 and the twelve month columns ene through dic are all Integer, so fractional amounts
    ''' cannot be held in this object.
    ''' </summary>
    Public Property sal00 As Integer
    Public Property ene As Integer
    Public Property feb As Integer
    Public Property mar As Integer
    Public Property abr As Integer
    Public Property may As Integer
    Public Property jun As Integer
    Public Property jul As Integer
    Public Property ago As Integer
    Public Property sep As Integer
    Public Property oct As Integer
    Public Property nov As Integer
    Public Property dic As Integer
    ''' <summary>
    ''' ini is one of only two String properties and starts as Nothing, because no initializer is
    ''' given.
    ''' </summary>
    Public Property ini As String
    ''' <summary>
    ''' ultfha is a Date value type, so an unset row reports Date.MinValue rather than Nothing.
    ''' </summary>
    Public Property ultfha As Date
    Public Property cuentadepto As Integer
    Public Property t00 As Integer
    Public Property tmes As Integer
    Public Property tacu As Integer
    Public Property tmesant As Integer
    ''' <summary>
    ''' The matching constant is spelled "TnombreMes", so any case-sensitive column lookup must use
    ''' the constant rather than the property name.
    ''' </summary>
    Public Property tnombremes As String

#End Region

#Region "nested class FieldNames"
    ''' <summary>
    ''' Holds tha names of the columns in the data base table
    ''' </summary>
    Public Class FieldNames
        Public Const Anio As String = "Anio"
        Public Const Tipoinf As String = "TipoInf"
        Public Const Cuenta As String = "Cuenta"
        Public Const Depto As String = "Depto"
        Public Const Sucursal As String = "Sucursal"
        Public Const Sal00 As String = "Sal00"
        Public Const Ene As String = "Ene"
        Public Const Feb As String = "Feb"
        Public Const Mar As String = "Mar"
        Public Const Abr As String = "Abr"
        Public Const May As String = "May"
        Public Const Jun As String = "Jun"
        Public Const Jul As String = "Jul"
        Public Const Ago As String = "Ago"
        Public Const Sep As String = "Sep"
        Public Const Oct As String = "Oct"
        Public Const Nov As String = "Nov"
        Public Const Dic As String = "Dic"
        Public Const Ini As String = "Ini"
        Public Const UltFha As String = "UltFha"
        Public Const CuentaDepto As String = "CuentaDepto"
        Public Const T00 As String = "T00"
        Public Const Tmes As String = "Tmes"
        Public Const Tacu As String = "Tacu"
        Public Const TMesAnt As String = "TMesAnt"
        Public Const TNombreMes As String = "TnombreMes"
        ''' <summary>
        ''' TBalance1 through SaldoDICAnt have no matching property on this class, so values under
        ''' those column names have nowhere to be stored in this object.
        ''' </summary>
        Public Const TBalance1 As String = "TBalance1"
        Public Const TBalance2 As String = "TBalance2"
        Public Const TBalance3 As String = "TBalance3"
        Public Const TResultados1 As String = "TResultados1"
        Public Const TResultados2 As String = "TResultados2"
        Public Const TResultados3 As String = "TResultados3"
        Public Const SaldoOCTAnt As String = "SaldoOCTAnt"
        Public Const SaldoNOVAnt As String = "SaldoNOVAnt"
        Public Const SaldoDICAnt As String = "SaldoDICAnt"
    End Class
#End Region

End Class
End Namespace
