Namespace CRM.DataLayer

    ''' <summary>
    ''' The SQL fragments, column names and messages that CLS_BasicReportsDAL joins into the CRM's
    ''' base reports: the activity book (alias A) with its status (TS) and
    ''' the executive that controls it (EJ); the area phone view of the VITT schema over the
    ''' companies (CO, the client book), their contacts (CT) and contact types (CTT), states (ST)
    ''' and statuses (TS), under their executive (CL). Book rows are keyed on Num_Doc (CodeField);
    ''' the client book's columns are the ones ModFunciones names (M43_*, PAI_ID, MEG_ID, MET_ID,
    ''' PST_ID, COM_ID), the contacts' the CNT_* ones.
    ''' </summary>
    Partial Public Class CLS_BasicReportsDAL

        Private Const CodeField As String = "Num_Doc"
        Private Const CountryCodeField As String = "PAI_ID"
        Private Const StateULField As String = "MEG_ID"
        Private Const StateCodeField As String = "Abbreviation05"
        Private Const ProvinceULField As String = "M43_PROVINCIA"
        Private Const TownULField As String = "M43_POBLACION"
        Private Const TownCodeField As String = "M43_CP"
        Private Const AreaField As String = "CNT_LADA"
        Private Const PhoneField As String = "CNT_TELEFONO"
        Private Const AreaPhoneField As String = "LadaTelefono"
        Private Const CompanyCodeField As String = "PST_ID"
        Private Const ContactCodeField As String = "CNT_M43_ID"
        Private Const ContactCompanyField As String = "M43_ID"
        Private Const StatusCodeField As String = "MET_ID"
        Private Const ContactTypeCodeField As String = "CNT_TIPO"

        ' Activities: pending, completed and pending by executive.
        Private Const MainScript As String = "SELECT A.Num_Doc AS Folio, A.ACT_TIPO AS {0},"
        Private Const MainScriptCompletedActivities As String = "SELECT A.Num_Doc AS Folio, A.ACT_TIPO AS Actividad, A.ACT_FECHA_FIN AS FechaFin,"
        Private Const MainScriptPendingsByExecutives As String = "SELECT A.ACT_PST_ID AS Ejecutivo, A.Num_Doc AS Folio, A.ACT_TIPO AS {0},"
        Private Const MainActivityInformation As String = "A.ACT_FECHA AS Fecha, A.ACT_DESCRIPCION AS Descripcion, A.ACT_M43_ID AS Cliente FROM {0} A"
        Private Const MainExecutiveJoin As String = "LEFT OUTER JOIN {0} TS ON TS.Num_Doc = A.ACT_MET_ID"
        Private Const MainExecutiveJoinByExecutives As String = "LEFT OUTER JOIN {0} TS ON TS.Num_Doc = A.ACT_MET_ID"
        Private Const MainSource As String = "LEFT OUTER JOIN {0} EJ ON EJ.{1} = A.ACT_PST_ID WHERE A.ACT_COMPLETADA = 0"
        Private Const MainSourceByExecutives As String = "INNER JOIN {0} EJ ON EJ.{1} = A.ACT_PST_ID WHERE A.ACT_COMPLETADA = 0"
        Private Const MainSourceCompleted As String = "WHERE A.ACT_COMPLETADA = 1 ORDER BY A.ACT_FECHA_FIN DESC"
        Private Const MainOrderBy As String = "ORDER BY A.ACT_FECHA"
        Private Const MainOrderByByExecutives As String = "ORDER BY A.ACT_PST_ID, A.ACT_FECHA"

        ' Companies and contacts, read from the area phone view (or the table given in its place).
        Private Const MainScriptCompaniesAndContacts As String = "SELECT V.*"
        Private Const MainFromCompaniesAndContacts As String = "FROM {0}.AreaPhone V"
        Private Const AllCompaniesWhere As String = "WHERE V.{0} = 1"
        Private Const MainOrderFromCompanyByExecutive As String = "ORDER BY V.Ejecutivo, V.Empresa"
        Private Const ScriptWhereByCoreBusiness As String = "ORDER BY V.Actividad, V.Empresa"

        ' Does the area phone view exist in the schema ({0})? 1 when it does.
        Private Const scriptExistView As String = "SELECT COUNT(*) FROM sys.objects O INNER JOIN sys.schemas S ON S.schema_id = O.schema_id AND S.name = '{0}'"
        Private Const scriptFromUserObjects As String = "WHERE O.type = 'V'"
        Private Const scriptWhere As String = "AND O.name ="
        Private Const scriptAreaphoneView As String = "'AreaPhone'"

        ' The area phone view: {0} CREATE or ALTER, {1} the schema.
        Private Const ScriptView As String = "{0} VIEW [{1}].[AreaPhone] AS"
        Private Const ScriptFromAreaphone As String = "SELECT CO.{0} AS Codigo, CO.M43_clave AS Clave, CO.M43_nombre_comercial AS Empresa, CO.COM_ID AS {1}, CO.{2} AS CodigoPais,"
        Private Const ScriptFromAreaphoneInnerJoin As String = "CO.{0} AS Estado, ST.{1} AS CodigoEstado, ST.{2} AS NombreEstado,"
        Private Const ScriptFromAreaphoneInnerJoin2 As String = "TS.{0} AS {0}, TS.{1} AS CodigoEstatus, TS.Name AS Estatus, CO.{2} AS Provincia,"
        Private Const ScriptFromAreaphoneInnerJoin3 As String = "CO.{0} AS Poblacion, CO.{1} AS CodigoPostal, CL.Num_Doc AS Ejecutivo, CT.CNT_NOMBRE_CNTO AS Contacto, CTT.Name AS TipoContacto,"
        Private Const ScriptFromAreaphoneInnerJoin4 As String = "CT.{0} AS Lada, CT.{1} AS Telefono, ISNULL(CT.{0}, '') + ISNULL(CT.{1}, '') AS {2}"
        Private Const ScriptFromAreaphoneInnerJoin5 As String = "FROM {0} CL"
        Private Const ScriptFromAreaphoneInnerJoin6 As String = "INNER JOIN {0} CO ON CO.{1} = CL.{2}"
        Private Const ScriptFromAreaphoneInnerJoin7 As String = "LEFT OUTER JOIN {0} CT ON CT.{1} = CO.{2}"
        Private Const ScriptFromAreaphoneInnerJoin8 As String = "LEFT OUTER JOIN {0} TS ON TS.Num_Doc = CO.{1}"
        Private Const ScriptFromAreaphoneInnerJoin9 As String = "LEFT OUTER JOIN {0} CTT ON CTT.{1} = CT.{2}"
        Private Const ScriptFromAreaphoneInnerJoin10 As String = "LEFT OUTER JOIN eEstate ST ON ST.Id = CO.MEG_ID WHERE CO.{0} > 0"

        ' Messages: {0} the book whose table is missing, or the error's text.
        Private Const msg5351_ErrorBase As String = "Error al crear la vista de teléfonos de las compañías: {0}"
        Private Const msg5353_Falta_tabla As String = "Falta la tabla del libro {0}."
        Private Const msg5360_ErrorBaseReporte As String = "Error al generar el reporte de actividades pendientes por ejecutivo: {0}"
        Private Const msg5361_ErrorBaseReporte As String = "Error al generar el reporte de compañías y contactos: {0}"
        Private Const msg5363_ErrorBaseReporte As String = "Error al generar el reporte de actividades completadas: {0}"
        Private Const msg5364_ErrorBaseReporte As String = "Error al generar el reporte de actividades pendientes: {0}"
        Private Const msg5365_ErrorBaseReporte As String = "Error al generar el reporte de todas las compañías: {0}"
        Private Const msg5366_ErrorBaseReporte As String = "Error al generar el reporte de compañías por ejecutivo: {0}"
        Private Const msg5367_ErrorBaseReporte As String = "Error al generar el reporte de compañías por giro: {0}"

        ''' <summary>Tables and columns of the VITT schema: the activity column of its view and reports.</summary>
        Private NotInheritable Class VITT
            Public NotInheritable Class Table
                Public Const Activity As String = "Actividad"
            End Class
        End Class
    End Class
End Namespace

Namespace eBOOK.DataLayer.DefaultBooks
    ''' <summary>The client status book (eClientStatus): the column that marks a status in force.</summary>
    Public Class Status
        Public Const BookName As String = eBook.ModFunciones.comBOOKTIPOSTAT
        Public Shared IsActiveField As String = "IsActive"
    End Class
End Namespace
