Namespace eBook.EntityObjects.DefaultBooks
    ''' <summary>
    ''' Chart-of-accounts record. FieldNames covers only some properties, so code that stores the
    ''' others must supply their column names itself.
    ''' </summary>
    Public Class CLS_CuentaContableInfo
        ''' <summary>
        ''' Campos en Base de Datos
        ''' </summary>
        Public Class FieldNames
            ''' <summary>
            ''' The Id property is stored in the num_doc column, not in a column named Id. The
            ''' currency record uses the same column name.
            ''' </summary>
            Public Const Id As String = "num_doc"
            Public Const CveCtaContable As String = "CveCtaContable"
            Public Const Descripcion As String = "Descripcion"
            Public Const TipoCuenta As String = "TipoCuenta"
            Public Const NivelSum As String = "NivelSum"
            Public Const CategoriaCuenta As String = "CategoriaCuenta"
            Public Const CveCtaEquivalencia As String = "CveCtaEquivalencia"
            Public Const CodAgrupacionSAT As String = "CodAgrupacionSAT"
            Public Const CodigoBancoSAT As String = "CodigoBancoSAT"
            Public Const CtaBeneficiario As String = "CtaBeneficiario"
            Public Const IdCuentaPadre As String = "IdCuentaPadre"
            ''' <summary>
            ''' Nivel1 to Nivel8 pair by number with TextoNivel1 to TextoNivel8, so the record holds
            ''' at most eight hierarchy levels.
            ''' </summary>
            Public Const Nivel1 As String = "Nivel1"
            Public Const Nivel2 As String = "Nivel2"
            Public Const Nivel3 As String = "Nivel3"
            Public Const Nivel4 As String = "Nivel4"
            Public Const Nivel5 As String = "Nivel5"
            Public Const Nivel6 As String = "Nivel6"
            Public Const Nivel7 As String = "Nivel7"
            Public Const Nivel8 As String = "Nivel8"
            Public Const TextoNivel1 As String = "TextoNivel1"
            Public Const TextoNivel2 As String = "TextoNivel2"
            Public Const TextoNivel3 As String = "TextoNivel3"
            Public Const TextoNivel4 As String = "TextoNivel4"
            Public Const TextoNivel5 As String = "TextoNivel5"
            Public Const TextoNivel6 As String = "TextoNivel6"
            Public Const TextoNivel7 As String = "TextoNivel7"
            Public Const TextoNivel8 As String = "TextoNivel8"
            Public Const EsDolares As String = "EsDolares"
            Public Const CveCtaComplementaria As String = "CveCtaComplementaria"
            Public Const Desc_Depto As String = "Desc_Depto"
        End Class

        ''' <summary>
        ''' This is an Integer, so an unassigned Id reads as 0.
        ''' </summary>
        Public Property Id As Integer
        ''' <summary>
        ''' Cadena que identifica el ID de la cuenta, como por ejemplo ACT.CIR.EFE.CHQ.COM
        ''' </summary>
        Public Property CveTipoInf As String
        ''' <summary>
        ''' Clave de la cuenta contable en el plan de cuentas,
        ''' por ejemplo 1103
        ''' </summary>
        Public Property CveCtaContable As String
        Public Property Descripcion As String
        ''' <summary>
        ''' These codes and flags are Short, not Boolean. Only EsDolares is Boolean, so test these
        ''' as numbers.
        ''' </summary>
        Public Property TipoCuenta As Short
        Public Property NivelSum As Short
        Public Property Naturaleza As Short
        Public Property EsColectiva As Short
        Public Property Estatus As Short
        Public Property FueUtilizada As Short
        Public Property CtaDepartamento As String
        Public Property Plazo As Short
        Public Property EsCtaBanco As Short
        Public Property TipoMoneda As Short
        ''' <summary>
        ''' Nivel is separate from Nivel1 to Nivel8 and has no column constant.
        ''' </summary>
        Public Property Nivel As Short
        Public Property EsExcento As Short
        Public Property CveFlujo As String
        Public Property CveCtaCorporativa As String
        Public Property CategoriaCuenta As String
        ''' <summary>
        ''' This is an Integer, so an account with no parent assigned carries 0 here.
        ''' </summary>
        Public Property IdCuentaPadre As Integer
        ''' <summary>
        ''' The key for level n is in Nivel n and its text is in TextoNivel n. Keep the two sets
        ''' aligned when reading or adding levels.
        ''' </summary>
        Public Property Nivel1 As String
        Public Property Nivel2 As String
        Public Property Nivel3 As String
        Public Property Nivel4 As String
        Public Property Nivel5 As String
        Public Property Nivel6 As String
        Public Property Nivel7 As String
        Public Property Nivel8 As String
        Public Property TextoNivel1 As String
        Public Property TextoNivel2 As String
        Public Property TextoNivel3 As String
        Public Property TextoNivel4 As String
        Public Property TextoNivel5 As String
        Public Property TextoNivel6 As String
        Public Property TextoNivel7 As String
        Public Property TextoNivel8 As String
        ''' <summary>
        ''' Clave de la cuenta contable en moneda internacional
        ''' CUENTA_DIVISA
        ''' </summary>
        Public Property CveCtaEquivalencia As String
        ''' <summary>
        ''' Clave de la cuenta contable en moneda internacional en el catálogo del Código Agrupador del SAT
        ''' </summary>
        Public Property CodAgrupacionSAT As String
        ''' <summary>
        ''' Código del Banco en el Catálogo del SAT
        ''' </summary>
        ''' <remarks>
        ''' Campo BIN
        ''' </remarks>
        Public Property CodigoBancoSAT As String
        ''' <summary>
        ''' Cuenta del Beneficiario
        ''' </summary>
        ''' <remarks>Campo BENEF</remarks>
        Public Property CtaBeneficiario As String
        ''' <summary>
        ''' Determina si el catalogo esta en dolares
        ''' </summary>
        Public Property EsDolares As Boolean
        ''' <summary>
        ''' Clave de la cuenta contable en moneda extranjera
        ''' </summary>
        ''' <remarks>CUENTA_CTA</remarks>
        Public Property CveCtaComplementaria As String
    End Class
End Namespace
