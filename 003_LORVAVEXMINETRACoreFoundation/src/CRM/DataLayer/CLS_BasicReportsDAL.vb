' Builds SQL text for CRM activity reports and company and contact reports, with one shared
' function per report. Most functions resolve physical table names through
' eBOOK.DataLayer.Functions.GetHeaderTableName and throw if any name comes back null or empty.
' They then join format templates in a StringBuilder, one line per fragment, and return the text
' without running it. GetCompanyContactsViewScript differs: it runs a scalar query to see whether
' a view exists under the schema in schemaName, then runs a CREATE or ALTER view statement chosen
' from that answer. Every function catches any exception, writes a report-specific message to the
' console and throws a new Exception carrying only that message text.
Option Strict On

Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.EVRERA.[GLOBAL].CONFIG

Namespace CRM.DataLayer


    Public Class CLS_BasicReportsDAL
        ''' <summary>
        ''' Schema name used in the view-existence check and the view statement, and passed as the
        ''' argument to MainFromCompaniesAndContacts by the all-companies, by-executive and
        ''' by-core-business reports. Nothing in this class reassigns it, so every call sees "VITT".
        ''' </summary>
        Private Shared schemaName As String = "VITT"

#Region "Activities Reports"

        ''' <summary>
        ''' Resolves the header, status and control tables, then appends five fragments in a fixed
        ''' order: the main select over VITT.Table.Activity, activity columns from the header table,
        ''' the executive join on the status table, the source on the control table keyed by
        ''' CodeField, and the ordering. Each AppendLine ends its fragment with a newline, so the
        ''' result is multi-line text.
        ''' </summary>
        Public Shared Function GetPendingActivitiesReportScript() As String
            'consulta para obtener actividades pendientes

            Dim dataLayerScript As String

            Try
                Dim headerTable As String
                Dim statusTable As String
                Dim controlTable As String

                ' The same lookup function resolves all three logical names, header, status and
                ' control, to the physical names that are substituted into the templates.
                headerTable = eBOOK.DataLayer.Functions.GetHeaderTableName(Constants.Table.Header)
                statusTable = eBOOK.DataLayer.Functions.GetHeaderTableName(Constants.Table.Status)
                controlTable = eBOOK.DataLayer.Functions.GetHeaderTableName(Constants.Table.Control)

                ' The checks run in a fixed order, so the message names the first table that fails
                ' to resolve. For example, if the header resolves but the status lookup returns
                ' "", the exception is formatted with Constants.Table.Status.
                If String.IsNullOrEmpty(headerTable) Then
                    Throw New Exception(String.Format(msg5353_Falta_tabla, Constants.Table.Header))
                End If

                If String.IsNullOrEmpty(statusTable) Then
                    Throw New Exception(String.Format(msg5353_Falta_tabla, Constants.Table.Status))
                End If

                If String.IsNullOrEmpty(controlTable) Then
                    Throw New Exception(String.Format(msg5353_Falta_tabla, Constants.Table.Control))
                End If

                Dim strMain As New StringBuilder

                strMain.AppendLine(String.Format(MainScript, VITT.Table.Activity))
                strMain.AppendLine(String.Format(MainActivityInformation, headerTable))
                strMain.AppendLine(String.Format(MainExecutiveJoin, statusTable))
                strMain.AppendLine(String.Format(MainSource, controlTable, CodeField))
                strMain.AppendLine(MainOrderBy)

                ' dataLayerScript is assigned only here. Every other path through the Try throws,
                ' so the Return below only runs after a full build.
                dataLayerScript = strMain.ToString
            Catch ex As Exception
                ' The missing-table exceptions thrown above are caught here too, so their text
                ' ends up wrapped inside msg5364_ErrorBaseReporte before it reaches the caller.
                Dim msgError As String = String.Format(msg5364_ErrorBaseReporte, ex.Message)
                Console.WriteLine(msgError)
                Throw New Exception(msgError)
            End Try

            Return dataLayerScript
        End Function

        ''' <summary>
        ''' Completed-activities report: it runs the same three table checks as the pending report
        ''' but emits only three fragments. These are a fixed select, the activity columns from the
        ''' header table and a fixed source clause. It returns directly from inside the Try.
        ''' </summary>
        Public Shared Function GetCompletedActivitiesReportScript() As String
            'consulta para obtener actividades completadas
            Try
                Dim headerTable As String
                Dim statusTable As String
                Dim controlTable As String

                headerTable = eBOOK.DataLayer.Functions.GetHeaderTableName(Constants.Table.Header)
                statusTable = eBOOK.DataLayer.Functions.GetHeaderTableName(Constants.Table.Status)
                controlTable = eBOOK.DataLayer.Functions.GetHeaderTableName(Constants.Table.Control)

                If String.IsNullOrEmpty(headerTable) Then
                    Throw New Exception(String.Format(msg5353_Falta_tabla, Constants.Table.Header))
                End If

                If String.IsNullOrEmpty(statusTable) Then
                    Throw New Exception(String.Format(msg5353_Falta_tabla, Constants.Table.Status))
                End If

                If String.IsNullOrEmpty(controlTable) Then
                    Throw New Exception(String.Format(msg5353_Falta_tabla, Constants.Table.Control))
                End If

                Dim strMain As New StringBuilder

                strMain.AppendLine(MainScriptCompletedActivities)
                strMain.AppendLine(String.Format(MainActivityInformation, headerTable))
                strMain.AppendLine(MainSourceCompleted)

                Return strMain.ToString
            Catch ex As Exception
                Dim msgError As String = String.Format(msg5363_ErrorBaseReporte, ex.Message)
                Console.WriteLine(msgError)
                Throw New Exception(msgError)
            End Try
        End Function

        ''' <summary>
        ''' Pending activities grouped by executive. It has the same shape and order of steps as the
        ''' pending report, with each fragment replaced by its ByExecutives counterpart, and it uses
        ''' a different error message constant.
        ''' </summary>
        Public Shared Function GetPendingsByExecutivesReportScript() As String
            'consulta para obtener actividades pendientes grupordas por ejecutivo
            Dim dataLayerScript As String

            Try
                Dim headerTable As String
                Dim statusTable As String
                Dim controlTable As String

                headerTable = eBOOK.DataLayer.Functions.GetHeaderTableName(Constants.Table.Header)
                statusTable = eBOOK.DataLayer.Functions.GetHeaderTableName(Constants.Table.Status)
                controlTable = eBOOK.DataLayer.Functions.GetHeaderTableName(Constants.Table.Control)

                If String.IsNullOrEmpty(headerTable) Then
                    Throw New Exception(String.Format(msg5353_Falta_tabla, Constants.Table.Header))
                End If

                If String.IsNullOrEmpty(statusTable) Then
                    Throw New Exception(String.Format(msg5353_Falta_tabla, Constants.Table.Status))
                End If

                If String.IsNullOrEmpty(controlTable) Then
                    Throw New Exception(String.Format(msg5353_Falta_tabla, Constants.Table.Control))
                End If

                Dim strMain As New StringBuilder

                strMain.AppendLine(String.Format(MainScriptPendingsByExecutives, VITT.Table.Activity))
                strMain.AppendLine(String.Format(MainActivityInformation, headerTable))
                strMain.AppendLine(String.Format(MainExecutiveJoinByExecutives, statusTable))
                strMain.AppendLine(String.Format(MainSourceByExecutives, controlTable, CodeField))
                strMain.AppendLine(MainOrderByByExecutives)

                dataLayerScript = strMain.ToString
            Catch ex As Exception
                Dim msgError As String = String.Format(msg5360_ErrorBaseReporte, ex.Message)
                Console.WriteLine(msgError)
                Throw New Exception(msgError)
            End Try

            Return dataLayerScript
        End Function

