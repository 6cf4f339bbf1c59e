' Names and texts the xBook routines read unqualified (or through the namespaces LORVAVEX.MINETRA.data,
' .Herramientas, .Standarlib, LORVAVEX.EVRERA.CONSTANTS).
' A column or field name holds that name; a status or type holds the word its name gives; the
' SQL texts are the plainest queries that fit how the callers complete and read them.
Friend Module Mod_Constantes

    ' xBook.DocumentLineBalances (BOOK_DOCUMENT): column names and query texts.
    Public Const DB_BKD_FIELD_NU_BOOK As String = "NU_BOOK"
    Public Const DB_BKD_FIELD_VA_MONT As String = "VA_MONT"
    Public Const DB_BKD_FIELD_VA_CAMB As String = "VA_CAMB"
    Public Const CO_BOOK As String = "CO_BOOK"
    Public Const CO_CAMPO As String = "CO_CAMPO"
    Public Const CO_ARTI As String = "CO_ARTI"
    Public Const CO_TIPO_ENCA As String = "CO_TIPO_ENCA"
    Public Const NU_LINE As String = "NU_LINE"
    Public Const VA_FACT As String = "VA_FACT"
    Public Const NU_DOCU_HEADER_TEXT As String = "NU_DOCU"
    ' {0} column, {1} value.
    Public Const QUERY_SELECT_Cls_Book_Header_SP As String = "SELECT * FROM BOOK_HEADER WHERE {0} = '{1}'"
    Public Const QUERY_SELECT_TABLE_ASIENTO As String = "SELECT CO_BOOK FROM TABLE_ASIENTO"
    ' Completed as QUERY + book + CO_CLIENT, then {0} = the client code.
    Public Const QUERY_SELECT_BOOK_DOCUMENT_CO_ENCA As String = "SELECT CO_ENCA FROM BOOK_DOCUMENT_"
    Public Const QUERY_SELECT_DB_BKD_FIELD_VA_MONT As String = "SELECT COALESCE(SUM(VA_MONT), 0) FROM BOOK_DOCUMENT_"
    Public Const QUERY_SELECT_DB_BKD_FIELD_VA_FACT As String = "SELECT COALESCE(SUM(VA_FACT), 0) FROM BOOK_DOCUMENT_"
    Public Const CO_CLIENT As String = " WHERE CO_CLIENT = '{0}'"
    ' {0} account.
    Public Const QUERY_SELECT_CO_CAMPO As String = "SELECT CO_CAMPO FROM BOOK_FIELDS WHERE NU_CUEN = '{0}'"
    ' {0} table, {1} document number, {2} line.
    Public Const QUERY_SELECT_VA_FISICO As String = "SELECT CO_ARTI, VA_FACT FROM {0} WHERE NU_DOCU = {1} AND NU_LINE = '{2}'"

    Public NotInheritable Class BOOK_FIELDS
        Public Const NU_CUEN As String = "NU_CUEN"
    End Class

    ' xBook.ProgressPercentChecks: grid columns of the works (obra) documents.
    Public Const _COLUMN_OBR_ID As String = "OBR_ID"
    Public Const _COLUMN_ENC_ID As String = "ENC_ID"
    Public Const _COLUMN_VOL_PERCCOMP As String = "VOL_PERCCOMP"
    Public Const _COLUMN_VOL_QTD As String = "VOL_QTD"
    Public Const _COLUMN_PARC_QTD As String = "PARC_QTD"
    Public Const _COLUMN_PARC_PERCEXEC As String = "PARC_PERCEXEC"
    Public Const _COLUMN_PARC_PERCEREST As String = "PARC_PERCEREST"

    ' xBook.OutflowLineTotals: inventory outflow fields and grid columns, sale and discount types, messages.
    Public NotInheritable Class Inventarios_Campos
        Public Const TipoVenta As String = "TipoVenta"
        Public Const TipoDescuento As String = "TipoDescuento"
        Public Const TipoDescuentoGeneral As String = "TipoDescuentoGeneral"
        Public Const PorDescuentoGeneral As String = "PorDescuentoGeneral"
        Public Const DescuentoGeneral As String = "DescuentoGeneral"
        Public Const DescuentoItem As String = "DescuentoItem"
        Public Const PorcIVA As String = "PorcIVA"
        Public Const MontoIva As String = "MontoIva"
        Public Const IvaAdicional As String = "IvaAdicional"
        Public Const PercepcionIva As String = "PercepcionIva"
        Public Const RetencionIva As String = "RetencionIva"
        Public Const RetencionRenta As String = "RetencionRenta"
        Public Const ReferenciaPedido As String = "ReferenciaPedido"
        Public Const SubTotal As String = "SubTotal"
        Public Const Total As String = "Total"
        Public Const MontoPago As String = "MontoPago"
    End Class

    Public NotInheritable Class Inventarios_GridDetalle
        Public Const IdItem As String = "IdItem"
        Public Const Cantidad As String = "Cantidad"
        Public Const PrecioUnidad As String = "PrecioUnidad"
        Public Const PorDescuentoItem As String = "PorDescuentoItem"
        Public Const MontoDescuentoItem As String = "MontoDescuentoItem"
        Public Const PorDescuentoGeneral As String = "PorDescuentoGeneral"
        Public Const MontoDescuentoGeneral As String = "MontoDescuentoGeneral"
        Public Const Total As String = "Total"
    End Class

    Public Const VentaExenta As String = "Exenta"
    Public Const PorcExonerado As String = "Porcentaje"
    Public Const MontoExonerado As String = "Monto"
    Public Const msg_tipo_venta_no_valido As String = "El tipo de venta no es válido."
    Public Const ex_obtencion_detalle_factura As String = "Error al obtener el detalle de la factura: {0}"

    ' xBook.InvoiceFormFields (Herramientas): invoice remarks / price kinds and payment states.
    Public Const NroSerieDesconocido As String = "S/N"
    Public Const _preciofactura_ As String = "FACTURA"
    Public Const _rprecio_ As String = "RECOMPRA"
    Public Const _acompraA_ As String = "COMPRA"
    Public Const PAGOEFECTIVO As String = "EFECTIVO"
    Public Const PAGOCREDITO As String = "CREDITO"

    ' xBook.TelerrecaudosChecks (Standarlib): the grid Tag separator and sheet/field labels.
    Public NotInheritable Class WebApiDataManager
        Public Const Const_Separador_Datos As String = ";"
    End Class

    Public NotInheritable Class clsLblTablas
        Public Const CENTRALENTIDADES As String = "CENTRALENTIDADES"
        Public Const BASE_TELERRECAUDO As String = "BASE_TELERRECAUDO"
    End Class

    Public NotInheritable Class clsLblCampoTabla
        Public Const MES As String = "MES"
    End Class

    Public NotInheritable Class clsLblxBook
        Public Const Titulo_Aviso As String = "Aviso"
    End Class

    ' BookEventHandlers.IntegratorControls: purchase-order book and status, fund grid column.
    Public NotInheritable Class BookFormControlsByItemType
        Public Const PO_STATUS_PAID As String = "PAID"
        Public Const BOOK_TYPE_PO As String = "PO"
    End Class

    Public NotInheritable Class DataTableCol
        Public NotInheritable Class FundLockAllowed
            Public Const id_col As String = "id_col"
        End Class
    End Class

    ' xBook.FolioSheetChecks: user level of an administrator (CLS_ELEMENTO.Nivel 1, as xBook.InventoryValidations and xBook.ContainerFieldChecks and 010's AyudaF1 test it).
    Public Enum TipoNivel
        ADMIN_ = 1
    End Enum

End Module

Namespace Global.LORVAVEX.MINETRA.data
    ' LORVAVEX.MINETRA.data.DB_NULL: the text of an empty book column (BookEventHandlers.IntegratorControls).
    Friend Module DataConstants
        Public Const DB_NULL As String = ""
    End Module
End Namespace
