' Holds the configuration of one accounting system: its identity (Id, Clave, Nombre, Descripcion)
' plus a set of ids that point at the books and reports it uses. These include trial balances,
' account and department catalogs, journal entries, balances, budgets, auxiliaries and financial
' statements. CLS_DataBaseFields gives the column for each property. Some property names differ
' from their column names, so mapping must go through the constants. All properties are
' auto-implemented with no validation or defaults beyond the type's own.
Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_AccountingSystemInfo

#Region "Propiedades"

        Public Property Id As Integer
        Public Property Clave As String
        Public Property Nombre As String
        Public Property Descripcion As String
        ''' <summary>
        ''' Each Integer id defaults to 0 when it is never assigned.
        ''' </summary>
        Public Property IdBalanzaComprobacion As Integer
        Public Property IdBalanzaComprobacionAnual As Integer
        Public Property IdCatalogoCuentas As Integer
        Public Property IdCatalogoDeptos As Integer
        Public Property IdBookPolizas As Integer
        Public Property IdBookSaldos As Integer
        Public Property IdBookPresupuestos As Integer
        Public Property IdCapturaContable As Integer
        Public Property IdPolizasPorFecha As Integer
        Public Property IdPolizasXFechaResumen As Integer
        Public Property IdAuxMensual As Integer
        Public Property IdAuxAnual As Integer
        ''' <summary>
        ''' Both flags are kept as String rather than Boolean, so they hold whatever text the column
        ''' supplies, and comparisons must match that text.
        ''' </summary>
        Public Property EsEmpresaConsolidadora As String
        Public Property lBloquearEditarPolizas As String
        ''' <summary>
        ''' This property lacks the Id prefix, while its constant is named IdBookRelacionCuentaDepto
        ''' and points to the column BookRelCuentaDepto.
        ''' </summary>
        Public Property BookRelacionCuentaDepto As Integer
        ''' <summary>
        ''' From here on, the department and statement ids are String, unlike the Integer ids above,
        ''' so any numeric use needs the caller to convert them.
        ''' </summary>
        Public Property IdAuxiliarMensualDepto As String
        Public Property IdAuxiliarMensualDeptoNivel As String
        Public Property IdAuxiliarAnualDepto As String
        Public Property IdAuxiliarAnualDeptoNivel As String
        Public Property IdPolizasXFechaResumenDepto As String
        Public Property IdEstadoResultados As String
        Public Property IdEstadoResultadosxDepto As String
        Public Property IdBalanceGeneral As String

#End Region

#Region "Campos de la Base de Datos"
        Public Class CLS_DataBaseFields
            ''' <summary>
            ''' Id is read from the Num_Doc column.
            ''' </summary>
            Public Const Id As String = "Num_Doc"
            Public Const Clave As String = "Clave"
            Public Const Nombre As String = "Nombre"
            Public Const Descripcion As String = "Descripcion"
            Public Const IdBalanzaComprobacion As String = "IdBalanzaComprobacion"
            Public Const IdBalanzaComprobacionAnual As String = "IdBalanzaComprobacionAnual"
            Public Const IdCatalogoCuentas As String = "IdCatalogoCuentas"
            Public Const IdCatalogoDeptos As String = "IdCatalogoDeptos"
            Public Const IdBookPolizas As String = "IdBookPolizas"
            Public Const IdBookSaldos As String = "IdBookSaldos"
            Public Const IdBookPresupuestos As String = "IdBookPresupuestos"
            Public Const IdCapturaContable As String = "IdCapturaContable"
            Public Const IdPolizasPorFecha As String = "IdPolizasPorFecha"
            Public Const IdPolizasXFechaResumen As String = "IdPolizasXFechaResumen"
            Public Const IdAuxMensual As String = "IdAuxMensual"
            Public Const IdAuxAnual As String = "IdAuxAnual"
            Public Const IdBookRelacionCuentaDepto As String = "BookRelCuentaDepto"
            Public Const IdAuxiliarMensualDepto As String = "IdAuxiliarMensualDepto"
            Public Const IdAuxiliarMensualDeptoNivel As String = "IdAuxiliarMensualDeptoNivel"
            Public Const IdAuxiliarAnualDepto As String = "IdAuxiliarAnualDepto"
            Public Const IdAuxiliarAnualDeptoNivel As String = "IdAuxiliarAnualDeptoNivel"
            ''' <summary>
            ''' The column spells Polizasx with a lowercase x, unlike the property name.
            ''' </summary>
            Public Const IdPolizasXFechaResumenDepto As String = "IdPolizasxFechaResumenDepto"
            Public Const IdEstadoResultados As String = "IdEstadoResultados"
            Public Const IdEstadoResultadosxDepto As String = "IdEstadoResultadosxDepto"
            Public Const IdBalanceGeneral As String = "IdBalanceGeneral"
            Public Const EsEmpresaConsolidadora As String = "EsEmpresaConsolidadora"
            ''' <summary>
            ''' The lBloquearEditarPolizas property maps to a column named lEditarPolizas, so a
            ''' lookup by property name would miss it.
            ''' </summary>
            Public Const lBloquearEditarPolizas As String = "lEditarPolizas"

        End Class
#End Region

    End Class

End Namespace
