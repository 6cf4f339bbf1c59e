Namespace CRM.BusinessLayer

    ''' <summary>
    ''' The CRM's base reports (CLS_CRM.ExecuteAssemblyBookStructure): creates the area phone view
    ''' and adds each report of CLS_BasicReportsDAL that the report catalogue lacks by its name, as
    ''' a basic report whose statement is the DAL's script. A report whose books are not installed
    ''' is left out; its message is written to the console.
    ''' </summary>
    Public Class CLS_BasicReportsBAL
        Public Const PendingActivities As String = "Actividades pendientes"
        Public Const CompletedActivities As String = "Actividades completadas"
        Public Const PendingsByExecutives As String = "Actividades pendientes por ejecutivo"
        Public Const CompaniesAndContacts As String = "Compañías y contactos"
        Public Const AllCompanies As String = "Todas las compañías"
        Public Const CompaniesByExecutives As String = "Compañías por ejecutivo"
        Public Const CompaniesByCoreBusiness As String = "Compañías por giro de actividad"

        ''' <summary>Returns how many reports were added.</summary>
        Public Shared Function VerifyBaseReports() As Integer
            Try
                DataLayer.CLS_BasicReportsDAL.GetCompanyContactsViewScript()
            Catch ex As Exception
                ' Written to the console by the DAL; the reports on the view are still added.
            End Try

            Dim Reports As New List(Of KeyValuePair(Of String, Func(Of String))) From {
                New KeyValuePair(Of String, Func(Of String))(PendingActivities, AddressOf DataLayer.CLS_BasicReportsDAL.GetPendingActivitiesReportScript),
                New KeyValuePair(Of String, Func(Of String))(CompletedActivities, AddressOf DataLayer.CLS_BasicReportsDAL.GetCompletedActivitiesReportScript),
                New KeyValuePair(Of String, Func(Of String))(PendingsByExecutives, AddressOf DataLayer.CLS_BasicReportsDAL.GetPendingsByExecutivesReportScript),
                New KeyValuePair(Of String, Func(Of String))(CompaniesAndContacts, AddressOf DataLayer.CLS_BasicReportsDAL.GetCompaniesAndContactsReportScript),
                New KeyValuePair(Of String, Func(Of String))(AllCompanies, AddressOf DataLayer.CLS_BasicReportsDAL.GetAllCompaniesReportScript),
                New KeyValuePair(Of String, Func(Of String))(CompaniesByExecutives, AddressOf DataLayer.CLS_BasicReportsDAL.GetCompaniesByExecutivesReportScript),
                New KeyValuePair(Of String, Func(Of String))(CompaniesByCoreBusiness, AddressOf DataLayer.CLS_BasicReportsDAL.GetCompaniesByCoreBusinessReportScript)}

            Dim Report As New eBOOK.BusinessLayer.CLS_ReportBAL With {.BasicReport = True}
            Dim Added As Integer = 0
            For Each Item In Reports
                If Report.GetId(Item.Key) > 0 Then Continue For
                Dim Script As String
                Try
                    Script = Item.Value.Invoke()
                Catch ex As Exception
                    Continue For
                End Try
                Report.Save(New eBOOK.EntityObjects.CLS_ReportInfo With {.Name = Item.Key, .Description = Item.Key, .SQLStatement = Script, .IsBasic = True})
                Added += 1
            Next
            Return Added
        End Function
    End Class
End Namespace
