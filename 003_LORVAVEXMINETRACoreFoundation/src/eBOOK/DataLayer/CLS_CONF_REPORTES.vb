' Maps rows of the CONF_REP report-configuration table to CLS_CONF_REPORTES objects and writes
' them back with hand-built SQL through the shared SQLDisconectedSchema helper and the system
' connection string. The constructors taking an id or a name run a SELECT and copy the first
' matching row into the private fields through Load(DataRow). Insert, Update, Delete and
' DeleteLogic then use those fields, above all _conf_report_id, which Update and both deletes
' require to be set first. FindBy and SimpleHelp_findBy treat an instance as a query-by-example
' probe: only properties that differ from a freshly constructed default become WHERE filters. Long
' text is split across three columns on write and joined again on read.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports LORVAVEX.EVRERA
Namespace eBOOK.DataLayer

    Public Class CLS_CONF_REPORTES


#Region "Variable Declaration"

        ''' <summary>
        ''' Primary key of the CONF_REP row; Update, Delete, DeleteLogic and HasQuestion all target
        ''' whichever row this value names, so it must be loaded or assigned before calling them.
        ''' </summary>
        Private _conf_report_id As Int32
        Private _nombre_reporte As String = String.Empty
        ''' <summary>
        ''' Persisted as up to three 4000-character slices (cadena, cadena2, cadena3), so at most
        ''' 12000 characters reach the table; anything beyond that is not written by Insert or
        ''' Update.
        ''' </summary>
        Private _cadena_reporte As String = String.Empty
        Private _Basico As Boolean = False
        ''' <summary>
        ''' Split into sentencia_sql, sentencia_sql2 and sentencia_sql3 in the same way as
        ''' _cadena_reporte, giving a 12000-character limit on what is stored.
        ''' </summary>
        Private _sentencia_sql As String = String.Empty
        ''' <summary>
        ''' Written to the table as 1 when non-zero and 0 otherwise, and read back as 1 or 0, so any
        ''' other value does not survive a save and reload.
        ''' </summary>
        Private _report_type As Int32
        Private _tablero As Int32
        Private _stored_proc As String = String.Empty
        ''' <summary>
        ''' Defaults to "A", and FindBy and SimpleHelp_findBy always filter on this value, so a
        ''' default probe returns only rows whose status_template is "A"; DeleteLogic sets the
        ''' stored value to "I".
        ''' </summary>
        Private _status_template As String = "A"
        Private _com_tem_flag As Boolean = False
        Private _GenerateXLS_blFlag As Boolean
        Private _GenerateXML_blFlag As Boolean
        ''' <summary>
        ''' Filled only by Load from the IdHelpMail column.
        ''' </summary>
        Private _IdHelpMail As Int32

#End Region

#Region "Defult Constructor"

        ''' <summary>
        ''' Leaves every field at its declared default; the search methods create one of these to
        ''' tell which probe properties were actually set.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Loads the row whose conf_report_id equals ReportId; if no row matches, the object keeps
        ''' its default values and no exception is raised.
        ''' </summary>
        Public Sub New(ReportId As Int32)
            Load(ReportId)
        End Sub

        ''' <summary>
        ''' Loads the first row whose nombre equals ReportName, with the same silent fallback to
        ''' defaults when nothing matches.
        ''' </summary>
        Public Sub New(ReportName As String)
            Load(ReportName)
        End Sub
#End Region

