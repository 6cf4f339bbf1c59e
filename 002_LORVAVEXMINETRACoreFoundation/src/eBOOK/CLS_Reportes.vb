Imports RenleMex.Helpers
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook
''' <summary>
''' Wraps a single report definition stored in the RPT_Rpts table, plus shared helpers for listing,
''' deleting, checking and preparing reports. Constructing with an id calls initData, which copies
''' the columns of the RPT_Rpts row into the private fields. Save then writes those fields back,
''' inserting when Id is 0 and updating otherwise. Long text fields are stored as three
''' 4000-character columns each: they are joined on load and split on save. Every database method
''' catches its own exceptions and shows a MessageBox, so callers receive Nothing, False, 0 or an
''' empty string instead of an exception.
''' </summary>
Public Class CLS_Reportes

  ''' <summary>
  ''' Prefix for report stored procedure names. The Nombre setter prepends it, so "VENTAS" becomes
  ''' "usp_RPT_VENTAS", and createStoredProcedure builds its names from it too.
  ''' </summary>
  Public Const spBaseName As String = "usp_RPT_"

#Region "Propiedades"

  ''' <summary>
  ''' Lazily filled cache for dtVariables. It is loaded once per instance and never refreshed.
  ''' </summary>
  Private _dtVariables As DataTable
  Private _idReporte As Integer = 0
  Private _nombre As String = String.Empty
  Private _cadena As String = String.Empty
  Private _basico As Boolean = False
  Private _sentenciaSql As String = String.Empty
  ''' <summary>
  ''' Defaults to 1. initData replaces it only when the rpt column is not NULL.
  ''' </summary>
  Private _reporteX As Integer = 1
  Private _tablero As Integer = 0
  Private _storedProcedure As String = String.Empty
  Private _estatus As String = "A"
  Private _commonTemplate As Boolean = False

  Public Property Id() As Integer
    Get
      Return _idReporte
    End Get
    Set(ByVal Value As Integer)
      _idReporte = Value
    End Set
  End Property

  Public Property Nombre() As String
    Get
      Return _nombre
    End Get
    Set(ByVal Value As String)
      _nombre = Value
      ' Assigning Nombre always re-derives StoredProcedure and overwrites any earlier assignment
      ' to it. initData writes the fields directly instead, so a loaded report keeps the
      ' stored_procedure column value.
      _storedProcedure = spBaseName + _nombre
    End Set
  End Property

  Public Property Cadena() As String
    Get
      Return _cadena
    End Get
    Set(ByVal Value As String)
      _cadena = Value
    End Set
  End Property

  Public Property Basico() As Boolean
    Get
      Return _basico
    End Get
    Set(ByVal Value As Boolean)
      _basico = Value
    End Set
  End Property

  Public Property SentenciaSql() As String
    Get
      Return _sentenciaSql
    End Get
    Set(ByVal Value As String)
      _sentenciaSql = Value
    End Set
  End Property

  Public Property ReporteX() As Integer
    Get
      Return _reporteX
    End Get
    Set(ByVal Value As Integer)
      _reporteX = Value
    End Set
  End Property

  Public Property Tablero() As Integer
    Get
      Return _tablero
    End Get
    Set(ByVal Value As Integer)
      _tablero = Value
    End Set
  End Property

  Public Property StoredProcedure() As String
    Get
      Return _storedProcedure
    End Get
    Set(ByVal Value As String)
      _storedProcedure = Value
    End Set
  End Property

  Public Property Estatus() As String
    Get
      Return _estatus
    End Get
    Set(ByVal Value As String)
      _estatus = Value
    End Set
  End Property

  Public Property CommonTemplate() As Boolean
    Get
      Return _commonTemplate
    End Get
    Set(ByVal Value As Boolean)
      _commonTemplate = Value
    End Set
  End Property

#End Region

#Region "Constructores"
  Public Sub New()

  End Sub

  ''' <summary>
  ''' Loads the row immediately. If no row is found or the load fails, a message is shown and the
  ''' remaining fields keep their defaults, apart from Id.
  ''' </summary>
  Public Sub New(ByVal idReporte As Integer)
    Me._idReporte = idReporte
    initData()
  End Sub

#End Region
  Private Sub initData()
    Try
      ' getReportConf returns Nothing after an error and an empty table when the id has no row;
      ' both cases reach the warning branch.
      Dim _dt As DataTable = getReportConf(Me._idReporte)
      If IsNothing(_dt) = False AndAlso _dt.Rows.Count > 0 Then
        Me._nombre = _dt.Rows(0)("reporte").ToString.Trim()
        ' Rejoins the three 4000-character chunks written by saveLog/updateLog and trims the
        ' result. The SQL text below is joined the same way but is not trimmed.
        Me._cadena = (_dt.Rows(0)("cad_reporte").ToString & _dt.Rows(0)("cad_reporte1").ToString & _dt.Rows(0)("cad_reporte2").ToString).Trim()
        ' A NULL or 0 in basico gives False and any other value gives True. For example, NULL
        ' becomes False, 0 becomes False and 1 becomes True.
        Me._basico = IIf(If(IsDBNull(_dt.Rows(0)("basico")), True, _dt.Rows(0)("basico") = 0), False, True)
        Me._sentenciaSql = _dt.Rows(0)("stm_sql").ToString & _dt.Rows(0)("stm_sql1").ToString & _dt.Rows(0)("stm_sql2").ToString
        If IsDBNull(_dt.Rows(0)("rpt")) = False Then Me._reporteX = _dt.Rows(0)("rpt")
        If IsDBNull(_dt.Rows(0)("id_tablero")) = False Then Me._tablero = _dt.Rows(0)("id_tablero")
        Me._storedProcedure = _dt.Rows(0)("stored_procedure").ToString().Trim()
        Me._estatus = _dt.Rows(0)("estatus").ToString().Trim()
        If IsDBNull(_dt.Rows(0)("common_template")) = False Then Me._commonTemplate = _dt.Rows(0)("common_template")
      Else
        MessageBox.Show("No se encontraron los datos del reporte", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
      End If
    Catch ex As Exception
      MessageBox.Show("Ha ocurrido el siguiente error en " & ex.TargetSite.Name & ": " & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  ''' <summary>
  ''' The choice between insert and update depends only on Id. The value returned by the insert is
  ''' not stored back into Id, so a second Save on the same instance takes the insert path again.
  ''' </summary>
  Public Function Save() As Integer
    If Me._idReporte = 0 Then Return saveLog() Else Return updateLog()
  End Function


  ''' <summary>
  ''' Runs only when Cadena, SentenciaSql and Nombre are all non-blank after trimming. Otherwise no
  ''' statement is sent and the function returns the Integer default 0. On success it returns the
  ''' scalar result of usp_RPT_RPT_Insert converted to Integer.
  ''' </summary>
  Private Function saveLog() As Integer
    Dim _cadena As String = String.Empty
    Dim _cadena1 As String = String.Empty
    Dim _cadena2 As String = String.Empty
    Dim _sql As String = String.Empty
    Dim _sql1 As String = String.Empty
    Dim _sql2 As String = String.Empty
    Try
      If Me._cadena.Trim() <> String.Empty Then
        If Me._sentenciaSql.Trim() <> String.Empty Then
          If _nombre.Trim() <> String.Empty Then
            ' Mid returns an empty string when the start position is past the end. A
            ' 9000-character text therefore splits into 4000, 4000 and 1000 characters, a
            ' 3000-character text gives 3000, "" and "", and anything beyond 12000 characters is
            ' not stored.
            _cadena = Mid(Me._cadena, 1, 4000)
            _cadena1 = Mid(Me._cadena, 4001, 4000)
            _cadena2 = Mid(Me._cadena, 8001, 4000)
            _sql = Mid(Me._sentenciaSql, 1, 4000)
            _sql1 = Mid(Me._sentenciaSql, 4001, 4000)
            _sql2 = Mid(Me._sentenciaSql, 8001, 4000)
            ' Booleans are sent as 1/0, and all values, including the numeric ones, are written
            ' inside quotes.
            Return SqlHelper.ExecuteScalar("usp_RPT_RPT_Insert " _
                                                  & "@nombre='" & sqlEscape(_nombre) & "', " _
                                                  & "@cad_reporte='" & sqlEscape(_cadena) & "', " _
                                                  & "@cad_reporte1='" & sqlEscape(_cadena1) & "', " _
                                                  & "@cad_reporte2='" & sqlEscape(_cadena2) & "', " _
                                                  & "@basico='" & IIf(Me._basico, 1, 0) & "', " _
                                                  & "@stm_sql='" & sqlEscape(_sql) & "', " _
                                                  & "@stm_sql1='" & sqlEscape(_sql1) & "', " _
                                                  & "@stm_sql2='" & sqlEscape(_sql2) & "', " _
                                                  & "@rpt='" & Me._reporteX & "', " _
                                                  & "@id_tablero='" & Me._tablero & "', " _
                                                  & "@common_template='" & IIf(Me._commonTemplate, 1, 0) & "'", [GLOBAL].CONFIG.CONN_STRING_BOOK)
          End If
        End If
      End If
    Catch ex As Exception
      MessageBox.Show("Ha ocurrido el siguiente error en " & ex.TargetSite.Name & ": " & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

  End Function

  ''' <summary>
  ''' Writes only the three Cadena chunks and the three SQL chunks. Nombre, Basico, ReporteX,
  ''' Tablero and CommonTemplate are not changed on an existing row, although Nombre must still be
  ''' non-blank for the update to run.
  ''' </summary>
  Private Function updateLog() As Integer
    Dim _cadena As String = String.Empty
    Dim _cadena1 As String = String.Empty
    Dim _cadena2 As String = String.Empty
    Dim _sql As String = String.Empty
    Dim _sql1 As String = String.Empty
    Dim _sql2 As String = String.Empty
    Try
      If Me._cadena.Trim() <> String.Empty Then
        If Me._sentenciaSql.Trim() <> String.Empty Then
          If _nombre.Trim() <> String.Empty Then
            _cadena = Mid(Me._cadena, 1, 4000)
            _cadena1 = Mid(Me._cadena, 4001, 4000)
            _cadena2 = Mid(Me._cadena, 8001, 4000)
            _sql = Mid(Me._sentenciaSql, 1, 4000)
            _sql1 = Mid(Me._sentenciaSql, 4001, 4000)
            _sql2 = Mid(Me._sentenciaSql, 8001, 4000)
            Return SqlHelper.ExecuteScalar("UPDATE RPT_Rpts SET " & vbCrLf _
                                                  & "       cad_reporte='" & sqlEscape(_cadena) & "'," & vbCrLf _
                                                  & "       cad_reporte1='" & sqlEscape(_cadena1) & "'," & vbCrLf _
                                                  & "       cad_reporte2='" & sqlEscape(_cadena2) & "'," & vbCrLf _
                                                  & "       stm_sql='" & sqlEscape(_sql) & "'," & vbCrLf _
                                                  & "       stm_sql1='" & sqlEscape(_sql1) & "'," & vbCrLf _
                                                  & "       stm_sql2='" & sqlEscape(_sql2) & "'" & vbCrLf _
                                                  & " WHERE id_reporte=" & Me._idReporte, [GLOBAL].CONFIG.CONN_STRING_BOOK)
          End If
        End If
      End If
    Catch ex As Exception
      MessageBox.Show("Ha ocurrido el siguiente error en " & ex.TargetSite.Name & ": " & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Function

  ''' <summary>
  ''' Forwards to the shared overload when Id is positive. That overload's result is not passed on,
  ''' so this method returns 0.
  ''' </summary>
  Public Function deletelog() As Integer
    Try
      If Me._idReporte > 0 Then
        deletelog(Me._idReporte)
      Else
        MessageBox.Show("No se proporciono el identificador del reporte", "Eliminar Reporte", MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
    Catch ex As Exception
      MessageBox.Show("Ha ocurrido el siguiente error en " & ex.TargetSite.Name & ": " & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Function

  ''' <summary>
  ''' The first call queries rpt_Reportes_Variables for the current Id and caches the table. Later
  ''' calls return the same table even if Id has changed since. When the query fails the cache stays
  ''' Nothing, so the next call tries again.
  ''' </summary>
  Public Function dtVariables() As DataTable
    Dim _sql As String
    Dim _result As DataTable = Nothing
    Try
      If Me._dtVariables Is Nothing Then
        _sql = "SELECT id_reporte, id_filtro, posicion, variable FROM rpt_Reportes_Variables WHERE id_reporte = " & Me._idReporte
        Me._dtVariables = SqlHelper.ExecuteDatatable(_sql, [GLOBAL].CONFIG.CONN_STRING_BOOK)
      End If
      _result = Me._dtVariables
    Catch ex As Exception
      MessageBox.Show("Ha ocurrido el siguiente error en " & ex.TargetSite.Name & ": " & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    Return _result
  End Function

#Region "Shared Funtions"
  ''' <summary>
  ''' Selects every column of the single RPT_Rpts row for the id. initData reads this table by
  ''' column name, so those column names must exist. The result is Nothing on error.
  ''' </summary>
  Public Shared Function getReportConf(ByVal IdReporte As Integer) As DataTable
    Dim sql As String
    Dim cmd As SqlCommand
    Dim dtReport As New DataTable
    Dim result As DataTable = Nothing
    Dim con As SqlConnection
    Try
      sql = "SELECT * FROM RPT_Rpts WHERE id_reporte=" & IdReporte
      con = New SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
      con.Open()
      cmd = New SqlCommand
      cmd.Connection = con
      cmd.CommandType = CommandType.Text
      cmd.CommandText = sql
      Dim sd As New SqlDataAdapter(cmd)
      sd.Fill(dtReport)
      result = dtReport
    Catch ex As Exception
      MessageBox.Show("Ha ocurrido el siguiente error en " & ex.TargetSite.Name & ": " & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    Return result
  End Function

  ''' <summary>
  ''' Returns only id_reporte and nombre for every report, sorted by name, which is enough to fill a
  ''' picker list. The result is Nothing on error.
  ''' </summary>
  Public Shared Function getAllReports() As DataTable
    Dim sql As String
    Dim cmd As SqlCommand
    Dim dtReport As New DataTable
    Dim result As DataTable = Nothing
    Dim con As SqlConnection
    Try
      sql = "SELECT id_reporte, nombre FROM RPT_Rpts ORDER BY nombre"
      con = New SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
      con.Open()
      cmd = New SqlCommand
      cmd.Connection = con
      cmd.CommandType = CommandType.Text
      cmd.CommandText = sql
      Dim sd As New SqlDataAdapter(cmd)
      sd.Fill(dtReport)
      result = dtReport
    Catch ex As Exception
      MessageBox.Show("Ha ocurrido el siguiente error en " & ex.TargetSite.Name & ": " & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    Return result
  End Function

  ''' <summary>
  ''' An id of 0 or less shows an informational message instead of running the DELETE and returns 0.
  ''' </summary>
  Public Shared Function deletelog(ByVal idReporte As Integer) As Integer
    Try
      If idReporte > 0 Then
        Return SqlHelper.ExecuteScalar("DELETE FROM rpt_Rpts WHERE id_reporte = " & idReporte & "", [GLOBAL].CONFIG.CONN_STRING_BOOK)
      Else
        MessageBox.Show("No se proporciono el identificador del reporte", "Eliminar Reporte", MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
    Catch ex As Exception
      MessageBox.Show("Ha ocurrido el siguiente error en " & ex.TargetSite.Name & ": " & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Function


  ''' <summary>
  ''' Builds the procedure name and chooses between ALTER and CREATE by whether
  ''' information_schema.routines already holds that name. It then records the header and query in
  ''' rpt_Rpts_Auditor. It returns the procedure name, or an empty string if anything fails.
  ''' </summary>
  Public Shared Function createStoredProcedure(ByVal ReportName As String, ByVal ReportQuery As String, ByVal Login As String) As String
    Dim sentencia As String
    Dim sqlcad As String = String.Empty
    Dim result As String = String.Empty

    Dim objectString As String
    Dim _dt As DataTable

    Try
      ' The name is spBaseName plus the trimmed, upper-cased report name, with "_" and the trimmed
      ' login added when the login is non-blank. For example, "ventas " with login "user1" gives
      ' "usp_RPT_VENTAS_user1".
      sentencia = spBaseName & ReportName.Trim.ToUpper
      If Login.Trim() <> String.Empty Then
        sentencia = sentencia & "_" & Login.Trim()
      End If

      ' Every single quote is removed from the query. This lets it sit directly inside the quoted
      ' literal of the audit INSERT below, but string literals in the query lose their quotes.
      sqlcad = Replace(ReportQuery.Trim, "'", "")
      Dim objectName As String = String.Empty

      _dt = SqlHelper.ExecuteDatatable("SELECT routine_name FROM information_schema.routines WHERE  routine_name = '" & sqlEscape(sentencia) & "'", [GLOBAL].CONFIG.CONN_STRING_BOOK)
      If Not _dt Is Nothing AndAlso _dt.Rows.Count > 0 Then
        objectString = "ALTER  PROCEDURE " & sentencia
      Else
        objectString = "CREATE  PROCEDURE " & sentencia
      End If

      ' Column order matters here: sql_object receives the ALTER/CREATE header and mensaje
      ' receives the stripped query, while stored_procedure and sql_script are written empty.
      ' fecha_sistema is filled from Now formatted as a string.
      SqlHelper.ExecuteNonQuery("INSERT INTO rpt_Rpts_Auditor(canal, fecha_sistema, stored_procedure, sql_script, sql_object, mensaje)" & vbCrLf _
                                & "     VALUES (" & vbCrLf _
                                & "             'CREATESP'," & vbCrLf _
                                & "             '" & Now & "'," & vbCrLf _
                                & "             ''," & vbCrLf _
                                & "             '" & sqlEscape(objectString) & objectName & "'," & vbCrLf _
                                & "             ''," & vbCrLf _
                                & "             '" & sqlcad & "'" & vbCrLf _
                                & "            )" & vbCrLf, [GLOBAL].CONFIG.CONN_STRING_BOOK)
      result = sentencia

    Catch ex As Exception
      MessageBox.Show("Ha ocurrido el siguiente error en " & ex.TargetSite.Name & ": " & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    Return result
  End Function

  ''' <summary>
  ''' Returns True only when exactly one RPT_Rpts row has the name. With isWS, that row must also
  ''' have id_tablero = 6. A count of 0 or 2 or more gives False, and so does an exception, through
  ''' the Boolean default.
  ''' </summary>
  Public Shared Function validateExistingReport(ByVal ReportName As String, ByVal isWS As Boolean) As Boolean
    Dim _sentencia As String
    Try
      If isWS = False Then
        _sentencia = "SELECT COUNT(*) count FROM RPT_Rpts WHERE nombre='" & sqlEscape(ReportName) & "'"
      Else
        _sentencia = "SELECT COUNT(*) count FROM RPT_Rpts WHERE nombre='" & sqlEscape(ReportName) & "' AND id_tablero=6"
      End If

      If CInt(SqlHelper.ExecuteScalar(_sentencia, [GLOBAL].CONFIG.CONN_STRING_BOOK)) = 1 Then
        Return True
      Else
        Return False
      End If
    Catch ex As Exception
      MessageBox.Show("Ha ocurrido el siguiente error en " & ex.TargetSite.Name & ": " & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Function

  ''' <summary>
  ''' Resolves cve_bloq to a report id through rpt_Reportes_WS. It then builds a fully loaded
  ''' instance with the id constructor when the id is positive, and otherwise returns Nothing.
  ''' </summary>
  Public Shared Function findByWS(ByVal cve_bloq As Integer) As CLS_Reportes
    Dim _reportId As Integer

    Try
      _reportId = SqlHelper.ExecuteScalar("select id_reporte from rpt_Reportes_WS where cve_bloq = " & cve_bloq, [GLOBAL].CONFIG.CONN_STRING_BOOK)

      If _reportId > 0 Then
        Return New CLS_Reportes(_reportId)
      End If

    Catch ex As Exception
      MessageBox.Show("Ha ocurrido el siguiente error en " & ex.TargetSite.Name & ": " & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Function

#End Region

End Class
End Namespace
