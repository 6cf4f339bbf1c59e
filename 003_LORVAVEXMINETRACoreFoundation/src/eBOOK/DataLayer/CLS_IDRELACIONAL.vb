' Maps one row of the EB_Id_Rel table onto an object and offers shared helpers for that table. The
' Integer constructor loads a row by id through CargaDescriptor_. FindBy builds a filtered query
' from whichever properties differ from a freshly constructed instance, then reloads each matching
' id through that same constructor. GUARDAR_ and ACTUALIZAR_ run stored procedures on their own
' connections, and DocumentisUsedinHelp counts rows for a table name and header or detail key.
' Every method writes errors to the console and rethrows them to the caller.
Imports System
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.ModEnums

Namespace eBOOK.DataLayer
Public Class CLS_IDRELACIONAL

#Region "Propiedades"

    Public Property Id As Integer
    ''' <summary>
    ''' String properties start as empty strings, which FindBy treats as meaning no filter; TipoSec
    ''' alone starts as Nothing.
    ''' </summary>
    Public Property Tab_Ayuda As String = String.Empty
    Public Property Campo_Ayuda As String = String.Empty
    Public Property Enc_DetAyuda As Integer
    ''' <summary>
    ''' Set from the Tipo_Ayuda column when the row is loaded: 'S' gives Multiple, anything else
    ''' gives Unique.
    ''' </summary>
    Public Property Tipo_Ayuda As HelpType
    Public Property Cve_Bloq As Integer
    Public Property Tab_Bloq As String = String.Empty
    Public Property Num_Doc As Integer
    Public Property TipoSec As String
    Public Property Enc_Det As Integer
    Public Property Campo As String = String.Empty
    Public Property Dato As Integer