#Region "Propertie Declaration"

        Public Property Id() As Int32
            Get
                Return Me._conf_report_id
            End Get
            Set(ByVal value As Int32)
                Me._conf_report_id = value
            End Set
        End Property

        Public Property Nombre() As String
            Get
                Return Me._nombre_reporte
            End Get
            Set(ByVal value As String)
                Me._nombre_reporte = value
            End Set
        End Property

        Public Property Cadena() As String
            Get
                Return Me._cadena_reporte
            End Get
            Set(ByVal value As String)
                Me._cadena_reporte = value
            End Set
        End Property

        Public Property Basico() As Boolean
            Get
                Return Me._Basico
            End Get
            Set(ByVal value As Boolean)
                Me._Basico = value
            End Set
        End Property

        Public Property SentenciaSql() As String
            Get
                Return Me._sentencia_sql
            End Get
            Set(ByVal value As String)
                Me._sentencia_sql = value
            End Set
        End Property

        Public Property ReporteX() As Int32
            Get
                Return Me._report_type
            End Get
            Set(ByVal value As Int32)
                Me._report_type = value
            End Set
        End Property

        Public Property Tablero() As Int32
            Get
                Return Me._tablero
            End Get
            Set(ByVal value As Int32)
                Me._tablero = value
            End Set
        End Property

        Public Property StoredProc() As String
            Get
                Return Me._stored_proc
            End Get
            Set(ByVal value As String)
                Me._stored_proc = value
            End Set
        End Property

        Public Property Estatus() As String
            Get
                Return Me._status_template
            End Get
            Set(ByVal value As String)
                Me._status_template = value
            End Set
        End Property

        Public Property Common_Template() As Boolean
            Get
                Return Me._com_tem_flag
            End Get
            Set(ByVal value As Boolean)
                Me._com_tem_flag = value
            End Set
        End Property

        Public Property GenerateXLS() As Boolean
            Get
                Return Me._GenerateXLS_blFlag
            End Get
            Set(ByVal value As Boolean)
                Me._GenerateXLS_blFlag = value
            End Set
        End Property

        Public Property GenerateXML() As Boolean
            Get
                Return Me._GenerateXML_blFlag
            End Get
            Set(ByVal value As Boolean)
                Me._GenerateXML_blFlag = value
            End Set
        End Property

        Public Property IdHelpMail() As Int32
            Get
                Return Me._IdHelpMail
            End Get
            Set(ByVal value As Int32)
                Me._IdHelpMail = value
            End Set
        End Property

#End Region