#End Region

#Region "Companies and Conctacts Reports"

        ''' <summary>
        ''' Despite its name, this function runs SQL against SystemConnectionString rather than
        ''' returning a script. It returns the value from SQL.SQLDisconectedSchema.ExecuteNonQuery
        ''' converted with CStr. It makes two round trips: first the existence query, then the view
        ''' definition.
        ''' </summary>
        Public Shared Function GetCompanyContactsViewScript() As String
            Try

                Dim companyTable As String
                Dim statusTable As String
                Dim controlTable As String
                Dim contactTable As String
                Dim contactTypeTable As String

                companyTable = eBOOK.DataLayer.Functions.GetHeaderTableName(Constants.Table.Company)
                statusTable = eBOOK.DataLayer.Functions.GetHeaderTableName(Constants.Table.Status)
                controlTable = eBOOK.DataLayer.Functions.GetHeaderTableName(Constants.Table.Control)
                contactTable = eBOOK.DataLayer.Functions.GetHeaderTableName(Constants.Table.Contact)
                contactTypeTable = eBOOK.DataLayer.Functions.GetHeaderTableName(Constants.Table.ContactType)


                ' Five tables are checked here, covering company, status, control, contact and
                ' contact type, all before any SQL runs. An unresolved name therefore stops the
                ' function before the database is touched.
                If String.IsNullOrEmpty(companyTable) Then
                    Throw New Exception(String.Format(msg5353_Falta_tabla, Constants.Table.Company))
                End If

                If String.IsNullOrEmpty(statusTable) Then
                    Throw New Exception(String.Format(msg5353_Falta_tabla, Constants.Table.Status))
                End If

                If String.IsNullOrEmpty(controlTable) Then
                    Throw New Exception(String.Format(msg5353_Falta_tabla, Constants.Table.Control))
                End If

                If String.IsNullOrEmpty(contactTable) Then
                    Throw New Exception(String.Format(msg5353_Falta_tabla, Constants.Table.Contact))
                End If

                If String.IsNullOrEmpty(contactTypeTable) Then
                    Throw New Exception(String.Format(msg5353_Falta_tabla, Constants.Table.ContactType))
                End If

                Dim exists As Boolean
                Dim existsView As String
                ' The existence query is built from four fragments: the select formatted with
                ' schemaName, the user-objects source, the where clause, and the fragment that
                ' identifies the view.
                Dim strLoad As New StringBuilder

                'validador de existe vista
                strLoad.AppendLine(String.Format(scriptExistView, schemaName))
                strLoad.AppendLine(scriptFromUserObjects)
                strLoad.AppendLine(scriptWhere)
                strLoad.AppendLine(scriptAreaphoneView)

                ' The scalar result is converted with CInt and compared to 1. A count of exactly 1
                ' selects ALTER, and any other integer, such as 0, selects CREATE.
                exists = CInt(SQL.SQLDisconectedSchema.ExecuteScalar(strLoad.ToString, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)) = 1

                ' Choosing ALTER when the view exists lets this function run repeatedly; a plain
                ' CREATE would fail on the second run because the view already exists.
                If exists Then
                    existsView = "ALTER"
                Else
                    existsView = "CREATE"
                End If

                Dim strMain As New StringBuilder

                ' The view header takes the chosen verb and schemaName. The ten join fragments
                ' that follow each receive their own field-name constants or resolved table names,
                ' and they are appended in the order the joined tables are chained.
                strMain.AppendLine(String.Format(ScriptView, existsView, schemaName))
                strMain.AppendLine(String.Format(ScriptFromAreaphone, CodeField, VITT.Table.Activity, CountryCodeField))
                strMain.AppendLine(String.Format(ScriptFromAreaphoneInnerJoin, StateULField, StateCodeField, DefaultBooks.State.NameField))
                strMain.AppendLine(String.Format(ScriptFromAreaphoneInnerJoin2, DefaultBooks.Status.IsActiveField, CodeField, ProvinceULField))
                strMain.AppendLine(String.Format(ScriptFromAreaphoneInnerJoin3, TownULField, TownCodeField))
                strMain.AppendLine(String.Format(ScriptFromAreaphoneInnerJoin4, AreaField, PhoneField, AreaPhoneField))
                ' From here on, the fragments use the physical table names validated above
                ' (control, company, contact, status and contact type) instead of fixed field
                ' constants alone.
                strMain.AppendLine(String.Format(ScriptFromAreaphoneInnerJoin5, controlTable))
                strMain.AppendLine(String.Format(ScriptFromAreaphoneInnerJoin6, companyTable, CompanyCodeField, CodeField))
                strMain.AppendLine(String.Format(ScriptFromAreaphoneInnerJoin7, contactTable, ContactCodeField, ContactCompanyField))
                strMain.AppendLine(String.Format(ScriptFromAreaphoneInnerJoin8, statusTable, StatusCodeField))
                strMain.AppendLine(String.Format(ScriptFromAreaphoneInnerJoin9, contactTypeTable, CodeField, ContactTypeCodeField))
                strMain.AppendLine(String.Format(ScriptFromAreaphoneInnerJoin10, CodeField))

                Return CStr(SQL.SQLDisconectedSchema.ExecuteNonQuery(strMain.ToString, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString))
            Catch ex As Exception
                ' This function uses msg5351_ErrorBase rather than one of the report-specific
                ' messages, so its console output reads differently from the script builders.
                Dim msgError As String = String.Format(msg5351_ErrorBase, ex.Message)
                Console.WriteLine(msgError)
                Throw New Exception(msgError)
            End Try
        End Function

        ''' <summary>
        ''' Companies-and-contacts report: it validates the header, status and control tables, then
        ''' formats MainFromCompaniesAndContacts with the resolved header table name.
        ''' </summary>
        Public Shared Function GetCompaniesAndContactsReportScript() As String
            'consulta para obtener compañias y contactos
            Try
                Dim headerTable As String
                Dim statusTable As String
                Dim controlTable As String

                headerTable = eBOOK.DataLayer.Functions.GetHeaderTableName(Constants.Table.Header)
                statusTable = eBOOK.DataLayer.Functions.GetHeaderTableName(Constants.Table.Status)
                controlTable = eBOOK.DataLayer.Functions.GetHeaderTableName(Constants.Table.Control)

                If String.IsNullOrEmpty(headerTable) Then
                    Throw New Exception(String.Format(msg5353_Falta_tabla, Constants.Table.Header))
                End If

                If String.IsNullOrEmpty(statusTable) Then
                    Throw New Exception(String.Format(msg5353_Falta_tabla, Constants.Table.Status))
                End If

                If String.IsNullOrEmpty(controlTable) Then
                    Throw New Exception(String.Format(msg5353_Falta_tabla, Constants.Table.Control))
                End If

                Dim strMain As New StringBuilder

                strMain.AppendLine(MainScriptCompaniesAndContacts)
                strMain.AppendLine(String.Format(MainFromCompaniesAndContacts, headerTable))

                Return strMain.ToString
            Catch ex As Exception
                Dim msgError As String = String.Format(msg5361_ErrorBaseReporte, ex.Message)
                Console.WriteLine(msgError)
                Throw New Exception(msgError)
            End Try
        End Function

        ''' <summary>
        ''' All-companies report: no table lookups are made. The from fragment is formatted with
        ''' schemaName, and the where fragment receives DefaultBooks.Status.IsActiveField to filter
        ''' on the active flag.
        ''' </summary>
        Public Shared Function GetAllCompaniesReportScript() As String
            'consulta para obtener todas las compañias
            Try

                Dim strMain As New StringBuilder

                strMain.AppendLine(MainScriptCompaniesAndContacts)
                strMain.AppendLine(String.Format(MainFromCompaniesAndContacts, schemaName))
                strMain.AppendLine(String.Format(AllCompaniesWhere, DefaultBooks.Status.IsActiveField))


                Return strMain.ToString
            Catch ex As Exception
                Dim msgError As String = String.Format(msg5365_ErrorBaseReporte, ex.Message)
                Console.WriteLine(msgError)
                Throw New Exception(msgError)
            End Try
        End Function

        ''' <summary>
        ''' Companies ordered by executive: it reuses the shared select and from fragments with
        ''' schemaName, then appends MainOrderFromCompanyByExecutive unformatted.
        ''' </summary>
        Public Shared Function GetCompaniesByExecutivesReportScript() As String
            'consulta para obtener las compañias agrupadas por ejecutivo
            Try

                Dim strMain As New StringBuilder
                strMain.AppendLine(MainScriptCompaniesAndContacts)
                strMain.AppendLine(String.Format(MainFromCompaniesAndContacts, schemaName))
                strMain.AppendLine(MainOrderFromCompanyByExecutive)

                Return strMain.ToString
            Catch ex As Exception
                Dim msgError As String = String.Format(msg5366_ErrorBaseReporte, ex.Message)
                Console.WriteLine(msgError)
                Throw New Exception(msgError)
            End Try
        End Function

        ''' <summary>
        ''' Companies grouped by line of business: it reuses the same select and from fragments and
        ''' appends ScriptWhereByCoreBusiness unformatted.
        ''' </summary>
        Public Shared Function GetCompaniesByCoreBusinessReportScript() As String
            'consulta para obtener compañias y agrupadas por giro de actividad
            Try
                Dim strMain As New StringBuilder

                strMain.AppendLine(MainScriptCompaniesAndContacts)
                strMain.AppendLine(String.Format(MainFromCompaniesAndContacts, schemaName))
                strMain.AppendLine(ScriptWhereByCoreBusiness)

                Return strMain.ToString
            Catch ex As Exception
                ' Each report formats its own message constant (5360, 5361, 5363 to 5367), so the
                ' console line shows which builder failed even though every handler has the same
                ' shape.
                Dim msgError As String = String.Format(msg5367_ErrorBaseReporte, ex.Message)
                Console.WriteLine(msgError)
                Throw New Exception(msgError)
            End Try
        End Function

#End Region

    End Class
End Namespace
