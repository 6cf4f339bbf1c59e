Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks

Namespace eBOOK.DataLayer.InternalBooks

    ''' <summary>Columns of the integrator configuration book that CLS_IntegratorConfig_DAL reads and writes: CLS_IntegratorConfig_Info's.</summary>
    Public Module ModFields
        Public Const IntegratorConfig_Id As String = CLS_IntegratorConfig_Info.FieldNames.Id
        Public Const IntegratorConfig_Key As String = CLS_IntegratorConfig_Info.FieldNames.Key
        Public Const IntegratorConfig_Name As String = CLS_IntegratorConfig_Info.FieldNames.Name
        Public Const IntegratorConfig_Description As String = CLS_IntegratorConfig_Info.FieldNames.Description
        Public Const IntegratorConfig_ShowEmailButton As String = CLS_IntegratorConfig_Info.FieldNames.ShowEmailButton
        Public Const IntegratorConfig_SummaryTypeNum As String = CLS_IntegratorConfig_Info.FieldNames.SummaryTypeNum
        Public Const IntegratorConfig_UseSchedule As String = CLS_IntegratorConfig_Info.FieldNames.UseSchedule
        Public Const IntegratorConfig_BookName As String = CLS_IntegratorConfig_Info.FieldNames.BookName
        Public Const IntegratorConfig_ViewKey As String = CLS_IntegratorConfig_Info.FieldNames.ViewKey
        Public Const IntegratorConfig_ScheduleKey As String = CLS_IntegratorConfig_Info.FieldNames.ScheduleKey
        Public Const IntegratorConfig_AddProcessId As String = CLS_IntegratorConfig_Info.FieldNames.AddProcessId
        Public Const IntegratorConfig_EditProcessId As String = CLS_IntegratorConfig_Info.FieldNames.EditProcessId
        Public Const IntegratorConfig_DeleteProcessId As String = CLS_IntegratorConfig_Info.FieldNames.DeleteProcessId
        Public Const IntegratorConfig_RefreshDataTime As String = CLS_IntegratorConfig_Info.FieldNames.RefreshDataTime
        Public Const IntegratorConfig_AllowUsercustomization As String = CLS_IntegratorConfig_Info.FieldNames.AllowUsercustomization
    End Module

    ''' <summary>
    ''' Statements of CLS_IntegratorConfig_DAL, filled by its String.Format calls ({0} the book's table). A deleted
    ''' configuration keeps its row under a negative Id (Delete), so the reads take positive Ids only.
    ''' </summary>
    Public Module ModQueries
        Public Const IntegratorConfig_GetById As String = "SELECT * FROM {0} WHERE " & CLS_IntegratorConfig_Info.FieldNames.Id & " = {1}"
        Public Const IntegratorConfig_GetByConfigurationKey As String = "SELECT * FROM {0} WHERE [" & CLS_IntegratorConfig_Info.FieldNames.Key & "] = '{1}' AND " & CLS_IntegratorConfig_Info.FieldNames.Id & " > 0"
        Public Const IntegratorConfig_GetIdByConfigurationKey As String = "SELECT " & CLS_IntegratorConfig_Info.FieldNames.Id & " FROM {0} WHERE [" & CLS_IntegratorConfig_Info.FieldNames.Key & "] = '{1}' AND " & CLS_IntegratorConfig_Info.FieldNames.Id & " > 0"
        ' The header report, one clause a line: Id, key, name and description of every configuration in force.
        Public Const HeaderReport_TopFilter As String = "SELECT {0},"
        Public Const HeaderReport_SelectFields As String = "[{0}], [{1}], [{2}]"
        Public Const HeaderReport_FromTable As String = "FROM {0}"
        Public Const HeaderReport_OrderBy As String = "WHERE {0} > 0 ORDER BY {0}"
    End Module

    ''' <summary>Messages of CLS_IntegratorConfig_DAL ({0} takes the original message or the book name): inferred from their names.</summary>
    Public Module ModMessages
        Public Const ERROR_GETTABLENAME As String = "No se encontró la tabla del libro {0}."
        Public Const ERROR_QUERY As String = "Error al consultar la configuración del integrador: {0}"
        Public Const ERROR_SCALAR As String = "Error al consultar el identificador de la configuración del integrador: {0}"
        Public Const ERROR_FILLFROMDR As String = "Error al leer la configuración del integrador: {0}"
        Public Const ERROR_NOTHING As String = "No se ha definido la configuración del integrador."
        Public Const ERROR_ADD As String = "Error al agregar la configuración del integrador: {0}"
        Public Const ERROR_UPDATE As String = "Error al actualizar la configuración del integrador: {0}"
        Public Const ERROR_DELETEBYKEY As String = "Error al borrar la configuración del integrador: {0}"
        Public Const ERROR_ADDHEADERDATA As String = "Error al preparar los datos de la configuración del integrador: {0}"
        Public Const ERROR_GETHEADERREPORT As String = "Error al consultar las configuraciones del integrador: {0}"
        Public Const ERROR_UPDATECOLUMNWHERE As String = "Error al actualizar los procesos de la configuración del integrador: {0}"
        Public Const NO_ENTITYCHANGED As String = "No se encontró la tabla del libro {0}."
    End Module

    ''' <summary>
    ''' The pages of an integrator configuration (CLS_IntegratorConfig_DAL reads them with the configuration), written
    ''' from that caller: the page book's rows of the configuration in their order, each with its field relations
    ''' (the book's detail rows). The book name is inferred, as the configuration's own (eIntegratorConfig).
    ''' </summary>
    Public Class CLS_IntegratorPage_DAL
        Public Const BookName As String = "eIntegratorPage"
        ' Detail rows point at their header row through this column (as every book's detail table).
        Private Const ParentRow As String = "CVE_ENC"

        Public Property ConnectionString As String

        Public Function GetPages(ConfigurationKey As String) As List(Of CLS_IntegratorPage_Info)
            Dim Pages As New List(Of CLS_IntegratorPage_Info)
            Dim Maestra As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
            Dim Header As String = Maestra.GetHeaderTableName(BookName)
            If String.IsNullOrWhiteSpace(Header) Then Return Pages
            Dim Detail As String = Maestra.GetDetailTableName(BookName)
            Dim Rows As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(
                String.Format("SELECT * FROM {0} WHERE {1} = @Key AND {2} > 0 ORDER BY {3}", Header, CLS_IntegratorPage_Info.FieldNames.ConfigurationKey,
                              CLS_IntegratorPage_Info.FieldNames.Id, CLS_IntegratorPage_Info.FieldNames.OrderIndex),
                New Hashtable From {{"@Key", If(ConfigurationKey, String.Empty)}}, ConnectionString, 30)
            If Rows Is Nothing Then Return Pages
            For Each Row As DataRow In Rows.Rows
                Dim Page As New CLS_IntegratorPage_Info
                With Page
                    .Id = CInt(Row(CLS_IntegratorPage_Info.FieldNames.Id))
                    .ConfigurationKey = Value(Row, CLS_IntegratorPage_Info.FieldNames.ConfigurationKey)
                    .Name = Value(Row, CLS_IntegratorPage_Info.FieldNames.Name)
                    .Description = Value(Row, CLS_IntegratorPage_Info.FieldNames.Description)
                    .RelationType = CInt(Val(Value(Row, CLS_IntegratorPage_Info.FieldNames.RelationType)))
                    .OrderIndex = CInt(Val(Value(Row, CLS_IntegratorPage_Info.FieldNames.OrderIndex)))
                    .PageType = CInt(Val(Value(Row, CLS_IntegratorPage_Info.FieldNames.PageType)))
                    .BookName = Value(Row, CLS_IntegratorPage_Info.FieldNames.BookName)
                    .ViewKey = Value(Row, CLS_IntegratorPage_Info.FieldNames.ViewKey)
                    .ReportKey = Value(Row, CLS_IntegratorPage_Info.FieldNames.ReportKey)
                    .ImportExportExcel = Value(Row, CLS_IntegratorPage_Info.FieldNames.ImportExportExcel) IsNot Nothing AndAlso CBool(Row(CLS_IntegratorPage_Info.FieldNames.ImportExportExcel))
                End With
                If Not String.IsNullOrWhiteSpace(Detail) Then
                    Dim Relations As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(
                        String.Format("SELECT * FROM {0} WHERE {1} = @Page", Detail, ParentRow), New Hashtable From {{"@Page", Page.Id}}, ConnectionString, 30)
                    If Relations IsNot Nothing Then
                        For Each Relation As DataRow In Relations.Rows
                            Page.FieldsRelations.Add(New CLS_IntegratorPage_Info.CLS_FieldRelation_Info With {
                                .Id = CInt(Val(Value(Relation, CLS_IntegratorPage_Info.FieldNames.Details.Id))),
                                .ParentFieldName = Value(Relation, CLS_IntegratorPage_Info.FieldNames.Details.ParentFieldName),
                                .FieldName = Value(Relation, CLS_IntegratorPage_Info.FieldNames.Details.FieldName)})
                        Next
                    End If
                End If
                Pages.Add(Page)
            Next
            Return Pages
        End Function

        ''' <summary>A column's text, Nothing when the table lacks it or holds NULL.</summary>
        Friend Shared Function Value(Row As DataRow, Column As String) As String
            If Not Row.Table.Columns.Contains(Column) OrElse IsDBNull(Row(Column)) Then Return Nothing
            Return Row(Column).ToString
        End Function
    End Class

    ''' <summary>
    ''' The subsets of an integrator configuration (CLS_IntegratorConfig_DAL reads them with the configuration), written
    ''' from that caller. The book name is inferred, as the configuration's own (eIntegratorConfig).
    ''' </summary>
    Public Class CLS_IntegratorSubset_DAL
        Public Const BookName As String = "eIntegratorSubset"

        Public Property ConnectionString As String

        Public Function GetSubsets(ConfigurationKey As String) As List(Of CLS_IntegratorSubset_Info)
            Dim Subsets As New List(Of CLS_IntegratorSubset_Info)
            Dim Header As String = New CLS_MAESTRA With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookName)
            If String.IsNullOrWhiteSpace(Header) Then Return Subsets
            Dim Rows As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(
                String.Format("SELECT * FROM {0} WHERE {1} = @Key AND {2} > 0 ORDER BY {2}", Header, CLS_IntegratorSubset_Info.FieldNames.ConfigurationKey, CLS_IntegratorSubset_Info.FieldNames.Id),
                New Hashtable From {{"@Key", If(ConfigurationKey, String.Empty)}}, ConnectionString, 30)
            If Rows Is Nothing Then Return Subsets
            For Each Row As DataRow In Rows.Rows
                Subsets.Add(New CLS_IntegratorSubset_Info With {
                    .Id = CInt(Row(CLS_IntegratorSubset_Info.FieldNames.Id)),
                    .ConfigurationKey = CLS_IntegratorPage_DAL.Value(Row, CLS_IntegratorSubset_Info.FieldNames.ConfigurationKey),
                    .SubsetKey = CLS_IntegratorPage_DAL.Value(Row, CLS_IntegratorSubset_Info.FieldNames.SubsetKey),
                    .SubsetName = CLS_IntegratorPage_DAL.Value(Row, CLS_IntegratorSubset_Info.FieldNames.SubsetName)})
            Next
            Return Subsets
        End Function
    End Class

End Namespace