#Region "Public Methods"

        ''' <summary>
        ''' Inserts a new row and returns the generated conf_report_id from the OUTPUT INSERTED
        ''' clause. Text values pass through Funciones.sqlEscape before being quoted. Each long
        ''' string is sliced with Mid at 1, 4001 and 8001; for example, a 9000-character Cadena
        ''' becomes slices of 4000, 4000 and 1000 characters, and a 300-character one becomes 300,
        ''' empty, empty. Booleans become literal 1 or 0.
        ''' </summary>
        Public Overridable Function Insert() As Int32
            Try
                Return LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar( _
                    "INSERT INTO CONF_REP (nombre, cadena, cadena2, cadena3, basico, sentencia_sql, sentencia_sql2, sentencia_sql3, report_type, tablero, stored_proc, status_template, " & _
                    "com_tem_flag, genera_XLS, genera_XML) OUTPUT INSERTED.conf_report_id " & _
                    "VALUES ('" & Funciones.sqlEscape(Me._nombre_reporte) & "', " & _
                                "'" & Funciones.sqlEscape(Mid(Me._cadena_reporte, 1, 4000)) & "', " & _
                                "'" & Funciones.sqlEscape(Mid(Me._cadena_reporte, 4001, 4000)) & "', " & _
                                "'" & Funciones.sqlEscape(Mid(Me._cadena_reporte, 8001, 4000)) & "', " & _
                                "" & IIf(Me._Basico, 1, 0) & ", " & _
                                "'" & Funciones.sqlEscape(Mid(Me._sentencia_sql, 1, 4000)) & "', " & _
                                "'" & Funciones.sqlEscape(Mid(Me._sentencia_sql, 4001, 4000)) & "', " & _
                                "'" & Funciones.sqlEscape(Mid(Me._sentencia_sql, 8001, 4000)) & "', " & _
                                "" & IIf(Me._report_type <> 0, 1, 0) & ", " & _
                                "" & Me._tablero & ", " & _
                                "'" & Funciones.sqlEscape(Me._stored_proc) & "', " & _
                                "'" & Funciones.sqlEscape(Me._status_template) & "', " & _
                                "" & IIf(Me._com_tem_flag, 1, 0) & ", " & _
                                "" & IIf(Me._GenerateXLS_blFlag, 1, 0) & ", " & _
                                "" & IIf(Me._GenerateXML_blFlag, 1, 0) & ")", [GLOBAL].CONFIG.SystemConnectionString)
            Catch ex As Exception
                ' Logs the failing member name and message to the console, then rethrows the same
                ' exception object to the caller.
                System.Console.WriteLine("Class: CLS_CONF_REPORTES - Member: " & ex.TargetSite.Name & " - Exception: " & ex.Message)
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Overwrites every mapped column of the row identified by _conf_report_id with the current
        ''' field values, using the same three-way slicing as Insert. Flag columns are sent as
        ''' quoted '1' or '0' strings, while tablero is sent unquoted.
        ''' </summary>
        Public Function Update() As Int32
            Try
                Return LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar( _
                    "UPDATE CONF_REP SET " & _
                        "nombre='" & Funciones.sqlEscape(Me._nombre_reporte) & "'," & _
                        "cadena='" & Funciones.sqlEscape(Mid(Cadena, 1, 4000)) & "'," & _
                        "cadena2='" & Funciones.sqlEscape(Mid(Cadena, 4001, 4000)) & "'," & _
                        "cadena3='" & Funciones.sqlEscape(Mid(Cadena, 8001, 4000)) & "'," & _
                        "basico='" & IIf(Me._Basico, 1, 0) & "'," & _
                        "sentencia_sql='" & Funciones.sqlEscape(Mid(SentenciaSql, 1, 4000)) & "'," & _
                        "sentencia_sql2='" & Funciones.sqlEscape(Mid(SentenciaSql, 4001, 4000)) & "'," & _
                        "sentencia_sql3='" & Funciones.sqlEscape(Mid(SentenciaSql, 8001, 4000)) & "'," & _
                        "report_type='" & IIf(Me._report_type <> 0, 1, 0) & "'," & _
                        "tablero=" & Me._tablero & "," & _
                        "stored_proc='" & Funciones.sqlEscape(Me._stored_proc) & "'," & _
                        "status_template='" & Funciones.sqlEscape(Me._status_template) & "'," & _
                        "com_tem_flag='" & IIf(Me._com_tem_flag, 1, 0) & "'," & _
                        "genera_XLS='" & IIf(Me._GenerateXLS_blFlag, 1, 0) & "'," & _
                        "genera_XML='" & IIf(Me._GenerateXML_blFlag, 1, 0) & "' " & _
                    "WHERE conf_report_id = " & Me._conf_report_id & " ", [GLOBAL].CONFIG.SystemConnectionString)
            Catch ex As Exception
                Console.WriteLine("class: CLS_CONF_REPORTES - Member: " & ex.TargetSite.Name & " - Exception: " & ex.Message)
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Physically removes the row identified by _conf_report_id.
        ''' </summary>
        Public Function Delete() As Int32
            Try
                Return LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar( _
                    "DELETE FROM CONF_REP WHERE conf_report_id = " & Me._conf_report_id & ";", [GLOBAL].CONFIG.SystemConnectionString)
            Catch ex As Exception
                System.Console.WriteLine("Class: CLS_CONF_REPORTES - Member: " & ex.TargetSite.Name & " - Exception: " & ex.Message)
                Throw ex
            End Try
        End Function
        ''' <summary>
        ''' Soft delete: sets status_template to 'I' for this id and keeps the row. Because the
        ''' search methods filter on the probe's Estatus, which defaults to "A", such rows drop out
        ''' of default searches but can still be loaded by id or name.
        ''' </summary>
        Public Function DeleteLogic() As Int32
            Try
                Return LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar( _
                    "UPDATE CONF_REP SET status_template='I' WHERE conf_report_id = " & Me._conf_report_id & ";", [GLOBAL].CONFIG.SystemConnectionString)
            Catch ex As Exception
                System.Console.WriteLine("Class: CLS_CONF_REPORTES - Member: " & ex.TargetSite.Name & " - Exception: " & ex.Message)
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Copies one CONF_REP row into the fields. A Nothing row raises an exception, which the
        ''' Catch block below wraps into a new Exception carrying only the formatted message.
        ''' </summary>
        Private Sub Load(ByVal row As DataRow)
            Try
                If row IsNot Nothing Then
                    ' Each nullable column is checked with IsDBNull, so a NULL leaves the field at
                    ' its current value (the declared default on a new instance) instead of
                    ' failing the conversion.
                    If Not IsDBNull(row("conf_report_id")) Then
                        Me._conf_report_id = row("conf_report_id")
                    End If
                    Me._nombre_reporte = row("nombre").ToString.Trim()
                    ' Rejoins the three stored slices; each slice is trimmed before concatenation,
                    ' so spaces at the edges of a slice are removed as well as those at the ends
                    ' of the whole string.
                    Me._cadena_reporte = row("cadena").ToString.Trim() + row("cadena2").ToString.Trim() + row("cadena3").ToString.Trim()
                    If Not IsDBNull(row("basico")) Then
                        Me._Basico = row("basico")
                    End If
                    ' SQL text slices are joined without trimming, so a statement saved as
                    ' 4000+4000+1000 characters comes back exactly as written.
                    Me._sentencia_sql = row("sentencia_sql").ToString() + row("sentencia_sql2").ToString() + row("sentencia_sql3").ToString()
                    If Not IsDBNull(row("report_type")) Then
                        ' The column value is treated as a Boolean and mapped to 1 or 0, matching
                        ' how Insert and Update store ReporteX.
                        Me._report_type = IIf(row("report_type"), 1, 0)
                    End If
                    If Not IsDBNull(row("tablero")) Then
                        Me._tablero = row("tablero")
                    End If
                    Me._stored_proc = row("stored_proc").ToString.Trim()
                    Me._status_template = row("status_template").ToString.Trim()
                    If Not IsDBNull(row("com_tem_flag")) Then
                        Me._com_tem_flag = row("com_tem_flag")
                    End If
                    If Not IsDBNull(row("genera_XLS")) Then
                        Me._GenerateXLS_blFlag = row("genera_XLS")
                    End If
                    If Not IsDBNull(row("genera_XML")) Then
                        Me._GenerateXML_blFlag = row("genera_XML")
                    End If

                    If Not IsDBNull(row("IdHelpMail")) Then
                        Me._IdHelpMail = row("IdHelpMail")
                    End If

                Else
                    ' Raised inside the Try, so the caller sees it wrapped in the message produced
                    ' by the Catch below.
                    Throw New Exception("No result rows to load")
                End If
            Catch ex As Exception
                ' Every failure in this method, including conversion errors, leaves as a plain
                ' Exception whose message embeds the original one; the original exception and its
                ' stack trace are not attached.
                Dim msg = String.Format("Class: CLS_ACCESOS - Mtehod: Load(ByVal row As DataRow) - Datalayer operation failed ({0})", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Sub

        ''' <summary>
        ''' Runs a SELECT by primary key and loads the first row. An empty result or a Nothing table
        ''' is not an error and leaves the fields untouched.
        ''' </summary>
        Private Sub Load(ByVal id As Int32)
            Try
                Dim dt = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable("SELECT  * FROM CONF_REP WHERE conf_report_id = " & id, [GLOBAL].CONFIG.SystemConnectionString)
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        Me.Load(dt.Rows(0))
                    End If
                End If
            Catch ex As Exception
                Dim msg = String.Format("Class: CLS_ACCESOS - Mtehod: Load(ByVal id As Int32) - Datalayer operation failed ({0})", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Sub



        ''' <summary>
        ''' Looks the report up by nombre after escaping the name. If several rows share the name,
        ''' only the first row returned is loaded.
        ''' </summary>
        Private Sub Load(ByVal name As String)
            Try
                Dim dt = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable((String.Format("SELECT  * FROM CONF_REP WHERE nombre = '{0}'", Funciones.sqlEscape(name))), [GLOBAL].CONFIG.SystemConnectionString)
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        Me.Load(dt.Rows(0))
                    End If
                End If
            Catch ex As Exception
                Dim msg = String.Format("Class: CLS_ACCESOS - Mtehod: Load(ByVal name As String) - Datalayer operation failed ({0})", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Sub

#End Region


#Region "Public Methods"

        ''' <summary>
        ''' Counts REP_QUES rows for the current _conf_report_id, so on an instance that was never
        ''' loaded it checks id 0.
        ''' </summary>
        Public Function HasQuestion() As Boolean
            Try
                ' Returns True when at least one top-level question (IdPadre = 0) is attached.
                ' A count of zero falls through to the default False.
                If CInt(LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar( _
                    "SELECT COUNT(*) FROM REP_QUES WHERE conf_report_id = " & Me._conf_report_id & " AND IdPadre = 0", [GLOBAL].CONFIG.SystemConnectionString)) > 0 Then

                    Return True
                End If
            Catch ex As Exception
                Console.WriteLine("class: CLS_CONF_REPORTES - Member: HasQuestion - Exception: " & ex.Message)
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Query-by-example search. Each probe property that differs from a new default instance
        ''' adds an AND condition, and status_template is always added. For example, a probe with
        ''' Basico = True and Nombre = "Ventas" produces " Basico = 1 and status_template = 'A' and
        ''' nombre='Ventas'". Values equal to the defaults (False, 0, empty) cannot be used as
        ''' filters. Returns Nothing, not an empty list, when the probe is Nothing or no row
        ''' matches.
        ''' </summary>
        Public Shared Function FindBy(Reporte As CLS_CONF_REPORTES) As List(Of CLS_CONF_REPORTES)
            Dim dt_temp As DataTable
            Dim lista_temp As List(Of CLS_CONF_REPORTES) = Nothing
            Dim criteria As String = String.Empty

            Try
                If Reporte IsNot Nothing Then

                    ' Reference instance whose properties hold the declared defaults; comparing
                    ' against it is how the method decides which probe properties were set.
                    Dim defaultValues As New CLS_CONF_REPORTES

                    With Reporte

                        If .Basico <> defaultValues.Basico Then
                            ' The first condition is appended without "and"; later ones are
                            ' prefixed with it. This pattern repeats for every property below.
                            If criteria.Trim = String.Empty Then
                                criteria = criteria & " Basico = " & IIf(.Basico, 1, 0)
                            Else
                                criteria = criteria & " and Basico = " & IIf(.Basico, 1, 0)
                            End If
                        End If

                        If .Common_Template <> defaultValues.Common_Template Then
                            If criteria.Trim = String.Empty Then
                                ' Concatenating a Boolean yields the text True or False inside
                                ' quotes, which SQL Server converts to the bit values 1 and 0 when
                                ' comparing with a bit column.
                                criteria = criteria & " com_tem_flag = '" & .Common_Template & "'"
                            Else
                                criteria = criteria & " and com_tem_flag = '" & .Common_Template & "'"
                            End If
                        End If

                        ' Added unconditionally, so this filter is always present and the WHERE
                        ' clause is never empty when a probe is supplied.
                        If criteria.Trim = String.Empty Then
                            criteria = criteria + " status_template = '" + Funciones.sqlEscape(.Estatus) + "'"
                        Else
                            criteria = criteria + " and status_template = '" + Funciones.sqlEscape(.Estatus) + "'"
                        End If
                        If .Id <> defaultValues.Id Then
                            If criteria.Trim = String.Empty Then
                                criteria = criteria & " conf_report_id=" & .Id
                            Else
                                criteria = criteria & " and conf_report_id=" & .Id
                            End If
                        End If
                        ' Names are compared to the default after Trim and ToUpper, so a probe
                        ' name of only spaces counts as unset; when set, the untrimmed escaped
                        ' value is used in the filter.
                        If .Nombre.Trim.ToUpper <> defaultValues.Nombre.Trim.ToUpper Then
                            If criteria.Trim = String.Empty Then
                                criteria = criteria & " nombre='" & Funciones.sqlEscape(.Nombre) & "'"
                            Else
                                criteria = criteria & " and nombre='" & Funciones.sqlEscape(.Nombre) & "'"
                            End If
                        End If
                        If .ReporteX <> defaultValues.ReporteX Then
                            If criteria.Trim = String.Empty Then
                                criteria = criteria & " report_type=" & .ReporteX
                            Else
                                criteria = criteria & " and report_type=" & .ReporteX
                            End If
                        End If
                        If .StoredProc.Trim.ToUpper <> defaultValues.StoredProc.Trim.ToUpper Then
                            If criteria.Trim = String.Empty Then
                                criteria = criteria & " stored_proc='" & Funciones.sqlEscape(.StoredProc) & "'"
                            Else
                                criteria = criteria & " and stored_proc='" & Funciones.sqlEscape(.StoredProc) & "'"
                            End If
                        End If
                        If .Tablero <> defaultValues.Tablero Then
                            If criteria.Trim = String.Empty Then
                                criteria = criteria & " tablero=" & .Tablero
                            Else
                                criteria = criteria & " and tablero=" & .Tablero
                            End If
                        End If
                    End With

                    ' Prefixes the accumulated conditions with WHERE; with no conditions the
                    ' SELECT would return the whole table.
                    If criteria.Trim <> String.Empty Then
                        criteria = String.Format(" WHERE {0}", criteria)
                    End If

                    dt_temp = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(
                        String.Format("SELECT  * FROM CONF_REP {0}", criteria), [GLOBAL].CONFIG.SystemConnectionString)

                    If dt_temp IsNot Nothing AndAlso dt_temp.Rows.Count > 0 Then
                        lista_temp = New List(Of CLS_CONF_REPORTES)
                        ' Each matching id is reloaded through the id constructor, which costs one
                        ' extra SELECT per row but yields fully populated objects built by Load.
                        For Each temrow As DataRow In dt_temp.Rows
                            lista_temp.Add(New CLS_CONF_REPORTES(CInt(temrow("conf_report_id"))))
                        Next
                    End If
                Else
                    System.Console.WriteLine("Reporte templates object not supplied")
                End If
            Catch ex As Exception
                System.Console.WriteLine("Class: CLS_CONF_REPORTES - Member: " & ex.TargetSite.Name & " - Exception: " & ex.Message)
                Throw ex
            End Try
            Return lista_temp
        End Function

        ''' <summary>
        ''' Lightweight variant of FindBy for pick lists. It builds the same criteria except for
        ''' Tablero, selects only conf_report_id and nombre, and returns an array of instances
        ''' holding just those two values, with all other properties at their defaults. Unlike
        ''' FindBy, it logs and swallows errors, so callers get Nothing on failure as well as on no
        ''' match.
        ''' </summary>
        Public Shared Function SimpleHelp_findBy(Report As CLS_CONF_REPORTES) As CLS_CONF_REPORTES()
            Dim dt_temp As DataTable
            Dim temp As CLS_CONF_REPORTES()
            Dim lista_temp As CLS_CONF_REPORTES() = Nothing
            Dim criteria As String = String.Empty

            Try
                If Report IsNot Nothing Then
                    Dim defaultValues As New CLS_CONF_REPORTES

                    With Report

                        If .Basico <> defaultValues.Basico Then
                            If criteria.Trim = String.Empty Then
                                criteria = criteria & " Basico = " & IIf(.Basico, 1, 0)
                            Else
                                criteria = criteria & " and Basico = " & IIf(.Basico, 1, 0)
                            End If
                        End If

                        If .Common_Template <> defaultValues.Common_Template Then
                            If criteria.Trim = String.Empty Then
                                criteria = criteria & " com_tem_flag = '" & .Common_Template & "'"
                            Else
                                criteria = criteria & " and com_tem_flag = '" & .Common_Template & "'"
                            End If
                        End If

                        If criteria.Trim = String.Empty Then
                            criteria = criteria + " status_template = '" + Funciones.sqlEscape(.Estatus) + "'"
                        Else
                            criteria = criteria + " and status_template = '" + Funciones.sqlEscape(.Estatus) + "'"
                        End If
                        If .Id <> defaultValues.Id Then
                            If criteria.Trim = String.Empty Then
                                criteria = criteria & " conf_report_id=" & .Id
                            Else
                                criteria = criteria & " and conf_report_id=" & .Id
                            End If
                        End If
                        If .Nombre.Trim.ToUpper <> defaultValues.Nombre.Trim.ToUpper Then
                            If criteria.Trim = String.Empty Then
                                criteria = criteria & " nombre='" & Funciones.sqlEscape(.Nombre) & "'"
                            Else
                                criteria = criteria & " and nombre='" & Funciones.sqlEscape(.Nombre) & "'"
                            End If
                        End If
                        If .ReporteX <> defaultValues.ReporteX Then
                            If criteria.Trim = String.Empty Then
                                criteria = criteria & " report_type=" & .ReporteX
                            Else
                                criteria = criteria & " and report_type=" & .ReporteX
                            End If
                        End If
                        If .StoredProc.Trim.ToUpper <> defaultValues.StoredProc.Trim.ToUpper Then
                            If criteria.Trim = String.Empty Then
                                criteria = criteria & " stored_proc='" & Funciones.sqlEscape(.StoredProc) & "'"
                            Else
                                criteria = criteria & " and stored_proc='" & Funciones.sqlEscape(.StoredProc) & "'"
                            End If
                        End If
                    End With

                    If criteria.Trim <> String.Empty Then
                        criteria = "WHERE " & criteria
                    End If

                    ' Uses the SqlHelper.ExecuteDatatable helper from the imported EVRERA
                    ' namespace instead of the SQLDisconectedSchema helper used elsewhere in this
                    ' class.
                    dt_temp = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(
                        "SELECT  conf_report_id, nombre FROM CONF_REP " & criteria, [GLOBAL].CONFIG.SystemConnectionString)
                    If dt_temp IsNot Nothing AndAlso dt_temp.Rows.Count > 0 Then
                        ' Starts from an empty array (upper bound -1) so the loop can grow it one
                        ' slot per row.
                        temp = New CLS_CONF_REPORTES(-1) {}
                        For Each temrow As DataRow In dt_temp.Rows
                            ' Because the upper bound is set to the current length, the array
                            ' grows by one while keeping its contents; for three rows the length
                            ' goes 0, 1, 2, 3, and the new slot is always at Length - 1.
                            ReDim Preserve temp(temp.Length)
                            temp(temp.Length - 1) = New CLS_CONF_REPORTES
                            temp(temp.Length - 1).Id = temrow("conf_report_id")
                            temp(temp.Length - 1).Nombre = temrow("nombre").ToString.Trim()
                        Next
                        lista_temp = temp
                    End If
                Else
                    System.Console.WriteLine("Reporte templates object not supplied")
                End If
            Catch ex As Exception
                ' The exception is only written to the console; execution continues to the Return
                ' with lista_temp still Nothing.
                System.Console.WriteLine("Class: CLS_CONF_REPORTES - Member: " & ex.TargetSite.Name & " - Exception: " & ex.Message)
            End Try
            Return lista_temp
        End Function

        ''' <summary>
        ''' Returns the conf_report_id of the first row whose nombre matches the escaped ReportName;
        ''' when names repeat, which row is first depends on the database. Errors are rethrown as a
        ''' plain Exception with a formatted message.
        ''' </summary>
        Public Shared Function GetId(ByVal ReportName As String) As Int32
            Try
                Return LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(String.Format("SELECT  conf_report_id FROM CONF_REP WHERE nombre='{0}'", Funciones.sqlEscape(ReportName)), [GLOBAL].CONFIG.SystemConnectionString)
            Catch ex As Exception
                Dim msg = String.Format("Class: CLS_CONF_REPORTES - Member: GetId(ReportName) - Datalayer operation failed ({0})", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

#End Region

    End Class
End Namespace
