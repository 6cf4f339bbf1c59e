' Maps rows of the conf_doc table onto CLS_CONF_DOC objects and writes them back through
' SqlHelper, using SQL text built by string concatenation. The constructors fill an instance by
' key or by description from a query. Insert, Update, Delete and DeleteLogic send stored-procedure
' scripts built from the current property values and the protected key. The shared FindBy methods
' take a partially filled instance as an example. They compare it with a freshly constructed
' default instance to decide which columns to filter on.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess


Namespace eBOOK.DataLayer


    ''' <summary>
    ''' One instance stands for one conf_doc record. Data flows into it from a DataRow in
    ''' LoadFromDatabase and out of it through the script builders. The property defaults double as
    ''' the "no filter" values for the shared search methods.
    ''' </summary>
    Public Class CLS_CONF_DOC

#Region " Propiedades Privadas "
        ''' <summary>
        ''' The record key. Update uses it in its WHERE text and Delete and DeleteLogic use it as
        ''' their script argument, so it must hold the loaded or assigned key before any of them is
        ''' called. It is Protected so derived classes can set it directly.
        ''' </summary>
        Protected m_cve_doc As Integer
#End Region

#Region " Constructores "
        ''' <summary>
        ''' Leaves every property at its declared default. FindBy and SimpleHelp_FindBy create one
        ''' of these as the baseline, so changing any default here changes which filters those
        ''' searches add.
        ''' </summary>
        Public Sub New()
        End Sub


        ''' <summary>
        ''' Queries by key on the system connection. If no row matches, nothing is assigned: the
        ''' object keeps its defaults and Cve_Doc stays 0, and no exception is raised.
        ''' </summary>
        Public Sub New(ByVal Cve_Doc As Integer)
            LoadFromDatabase(Cve_Doc)
        End Sub


        ''' <summary>
        ''' Looks the record up by description on the system connection. When several rows share the
        ''' description, only the first returned row is loaded.
        ''' </summary>
        Public Sub New(ByVal Desc_Doc As String)
            LoadFromDatabase(Desc_Doc)
        End Sub

        ''' <summary>
        ''' Same lookup by key as the single-argument constructor, but against the given connection
        ''' string instead of the system one.
        ''' </summary>
        Public Sub New(ByVal Cve_Doc As Integer,
                       ByVal ConnectionString As String)
            LoadFromDatabase(Cve_Doc, ConnectionString)
        End Sub
#End Region ' Constructores

#Region " Properties "

        Public Property Cve_Doc() As Integer
            Get
                Return Me.m_cve_doc
            End Get
            Set(ByVal Value As Integer)
                Me.m_cve_doc = Value
            End Set
        End Property

        ''' <summary>
        ''' The record type, read from the "tipo" column. It is concatenated into the insert and
        ''' update scripts and into the "tipo=" search filter.
        ''' </summary>
        Public Property Tipo_Doc As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TemplateInfo.eType


        Public Property Desc_Doc() As String = String.Empty

        Public Property Ult_Pasw() As String = String.Empty

        ''' <summary>
        ''' Defaults to the current date. FindBy compares against a new instance's Today, so a value
        ''' equal to today's date adds no ult_acc filter.
        ''' </summary>
        Public Property Ult_Acc() As DateTime = Today

        ''' <summary>
        ''' The default of 256 is the "unset" marker for searches. A template whose Alto_Pnlenc is
        ''' exactly 256 therefore cannot filter on that value.
        ''' </summary>
        Public Property Alto_Pnlenc() As Integer = 256

        Public Property Reporte() As String = String.Empty

        Public Property PlantillaPadre() As Integer

        Public Property Cve_Bloq() As Integer

        ''' <summary>
        ''' Defaults to "A". Unlike the other properties, it is always added to the FindBy filters,
        ''' so a search with an untouched template returns only rows whose estatus is 'A'.
        ''' </summary>
        Public Property Estatus() As Char = "A"c

        Public Property Common_Template() As Integer

        Public Property Version() As String = String.Empty

#End Region ' Properties

#Region " Métodos Data Layer "

        ''' <summary>
        ''' Retorna el Script para insertar un Template en la Base de Datos.
        ''' </summary>
        Protected Friend Overridable Function GetInsertScript() As String
            ' The argument order here is positional and must match the stored procedure's
            ' parameters and the identical list in Update(ConnString). The four text properties
            ' pass through sqlEscape and are wrapped in quotes; Estatus is quoted but not escaped.
            ' Cve_Doc and Ult_Acc are not part of the script.
            Return "EXEC p_Conf_doc::: " &
                    Me.Tipo_Doc & ", " &
                    "'" & LORVAVEX.MINETRA.CoreFoundation.eBook.ModFunciones.sqlEscape(Me.Desc_Doc) & "', " &
                    "'" & LORVAVEX.MINETRA.CoreFoundation.eBook.ModFunciones.sqlEscape(Me.Ult_Pasw) & "', " &
                    Me.Alto_Pnlenc & ", " &
                    "'" & LORVAVEX.MINETRA.CoreFoundation.eBook.ModFunciones.sqlEscape(Me.Reporte) & "', " &
                    Me.PlantillaPadre & ", " &
                    Me.Cve_Bloq & ", " &
                    "'" & Me.Estatus & "', " &
                    Me.Common_Template & ", " &
                    "'" & LORVAVEX.MINETRA.CoreFoundation.eBook.ModFunciones.sqlEscape(Me.Version) & "'" &
                    " :::"
        End Function


        ''' <summary>
        ''' Inserta este Template en la Base de Datos.
        ''' </summary>
        ''' <returns>Cantidad de registros afectados.</returns>
        Public Overridable Function Insert() As Integer
            ' Delegates to the overload below with the system connection string.
            Return Me.Insert(CONFIG.SystemConnectionString)
        End Function


        ''' <summary>
        ''' Inserta este Template en la Base de Datos.
        ''' </summary>
        ''' <returns>Cantidad de registros afectados.</returns>
        Public Overridable Function Insert(ByVal ConnString As String) As Integer
            ' String.Format("{0}", ...) passes the script through unchanged. The returned number
            ' is whatever scalar the procedure produces, converted to Integer, rather than a count
            ' computed here.
            Return SqlHelper.ExecuteScalar(String.Format("{0}", Me.GetInsertScript()), ConnString)
        End Function

        ''' <summary>
        ''' Realiza el Update de este Template en la Base de Datos.
        ''' </summary>
        Public Overridable Function Update() As Integer
            ' Delegates to the overload below with the system connection string.
            Return Update(CONFIG.SystemConnectionString)
        End Function

        ''' <summary>
        ''' Realiza el Update de este Template en la Base de Datos.
        ''' </summary>
        ''' <param name="ConnString">Cadena de Conexión.</param>
        Public Overridable Function Update(ByVal ConnString As String) As Integer
            ' Builds the same positional argument list as GetInsertScript, then appends a WHERE
            ' text carrying m_cve_doc. Any change to the parameter order has to be made in both
            ' places. As with Insert, the result is the scalar the call returns.
            Return SqlHelper.ExecuteScalar("EXEC p_Conf_doc::: " &
                            Me.Tipo_Doc & ", " &
                            "'" & LORVAVEX.MINETRA.CoreFoundation.eBook.ModFunciones.sqlEscape(Me.Desc_Doc) & "', " &
                            "'" & LORVAVEX.MINETRA.CoreFoundation.eBook.ModFunciones.sqlEscape(Me.Ult_Pasw) & "', " &
                            Me.Alto_Pnlenc & ", " &
                            "'" & LORVAVEX.MINETRA.CoreFoundation.eBook.ModFunciones.sqlEscape(Me.Reporte) & "', " &
                            Me.PlantillaPadre & ", " &
                            Me.Cve_Bloq & ", " &
                            "'" & Me.Estatus & "', " &
                            Me.Common_Template & ", " &
                            "'" & LORVAVEX.MINETRA.CoreFoundation.eBook.ModFunciones.sqlEscape(Me.Version) & "'" &
                            " ::: WHERE Cve_Doc=" & m_cve_doc & " :::", ConnString)
        End Function

        ''' <summary>
        ''' Remueve este Template de la Base de Datos.
        ''' </summary>
        ''' <returns>Cantidad de registros afectados.</returns>
        Public Function Delete() As Integer
            ' The key is an Integer, so it is formatted into the script without quoting or
            ' escaping. The call always runs on the system connection.
            Dim scriptdel As String = "exec p_delConfDoc ::: {0} :::"
            ' The scalar result is discarded, so the method returns -1 whenever the call does not
            ' throw.
            SqlHelper.ExecuteScalar(String.Format(scriptdel, m_cve_doc), CONFIG.SystemConnectionString)
            Return -1
        End Function

        Public Function DeleteLogic() As Boolean
            ' Same pattern as Delete but with a different procedure. It returns True whenever the
            ' call completes without an exception; database errors surface as exceptions instead.
            Dim scriptdel As String = "exec p_delLogicConf ::: {0} :::"
            SqlHelper.ExecuteScalar(String.Format(scriptdel, m_cve_doc), CONFIG.SystemConnectionString)
            Return True
        End Function

        Private Overloads Sub LoadFromDatabase(ByVal Cve_Doc As Integer)
            ' The key is formatted straight into the SELECT, and SELECT * supplies every column
            ' the DataRow overload reads by name.
            Dim dt As DataTable =
                SqlHelper.ExecuteDatatable(String.Format("SELECT *
                                                         FROM conf_doc
                                                         WHERE (cve_doc = {0})", Cve_Doc), CONFIG.SystemConnectionString)

            ' A Nothing table or an empty result leaves the object untouched. Only the first row
            ' is used if more than one comes back.
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then LoadFromDatabase(dt.Rows(0))
            End If
        End Sub

        Private Overloads Sub LoadFromDatabase(ByVal Cve_Doc As Integer,
                                               ByVal ConnectionString As String)
            ' Identical to the key lookup above except that the caller chooses the connection
            ' string.
            Dim dt As DataTable =
                SqlHelper.ExecuteDatatable(String.Format("SELECT *
                                                         FROM conf_doc
                                                         WHERE (cve_doc = {0})", Cve_Doc), ConnectionString)

            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then LoadFromDatabase(dt.Rows(0))
            End If
        End Sub

        Private Overloads Sub LoadFromDatabase(ByVal Desc_Doc As String)
            ' The description is escaped and quoted because it is free text. Example: Desc_Doc
            ' "Acta" yields WHERE (Desc_Doc = 'Acta').
            Dim dt As DataTable =
                SqlHelper.ExecuteDatatable(String.Format("SELECT *
                                                         FROM conf_doc
                                                         WHERE (Desc_Doc = '{0}')", ModFunciones.sqlEscape(Desc_Doc)), CONFIG.SystemConnectionString)

            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then LoadFromDatabase(dt.Rows(0))
            End If
        End Sub


        ''' <summary>
        ''' Reads columns by name, so the row must contain every listed column or the DataRow
        ''' indexer throws. Numeric and date columns are guarded with IsDBNull and keep their
        ''' defaults on NULL. Text columns use ToString.Trim, which turns a NULL into an empty
        ''' string.
        ''' </summary>
        Private Overloads Sub LoadFromDatabase(ByVal Row As DataRow)
            If Not Row Is Nothing Then

                If Not IsDBNull(Row("Cve_Doc")) Then m_cve_doc = Row("Cve_Doc")
                If Not IsDBNull(Row("tipo")) Then Tipo_Doc = Row("tipo")

                Desc_Doc = Row("desc_doc").ToString.Trim
                Ult_Pasw = Row("ult_pasw").ToString.Trim

                If Not IsDBNull(Row("ult_acc")) Then Ult_Acc = Row("ult_acc")
                If Not IsDBNull(Row("alto_pnlenc")) Then Alto_Pnlenc = Row("alto_pnlenc")

                Reporte = Row("reporte").ToString.Trim
                If Not IsDBNull(Row("padre")) Then PlantillaPadre = Row("padre")
                If Not IsDBNull(Row("cve_bloq")) Then Cve_Bloq = Row("cve_bloq")
                ' The trimmed text is converted implicitly to the Char property. Example: "A "
                ' becomes 'A'.
                Estatus = Row("estatus").ToString.Trim
                If Not IsDBNull(Row("common")) Then Common_Template = Row("common")
                Version = Row("Version").ToString.Trim


            Else
                ' Reached only for a Nothing row; the shown callers pass dt.Rows(0) after checking
                ' the row count, so they never trigger it.
                Throw New Exception("LoadFromDatabase::: Ha ocurrido un error al cargar el Template.")
            End If
        End Sub
#End Region ' Métodos Data Layer

#Region "Metodos Shared Data Layer"

        ''' <summary>
        ''' Query by example: each property of Template that differs from a default instance becomes
        ''' an equality condition joined with AND. Example: a template with Cve_Bloq = 3 and
        ''' Desc_Doc = "Acta" yields WHERE cve_bloq=3 AND desc_doc='Acta' AND estatus='A'. Returns
        ''' Nothing when Template is Nothing or no rows match.
        ''' </summary>
        Public Shared Function FindBy(ByVal Template As CLS_CONF_DOC) As CLS_CONF_DOC()
            Dim _where As String = String.Empty 'Cláusula Where
            Dim LoadedDocs() As CLS_CONF_DOC

            Try
                If Not Template Is Nothing Then
                    ' Baseline used to tell set properties from untouched ones. A property
                    ' explicitly set to its default value is treated as unset.
                    Dim DefaultTemplate As New CLS_CONF_DOC
                    If Template.Alto_Pnlenc <> DefaultTemplate.Alto_Pnlenc Then
                        ' Each block checks whether _where is still empty to decide whether to
                        ' prefix " AND ". The order of the blocks fixes the order of the
                        ' conditions in the SQL.
                        If _where.Trim = String.Empty Then
                            _where &= "alto_pnlenc=" & Template.Alto_Pnlenc
                        Else : _where &= " AND alto_pnlenc=" & Template.Alto_Pnlenc
                        End If
                    End If

                    If Template.Common_Template <> DefaultTemplate.Common_Template Then
                        If _where.Trim = String.Empty Then
                            _where &= "common=" & Template.Common_Template
                        Else : _where &= " AND common=" & Template.Common_Template
                        End If
                    End If

                    If Template.Cve_Bloq <> DefaultTemplate.Cve_Bloq Then
                        If _where.Trim = String.Empty Then
                            _where &= "cve_bloq=" & Template.Cve_Bloq
                        Else : _where &= " AND cve_bloq=" & Template.Cve_Bloq
                        End If
                    End If

                    If Template.Cve_Doc <> DefaultTemplate.Cve_Doc Then
                        If _where.Trim = String.Empty Then
                            _where &= "cve_doc=" & Template.Cve_Doc
                        Else : _where &= " AND cve_doc=" & Template.Cve_Doc
                        End If
                    End If

                    ' Text properties are compared trimmed and case-insensitively against the
                    ' default. A description made only of spaces therefore adds no filter, while
                    ' the filter itself uses the untrimmed escaped text.
                    If Template.Desc_Doc.Trim.ToUpper <> DefaultTemplate.Desc_Doc.Trim.ToUpper Then
                        If _where.Trim = String.Empty Then
                            _where &= "desc_doc='" & ModFunciones.sqlEscape(Template.Desc_Doc) & "'"
                        Else : _where &= " AND desc_doc='" & ModFunciones.sqlEscape(Template.Desc_Doc) & "'"
                        End If
                    End If

                    ' There is no comparison here, so every non-null template produces at least
                    ' this condition and the WHERE clause below is never empty.
                    If _where.Trim = String.Empty Then
                        _where &= "estatus='" & Template.Estatus & "'"
                    Else : _where &= " AND estatus='" & Template.Estatus & "'"
                    End If

                    If Template.PlantillaPadre <> DefaultTemplate.PlantillaPadre Then
                        If _where.Trim = String.Empty Then
                            _where &= "padre=" & Template.PlantillaPadre
                        Else : _where &= " AND padre=" & Template.PlantillaPadre
                        End If
                    End If

                    If Template.Reporte.Trim.ToUpper <> DefaultTemplate.Reporte.Trim.ToUpper Then
                        If _where.Trim = String.Empty Then
                            _where &= "reporte='" & ModFunciones.sqlEscape(Template.Reporte) & "'"
                        Else : _where &= " AND reporte='" & ModFunciones.sqlEscape(Template.Reporte) & "'"
                        End If
                    End If

                    If Template.Tipo_Doc <> DefaultTemplate.Tipo_Doc Then
                        If _where.Trim = String.Empty Then
                            _where &= "tipo=" & Template.Tipo_Doc
                        Else : _where &= " AND tipo=" & Template.Tipo_Doc
                        End If
                    End If

                    ' The date is turned into text by implicit conversion and quoted, so the
                    ' literal follows the process's current date format.
                    If Template.Ult_Acc <> DefaultTemplate.Ult_Acc Then
                        If _where.Trim = String.Empty Then
                            _where &= "ult_acc='" & Template.Ult_Acc & "'"
                        Else : _where &= " AND ult_acc='" & Template.Ult_Acc & "'"
                        End If
                    End If

                    If Template.Ult_Pasw.Trim.ToUpper <> DefaultTemplate.Ult_Pasw.Trim.ToUpper Then
                        If _where.Trim = String.Empty Then
                            _where &= "ult_pasw='" & ModFunciones.sqlEscape(Template.Ult_Pasw) & "'"
                        Else : _where &= " AND ult_pasw='" & ModFunciones.sqlEscape(Template.Ult_Pasw) & "'"
                        End If
                    End If

                    ' Version uses a case-insensitive String.Compare without trimming, so " 1" and
                    ' "1" count as different and a whitespace-only Version adds a filter.
                    If String.Compare(Template.Version, DefaultTemplate.Version, True) <> 0 Then
                        If _where.Trim = String.Empty Then
                            _where &= String.Format("Version='{0}'", ModFunciones.sqlEscape(Template.Version))
                        Else
                            _where &= String.Format(" AND Version='{0}'", ModFunciones.sqlEscape(Template.Version))
                        End If
                    End If

                    If Not _where.Trim = String.Empty Then
                        _where = " WHERE " & _where
                    End If
                    ' The query selects every column, but only Cve_Doc is read from each row; the
                    ' objects themselves are built by the key constructor.
                    Dim dt As DataTable =
                        SqlHelper.ExecuteDatatable("SELECT *
                    FROM conf_doc " & _where, CONFIG.SystemConnectionString)
                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            ' The array starts empty and grows by one slot per row through ReDim
                            ' Preserve. Each slot is filled by the key constructor, which runs one
                            ' extra query per row.
                            LoadedDocs = {}
                            For Each _row As DataRow In dt.Rows
                                ReDim Preserve LoadedDocs(LoadedDocs.Length())
                                LoadedDocs(LoadedDocs.Length() - 1) = New CLS_CONF_DOC(CInt(_row("Cve_Doc")))
                            Next
                            Return LoadedDocs
                        End If
                    End If
                Else
                    ' A Nothing template is only reported on the console. The function then falls
                    ' out of the Try and returns Nothing, just as it does for an empty result.
                    System.Console.WriteLine("FindBy: El Objeto Template no puede ser nulo.")
                End If
            Catch ex As Exception
                ' Any failure, including those from the per-row loads, is rethrown as a plain
                ' Exception. Its message combines the name of the failing method with the original
                ' message.
                Throw New Exception(String.Format("{0}: Ha ocurrido el siguiente error: {1}.", ex.TargetSite.Name, ex.Message))
            End Try
        End Function


        ''' <summary>
        ''' Uses the same filter rules as FindBy but reads only cve_doc and desc_doc in a single
        ''' query. The returned objects have those two properties set and every other property at
        ''' its default, so they are not suitable for Update.
        ''' </summary>
        Public Shared Function SimpleHelp_FindBy(ByVal Template As CLS_CONF_DOC) As CLS_CONF_DOC()
            Dim _where As String = String.Empty 'Cláusula Where
            Dim LoadedDocs() As CLS_CONF_DOC

            Try
                If Not Template Is Nothing Then
                    Dim DefaultTemplate As New CLS_CONF_DOC
                    If Template.Alto_Pnlenc <> DefaultTemplate.Alto_Pnlenc Then
                        If _where.Trim = String.Empty Then
                            _where &= "alto_pnlenc=" & Template.Alto_Pnlenc
                        Else : _where &= " AND alto_pnlenc=" & Template.Alto_Pnlenc
                        End If
                    End If

                    If Template.Common_Template <> DefaultTemplate.Common_Template Then
                        If _where.Trim = String.Empty Then
                            _where &= "common=" & Template.Common_Template
                        Else : _where &= " AND common=" & Template.Common_Template
                        End If
                    End If

                    If Template.Cve_Bloq <> DefaultTemplate.Cve_Bloq Then
                        If _where.Trim = String.Empty Then
                            _where &= "cve_bloq=" & Template.Cve_Bloq
                        Else : _where &= " AND cve_bloq=" & Template.Cve_Bloq
                        End If
                    End If

                    If Template.Cve_Doc <> DefaultTemplate.Cve_Doc Then
                        If _where.Trim = String.Empty Then
                            _where &= "cve_doc=" & Template.Cve_Doc
                        Else : _where &= " AND cve_doc=" & Template.Cve_Doc
                        End If
                    End If

                    If Template.Desc_Doc.Trim.ToUpper <> DefaultTemplate.Desc_Doc.Trim.ToUpper Then
                        If _where.Trim = String.Empty Then
                            _where &= "desc_doc='" & ModFunciones.sqlEscape(Template.Desc_Doc) & "'"
                        Else : _where &= " AND desc_doc='" & ModFunciones.sqlEscape(Template.Desc_Doc) & "'"
                        End If
                    End If

                    If _where.Trim = String.Empty Then
                        _where &= "estatus='" & Template.Estatus & "'"
                    Else : _where &= " AND estatus='" & Template.Estatus & "'"
                    End If

                    If Template.PlantillaPadre <> DefaultTemplate.PlantillaPadre Then
                        If _where.Trim = String.Empty Then
                            _where &= "padre=" & Template.PlantillaPadre
                        Else : _where &= " AND padre=" & Template.PlantillaPadre
                        End If
                    End If

                    If Template.Reporte.Trim.ToUpper <> DefaultTemplate.Reporte.Trim.ToUpper Then
                        If _where.Trim = String.Empty Then
                            _where &= "reporte='" & ModFunciones.sqlEscape(Template.Reporte) & "'"
                        Else : _where &= " AND reporte='" & ModFunciones.sqlEscape(Template.Reporte) & "'"
                        End If
                    End If

                    If Template.Tipo_Doc <> DefaultTemplate.Tipo_Doc Then
                        If _where.Trim = String.Empty Then
                            _where &= "tipo=" & Template.Tipo_Doc
                        Else : _where &= " AND tipo=" & Template.Tipo_Doc
                        End If
                    End If

                    If Template.Ult_Acc <> DefaultTemplate.Ult_Acc Then
                        If _where.Trim = String.Empty Then
                            ' The Format call builds the same text as the concatenation in the
                            ' first branch; both render the date by implicit conversion.
                            _where &= "ult_acc='" & Template.Ult_Acc & "'"
                        Else : _where &= String.Format(" AND ult_acc='{0}'", Template.Ult_Acc)
                        End If
                    End If

                    If Template.Ult_Pasw.Trim.ToUpper <> DefaultTemplate.Ult_Pasw.Trim.ToUpper Then
                        If _where.Trim = String.Empty Then
                            _where &= String.Format("ult_pasw='{0}'", ModFunciones.sqlEscape(Template.Ult_Pasw))
                        Else : _where &= String.Format(" AND ult_pasw='{0}'", ModFunciones.sqlEscape(Template.Ult_Pasw))
                        End If
                    End If

                    If String.Compare(Template.Version, DefaultTemplate.Version, True) <> 0 Then
                        If _where.Trim = String.Empty Then
                            _where &= String.Format("Version='{0}'", ModFunciones.sqlEscape(Template.Version))
                        Else
                            _where &= String.Format(" AND Version='{0}'", ModFunciones.sqlEscape(Template.Version))
                        End If
                    End If

                    If Not _where.Trim = String.Empty Then
                        _where = " WHERE " & _where
                    End If
                    Dim dt As DataTable =
                        SqlHelper.ExecuteDatatable("SELECT cve_doc, desc_doc
                    FROM conf_doc " & _where, CONFIG.SystemConnectionString)
                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            LoadedDocs = {}
                            For Each _row As DataRow In dt.Rows
                                ReDim Preserve LoadedDocs(LoadedDocs.Length())
                                ' Built with the empty constructor and filled from the row
                                ' directly, so no per-row database call is made here, unlike
                                ' FindBy.
                                LoadedDocs(LoadedDocs.Length() - 1) = New CLS_CONF_DOC
                                LoadedDocs(LoadedDocs.Length() - 1).Cve_Doc = _row("Cve_Doc")
                                ' Trimmed to match how LoadFromDatabase stores descriptions.
                                LoadedDocs(LoadedDocs.Length() - 1).Desc_Doc = _row("desc_doc").ToString.Trim
                            Next
                            Return LoadedDocs
                        End If
                    End If
                Else
                    System.Console.WriteLine("FindBy: El Objeto Template no puede ser nulo.")
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("{0}: Ha ocurrido el siguiente error: {1}.", ex.TargetSite.Name, ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Returns every record's key and description with no filter, as a raw DataTable rather
        ''' than objects.
        ''' </summary>
        Public Shared Function GetSimpleHelpTable() As DataTable
            Try
                Return SqlHelper.ExecuteDatatable("SELECT cve_doc, desc_doc FROM conf_doc", CONFIG.SystemConnectionString)
            Catch ex As Exception
                ' The error is written to the console before being rethrown, so callers still
                ' receive the exception.
                System.Console.WriteLine("GetSimpleHelpTable: " + ex.Message)
                Throw ex
            End Try
        End Function
#End Region

    End Class

End Namespace
