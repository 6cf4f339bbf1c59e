Imports LORVAVEX.MINETRA.CoreFoundation.Corp.EntityObjects
Imports System.Text
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.CLS_ENUMERATORS

Namespace Corp.DataLayer
''' <summary>
''' Data access for the CORP_Bitacora log: PushBitacora adds an entry through pr_bitacora_insertar,
''' GetTopBitacora reads unsent rows, GetBitacora maps one row to an entity, UpdateSentAttempt
''' records send outcomes and CleanSent deletes rows marked sent. Each method that touches the
''' database first checks GLOBAL.ConnectionExistsDbMinetra, does nothing unless it is Yes, and
''' discards any exception.
''' </summary>
Public Class CLS_BitacoraEstadisticas_DAL

#Region "Constructor"

    ''' <summary>
    ''' Creates a new CLS_BitacoraEstadisticas_DAL object
    ''' </summary>
    Public Sub New()
        ' ConnectionString stays Nothing when the global CORP configuration is missing or its
        ' connection string is empty; callers can still assign it through the property.
        If [GLOBAL].CONFIG_CORP IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG_CORP.DbMinetraConnectionString) Then
            Me.ConnectionString = [GLOBAL].CONFIG_CORP.DbMinetraConnectionString
        End If
    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Gets/Sets the ConnectionString property Value
    ''' </summary>
    Public Property ConnectionString As String

#End Region

#Region "Methods"

    ''' <summary>
    ''' Insert Bitacora information into DBWELRAVIA
    ''' </summary>
    Public Function PushBitacora(User As LORVAVEX.EVRERA.Classes.CLS_USUARIO,
                                 LogType As LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_BitacoraInfo.eType,
                                 LogMessage As String,
                                 StationName As String,
                                 SateliteProductName As String,
                                 formName As String,
                                 element As LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_OptionTypeInfo.eMinetraElement,
                                 ProjectId As Integer,
                                 Version As String,
                                 License As String) As Integer

        Try
            ' When the connection flag is not Yes, or any step throws, the Function ends without a
            ' Return and yields 0, the Integer default.
            If [GLOBAL].ConnectionExistsDbMinetra = eBoolean.Yes Then
                Dim sql As New StringBuilder($"EXEC [dbo].[pr_bitacora_insertar] @USER_ID, @CREATE_DATE,
 @TIPO,
 @DESCRIPCION,
 @ESTACION,
 @MODULO,
 @FORMULARIO,
 @USUARIO,
 @ELEMENTO,
 @PROJECT,                                                    
 @VERSION,                                                   
 @NOMBREUSR,
 @LICENSE")
                sql.AppendLine()

                ' Values are written into the T-SQL text of a DECLARE block rather than sent as
                ' command parameters: strings go through Funciones.sqlEscape and are wrapped in
                ' single quotes, while the numeric ones ({0}, {2}, {8}, {9}) are inserted
                ' unquoted. The declared variables feed the EXEC appended below.
                sql.AppendFormat("
-- @USER_ID
DECLARE @User INT = {0},
-- @CREATE_DATE
@Date SMALLDATETIME = '{1}',
-- @TIPO
@Tipo INT = {2},
-- @DESCRIPCION
@Descripcion VARCHAR(MAX) = '{3}',
-- @ESTACION
@Estacion VARCHAR(100) = '{4}',
-- @MODULO
@Modulo VARCHAR(100) = '{5}',
-- @FORMULARIO
@Formulario VARCHAR(500) = '{6}',
-- @USUARIO
@UsrInicial VARCHAR(5) = '{7}',
-- @ELEMENTO_WELRAVIA
@Elemento INT = {8},
-- @PROJECT_ID
@Proyecto INT = {9},
-- @VERSION
@Version VARCHAR(20) = '{10}',
-- @NOMBREUSR
@UserName VARCHAR(100) = '{11}',
-- @LICENSE
@License VARCHAR(100) = '{12}'
",
                        User.ID, Now.ToShortTimeString, CInt(LogType), Funciones.sqlEscape(LogMessage), Funciones.sqlEscape(StationName),
                        Funciones.sqlEscape(SateliteProductName), Funciones.sqlEscape(formName),
                        Funciones.sqlEscape(User.Iniciales), Integer.Parse(CInt(element)), ProjectId, Funciones.sqlEscape(Version),
                        Funciones.sqlEscape(User.Nombre), Funciones.sqlEscape(License))

                sql.AppendLine()
                ' Arguments are passed positionally, so their order here must match the parameter
                ' order of pr_bitacora_insertar.
                sql.AppendLine("	EXEC [dbo].[pr_bitacora_insertar] @User, @Date, @Tipo, @Descripcion, @Estacion, @Modulo, @Formulario, @UsrInicial, @Elemento, @Proyecto, @Version, @UserName, @License")

                ' Returns whatever SqlHelper.ExecuteNonQuery reports for the whole batch.
                Dim iRet As Integer = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(sql.ToString, Me.ConnectionString)
                Return iRet
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Update the SendAttempts Bitacora information into DBWELRAVIA
    ''' </summary>
    Public Sub UpdateSentAttempt(dt As DataTable)

        Try
            ' A Nothing or empty table does nothing; every row must have Id and Enviado columns,
            ' otherwise the lookup throws and no batch is sent.
            If [GLOBAL].ConnectionExistsDbMinetra = eBoolean.Yes AndAlso dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                Dim sql As New StringBuilder
                With sql
                    For Each dr As DataRow In dt.Rows
                        ' Length converts to Boolean, so a ";" and line break are written before
                        ' every statement except the first.
                        If .Length Then .AppendLine(";")

                        Dim id As Integer = dr("Id")
                        Dim sent As Integer = CInt(dr("Enviado"))
                        ' Each row gets its own statement that increments SendAttempts and sets
                        ' Enviado to 1 for any nonzero Enviado value, else 0; Id fills {0} and the
                        ' flag {1}.
                        .AppendFormat("update CORP_Bitacora set SendAttempts = SendAttempts + 1, Enviado = {1} where Id = {0}",
                                           id, If(sent, 1, 0))
                    Next

                    ' Inserted after the loop so it runs first: it sets Enviado to 0 on every row
                    ' of CORP_Bitacora before BEGIN TRANSACTION, so only the per-row statements
                    ' and the attempts rule below can leave a row marked 1.
                    sql.Insert(0, String.Format("UPDATE CORP_Bitacora SET Enviado = 0 {0}BEGIN TRANSACTION{0}", Environment.NewLine, Environment.NewLine))

                    ' Rows past four attempts are marked sent whatever the outcome. Example: a row
                    ' at SendAttempts 4 whose send failed is raised to 5 above, then set to
                    ' Enviado 1 here, so GetTopBitacora stops returning it and CleanSent deletes
                    ' it.
                    sql.AppendLine(String.Format("{0}UPDATE CORP_Bitacora SET Enviado = 1 WHERE SendAttempts > 4",
                                                    Environment.NewLine))

                    sql.AppendLine("COMMIT TRANSACTION")

                End With
                Dim o As Object = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(sql.ToString,
                                                                                Me.ConnectionString)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Get the TOP Bitacora Information
    ''' </summary>
    Public Function GetTopBitacora() As DataTable
        Try
            If [GLOBAL].ConnectionExistsDbMinetra = eBoolean.Yes Then
                ' Returns at most 15 rows with Enviado = 0, in no defined order since there is no
                ' ORDER BY; the selected Id and Enviado columns are what UpdateSentAttempt reads.
                Dim sql As New StringBuilder("select top 15 * from CORP_Bitacora where Enviado=0")
                sql.AppendLine()
                Dim dt As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(sql.ToString, Me.ConnectionString)
                Return dt
            End If
        Catch
        End Try
        ' Nothing means either no connection or a failed query; callers cannot tell the two apart.
        Return Nothing
    End Function

    ''' <summary>
    ''' Delete all Bitacora that has been field as sent
    ''' </summary>
    Public Sub CleanSent()
        Try
            If [GLOBAL].ConnectionExistsDbMinetra = eBoolean.Yes Then
                ' Deletes every row marked sent, including those forced to 1 by UpdateSentAttempt
                ' after more than four attempts.
                Dim sql As New StringBuilder("DELETE FROM CORP_Bitacora WHERE Enviado=1")
                sql.AppendLine()
                Dim o As Object = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(sql.ToString, Me.ConnectionString)
            End If
            Return
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Return the Bitacora information stored in the passed DataRow parameter Row
    ''' </summary>
    ''' <param name="Row">DataRow containing Bitacora information</param>
    Public Function GetBitacora(Row As DataRow) As CLS_BitacoraEstadisticas_Info
        ' Does no database work; it throws for a Nothing row, and a row lacking any of the named
        ' columns raises from the DataRow indexer.
        If Row IsNot Nothing Then
            Dim bitacora As New CLS_BitacoraEstadisticas_Info
            With bitacora
                ' Numeric, date and flag columns are copied only when not DBNull, otherwise the
                ' entity keeps its defaults.
                If Not IsDBNull(Row("Id")) Then
                    .Id = CInt(Row("Id"))
                End If
                If Not IsDBNull(Row("UserId")) Then
                    .UserId = CInt(Row("UserId"))
                End If
                If Not IsDBNull(Row("CreationDate")) Then
                    .CreationDate = CDate(Row("CreationDate"))
                End If
                If Not IsDBNull(Row("LogType")) Then
                    .LogType = CType(CInt(Row("LogType")), CLS_BitacoraInfo.eType)
                End If
                ' String columns are read through ToString, so DBNull becomes an empty string
                ' after Trim.
                .Message = Row("Descripcion").ToString.Trim
                .Station = Row("Estacion").ToString.Trim
                .ModuBita = Row("Modulo").ToString.Trim
                .FormBita = Row("Formulario").ToString.Trim
                .UsriniBita = Row("UsrIniciales").ToString.Trim
                .UsrNameBita = Row("UsrName").ToString.Trim
                .License = Row("ProgId").ToString.Trim
                If Not IsDBNull(Row("ElmtBita")) Then
                    .ElmtBita = CInt(Row("ElmtBita"))
                End If
                If Not IsDBNull(Row("ProjectId")) Then
                    .ProjectId = CInt(Row("ProjectId"))
                End If
                If Not IsDBNull(Row("Enviado")) Then
                    .Enviado = CBool(Row("Enviado"))
                End If
                .Version = Row("uiversion").ToString.Trim
                If Not IsDBNull(Row("SendAttempts")) Then
                    .SendAttempts = CInt(Row("SendAttempts"))
                End If
            End With
            Return bitacora
        Else
            Throw New Exception("El valor del parametro Row no puede ser NULO")
        End If
    End Function

#End Region

End Class
End Namespace