#End Region

    ''' <summary>
    ''' Leaves every property at its default; FindBy uses such an instance as the baseline for
    ''' deciding which filters to apply.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(ByVal Id As Integer)

        ' If no row has this id, the object keeps its defaults, including Id = 0, and no error is
        ' raised.
        CargaDescriptor_(Id)

    End Sub

#Region "Metodos"

    ''' <summary>
    ''' Metdo que realiza la carga del objeto 
    ''' </summary>
    ''' <param name="IdRel">Identificador del registro</param>
    Private Sub CargaDescriptor_(ByVal IdRel As Integer)
        Try
            ' Only the first returned row is read.
            Dim dttable As DataTable = SqlHelper.ExecuteDatatable(String.Format("Select * from EB_Id_Rel where id_rel = {0};", IdRel), CONFIG.SystemConnectionString)
            If dttable IsNot Nothing AndAlso dttable.Rows.Count > 0 Then
                Dim drRow As DataRow = dttable.Rows(0)
                ' Integer columns are assigned only when not NULL, so a NULL keeps the default 0;
                ' string columns go through ToString, which turns DBNull into an empty string, and
                ' then Trim.
                If Not IsDBNull(drRow("id_rel")) Then Me.Id = CType(drRow("id_rel"), Integer)
                Me.Tab_Ayuda = drRow("Tab_Ayuda").ToString.Trim
                Me.Campo_Ayuda = drRow("Campo_Ayuda").ToString.Trim
                If Not IsDBNull(drRow("Enc_DetAyuda")) Then Me.Enc_DetAyuda = CType(drRow("Enc_DetAyuda"), Integer)
                ' The check is trimmed and case-insensitive, so ' s ' also gives Multiple, while
                ' NULL or any other value gives Unique.
                If Not IsDBNull(drRow("Tipo_Ayuda")) AndAlso drRow("Tipo_Ayuda").ToString.Trim.ToUpper = "S" Then
                    Me.Tipo_Ayuda = HelpType.Multiple
                Else
                    Me.Tipo_Ayuda = HelpType.Unique
                End If
                If Not IsDBNull(drRow("Cve_Bloq")) Then Me.Cve_Bloq = CType(drRow("Cve_Bloq"), Integer)
                Me.Tab_Bloq = drRow("Tab_Bloq").ToString.Trim
                If Not IsDBNull(drRow("Num_Doc")) Then Me.Num_Doc = CType(drRow("Num_Doc"), Integer)
                Me.TipoSec = drRow("TipoSec").ToString.Trim
                If Not IsDBNull(drRow("Enc_Det")) Then Me.Enc_Det = CType(drRow("Enc_Det"), Integer)
                Me.Campo = drRow("Campo").ToString.Trim
                If Not IsDBNull(drRow("Dato")) Then Me.Dato = CType(drRow("Dato"), Integer)
            End If
        Catch ex As Exception
            Console.WriteLine("ArchivosZipDataLayer.CargaDescriptor_ :: Error ::" & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Metodo que inserta un registro en la tabla EB_Id_Rel
    ''' </summary> 
    Public Shared Sub GUARDAR_(ByVal CVE_BLOQ As Integer, ByVal NUM_DOC As Integer)

        Dim cnn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing

        Try
            cnn = New SqlConnection(CONFIG.SystemConnectionString)
            cnn.Open()

            cmd = New SqlCommand
            cmd.Connection = cnn

            Dim TIME As Integer = cmd.Connection.ConnectionTimeout
            ' The command timeout is 99 seconds, set independently of the connection timeout read
            ' just above.
            cmd.CommandTimeout = 99
            cmd.CommandText = "SP_EB_Ins_IdRel"
            cmd.CommandType = System.Data.CommandType.StoredProcedure

            ' These parameter names must match those declared by the stored procedure.
            cmd.Parameters.AddWithValue("@CVE_BLOQ", CVE_BLOQ)
            cmd.Parameters.AddWithValue("@NUM_DOC", NUM_DOC)

            ' Any failure is written to the console and then passed on to the caller.
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            Console.WriteLine("CLS_IDRELACIONAL.ACTUALIZAR_ :: Error ::" & ex.Message)
            Throw ex
        Finally
            ' Runs on success or failure; each object is checked for Nothing because the failure
            ' may have happened before it was created.
            If cnn IsNot Nothing Then cnn.Close()
            If cmd IsNot Nothing Then cmd.Dispose()
            If cnn IsNot Nothing Then cnn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Metodo que Actualizar un registro en la tabla EB_Id_Rel
    ''' </summary>
    ''' <param name="CVE_BLOQ">Identificador del registro a actualizar.</param>
    ''' <param name="NUM_DOC">Identificador del registro a actualizar.</param>
    ''' <param name="CVE_ENC">Identificador del registro a actualizar.</param>
    Public Shared Sub ACTUALIZAR_(ByVal CVE_BLOQ As Integer, ByVal NUM_DOC As Integer, ByVal CVE_ENC As Integer)

        Dim cnn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing

        Try

            cnn = New SqlConnection(CONFIG.SystemConnectionString)
            cnn.Open()

            cmd = New SqlCommand
            cmd.Connection = cnn
            Dim TIME As Integer = cmd.Connection.ConnectionTimeout
            cmd.CommandTimeout = 99
            ' Same pattern as GUARDAR_. Errors are logged to the console and passed on to the
            ' caller.
            cmd.CommandText = "SP_EB_Upd_IdRel"
            cmd.CommandType = System.Data.CommandType.StoredProcedure

            cmd.Parameters.AddWithValue("@CVE_BLOQ", CVE_BLOQ)
            cmd.Parameters.AddWithValue("@NUM_DOC", NUM_DOC)
            ' CVE_ENC is the only input added compared with GUARDAR_.
            cmd.Parameters.AddWithValue("@CVE_ENC", CVE_ENC)

            cmd.ExecuteNonQuery()

        Catch ex As Exception
            Console.WriteLine("CLS_IDRELACIONAL.ACTUALIZAR_ :: Error ::" & ex.Message)
            Throw ex
        Finally
            If cnn IsNot Nothing Then cnn.Close()
            If cmd IsNot Nothing Then cmd.Dispose()
            If cnn IsNot Nothing Then cnn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Metodo que busca registros en la tabla EB_Id_Rel
    ''' </summary>
    ''' <param name="IdRelacional">Objeto con los valores a buscar.</param>
    Public Shared Function FindBy(ByVal IdRelacional As CLS_IDRELACIONAL) As List(Of CLS_IDRELACIONAL)
        ' str collects the WHERE clause: each filter opens it with WHERE while it is still empty
        ' and otherwise appends AND.
        Dim str As String = String.Empty
        Dim dtt As DataTable
        Dim result As List(Of CLS_IDRELACIONAL) = Nothing
        Try
            If (IdRelacional IsNot Nothing) Then
                ' A default instance supplies the unset values, so any property that differs from
                ' it becomes an equality filter; as a result, searching for 0 or an empty string
                ' on a field is not possible.
                Dim ObjComparer As New CLS_IDRELACIONAL()
                With IdRelacional
                    ' Strings are compared trimmed and upper-cased, so a value of only spaces adds
                    ' no filter, while the SQL literal keeps the untrimmed value with its single
                    ' quotes doubled.
                    If .Campo.Trim.ToUpper <> ObjComparer.Campo.Trim.ToUpper Then
                        If str.Trim = String.Empty Then
                            str += " WHERE CampoHelp = '" & .Campo.Replace("'", "''") & "'"
                        Else
                            str += " AND CampoHelp = '" & .Campo.Replace("'", "''") & "'"
                        End If
                    End If

                    If .Campo_Ayuda.Trim.ToUpper <> ObjComparer.Campo_Ayuda.Trim.ToUpper Then
                        If str.Trim = String.Empty Then
                            str += " WHERE CampoAyuda = '" & .Campo_Ayuda.Replace("'", "''") & "'"
                        Else
                            str += " AND CampoAyuda = '" & .Campo_Ayuda.Replace("'", "''") & "'"
                        End If
                    End If
                    If .Cve_Bloq <> ObjComparer.Cve_Bloq Then
                        If str.Trim = String.Empty Then
                            ' Filters are appended in the fixed order of these blocks, not the
                            ' order in which properties were set; for example, Num_Doc = 12 alone
                            ' gives ' WHERE NUM_DOC = 12'.
                            str += " WHERE CVE_BLOQ = " & .Cve_Bloq
                        Else
                            str += " AND CVE_BLOQ = " & .Cve_Bloq
                        End If
                    End If

                    If .Dato <> ObjComparer.Dato Then
                        If str.Trim = String.Empty Then
                            str += " WHERE DATO = " & .Dato
                        Else
                            str += " AND DATO = " & .Dato
                        End If
                    End If

                    If .Enc_Det <> ObjComparer.Enc_Det Then
                        If str.Trim = String.Empty Then
                            str += " WHERE Enc_Det = " & .Enc_Det
                        Else
                            str += " AND Enc_Det = " & .Enc_Det
                        End If
                    End If

                    If .Enc_DetAyuda <> ObjComparer.Enc_DetAyuda Then
                        If str.Trim = String.Empty Then
                            str += " WHERE EncDetAyuda = " & .Enc_DetAyuda
                        Else
                            str += " AND EncDetAyuda = " & .Enc_DetAyuda
                        End If
                    End If

                    If .Id <> ObjComparer.Id Then
                        If str.Trim = String.Empty Then
                            str += " WHERE ID_REL = " & .Id
                        Else
                            str += " AND ID_REL = " & .Id
                        End If
                    End If

                    If .Num_Doc <> ObjComparer.Num_Doc Then
                        If str.Trim = String.Empty Then
                            str += " WHERE NUM_DOC = " & .Num_Doc
                        Else
                            str += " AND NUM_DOC = " & .Num_Doc
                        End If
                    End If

                    If .Tab_Ayuda.Trim.ToUpper <> ObjComparer.Tab_Ayuda.Trim.ToUpper Then
                        If str.Trim = String.Empty Then
                            str += " WHERE TabAyuda = '" & .Tab_Ayuda.Replace("'", "''") & "'"
                        Else
                            str += " AND TabAyuda = '" & .Tab_Ayuda.Replace("'", "''") & "'"
                        End If
                    End If

                    If .Tab_Bloq.Trim.ToUpper <> ObjComparer.Tab_Bloq.Trim.ToUpper Then
                        If str.Trim = String.Empty Then
                            str += " WHERE TAB_BLOQ = '" & .Tab_Bloq.Replace("'", "''") & "'"
                        Else
                            str += " AND TAB_BLOQ = '" & .Tab_Bloq.Replace("'", "''") & "'"
                        End If
                    End If

                    ' The filter applies when Tipo_Ayuda differs from the enum's default value;
                    ' the value is written as 'S' for Multiple and 'N' otherwise, mirroring how
                    ' CargaDescriptor_ reads it.
                    If .Tipo_Ayuda <> ObjComparer.Tipo_Ayuda Then
                        If str.Trim = String.Empty Then
                            str += " WHERE TipoAyuda = '" & IIf(.Tipo_Ayuda = HelpType.Multiple, "S", "N") & "'"
                        Else
                            str += " AND TipoAyuda = '" & IIf(.Tipo_Ayuda = HelpType.Multiple, "S", "N") & "'"
                        End If
                    End If

                    If .TipoSec <> ObjComparer.TipoSec Then
                        If str.Trim = String.Empty Then
                            str += " WHERE TIPOSEC= '" & .TipoSec.Replace("'", "''") & "'"
                        Else
                            str += " AND TIPOSEC= '" & .TipoSec.Replace("'", "''") & "'"
                        End If
                    End If

                    ' With no filter, str becomes a single space and the query returns every id;
                    ' otherwise a semicolon ends it. Example: Cve_Bloq = 5 and Num_Doc = 12 give
                    ' SELECT ID_REL FROM EB_ID_REL WHERE CVE_BLOQ = 5 AND NUM_DOC = 12;
                    str = IIf(str.Trim = String.Empty, " ", str & ";")

                    dtt = SqlHelper.ExecuteDatatable("SELECT ID_REL FROM EB_ID_REL" & str, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

                    ' When no rows match, result stays Nothing rather than an empty list, so
                    ' callers must check for Nothing.
                    If (dtt IsNot Nothing) AndAlso dtt.Rows.Count > 0 Then
                        Dim ListIdRel As New List(Of CLS_IDRELACIONAL)
                        For Each dtr As DataRow In dtt.Rows
                            If Not IsDBNull(dtr.Item("id_rel")) Then
                                ' Each id is reloaded through the Integer constructor, which runs
                                ' one further query per row to fill all the properties.
                                ListIdRel.Add(New CLS_IDRELACIONAL(CType(dtr.Item("id_rel"), Integer)))
                            End If
                        Next
                        result = ListIdRel
                    End If
                End With
            Else
                ' Thrown inside the Try, so the Catch logs it before it reaches the caller.
                Throw New Exception("IdRelacional no puede ser nulo")
            End If
        Catch ex As Exception
            Console.WriteLine("NaatikDataLayer.FindBy :: Error ::" & ex.Message)
            Throw ex
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Metodo que determina si un documento esta usado en una ayuda
    ''' </summary>
    ''' <param name="HeaderTablename">Nombre de la tabla de encabezado</param>
    ''' <param name="Enc_Det">Identificador de encabezado o detalle</param>
    Public Shared Function DocumentisUsedinHelp(ByVal HeaderTablename As String, ByVal Enc_Det As Integer) As Boolean
        Try
            ' A null or blank table name, or an Enc_Det of zero or less, raises an exception
            ' instead of returning False.
            If HeaderTablename IsNot Nothing AndAlso HeaderTablename.Trim <> String.Empty AndAlso Enc_Det > 0 Then
                ' A COUNT(*) above zero means at least one row links this table name and Enc_Det;
                ' the name has its single quotes doubled before being placed in the literal.
                Dim exist As Boolean = CType(SqlHelper.ExecuteScalar("SELECT COUNT(*) FROM EB_ID_REL WHERE TAB_BLOQ = '" & HeaderTablename.Replace("'", "''") & "' AND ENC_DET = " & CStr(Enc_Det) & ";", CONFIG.SystemConnectionString), Integer) > 0
                Return exist
            Else
                Throw New Exception("No se ha definido la tarea")
            End If
        Catch ex As Exception
            Console.WriteLine("CLS_ARCHIVOS.DocumentoAsignadoaTarea_ :: Error :: descripcion" & ex.Message)
            Throw ex
        End Try
    End Function

#End Region


End Class
End Namespace
