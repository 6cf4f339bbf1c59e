' Shared helpers for a WinForms application: string trimming and truncation, a two-mode string
' codec, activity and error logging to a system database with an optional copy in a DbMinetra
' database, splitting a date range into a table of segments, name initials, password scoring,
' network adapter address lookup, hashing, and thin wrappers that open modal forms and return what
' they collected. The logging methods build SQL text by concatenation and pass free-text values
' through sqlEscape, which doubles single quotes. The paired writers insert into the system
' database first and write the DbMinetra copy only after that insert returns. Connection strings
' come from [GLOBAL].CONFIG or [GLOBAL].CONFIG_CORP. Most wrappers catch exceptions and show a
' MessageBox instead of rethrowing, then return Nothing, 0, False or an empty string.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Management
Imports System.Text.RegularExpressions
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.Forms

''' <summary>
''' Clase que contiene métodos estáticos con distintos propósitos
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class Funciones

    ''' <summary>
    ''' Value 11 is the Windows WM_SETREDRAW message: sent through SendMessage with wParam 0 it
    ''' stops a control from repainting, and with 1 it lets repainting resume.
    ''' </summary>
    Public Const WM_SetRedraw = 11

    ''' <summary>
    ''' P/Invoke declaration of user32 SendMessage with plain Integer wParam and lParam, so only
    ''' integer-sized arguments can be passed; the return value is whatever the target window's
    ''' handler returns.
    ''' </summary>
    <DllImport("user32.DLL", EntryPoint:="SendMessage")> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

#Region "Methods"

    ''' <summary>
    ''' Agrega un back slash al final de la cadena que se pasa como parametro 
    ''' </summary>
    ''' <param name="path">Cadena de caracteres</param>
    ''' <returns>Cadena de caracteres</returns>
    Public Shared Function mod_path_(ByVal path As String) As String
        'Recorta los espacios en blanco
        path = Trim(path)
        ' Right on an empty string returns an empty string, which differs from "\", so a blank or
        ' empty input becomes just "\". Example: " C:\Temp " is trimmed to "C:\Temp" and returned
        ' as "C:\Temp\", while "C:\Temp\" comes back unchanged.
        If Right(path, 1) <> "\" Then
            mod_path_ = Trim(path) & "\"
        Else
            mod_path_ = Trim(path)
        End If
    End Function

#Region "Database"

    ''' <summary>
    ''' Obtiene el directorio de trabajo temporal del proyecto y lo crea si no existe
    ''' </summary>
    ''' <returns>La ruta del directorio</returns>
    ''' <remarks></remarks>
    Public Shared Function GetTempPath() As String
        ' Path.GetTempPath already ends with a separator, so the formatted path contains a doubled
        ' backslash, which Windows path APIs accept. Each project code gets its own folder under
        ' the shared PROCNASAv5 folder.
        Dim workDirectory As String = String.Format("{0}\PROCNASAv5\{1}", System.IO.Path.GetTempPath(), [GLOBAL].CONFIG.ProjectCode)
        ' CreateDirectory also creates any missing parent folders, so the PROCNASAv5 level is
        ' created on the first call for any project.
        If Not System.IO.Directory.Exists(workDirectory) Then
            System.IO.Directory.CreateDirectory(workDirectory)
        End If
        Return workDirectory
    End Function


#End Region

#Region "Encripción"

    ''' <summary>
    ''' Codifica una cadena utilizando el algoritmo de Rijndael
    ''' </summary>
    ''' <param name="txt">Cadena</param>
    ''' <returns>Cadena codificada</returns>
    ''' <remarks></remarks>
    Public Shared Function Codifica_(ByVal txt As String) As String
        ' The one-argument form always takes the AES branch; the character-shift branch is only
        ' reached when a caller passes True explicitly.
        Return Codifica_(txt, False)
    End Function

    ''' <summary>
    ''' Codifica una cadena
    ''' </summary>
    ''' <param name="txt">Cadena</param>
    ''' <param name="use_old_method">Flag que indica si se checoara el método antiguo, TRUE para hacerlo</param>
    ''' <returns>Cadena codificada</returns>
    Public Shared Function Codifica_(ByVal txt As String, ByVal use_old_method As Boolean) As String
        ' Character-shift encoding: reverse the characters, then add an offset that starts at 121
        ' and grows by one per position. Example: "AB" reverses to "BA"; 'B' (66) + 121 = 187 and
        ' 'A' (65) + 122 = 187, so both output characters have code 187. Because the offset
        ' changes with position, repeated letters do not produce repeated output characters.
        If use_old_method Then
            Dim i As Integer
            ' Starts as an empty character array, so an empty input skips the loop and returns an
            ' empty string.
            Dim txt1() As Char = String.Empty
            Dim k As Integer = 121

            If txt.Length > 0 Then
                txt1 = txt.ToCharArray()
                Array.Reverse(txt1)
                For i = 0 To txt1.Length - 1
                    txt1(i) = Chr(Asc(txt1(i)) + k)
                    k = k + 1
                Next
            End If

            Return New String(txt1)
        Else
            ' CLS_Encryption.AES256_Encrypt produces the text that Decodifica_ later recognises as
            ' Base64 and routes back to AES256_Decrypt.
            Return CLS_Encryption.AES256_Encrypt(txt)
        End If
    End Function

    ''' <summary>
    ''' Decodifica una cadena codificada con el algoritmo de Rijndael
    ''' </summary>
    ''' <param name="txt">Cadena codificada</param>
    ''' <returns>Cadena decodificada</returns>
    ''' <remarks></remarks>
    Public Shared Function Decodifica_(ByVal txt As String) As String
        ' The decoder is chosen from the shape of the input, so callers need not know which mode
        ' produced it. Convert.FromBase64String accepts an empty or whitespace-only string, so
        ' such input goes to the AES decryptor, not to the character-shift branch.
        If IsBase64String(txt) Then
            Return CLS_Encryption.AES256_Decrypt(txt)
        Else
            Dim i As Integer
            Dim txt1() As Char = Nothing
            Dim k As Integer = 121

            If txt.Length > 0 Then
                txt1 = txt.ToCharArray()
                For i = 0 To txt1.Length - 1
                    ' This undoes Codifica_ in reverse order: subtract the same growing offsets
                    ' from the stored characters first, then reverse. Example: codes 187, 187
                    ' become 187 - 121 = 66 ('B') and 187 - 122 = 65 ('A'), giving "BA", which
                    ' reverses to "AB".
                    txt1(i) = Chr(Asc(txt1(i)) - k)
                    k = k + 1
                Next
                Array.Reverse(txt1)
            End If

            Return New String(txt1)
        End If

    End Function

#End Region

#Region "Función para Alta de Bitacora de Procesos"

    ''' <summary>
    ''' push bitácora
    ''' </summary>
    ''' <param name="mUser">objeto usuario</param>
    ''' <param name="Mensaje">mensaje del proceso</param>
    ''' <param name="Tipo">tipo de bitácora: 1:información; 2: Advertencia; 3: Error</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Obsolete("Función obsoleta")> _
    Public Shared Function push_bitacora_(ByVal mUser As CLS_USUARIO, ByVal Mensaje As String, ByVal Tipo As Integer) As Integer
        ' Inserts one row into BITACORA and returns the row count from ExecuteNonQuery, normally
        ' 1. It returns 0 when no user is given, when the insert fails, or when building the
        ' statement throws; the last case also shows a message box.
        Try
            If Not mUser Is Nothing Then
                ' A Nothing message is stored as an empty text value rather than leaving the
                ' MENSAJE value out of the statement.
                If Mensaje Is Nothing Then Mensaje = String.Empty

                Dim Sql As String
                Sql = "INSERT INTO BITACORA(CODIGOUSUARIO,FECHA,HORA,TIPO,MENSAJE,PC)" & _
                       "VALUES(" & mUser.ID.ToString & ", CONVERT(DATETIME,CONVERT(VARCHAR(10),GETDATE(),101)),'" & DateTime.Now.ToShortTimeString & "', " & Tipo.ToString & ",'" + sqlEscape(Mensaje) + "', " & _
                      "'" & SystemInformation.ComputerName & "')"

                ' The inner Try silently turns any database failure into 0, so a failed log write
                ' never reaches the caller or the user; only errors raised while building the SQL
                ' text get the message box.
                Try
                    Return SqlHelper.ExecuteNonQuery(Sql, [GLOBAL].CONFIG.CONN_STRING_SIST)
                Catch
                    Return 0
                End Try
            End If
        Catch ex As Exception
            MessageBox.Show("Hubo un problema en el registro de actividades" + vbLf + vbLf + ex.Message)
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' push bitácora
    ''' </summary>
    ''' <param name="mUser">objeto usuario</param>
    ''' <param name="Mensaje">mensaje del proceso</param>
    ''' <param name="Tipo">tipo de bitácora: 1:información; 2: Advertencia; 3: Error</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function push_bitacora_(ByVal mUser As CLS_USUARIO, ByVal Mensaje As String, ByVal Tipo As Integer, formName As String, element As Integer) As Integer
        ' Writes to PRO_BITACORA with the product name, calling form, element number, the fixed
        ' project tag PROCNASA, and audit columns filled with the user's initials and the server
        ' time. The DbMinetra copy is written afterwards with the same arguments.
        Try
            If mUser IsNot Nothing Then
                If Mensaje Is Nothing Then Mensaje = String.Empty

                Dim _sql As New Text.StringBuilder("INSERT INTO PRO_BITACORA (BITACORA_USUARIO, BITACORA_FHA, BITACORA_HRA, BITACORA_TIPO, BITACORA_MENSAJE, BITACORA_PC, PRODUCTO, BITACORA_MODULO, BITACORA_ELEMENTO, BITACORA_PROYECTO, CREADO_POR, CREADO_EN, ACTUALIZADO_POR, ACTUALIZADO_EN) VALUES ")
                _sql.AppendLine()
                ' ID, Tipo and element go in unquoted as numbers; every text value is wrapped in
                ' quotes, and the caller-supplied ones go through sqlEscape first.
                _sql.AppendFormat("({0}, ", mUser.ID.ToString)
                ' The date column gets today's server date at midnight: GETDATE() is converted to
                ' style 101 text (mm/dd/yyyy) and back to DATETIME, which drops the time. The hour
                ' column comes from the client clock in the current culture's short time format,
                ' so date and hour can come from different machines.
                _sql.AppendFormat("CONVERT(DATETIME,CONVERT(VARCHAR(10),GETDATE(),101)),'{0}', ", DateTime.Now.ToShortTimeString)
                _sql.AppendFormat("{0}, ", Tipo.ToString)
                _sql.AppendFormat("'{0}', ", sqlEscape(Mensaje))
                _sql.AppendFormat("'{0}', ", SystemInformation.ComputerName)
                _sql.AppendFormat("'{0}', ", [GLOBAL].SateliteProductName)
                _sql.AppendFormat("'{0}', ", sqlEscape(formName))
                _sql.AppendFormat("{0}, ", element)
                _sql.AppendFormat("'{0}', ", "PROCNASA")
                _sql.AppendFormat("'{0}', GETDATE(), ", sqlEscape(mUser.Iniciales))
                _sql.AppendFormat("'{0}', GETDATE())", sqlEscape(mUser.Iniciales))
                Try ' añadido para errores
                    Dim retorno As Integer = SqlHelper.ExecuteNonQuery(_sql.ToString(), [GLOBAL].CONFIG.CONN_STRING_SIST)
                    ' The DbMinetra copy is written only after the main insert succeeds. Its
                    ' result is ignored, and inside it an insert error returns 0.
                    push_bitacoraDbMinetra_(mUser, Mensaje, Tipo, formName, element)

                    ' The value returned is the row count of the PRO_BITACORA insert only; the
                    ' DbMinetra write never changes it.
                    Return retorno
                Catch
                    Return 0
                End Try
            End If
        Catch ex As Exception
            ' Reached by errors raised before the inner Try, such as reading the user's properties
            ' or the GLOBAL settings; the user sees the text and the method returns 0.
            MessageBox.Show("Hubo un problema en el registro de actividades" + vbLf + vbLf + ex.Message)
        End Try
        Return 0
    End Function

#End Region

    ''' <summary>
    ''' push error
    ''' </summary>
    ''' <param name="mUser">objeto usuario</param>
    ''' <param name="eEx">objeto error </param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Obsolete("Función obsoleta")> _
    Public Shared Function push_error_(ByVal mUser As CLS_USUARIO, ByVal eEx As Exception) As Integer
        ' Writes to ERRORES. Every failure, including the insert itself, goes to the catch and
        ' shows a message box; the method then ends without a Return and yields the Integer
        ' default 0. A Nothing user or exception fails the same way.
        Try
            Dim Sql As String
            Dim callstack As String
            ' Keeps the text from the last occurrence of "en" in the stack trace to its end. With
            ' traces in Spanish, each frame line begins with "en", so this usually keeps the last
            ' frame listed. If "en" never appears, LastIndexOf gives -1 and Substring throws,
            ' which ends in the catch below.
            callstack = eEx.StackTrace.Substring(eEx.StackTrace.LastIndexOf("en")).Trim()
            Sql = "INSERT INTO ERRORES(CODIGOUSUARIO,FECHA,HORA,MODULO,CALLSTACK,MENSAJE, " & _
                 "PC) " & _
             "VALUES(" & mUser.ID.ToString & ", CONVERT(DATETIME,CONVERT(VARCHAR(10),GETDATE(),101)),'" & DateTime.Now.ToShortTimeString & "', " & _
                 "'" & sqlEscape(eEx.TargetSite.Name) & "', " & _
                "'" & sqlEscape(callstack) & "', " & _
                "'" & sqlEscape(eEx.Message) & "', " & _
                "'" & SystemInformation.ComputerName & "')"
            ' Returns the row count from ExecuteNonQuery, normally 1.
            Return SqlHelper.ExecuteNonQuery(Sql, [GLOBAL].CONFIG.CONN_STRING_SIST)
        Catch ex As Exception
            MessageBox.Show("Hubo un problema en el registro de actividades" + vbLf + vbLf + ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' push error
    ''' </summary>
    ''' <param name="mUser">objeto usuario</param>
    ''' <param name="eEx">objeto error </param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function push_error_(ByVal mUser As CLS_USUARIO, ByVal eEx As Exception, formName As String, element As Integer) As Integer
        ' Writes to PRO_ERRORES with form, element, product, project tag and audit columns, then
        ' sends the same error to the DbMinetra writer. Unlike push_bitacora_, a failed main
        ' insert is not swallowed silently: it reaches the catch, shows a message, skips the
        ' DbMinetra copy and returns 0.
        Try
            Dim callstack As String = eEx.StackTrace.Substring(eEx.StackTrace.LastIndexOf("en")).Trim()

            Dim _sql As New Text.StringBuilder("INSERT INTO PRO_ERRORES (ERROR_USUARIO, ERROR_FHA, ERROR_HRA, ERROR_MODULO, ERROR_CALLSTACK, ERROR_MENSAJE, ERROR_PC, PRODUCTO, ERROR_FORMA, ERROR_ELEMENTO, ERROR_PROYECTO, CREADO_POR, CREADO_EN, ACTUALIZADO_POR, ACTUALIZADO_EN) VALUES ")
            _sql.AppendLine()
            _sql.AppendFormat("({0}, ", mUser.ID.ToString)
            _sql.AppendFormat("CONVERT(DATETIME,CONVERT(VARCHAR(10),GETDATE(),101)),'{0}', ", DateTime.Now.ToShortTimeString)
            ' The module column holds the name of the method where the exception was thrown
            ' (TargetSite); the trimmed call-stack tail and the message follow, each escaped.
            _sql.AppendFormat("'{0}', '{1}', '{2}', ", sqlEscape(eEx.TargetSite.Name), sqlEscape(callstack), sqlEscape(eEx.Message))
            _sql.AppendFormat("'{0}', ", SystemInformation.ComputerName)
            _sql.AppendFormat("'{0}', ", [GLOBAL].SateliteProductName)
            _sql.AppendFormat("'{0}', ", sqlEscape(formName))
            _sql.AppendFormat("{0}, ", element)
            _sql.AppendFormat("'{0}', ", "PROCNASA")
            _sql.AppendFormat("'{0}', GETDATE(), ", sqlEscape(mUser.Iniciales))
            _sql.AppendFormat("'{0}', GETDATE())", sqlEscape(mUser.Iniciales))
            Dim retorno As Integer = SqlHelper.ExecuteNonQuery(_sql.ToString(), [GLOBAL].CONFIG.CONN_STRING_SIST)
            ' Runs only after the PRO_ERRORES insert has returned. Its own failures are shown by
            ' its own catch, and its result is ignored, so retorno reflects the main insert alone.
            push_errorDbMinetra_(mUser, eEx, formName, element)

            Return retorno
        Catch ex As Exception
            MessageBox.Show("Hubo un problema en el registro de errores" + vbLf + vbLf + ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Does nothing and returns 0 unless GLOBAL reports the DbMinetra connection as YES and a user
    ''' is given.
    ''' </summary>
    Public Shared Function push_bitacoraDbMinetra_(ByVal mUser As CLS_USUARIO, ByVal Mensaje As String, ByVal Tipo As Integer, formName As String, element As Integer) As Integer
        ' The statement goes to CONFIG_CORP.DbMinetraConnectionString, not to the system
        ' connection used by push_bitacora_. A failed insert quietly returns 0; errors while
        ' building the text show a message box and also end at 0.
        Try
            If [GLOBAL].ConnectionExistsDbMinetra = CLS_ENUMERATORS.eBoolean.YES AndAlso (Not mUser Is Nothing) Then
                If Mensaje Is Nothing Then Mensaje = String.Empty

                Dim _sql As New Text.StringBuilder("INSERT INTO BIT_BITACORA (BIT_USUARIO, BIT_FECHA, BIT_HORA, BIT_TIPO, BIT_MENSAJE, BIT_PC, BIT_PRODUCTO, BIT_MODULO, BIT_ELEMENTO, BIT_PROYECTO, CREADO_POR, CREADO_EN, ACTUALIZADO_POR, ACTUALIZADO_EN) VALUES ")
                _sql.AppendLine()
                _sql.AppendFormat("({0}, ", mUser.ID.ToString)
                _sql.AppendFormat("CONVERT(DATETIME,CONVERT(VARCHAR(10),GETDATE(),101)),'{0}', ", DateTime.Now.ToShortTimeString)
                _sql.AppendFormat("{0}, ", Tipo.ToString)
                _sql.AppendFormat("'{0}', ", sqlEscape(Mensaje))
                _sql.AppendFormat("'{0}', ", SystemInformation.ComputerName)
                _sql.AppendFormat("'{0}', ", [GLOBAL].SateliteProductName)
                _sql.AppendFormat("'{0}', ", sqlEscape(formName))
                _sql.AppendFormat("'{0}', ", sqlEscape(mUser.Iniciales))
                _sql.AppendFormat("{0}, ", element)
                ' The project code goes in unquoted, so it is written as a number rather than as
                ' text.
                _sql.AppendFormat("{0}, ", [GLOBAL].CONFIG.ProjectCode)
                _sql.Append("1, '1', '1', '01', '1', '1', '1', '1', ")
                _sql.AppendFormat("'{0}', ", "PROCNASA")
                _sql.AppendFormat("'{0}', ", sqlEscape(mUser.Nombre))

                Try ' añadido para errores
                    Dim retorno As Integer = SqlHelper.ExecuteNonQuery(_sql.ToString(), [GLOBAL].CONFIG_CORP.DbMinetraConnectionString)

                    Return retorno
                Catch
                    Return 0
                End Try
            End If
        Catch ex As Exception
            MessageBox.Show("Hubo un problema en el registro de actividades" + vbLf + vbLf + ex.Message)
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Writes only when the DbMinetra connection flag is YES; otherwise it returns 0.
    ''' </summary>
    Public Shared Function push_errorDbMinetra_(mUser As CLS_USUARIO, eEx As Exception, formName As String, element As Integer) As Integer
        ' Unlike push_bitacoraDbMinetra_, there is no check for a missing user here, and insert
        ' failures are not silenced: any exception shows the message box. The method returns 0
        ' whenever the flag is not YES or an exception occurs.
        Try
            If [GLOBAL].ConnectionExistsDbMinetra = CLS_ENUMERATORS.eBoolean.YES Then
                ' Same call-stack extraction as push_error_: from the last "en" in the trace to
                ' the end, trimmed.
                Dim callstack As String = eEx.StackTrace.Substring(eEx.StackTrace.LastIndexOf("en")).Trim()

                Dim _sql As New Text.StringBuilder("INSERT INTO ERR_ERRORES (ERR_USUARIO, ERR_FECHA, ERR_HORA, ERR_MODULO, ERR_CALLSTACK, ERR_MENSAJE, ERR_PC, ERR_PRODUCTO, ERR_FORMA, ERR_ELEMENTO, ERR_PROYECTO, CREADO_POR, CREADO_EN, ACTUALIZADO_POR, ACTUALIZADO_EN) VALUES ")
                _sql.AppendLine()
                _sql.AppendFormat("({0}, ", mUser.ID.ToString)
                _sql.AppendFormat("CONVERT(DATETIME,CONVERT(VARCHAR(10),GETDATE(),101)),'{0}', ", DateTime.Now.ToShortTimeString)
                _sql.AppendFormat("'{0}', '{1}', '{2}', ", sqlEscape(eEx.TargetSite.Name), sqlEscape(callstack), sqlEscape(eEx.Message))
                _sql.AppendFormat("'{0}', ", SystemInformation.ComputerName)
                _sql.AppendFormat("'{0}', ", [GLOBAL].SateliteProductName)
                _sql.AppendFormat("'{0}', ", sqlEscape(formName))
                _sql.AppendFormat("'{0}', ", sqlEscape(mUser.Iniciales))
                _sql.AppendFormat("{0}, ", element)
                _sql.AppendFormat("{0}, ", [GLOBAL].CONFIG.ProjectCode)
                _sql.Append("1, '1', '1', '01', '1', '1', '1', '1', ")
                _sql.AppendFormat("'{0}', ", "PROCNASA")
                _sql.AppendFormat("'{0}', ", sqlEscape(mUser.Nombre))

                Return SqlHelper.ExecuteNonQuery(_sql.ToString(), [GLOBAL].CONFIG_CORP.DbMinetraConnectionString)
            End If
        Catch ex As Exception
            MessageBox.Show("Hubo un problema en el registro de errores" + vbLf + vbLf + ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns a one-row table holding the newest INFO_BITACORA entry, ordered by date and then
    ''' hour. The table is empty when the log has no rows, and the result is Nothing if the query
    ''' throws, after a message box.
    ''' </summary>
    Public Shared Function getRespaldosBitacoraInfo_() As DataTable
        Dim dt As DataTable = Nothing
        Try
            dt = SqlHelper.ExecuteDatatable("select top 1 bitacora_fecha,bitacora_mensaje from INFO_BITACORA order by bitacora_fecha desc,bitacora_hora desc", [GLOBAL].CONFIG.CONN_STRING_SIST)
        Catch ex As Exception
            MessageBox.Show("Hubo un problema al obtener registros de la bitácora" + vbLf + vbLf + ex.Message)
        End Try

        Return dt
    End Function

    Public Shared Function getLastBackupBitacoraInfo_() As DataTable
        Dim dt As DataTable = Nothing
        Try
            ' The LIKE pattern matches messages that contain "respaldo" with "Ok" somewhere after
            ' it; whether letter case matters depends on the database collation. It returns
            ' Nothing on error, as above.
            dt = SqlHelper.ExecuteDatatable("select top 1 bitacora_fecha,bitacora_mensaje from INFO_BITACORA where BITACORA_MENSAJE like '%respaldo%Ok%' order by bitacora_fecha desc,bitacora_hora desc", [GLOBAL].CONFIG.CONN_STRING_SIST)
        Catch ex As Exception
            MessageBox.Show("Hubo un problema al obtener registros de la bitácora" + vbLf + vbLf + ex.Message)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Selects which part of the text StringLimit keeps when it has to shorten it: the start, the
    ''' end, or both ends.
    ''' </summary>
    Public Enum eStringLimitMethod
        CutAtEnd = 0
        CutAtStart = 1
        CutInHalf = 2
    End Enum

    ''' <summary>
    ''' Overload that keeps the start of the text (CutAtEnd).
    ''' </summary>
    Public Shared Function StringLimit(String_ As String, MaxLength_ As Integer, ExtraString_ As String) As String
        Return StringLimit(String_, MaxLength_, ExtraString_, eStringLimitMethod.CutAtEnd)
    End Function

    ''' <summary>
    ''' Shortens String_ to at most MaxLength_ characters. When something was actually removed and
    ''' ExtraString_ is given, part of the kept text is overwritten with ExtraString_ (itself cut to
    ''' MaxLength_), so the result never exceeds MaxLength_. The three guards below: Nothing returns
    ''' Nothing, an empty string comes back as is, and a zero or negative limit gives an empty
    ''' string.
    ''' </summary>
    Public Shared Function StringLimit(String_ As String, MaxLength_ As Integer, ExtraString_ As String, Method As eStringLimitMethod) As String
        Try
            If (String_ Is Nothing) Then Return Nothing
            If (String_.ToString().Length <= 0) Then Return String_
            If (MaxLength_ <= 0) Then Return String.Empty

            Dim retVal As String = String_.ToString().Substring(0, Math.Min(String_.ToString().Length, MaxLength_))

            Select Case Method
                Case eStringLimitMethod.CutAtStart
                    ' CutAtStart keeps the last MaxLength_ characters, and the marker replaces
                    ' their first characters. Example: "abcdefghij" with 6 and "..." keeps
                    ' "efghij" and returns "...hij".
                    retVal = String_.ToString().Substring(String_.ToString().Length - Math.Min(String_.ToString().Length, MaxLength_), Math.Min(String_.ToString().Length, MaxLength_))
                    If Not (ExtraString_ Is Nothing) Then
                        ' retVal is shorter than the input only when characters were removed, so
                        ' text that already fits never gets a marker.
                        If (retVal.Length < String_.ToString().Length) Then
                            Dim extraString_aux As String = ExtraString_.ToString.Substring(0, Math.Min(ExtraString_.ToString().Length, MaxLength_))

                            retVal = extraString_aux & retVal.Substring(extraString_aux.Length, retVal.Length - extraString_aux.Length)
                        End If
                    End If
                Case eStringLimitMethod.CutInHalf
                    ' Obtiene las cadenas partidas por la mitad de la longitud máxima
                    Dim HalfMaxLength1 As Integer = Math.Ceiling(Math.Min(String_.ToString().Length, MaxLength_) / 2)
                    Dim HalfMaxLength2 As Integer = Math.Min(String_.ToString().Length, MaxLength_) - HalfMaxLength1
                    retVal = String_.ToString().Substring(0, HalfMaxLength1) & String_.ToString().Substring(String_.ToString().Length - HalfMaxLength2, HalfMaxLength2)

                    If Not (ExtraString_ Is Nothing) Then
                        If (retVal.Length < String_.ToString().Length) Then
                            Dim extraString_aux As String = ExtraString_.ToString.Substring(0, Math.Min(ExtraString_.ToString().Length, MaxLength_))

                            ' Determina la posición donde debería comenzar la cadena extra para que quede enmedio de la cadena principal
                            Dim ExtraStringInsertPosition As Integer = Math.Ceiling((retVal.Length - extraString_aux.Length) / 2)

                            ' The marker is inserted and the same number of characters is then
                            ' removed right after it, so the length stays the same. Continuing the
                            ' example with "...": the position is ceil((6 - 3) / 2) = 2, the
                            ' insert gives "ab...chij", and removing 3 characters at index 5
                            ' leaves "ab...j".
                            retVal = retVal.Insert(ExtraStringInsertPosition, extraString_aux)
                            retVal = retVal.Remove(ExtraStringInsertPosition + extraString_aux.Length, extraString_aux.Length)
                        End If
                    End If
                Case Else
                    retVal = String_.ToString().Substring(0, Math.Min(String_.ToString().Length, MaxLength_))
                    If Not (ExtraString_ Is Nothing) Then
                        If (retVal.Length < String_.ToString().Length) Then
                            Dim extraString_aux As String = ExtraString_.ToString.Substring(0, Math.Min(ExtraString_.ToString().Length, MaxLength_))

                            ' CutAtEnd drops as many kept characters from the end as the marker is
                            ' long, then appends the marker. Example: "abcdefghij" with 6 and
                            ' "..." becomes "abcdef" and then "abc...".
                            retVal = retVal.Substring(0, retVal.Length - extraString_aux.Length) & extraString_aux
                        End If
                    End If
            End Select

            Return retVal
        Catch ex As Exception
            ' The new exception carries only the original message text, not the original exception
            ' as its inner exception, so the original stack trace is lost.
            Throw New Exception(String.Format("Error al cortar cadena." + vbLf + vbLf + "Detalles: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Limpia de caracteres extraños una cadena
    ''' </summary>
    ''' <param name="Str"></param>
    ''' <returns></returns>
    ''' <remarks>Algunos caracteres extraños pueden sobrevivir (foráneos o especiales)</remarks>
    Public Shared Function RemoveSpecialCharacters(Str As String) As String
        ' Blank, whitespace-only or Nothing input returns an empty string. Otherwise the text is
        ' encoded with the code page named "Cyrillic", the bytes are read back as UTF-8, and the
        ' regex then deletes everything except ASCII letters, digits, '.' and '-'. Spaces are
        ' removed as well, so "Ab c-1.2" becomes "Abc-1.2".
        Dim retVal As String = String.Empty
        Try
            If Not IsDBNull(Str) AndAlso Not String.IsNullOrWhiteSpace(Str) Then
                Dim bytes As Byte() = Text.Encoding.GetEncoding("Cyrillic").GetBytes(Str)
                Dim s As String = Text.Encoding.UTF8.GetString(bytes)
                Dim rgx As New Text.RegularExpressions.Regex("[^a-zA-Z0-9.-]")
                retVal = rgx.Replace(s, String.Empty)
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Error al limpiar cadena extraña." + vbLf + vbLf + "Detalles: {0}", ex.Message))
        End Try
        Return retVal
    End Function

    ''' <summary>
    ''' Unit used to size segments in SplitDate. None yields one row covering the whole range, and
    ''' Auto lets SplitDate pick the unit.
    ''' </summary>
    Public Enum eSplitDateMode
        None
        Auto
        Seconds
        Minutes
        Hours
        Days
        Weeks
        Months
        Years
    End Enum

    ''' <summary>
    ''' Builds a table of StartDate/EndDate rows that cut the range into about Segments pieces. It
    ''' trims both dates to whole seconds, widens date-only ranges to end at 23:59:59, counts how
    ''' many seconds, minutes, hours, days, weeks, months and years the range spans, picks a unit,
    ''' and walks forward one per-chunk length at a time. Each segment but the last ends one second
    ''' before the next one starts.
    ''' </summary>
    Public Shared Function SplitDate(StartDate As DateTime, EndDate As DateTime, Segments As Integer, SplitMode As eSplitDateMode) As DataTable
        Try
            ' Ajusta las fechas, por si es que se les proporcionaron milisegundos
            StartDate = New DateTime(StartDate.Year, StartDate.Month, StartDate.Day, StartDate.Hour, StartDate.Minute, StartDate.Second)
            EndDate = New DateTime(EndDate.Year, EndDate.Month, EndDate.Day, EndDate.Hour, EndDate.Minute, EndDate.Second)
            ' Los momentos del día (en segundos) se toman en cuenta si alguna de las fechas los tiene
            Dim HasTime As Boolean = (StartDate.TimeOfDay.TotalSeconds > 1) OrElse (EndDate.TimeOfDay.TotalSeconds > 1)
            If Not (HasTime) Then
                StartDate = StartDate.Date
                EndDate = EndDate.Date
            End If
            Dim SameDay As Boolean = False
            ' SameDay is only True when both dates fall on the same calendar day and the end is at
            ' midnight, meaning the caller gave a single date with no end time.
            If (StartDate.Date = EndDate.Date) Then
                ' Si el día de la fecha inicio es igual al día de la fecha de termino Y la hora de la fecha de termino es igual a cero, entonces se debe comparar también la hora
                SameDay = (EndDate.TimeOfDay.TotalSeconds < 1)
            End If
            Dim AddOneTwoRows As Boolean = False
            ' In each of these cases the end is moved to 23:59:59 of its own day so that the last
            ' day is fully included. AddOneTwoRows records this so that the last row later keeps
            ' that 23:59:59 instead of losing another second.
            If Not (HasTime) OrElse SameDay OrElse (EndDate.TimeOfDay.TotalSeconds < 1) Then
                ' La fecha de termino debe caer al final del día (2359)
                AddOneTwoRows = True
                EndDate = EndDate.AddDays(1).AddSeconds(-1)
            End If
            ' This check runs after the end adjustment, so a start and end on the same day without
            ' times pass it. The exception is wrapped by the catch at the end with the general
            ' splitting message.
            If (StartDate > EndDate) Then
                ' Sin importar si se toman en cuenta o no el momento del día, NO PUEDE suceder que la fecha de inicio sea mayor o igual que la fecha de final. Sería un error lógico.
                Throw New Exception("La fecha de inicio no puede ser mayor o igual a la fecha de termino!")
            End If
            ' Calcula la diferencia en segundos
            Dim TotalSeconds As Long = DateDiff(DateInterval.Second, StartDate, EndDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1
            ' Determina el número de minutos entre las fechas
            Dim TotalMinutes As Long = DateDiff(DateInterval.Minute, StartDate.AddSeconds(-StartDate.Second), EndDate.AddSeconds(-EndDate.Second), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
            ' The whole-minute difference plus one when either date has a time. For the whole day,
            ' 00:00 to 23:59 gives 1439, and the end time is above zero, so the total is 1440. The
            ' hour and day counts below use the same pattern.
            TotalMinutes += If(CBool((StartDate.TimeOfDay.TotalSeconds > 0) OrElse (EndDate.TimeOfDay.TotalSeconds > 0)), 1, 0)
            ' Calcula el número de horas entre las fechas
            Dim TotalHours As Long = DateDiff(DateInterval.Hour, StartDate.AddMinutes(-StartDate.Minute).AddSeconds(-StartDate.Second), EndDate.AddMinutes(-EndDate.Minute).AddSeconds(-EndDate.Second), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
            ' Whole day: hours 0 to 23 give a difference of 23, plus one = 24.
            TotalHours += If(CBool((StartDate.TimeOfDay.TotalMinutes > 0) OrElse (EndDate.TimeOfDay.TotalMinutes > 0)), 1, 0)
            ' Número de días
            Dim TotalDays As Long = DateDiff(DateInterval.Day, StartDate.Date, EndDate.Date, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
            ' Whole day: both dates fall on the same date, so the difference is 0, plus one
            ' because the end has a time = 1 day.
            TotalDays += If(CBool((StartDate.TimeOfDay.TotalHours > 0) OrElse (EndDate.TimeOfDay.TotalHours > 0)), 1, 0)
            ' Número de semanas
            Dim TotalWeeks As Long = Math.Ceiling(DateDiff(DateInterval.Day, StartDate.Date.AddDays(-StartDate.DayOfWeek), EndDate.Date.AddDays(7 - (EndDate.DayOfWeek + 1)), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) / 7)
            ' Longitud en meses
            Dim TotalMonths As Long = 0
            Dim Month As DateTime = New DateTime(StartDate.Year, StartDate.Month, 1)
            ' Steps from the first of the start's month in whole months until passing EndDate, so
            ' this counts the calendar months the range touches: a range inside one month gives 1.
            While (Month < EndDate)
                Month = Month.AddMonths(1)
                TotalMonths += 1
            End While
            ' Númeo de años
            Dim TotalYears As Long = 0
            ' Counts the calendar years touched, inclusive: a range that stays within one year
            ' gives 1.
            For iYear = StartDate.Year To EndDate.Year
                TotalYears += 1
            Next
            ' Para hacer el código más mantenible, las longitudes totales en las unidades de tiempo se hacen variables generales
            Dim LengthUnit As eSplitDateMode = eSplitDateMode.None
            Dim TotalLength As Integer = 1
            Dim Chunks As Integer = Segments
            ' With Segments at 1 or less, the unit stays None and TotalLength stays 1, which
            ' produces a single row for the whole range.
            If (Chunks > 1) Then
                Select Case SplitMode
                    ' A length of 0 makes the cap below set Chunks to 0; the guard before the loop
                    ' then restores one chunk, so None also yields a single row.
                    Case eSplitDateMode.None
                        LengthUnit = eSplitDateMode.None
                        TotalLength = 0
                    Case eSplitDateMode.Auto
                        ' Auto tries years, months, weeks, days, hours, minutes and seconds in
                        ' that order and takes the first unit that has at least Chunks units and
                        ' clears the size thresholds of every smaller unit. Example: a whole day
                        ' with Segments 4 fails years, months, weeks and days, because each count
                        ' is 1, and gets Hours with 24. If nothing matches, the unit stays None
                        ' with length 1.
                        If (Chunks <= TotalYears) AndAlso (TotalYears > 1) AndAlso (TotalMonths > 1) AndAlso (TotalWeeks > 1) AndAlso (TotalDays > 1) AndAlso (TotalHours > 24) AndAlso (TotalMinutes > 60) AndAlso (TotalSeconds > 60) Then
                            LengthUnit = eSplitDateMode.Years
                            TotalLength = TotalYears
                        ElseIf (Chunks <= TotalMonths) AndAlso (TotalMonths > 1) AndAlso (TotalWeeks > 1) AndAlso (TotalDays > 1) AndAlso (TotalHours > 24) AndAlso (TotalMinutes > 60) AndAlso (TotalSeconds > 60) Then
                            LengthUnit = eSplitDateMode.Months
                            TotalLength = TotalMonths
                        ElseIf (Chunks <= TotalWeeks) AndAlso (TotalWeeks > 1) AndAlso (TotalDays > 1) AndAlso (TotalHours > 24) AndAlso (TotalMinutes > 60) AndAlso (TotalSeconds > 60) Then
                            LengthUnit = eSplitDateMode.Weeks
                            TotalLength = TotalWeeks
                        ElseIf (Chunks <= TotalDays) AndAlso (TotalDays > 1) AndAlso (TotalHours > 24) AndAlso (TotalMinutes > 60) AndAlso (TotalSeconds > 60) Then
                            LengthUnit = eSplitDateMode.Days
                            TotalLength = TotalDays
                        ElseIf (Chunks <= TotalHours) AndAlso (TotalHours > 1) AndAlso (TotalMinutes > 60) AndAlso (TotalSeconds > 60) Then
                            LengthUnit = eSplitDateMode.Hours
                            TotalLength = TotalHours
                        ElseIf (Chunks <= TotalMinutes) AndAlso (TotalMinutes > 1) AndAlso (TotalSeconds > 60) Then
                            LengthUnit = eSplitDateMode.Minutes
                            TotalLength = TotalMinutes
                        ElseIf (Chunks <= TotalSeconds) Then
                            LengthUnit = eSplitDateMode.Seconds
                            TotalLength = TotalSeconds
                        End If
                    Case eSplitDateMode.Seconds
                        LengthUnit = eSplitDateMode.Seconds
                        TotalLength = TotalSeconds
                    Case eSplitDateMode.Minutes
                        LengthUnit = eSplitDateMode.Minutes
                        TotalLength = TotalMinutes
                    Case eSplitDateMode.Hours
                        LengthUnit = eSplitDateMode.Hours
                        TotalLength = TotalHours
                    Case eSplitDateMode.Days
                        LengthUnit = eSplitDateMode.Days
                        TotalLength = TotalDays
                    Case eSplitDateMode.Weeks
                        LengthUnit = eSplitDateMode.Weeks
                        TotalLength = TotalWeeks
                    Case eSplitDateMode.Months
                        LengthUnit = eSplitDateMode.Months
                        TotalLength = TotalMonths
                    Case eSplitDateMode.Years
                        LengthUnit = eSplitDateMode.Years
                        TotalLength = TotalYears
                End Select
            Else
                Chunks = 1
            End If
            ' A range cannot be split into more pieces than it has units: asking for 10 hourly
            ' chunks of a 6-hour span gives 6.
            If (Chunks > TotalLength) Then
                Chunks = TotalLength
            End If
            ' La longitud entera de cada Chunk
            TotalLength = If(Chunks > 0, TotalLength / Chunks, 0)
            ' Construye la tabla
            Dim Result As New DataTable(String.Format("SplitInfo_{0}_{1}", LengthUnit.ToString(), TotalLength))
            Result.Columns.Add("StartDate", GetType(String))
            Result.Columns.Add("EndDate", GetType(String))
            Dim Last As DateTime = StartDate ' La última posición determinada
            Dim NextPos As DateTime = Nothing ' La siguiente posición
            If (TotalLength <= 0) Then
                Chunks = 1
            End If
            ' Each row starts where the previous boundary fell. Both columns are String, so the
            ' DateTime values are stored as text in the current culture, and CDate below parses
            ' them back.
            For iPos = 1 To Chunks
                Dim LastChunk As Boolean = (iPos >= Chunks)
                Dim EndNextTime As Boolean = True
                NextPos = Nothing
                ' Calcula la siguiente posición
                Dim Row As DataRow = Result.NewRow()
                Row("StartDate") = Last
                If Not LastChunk Then
                    Select Case LengthUnit
                        Case eSplitDateMode.Years
                            ' Year boundaries fall on January 1 of a later year, so the first
                            ' chunk runs only to the end of the starting year plus whole years,
                            ' and can be shorter than the others.
                            NextPos = New DateTime(Last.Year + TotalLength, 1, 1)
                        Case eSplitDateMode.Months
                            ' Month boundaries fall on the first of the month TotalLength months
                            ' later, whatever day the chunk started on.
                            NextPos = Last.Date.AddMonths(TotalLength).AddDays(1 - Last.Day)
                        Case eSplitDateMode.Weeks
                            ' Week boundaries are moved back to Sunday, matching the Sunday-based
                            ' week count above.
                            NextPos = Last.Date.AddDays((7 * TotalLength) - CInt(Last.DayOfWeek))
                        Case eSplitDateMode.Days
                            NextPos = Last.Date.AddDays(TotalLength)
                        Case eSplitDateMode.Hours
                            ' Hour boundaries drop the minutes and seconds of Last, so chunks line
                            ' up with whole hours.
                            NextPos = Last.AddMinutes((TotalLength * 60) - Last.TimeOfDay.Minutes).AddSeconds(-Last.TimeOfDay.Seconds)
                        Case eSplitDateMode.Minutes
                            NextPos = Last.AddSeconds((TotalLength * 60) - Last.TimeOfDay.Seconds)
                        Case eSplitDateMode.Seconds
                            NextPos = Last.AddSeconds(TotalLength)
                        Case Else
                            NextPos = EndDate
                    End Select
                Else
                    NextPos = EndDate
                    ' The last row ends at EndDate. One second is subtracted only when the row
                    ' does not start at EndDate, the end was not moved to 23:59:59, and EndDate
                    ' falls on a whole minute. Example: a whole day in 6-hour chunks yields
                    ' 00:00:00-05:59:59 through 18:00:00-23:59:59.
                    EndNextTime = ((CDate(Row("StartDate")) <> NextPos) AndAlso Not (AddOneTwoRows) AndAlso (NextPos.TimeOfDay.Seconds <= 0))
                End If
                Row("EndDate") = NextPos.AddSeconds(If(EndNextTime, -1, 0))
                Result.Rows.Add(Row)
                Last = NextPos
            Next
            Return Result
        Catch ex As Exception
            Throw New Exception(String.Format("Error al separar fechas en segmentos." + vbLf + vbLf + "Detalles: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Overload that lets SplitDate pick the unit (Auto).
    ''' </summary>
    Public Shared Function SplitDate(StartDate As DateTime, EndDate As DateTime, Segments As Integer) As DataTable
        Return SplitDate(StartDate, EndDate, Segments, eSplitDateMode.Auto)
    End Function

    ''' <summary>
    ''' Splits the name on spaces, cleans each part with RemoveSpecialCharacters, then takes the
    ''' next unused character from each part in turn until the target count is reached. Parts that
    ''' clean to nothing are skipped, and blank or Nothing input gives an empty string.
    ''' </summary>
    Public Shared Function GetNameInitials(FullName As String, NumChars As Integer) As String
        Try
            Dim FullNameSplit() As String = (If(String.IsNullOrWhiteSpace(FullName), String.Empty, FullName)).Split(New String() {" "}, StringSplitOptions.RemoveEmptyEntries)
            ' Holds the characters taken so far from each part, in the same order as
            ' FullNameSplit.
            Dim FullNameSplitNoSpecialChars(0 To FullNameSplit.Length - 1) As String
            ' piezas del nombre
            Dim count As Integer = 0
            For nameGroup = 0 To FullNameSplit.Length - 1
                FullNameSplit(nameGroup) = RemoveSpecialCharacters(FullNameSplit(nameGroup))
                count += FullNameSplit(nameGroup).Length
                FullNameSplitNoSpecialChars(nameGroup) = String.Empty
            Next nameGroup
            '
            ' Determina el mínimo numero de caracteres posibles a obtener, si es que no se proporcionó
            If (NumChars <= 0) Then
                ' With no NumChars the target is one character per part and otherwise NumChars, both
                ' capped at the total number of cleaned letters. For example, "Abc Def" gives "AD"
                ' by default, "ABD" with 3, and "ABCDEF" with 10.
                count = Math.Min(FullNameSplit.Length, count)
            ElseIf (NumChars < count) Then
                count = NumChars
            End If
            Dim retVal As String = String.Empty
            Dim NameGroup_ As Integer = 0
            If (FullNameSplit.Length > 0) Then
                ' The loop body always runs at least once. It stops because the target never
                ' exceeds the total number of cleaned letters; with no letters at all, the target
                ' is 0 and the first pass ends it.
                Do
                    ' Obtiene el siguiente substring del nombre
                    If Not (String.IsNullOrWhiteSpace(FullNameSplit(NameGroup_))) AndAlso (FullNameSplitNoSpecialChars(NameGroup_).Length < FullNameSplit(NameGroup_).Length) Then
                        FullNameSplitNoSpecialChars(NameGroup_) &= FullNameSplit(NameGroup_)(FullNameSplitNoSpecialChars(NameGroup_).Length)
                    End If
                    ' Avanza, y resetea el contador de nombres lo necesario
                    NameGroup_ += 1
                    ' After the last part, the loop returns to the first part, which is what
                    ' alternates the letters between parts.
                    If (NameGroup_ >= FullNameSplit.Length) Then NameGroup_ = 0
                    '
                    Dim TempInitials As New Text.StringBuilder
                    For charNum = 0 To FullNameSplitNoSpecialChars.Length - 1
                        TempInitials.Append(FullNameSplitNoSpecialChars(charNum))
                    Next charNum
                    retVal = TempInitials.ToString()
                Loop While (retVal.Length < count)
            End If
            ' The initials are always returned in upper case, whatever the case of the input.
            Return retVal.ToUpper()
        Catch ex As Exception
            Throw New Exception(String.Format("Error al obtener iniciales del nombre." + vbLf + vbLf + "Detalles: {0}", ex.Message))
        End Try
    End Function

    Public Shared Function GetNameInitials(FullName As String) As String
        Return GetNameInitials(FullName, 0)
    End Function

    ''' <summary>
    ''' True for anything Convert.FromBase64String accepts, including an empty or whitespace-only
    ''' string and plain words whose length is a multiple of 4, such as "abcd". Nothing makes the
    ''' call throw, so it returns False.
    ''' </summary>
    Public Shared Function IsBase64String(str As String) As Boolean
        Try
            Convert.FromBase64String(str)
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the text of a DescriptionAttribute on the enum member if there is one, otherwise the
    ''' member name. Combined flag values and values that are not defined as members have no
    ''' matching field, so their ToString text is returned, for example "A, B" or a number. Nothing
    ''' returns Nothing.
    ''' </summary>
    Public Shared Function GetEnumDescription(EnumConstant As [Enum]) As String
        Try
            If (EnumConstant Is Nothing) Then Return Nothing

            Dim fi As Reflection.FieldInfo = EnumConstant.GetType().GetField(EnumConstant.ToString())
            If (fi IsNot Nothing) Then
                Dim attributes As DescriptionAttribute() = fi.GetCustomAttributes(GetType(DescriptionAttribute), False)

                If (attributes.Length > 0) Then
                    Return attributes(0).Description
                Else
                    Return EnumConstant.ToString()
                End If
            Else
                Return EnumConstant.ToString()
            End If
        Catch
            ' If the reflection lookup throws, ToString is tried once more; if that also throws,
            ' the function ends without a Return and yields Nothing.
            Try
                Return EnumConstant.ToString()
            Catch

            End Try
        End Try
    End Function

    ''' <summary>
    ''' One description per value, in the order Enum.GetValues returns them; a type that is Nothing
    ''' or is not an enum gives Nothing instead of an empty list.
    ''' </summary>
    Public Shared Function GetEnumDescriptions(EnumType As System.Type) As List(Of String)
        Try
            If (EnumType Is Nothing) OrElse Not (EnumType.IsEnum) Then Return Nothing

            Dim enumVals As Array = [Enum].GetValues(EnumType)
            Dim listOfDescrs As New List(Of String)()

            For Each enumVal As [Enum] In enumVals
                listOfDescrs.Add(GetEnumDescription(enumVal))
            Next enumVal

            Return listOfDescrs
        Catch ex As Exception
            Throw New Exception(String.Format("Error al obtener descripción de Enum." + vbLf + vbLf + "Detalles: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Scores one point for each check passed, 0 to 5, and converts the score to eSecurityLevel.
    ''' Blank input returns NONE directly. Example: "abc123" scores 2 (letter and digit);
    ''' "Abc123!xyz1" scores 5.
    ''' </summary>
    Public Shared Function GetPasswordSecurityLevel(password As String) As CLS_ENUMERATORS.eSecurityLevel
        If (String.IsNullOrWhiteSpace(password)) Then Return CLS_ENUMERATORS.eSecurityLevel.NONE

        Dim SecurityLevel As Integer = 0

        ' Validación No. 1: “Que contenga al menos 1 caracter alfabético”
        Dim lettersOnlyRegex_ As New Text.RegularExpressions.Regex("[A-Za-z]")
        If (lettersOnlyRegex_.Match(password).Success) Then : SecurityLevel += 1 : End If
        '
        ' Validación No. 2: “Que contenga al menos 1 caracter numérico”
        Dim digitsOnlyRegex_ As New Text.RegularExpressions.Regex("[0-9]")
        If (digitsOnlyRegex_.Match(password).Success) Then : SecurityLevel += 1 : End If
        '
        ' Validación No. 3: “Que contenga al menos 1 un caracter especial (Ejemplos: *,)-_?&%$#)”
        Dim charsOnlyRegex_ As New Text.RegularExpressions.Regex("[^A-Za-z0-9._ñÑÇçãâëêîôûŸÿäöü]")
        ' Any character other than ASCII letters, digits, '.', '_' and the listed accented letters
        ' counts as special, so a space or '!' earns the point, but 'ñ' does not.
        If (charsOnlyRegex_.Match(password).Success) Then : SecurityLevel += 1 : End If
        '
        ' Validación No. 4: “Que contenga al menos 1, caracter en mayúscula”
        Dim upperCaseOnlyRegex_ As New Text.RegularExpressions.Regex("[A-ZÑÇÑÇÂËÊÎÔÛÄÖÜ]")
        ' Only ASCII capitals and the listed accented capitals count; lower-case accented letters
        ' do not.
        If (upperCaseOnlyRegex_.IsMatch(password)) Then : SecurityLevel += 1 : End If
        '
        ' Validción No. 5: “Mayor a 10 caracteres”
        If (password.Length >= 10) Then : SecurityLevel += 1 : End If
        '
        Return CType(SecurityLevel, CLS_ENUMERATORS.eSecurityLevel)
    End Function

    ''' <summary>
    ''' First asks WMI for Win32_NetworkAdapter entries; if that yields nothing, it uses the .NET
    ''' interface list and prefers an adapter named "Local Area Connection" or its Spanish name,
    ''' then the first Ethernet or Wi-Fi adapter by name order. WMI gives a colon-separated address,
    ''' while PhysicalAddress.ToString gives bare hex digits, so the format depends on which source
    ''' answered.
    ''' </summary>
    Public Shared Function PhysicalAddress() As String
        Try
            Try
                Using searcher As New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_NetworkAdapter")
                    Dim queryCollection As ManagementObjectCollection = searcher.Get()
                    Dim macAddress As String

                    If queryCollection IsNot Nothing Then
                        If queryCollection.Count > 0 Then
                            For Each wmo As ManagementObject In queryCollection
                                macAddress = CStr(wmo("MacAddress"))
                                ' The loop stops at the first adapter with no MAC address, so
                                ' later adapters in the WMI list are never examined, and the
                                ' method falls through to the .NET lookup.
                                If String.IsNullOrWhiteSpace(macAddress) Then Exit For
                                Return macAddress
                            Next
                        End If
                    End If
                End Using
            Catch ex As Exception

            End Try

            Dim nics() As Net.NetworkInformation.NetworkInterface = Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()

            If (Not nics Is Nothing) AndAlso (Not nics.Length <= 0) Then
                nics = (From nic In nics Order By nic.Name).ToArray()
                Dim local_nics() As Net.NetworkInformation.NetworkInterface = (From nic In nics Where (nic.Name.Equals("Local Area Connection", StringComparison.OrdinalIgnoreCase) OrElse nic.Name.Equals("Conexión de área local", StringComparison.OrdinalIgnoreCase))).ToArray()
                If Not (local_nics Is Nothing) AndAlso (Not local_nics.Length <= 0) Then
                    Dim physicalAddress_ As Net.NetworkInformation.PhysicalAddress = local_nics(0).GetPhysicalAddress()
                    ' An adapter with an empty address returns an empty string here, and the
                    ' Ethernet/Wi-Fi fallback is not tried.
                    If Not (physicalAddress_ Is Nothing) Then : Return physicalAddress_.ToString() : End If
                End If
                Dim ethernet_nics() As Net.NetworkInformation.NetworkInterface = (From nic In nics Where (nic.NetworkInterfaceType = Net.NetworkInformation.NetworkInterfaceType.Ethernet OrElse nic.NetworkInterfaceType = Net.NetworkInformation.NetworkInterfaceType.Wireless80211)).ToArray()
                If Not (ethernet_nics Is Nothing) AndAlso Not (ethernet_nics.Length <= 0) Then
                    Dim physicalAddress_ As Net.NetworkInformation.PhysicalAddress = ethernet_nics(0).GetPhysicalAddress()
                    If Not (physicalAddress_ Is Nothing) Then : Return physicalAddress_.ToString() : End If
                End If
            End If

            ' Empty when no adapter qualifies; only errors from the .NET lookup are rethrown,
            ' while WMI errors above are ignored.
            Return String.Empty
        Catch ex As Exception
            Throw New Exception(String.Format("Error al obtener dirección de interfaz de red." + vbLf + vbLf + "Detalles: {0}", ex.Message))
        End Try
    End Function

#Region "Seguridad e Integridad"

    ''' <summary>
    ''' Lowercase hexadecimal MD5 of the UTF-8 bytes: 16 bytes become 32 characters. Nothing is
    ''' hashed as an empty string.
    ''' </summary>
    Public Shared Function GetHash_MD5(plain_text As String) As String
        Try
            Dim data() As Byte = Text.Encoding.UTF8.GetBytes(If(plain_text Is Nothing, String.Empty, plain_text))
            Dim dataHash() As Byte = System.Security.Cryptography.MD5.Create().ComputeHash(data)
            Dim TextDataHashed As New Text.StringBuilder
            For iByte As Integer = 0 To dataHash.Length - 1
                TextDataHashed.Append(dataHash(iByte).ToString("x2"))
            Next
            Return TextDataHashed.ToString()
        Catch ex As Exception
            Throw New Exception(String.Format("Error al obtener hash." + vbLf + vbLf + "Detalles: {0}", ex.Message), ex)
        End Try
    End Function

    ''' <summary>
    ''' Same as GetHash_MD5 but with SHA-256, giving 64 hexadecimal characters.
    ''' </summary>
    Public Shared Function GetHash_SHA256(plain_text As String) As String
        Try
            Dim data() As Byte = Text.Encoding.UTF8.GetBytes(If(plain_text Is Nothing, String.Empty, plain_text))
            Dim dataHash() As Byte = System.Security.Cryptography.SHA256.Create().ComputeHash(data)
            Dim TextDataHashed As New Text.StringBuilder
            For iByte As Integer = 0 To dataHash.Length - 1
                TextDataHashed.Append(dataHash(iByte).ToString("x2"))
            Next
            Return TextDataHashed.ToString()
        Catch ex As Exception
            Throw New Exception(String.Format("Error al obtener hash." + vbLf + vbLf + "Detalles: {0}", ex.Message), ex)
        End Try
    End Function

#End Region

#End Region

#Region "Buscador"

#Region "controles de ayuda"


    ''' <summary>
    ''' Shows the help form modally, using the configured path and the control; the dialog result is
    ''' not used, and the form is disposed when it closes.
    ''' </summary>
    Public Shared Sub ayudaF1_(ByVal xcontrol As System.Windows.Forms.Control)
        Dim AyudaF1 As LORVAVEX.EVRERA.Forms.AyudaF1
        AyudaF1 = New LORVAVEX.EVRERA.Forms.AyudaF1([GLOBAL].CONFIG.PATH_STRING, xcontrol)
        Dim dr As DialogResult

        dr = AyudaF1.ShowDialog()
        AyudaF1.Dispose()

    End Sub

    ''' <summary>
    ''' Overload that passes an empty index.
    ''' </summary>
    Public Shared Sub ayudaF1_(ByVal xcontrol As System.Windows.Forms.Control, ByVal xuser As CLS_USUARIO)
        ayudaF1_(xcontrol, xuser, String.Empty)
    End Sub

    Public Shared Sub ayudaF1_(ByVal xcontrol As System.Windows.Forms.Control, ByVal xuser As CLS_USUARIO, ByVal xindex As String)
        Dim AyudaF1 As LORVAVEX.EVRERA.Forms.AyudaF1
        AyudaF1 = New LORVAVEX.EVRERA.Forms.AyudaF1([GLOBAL].CONFIG.PATH_STRING, xcontrol, xindex, xuser)
        AyudaF1.ShowDialog()
        AyudaF1.Dispose()
    End Sub

    ''' <summary>
    ''' Overload that builds the help form from a message and no configured path.
    ''' </summary>
    Public Shared Sub ayudaF1_(ByVal xcontrol As System.Windows.Forms.Control, ByVal cmsg As String)

        Dim AyudaF1 As LORVAVEX.EVRERA.Forms.AyudaF1
        AyudaF1 = New LORVAVEX.EVRERA.Forms.AyudaF1(xcontrol, cmsg)
        Dim dr As DialogResult

        dr = AyudaF1.ShowDialog()
        AyudaF1.Dispose()

    End Sub

    ''' <summary>
    ''' Same show-and-dispose pattern as ayudaF1_, using the Nota form; the overloads below forward
    ''' a user and index or a message.
    ''' </summary>
    Public Shared Sub Nota_(ByVal xcontrol As System.Windows.Forms.Control)

        Dim Nota As LORVAVEX.EVRERA.Forms.Nota
        Nota = New LORVAVEX.EVRERA.Forms.Nota(xcontrol)
        Dim dr As DialogResult

        dr = Nota.ShowDialog()
        Nota.Dispose()

    End Sub

    Public Shared Sub Nota_(ByVal xcontrol As System.Windows.Forms.Control, ByVal xuser As CLS_USUARIO)
        Nota_(xcontrol, xuser, String.Empty)
    End Sub

    Public Shared Sub Nota_(ByVal xcontrol As System.Windows.Forms.Control, ByVal xuser As CLS_USUARIO, ByVal xindex As String)
        Dim Nota As LORVAVEX.EVRERA.Forms.Nota
        Nota = New LORVAVEX.EVRERA.Forms.Nota(xcontrol, xuser, xindex)
        Nota.ShowDialog()
        Nota.Dispose()
    End Sub

    Public Shared Sub Nota_(ByVal xcontrol As System.Windows.Forms.Control, ByVal cmsg As String)
        Dim nota As LORVAVEX.EVRERA.Forms.Nota
        nota = New LORVAVEX.EVRERA.Forms.Nota(xcontrol, cmsg)
        Dim dr As DialogResult

        dr = nota.ShowDialog()
        nota.Dispose()
    End Sub

#End Region

#Region "Funcion de Ayuda de 1 "

    ''' <summary>
    ''' Shows the lookup form over dt and returns its SelectedRow. It returns Nothing, with a
    ''' warning, when dt is Nothing or has no rows, and also returns Nothing after a message box if
    ''' setting up the form throws.
    ''' </summary>
    Public Shared Function ayudaF4_(ByVal dt As DataTable, _
                                    ByVal Filtro As String, _
                                    ByVal Titulo As String, _
                                    ByVal Campo1 As String, _
                                    ByVal Titulo1 As String, _
                                     Optional ByVal Campo2 As String = "", _
                                     Optional ByVal Titulo2 As String = "", _
                                     Optional ByVal Campo3 As String = "", _
                                     Optional ByVal Titulo3 As String = "") As DataRow
        Dim cnAyuda As ayuda
        Dim sel As DataRow
        sel = Nothing
        Try
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    cnAyuda = New ayuda()
                    With cnAyuda
                        .DataSource = dt
                        .Filtro = Filtro
                        .Caption = Titulo
                        .Campo1 = Campo1
                        .Campo2 = Campo2
                        .Campo3 = Campo3
                        .Titulo1 = Titulo1
                        .Titulo2 = Titulo2
                        .Titulo3 = Titulo3
                    End With

                    cnAyuda.ShowDialog()
                    sel = cnAyuda.SelectedRow
                    cnAyuda.Dispose()
                Else
                    MessageBox.Show("Esta Opción no cuenta con Información para su selección.", "Ayuda", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                MessageBox.Show("Esta Opción no cuenta con Información para su selección.", "Ayuda", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show("Hubo un problema al inicializar la Ayuda" + vbLf + vbLf + ex.Message)
        End Try

        Return sel
    End Function

    ''' <summary>
    ''' Same idea with the AyudaF4 form: the title comes from Descripcion, and the row the form
    ''' reports is returned, or Nothing when no rows, no selection or an error.
    ''' </summary>
    Public Shared Function ayuda_F4(ByVal Descripcion As String, ByVal TablaAyuda As DataTable, _
                                    ByVal PalabraFiltro As String, _
                                    ByVal Columna1 As String, _
                                    ByVal TituloColumna1 As String, _
                                    Optional ByVal Columna2 As String = "", Optional ByVal TituloColumna2 As String = "", _
                                    Optional ByVal Columna3 As String = "", Optional ByVal TituloColumna3 As String = "") As DataRow

        Dim Result As DataRow = Nothing
        Dim Selected As DataRow = Nothing

        Try

            If Not TablaAyuda Is Nothing Then
                If TablaAyuda.Rows.Count > 0 Then
                    Dim frmAyudaF4 As New AyudaF4(TablaAyuda, PalabraFiltro, Columna1, TituloColumna1, Columna2, TituloColumna2, Columna3, TituloColumna3)
                    frmAyudaF4.Text = Descripcion
                    frmAyudaF4.ShowDialog()
                    Selected = frmAyudaF4.RowSelected
                    frmAyudaF4.Dispose()

                    ' Si se selecciono algún registro
                    If Not Selected Is Nothing Then
                        Result = Selected
                    End If
                Else
                    MessageBox.Show("Esta Opción no cuenta con Información para su selección.", "Ayuda", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                MessageBox.Show("Esta Opción no cuenta con Información para su selección.", "Ayuda", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Catch ex As Exception
            MessageBox.Show("Hubo un problema al inicializar la Ayuda" + vbLf + vbLf + ex.Message)
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Hace una llamada al formulario de filtros
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ayudaF4x_(ByVal dt As DataTable, _
                                    ByVal Filtro As String, _
                                    ByVal Titulo As String, _
                                    ByVal Campo1 As String, _
                                    ByVal Titulo1 As String, _
                                     Optional ByVal Campo2 As String = "", _
                                     Optional ByVal Titulo2 As String = "", _
                                     Optional ByVal Campo3 As String = "", _
                                     Optional ByVal Titulo3 As String = "", _
                                     Optional ByVal Campo4 As String = "", _
                                     Optional ByVal Titulo4 As String = "") As DataRow
        Dim sel As DataRow = Nothing
        Dim dr As DataRow = Nothing
        Dim cnAyudaX As ayudaF4x
        Try
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    ' Clone copies only the schema. Column types can only be changed while the
                    ' table has no rows, so every column is made String on the empty copy first,
                    ' and the imported values are then stored as text. The form therefore always
                    ' works on text values, and dt itself is left unchanged.
                    Dim dt1 As DataTable = dt.Clone()

                    For Each col As DataColumn In dt1.Columns
                        If Not col.DataType.Equals(Type.GetType("System.String")) Then
                            col.DataType = Type.GetType("System.String")
                        End If
                    Next

                    For Each dr In dt.Rows
                        dt1.ImportRow(dr)
                    Next

                    cnAyudaX = New ayudaF4x()
                    With cnAyudaX
                        .DataSource = dt1
                        .Filtro = Filtro
                        .Caption = Titulo
                        .Campo1 = Campo1
                        .Campo2 = Campo2
                        .Campo3 = Campo3
                        .Campo4 = Campo4
                        .Titulo1 = Titulo1
                        .Titulo2 = Titulo2
                        .Titulo3 = Titulo3
                        .Titulo4 = Titulo4
                    End With

                    cnAyudaX.ShowDialog()
                    sel = cnAyudaX.SelectedRow
                    cnAyudaX.Dispose()
                Else
                    MessageBox.Show("Esta Opción no cuenta con Información para su selección.", "Ayuda", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                MessageBox.Show("Esta Opción no cuenta con Información para su selección.", "Ayuda", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show("Hubo un problema al inicializar la Ayuda" + vbLf + vbLf + ex.Message)
        End Try

        Return sel
    End Function

    ''' <summary>
    ''' Hace una llamada al formulario de filtros
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function ayudaF4x__CxC(ByVal dt As DataTable, _
                                    ByVal Filtro As String, _
                                    ByVal Titulo As String, byval btnFactura As Boolean, _
                                    ByVal Campo1 As String, _
                                    ByVal Titulo1 As String, _
                                     Optional ByVal Campo2 As String = "", _
                                     Optional ByVal Titulo2 As String = "", _
                                     Optional ByVal Campo3 As String = "", _
                                     Optional ByVal Titulo3 As String = "", _
                                     Optional ByVal Campo4 As String = "", _
                                     Optional ByVal Titulo4 As String = "", _
                                     Optional ByVal Campo5 As String = "", _
                                     Optional ByVal Titulo5 As String = "", _
                                     Optional ByVal Campo6 As String = "", _
                                     Optional ByVal Titulo6 As String = "") As DataRow
        ' Same text-copy approach as ayudaF4x_, with up to six columns and a btnFactura flag
        ' passed to the form before it is shown.
        Dim sel As DataRow = Nothing
        Dim dr As DataRow = Nothing
        Dim cnAyudaX As ayudaF4x__CxC
        Try
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    Dim dt1 As DataTable = dt.Clone()

                    For Each col As DataColumn In dt1.Columns
                        If Not col.DataType.Equals(Type.GetType("System.String")) Then
                            col.DataType = Type.GetType("System.String")
                        End If
                    Next

                    For Each dr In dt.Rows
                        dt1.ImportRow(dr)
                    Next

                    cnAyudaX = New ayudaF4x__CxC
                    With cnAyudaX
                        .DataSource = dt1
                        .Filtro = Filtro
                        .Caption = Titulo
                        .Campo1 = Campo1
                        .Campo2 = Campo2
                        .Campo3 = Campo3
                        .Campo4 = Campo4
                        .Campo5 = Campo5
                        .Campo6 = Campo6
                        .Titulo1 = Titulo1
                        .Titulo2 = Titulo2
                        .Titulo3 = Titulo3
                        .Titulo4 = Titulo4
                        .Titulo5 = Titulo5
                        .Titulo6 = Titulo6

                        ' Radiobutton de Factura
                        .btnFactura = btnFactura

                    End With

                    cnAyudaX.ShowDialog()
                    sel = cnAyudaX.SelectedRow
                    cnAyudaX.Dispose()
                Else
                    MessageBox.Show("Esta Opción no cuenta con Información para su selección.", "Ayuda", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                MessageBox.Show("Esta Opción no cuenta con Información para su selección.", "Ayuda", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show("Hubo un problema al inicializar la Ayuda" + vbLf + vbLf + ex.Message)
        End Try

        Return sel
    End Function

#Region "PAGOS A FACTURAS"

    ''' <summary>
    ''' Opens the payments form with the account, reference, balance, cut-off date and hide-if-empty
    ''' flag. It returns True once the dialog closes, whatever the user did, and False only if an
    ''' exception occurred.
    ''' </summary>
    Public Shared Function frmPagosAfacturas(ByVal CveCtaContable As String, ByVal Referencia As String, ByVal Saldo As String, ByVal FhaCorte As Date, ByVal lEsconderVentanaVacia As Boolean) As Boolean
        Dim result As Boolean
        Try
            Dim F As New frmPagosAfactura
            F.CveCtaContable = CveCtaContable
            F.Referencia = Referencia
            F.Saldo = Saldo
            F.FhaCorte = FhaCorte
            F.lEsconderVentanaVacia = lEsconderVentanaVacia
            F.ShowDialog()
            result = True

        Catch ex As Exception
            MessageBox.Show("Errorn en Pagos a Facturas: " & ex.Message)
        End Try
        Return result
    End Function

#End Region

#End Region

#Region "Funcion Ayuda de Multiples Datos"

    ''' <summary>
    ''' Obtener la Selección Múltiple de Ayuda
    ''' </summary>
    ''' <param name="dt"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ayudaMultiple_(ByVal dt As DataTable, ByVal Display As String, ByVal Value As String) As Array
        ' Unlike the other lookups, there is no Nothing or empty-table check before the form
        ' opens. The form's Valores() result is converted to Array(); if that conversion or the
        ' form throws, a message is shown and Nothing is returned.
        Dim ayuda As ayudaMultiple
        Dim sel As Array = Nothing

        Try
            ayuda = New ayudaMultiple()
            ayuda.DataSource = dt
            ayuda.Display = Display
            ayuda.Valor = Value
            ayuda.ShowDialog()
            sel = CType(ayuda.Valores(), Array())
        Catch ex As Exception
            MessageBox.Show("Hubo un problema al inicializar la Ayuda Múltiple" + vbLf + vbLf + ex.Message)
        End Try

        Return sel
    End Function

#End Region

#Region "Funcion Ayuda Multiple "

    ''' <summary>
    ''' Obtiene las selecciones de un grid
    ''' </summary>
    ''' <param name="dt">tabla ayuda</param>
    ''' <param name="Filtro">Columna a agrupar</param>
    ''' <param name="Titulo">Titulo de la ventana</param>
    ''' <param name="Campo1">campo a presentar</param>
    ''' <param name="Titulo1">titulo de la columna a presentar</param>
    ''' <param name="Campo2">campo a presentar</param>
    ''' <param name="Titulo2">titulo de la columna a presentar</param>
    ''' <param name="Campo3">campo a presentar</param>
    ''' <param name="Titulo3">titulo de la columna a presentar</param>
    ''' <returns>lista de seleccionados</returns>
    ''' <remarks></remarks>
    Public Shared Function ayudaMultiplex_(ByVal dt As DataTable, _
                                    ByVal Filtro As String, _
                                    ByVal Titulo As String, _
                                    ByVal Campo1 As String, _
                                    ByVal Titulo1 As String, _
                                     Optional ByVal Campo2 As String = "", _
                                     Optional ByVal Titulo2 As String = "", _
                                     Optional ByVal Campo3 As String = "", _
                                     Optional ByVal Titulo3 As String = "", _
                                     Optional ByVal Campo4 As String = "", _
                                     Optional ByVal Titulo4 As String = "") As String
        ' The Filtro value is put into Seleccion before the form opens and read back from the same
        ' property afterwards, trimmed. If the form was never created, because there was no data,
        ' the result is an empty string.
        Dim Seleccionados As String = String.Empty
        Dim fmAyudaX As ayudaMultiplex = Nothing
        Try
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    fmAyudaX = New ayudaMultiplex()
                    With fmAyudaX
                        .DataSource = dt
                        .Seleccion = Filtro
                        .Caption = Titulo
                        .Campo1 = Campo1
                        .Campo2 = Campo2
                        .Campo3 = Campo3
                        .Campo4 = Campo4
                        .Titulo1 = Titulo1
                        .Titulo2 = Titulo2
                        .Titulo3 = Titulo3
                        .Titulo4 = Titulo4
                        .TopMost = True
                    End With
                    fmAyudaX.ShowDialog()
                Else
                    MessageBox.Show("Esta Opción no cuenta con Información para su selección.", "Ayuda", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                MessageBox.Show("Esta Opción no cuenta con Información para su selección.", "Ayuda", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            If fmAyudaX IsNot Nothing Then
                Seleccionados = fmAyudaX.Seleccion.Trim
            End If
        Catch ex As Exception
            MessageBox.Show("Hubo un problema al inicializar la Ayuda Múltiple" + vbLf + vbLf + ex.Message)
        End Try

        Return Seleccionados
    End Function

#End Region

#End Region

#Region "Login"

    ''' <summary>
    ''' Captura el LOGIN
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function login_(ByVal xUsr As CLS_USUARIO) As Boolean
        ' Shows the login form modally. It returns False when the form set bSalir and True
        ' otherwise; if showing the form throws, a message is shown and the function yields the
        ' default False. The form is disposed in every case.
        Dim dr As DialogResult
        Dim swEntrar As xLogin
        Dim objUsuario As CLS_USUARIO = Nothing


        swEntrar = New LORVAVEX.EVRERA.Forms.xLogin(xUsr)

        Try

            dr = swEntrar.ShowDialog()
            If swEntrar.bSalir Then Return False
            xUsr = objUsuario
            login_ = True

        Catch ex As Exception
            MessageBox.Show("Hubo un problema al iniciar la llamada al Login" + vbLf + vbLf + ex.Message)
        Finally
            swEntrar.Dispose()

        End Try


    End Function

#End Region

#Region "llenadotabla"
    ''' <summary>
    ''' The frmLlenaTabla form runs the query while it is shown and exposes the result as Tabla. On
    ''' an exception, the message names the method where it was raised, and the function returns
    ''' Nothing.
    ''' </summary>
    Public Shared Function llenaTabla_(ByVal Query As String, ByVal ConnString As String) As DataTable
        Dim Tabla As DataTable = Nothing

        Try
            Dim llenar As LORVAVEX.EVRERA.Forms.frmLlenaTabla = New LORVAVEX.EVRERA.Forms.frmLlenaTabla(Query, ConnString)
            llenar.ShowDialog()
            Tabla = llenar.Tabla
        Catch ex As Exception
            MessageBox.Show("Error llenando tabla" & vbLf + vbLf + "Clase: " & ex.TargetSite.Name & vbLf + "Mensaje: " & ex.Message, AplicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return Tabla
    End Function

#End Region

#Region "Accesos Rapidos"

    ''' <summary>
    ''' Muestra la ventana con las teclas que se usan en cada formulario
    ''' </summary>
    ''' <param name="keys">Teclas que se van a usar</param>
    ''' <param name="desc">Descripción de las teclas</param>
    ''' <remarks></remarks>
    Public Shared Sub Shortcuts_(ByVal keys() As String, ByVal desc() As String)
        ' Shows the shortcut-key list modally; exceptions are ignored, and the form is disposed in
        ' Finally.
        Dim permisivo As LORVAVEX.EVRERA.Forms.Teclas = Nothing

        Try

            permisivo = New LORVAVEX.EVRERA.Forms.Teclas(keys, desc)
            permisivo.ShowDialog()

        Catch ex As Exception
        Finally
            permisivo.Dispose()
        End Try
    End Sub

#End Region

#Region "Mensajes"

    ''' <summary>
    ''' Muestra la ventana de mensajes del usuario
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub Mensajes_(ByVal USUARIO As CLS_USUARIO)
        ' Shows the user's messages form modally, with the same ignore-and-dispose pattern as
        ' Shortcuts_.
        Dim permisivo As LORVAVEX.EVRERA.Forms.Mensajes = Nothing

        Try

            permisivo = New LORVAVEX.EVRERA.Forms.Mensajes(USUARIO)
            permisivo.ShowDialog()

        Catch ex As Exception
        Finally
            permisivo.Dispose()
        End Try
    End Sub

#Region "Aviso de Nuevo Mensaje"


    ''' <summary>
    ''' Counts the user's messages whose MENSAJE_ESTADO is 0 on the PassConnectionString database;
    ''' the scalar is converted to Integer on return. There is no Try, so database errors reach the
    ''' caller.
    ''' </summary>
    Public Shared Function CheckNewMessage_(ByVal nUsrId As String) As Integer
        Dim sql As String = "SELECT count(MENSAJE_ID) AS N_MSG FROM PRO_MENSAJES WHERE MENSAJE_ESTADO = 0 AND USUARIO_ID = '{0}'"

        Return SqlHelper.ExecuteScalar(String.Format(sql, sqlEscape(nUsrId)), [GLOBAL].CONFIG.PassConnectionString)
    End Function

    Public Shared Function CheckNewBanderas_(ByVal nUsrId As String) As DataTable
        ' Returns the title, message and importance of the flags addressed to the user that are
        ' active now: the start date is today or earlier, the end date is today or later (server
        ' midnight through style 112), and either the end hour has not passed or the end date is
        ' after today. The current date and time come from the client clock. Errors reach the
        ' caller.
        Dim sql As String = "SELECT a.BANDERA_TITULO TITULO, a.BANDERA_MENSAJE MENSAJE, a.BANDERA_IMPORTANCIA IMPORTANCIA FROM PRO_BANDERAS a INNER JOIN (SELECT BANDERA_ID, BANDERA_USUARIO_DESTINO FROM PRO_BANDERAS_USUARIO WHERE BANDERA_USUARIO_DESTINO = '{0}') b ON a.BANDERA_ID = b.BANDERA_ID WHERE a.BANDERA_FHA_INICIO <= '{1}' AND a.BANDERA_FHA_TERMINO >= CONVERT(datetime, CONVERT(char(8), getdate(), 112)) AND (a.BANDERA_HRA_TERMINO >= '{2}' OR a.BANDERA_FHA_TERMINO > '{1}')"
        Dim dT As DataTable
        Const TimeFormat As String = "00"
        ' Each part is padded to two digits, so 9:05:07 becomes "09:05:07".
        Dim nowTmStr As String = String.Format("{0}:{1}:{2}", Format(Date.Now.TimeOfDay.Hours, TimeFormat), Format(Date.Now.TimeOfDay.Minutes, TimeFormat), Format(Date.Now.TimeOfDay.Seconds, TimeFormat))

        dT = SqlHelper.ExecuteDatatable(String.Format(sql, sqlEscape(nUsrId), Format(Date.Now, "yyyy-MM-dd"), nowTmStr), [GLOBAL].CONFIG.PassConnectionString)

        Return dT
    End Function

#End Region

#End Region

#Region "Calculadora"

    ''' <summary>
    ''' Muestra la calculadora y regresa las Decimales
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function Calculadora_(ByVal sender As Object) As Integer
        ' Passes sender to the calculator's Calcula_ method. It returns 0 on success and -1 on any
        ' exception, and the form is disposed in Finally.
        Dim cal As LORVAVEX.EVRERA.Forms.Calculadora = Nothing
        Try
            cal = New LORVAVEX.EVRERA.Forms.Calculadora
            cal.Calcula_(sender)

            Return 0

        Catch
            Return -1
        Finally
            cal.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Muestra la calculadora
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub Calculadora_()
        ' Shows the calculator as an ordinary modal dialog, ignores any error and disposes it.
        Dim cal As LORVAVEX.EVRERA.Forms.Calculadora = Nothing
        Try
            cal = New LORVAVEX.EVRERA.Forms.Calculadora
            cal.ShowDialog()
        Catch
        Finally
            cal.Dispose()
        End Try
    End Sub

#End Region

#Region "Fecha"

    ''' <summary>
    ''' Muestra la calendario
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function Calendario_(ByVal sender As Object) As Integer
        ' Same as Calculadora_(sender) but for the calendar: Fecha_ receives sender, and the
        ' result is 0 or -1.
        Dim cal As LORVAVEX.EVRERA.Forms.Calendario = Nothing
        Try
            cal = New LORVAVEX.EVRERA.Forms.Calendario
            cal.Fecha_(sender)
            Return 0
        Catch
            Return -1
        Finally
            cal.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Muestra la calendario
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub Calendario_()
        Dim cal As LORVAVEX.EVRERA.Forms.Calendario = Nothing
        Try
            cal = New LORVAVEX.EVRERA.Forms.Calendario
            cal.ShowDialog()
        Catch
        Finally
            cal.Dispose()
        End Try
    End Sub

#End Region

#Region "Agenda"

    ''' <summary>
    ''' Muestra la agenda
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub Agenda_()
        ' Shows the agenda modally, ignores any error and disposes it.
        Dim ag As LORVAVEX.EVRERA.Forms.Agenda = Nothing
        Try
            ag = New LORVAVEX.EVRERA.Forms.Agenda
            ag.ShowDialog()
        Catch
        Finally
            ag.Dispose()
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Cambiar password
    ''' </summary>
    ''' <param name="xUsr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ChPass_(ByRef xUsr As CLS_USUARIO) As Boolean
        ' Shows the password-change form for the user. No value is ever assigned, so the function
        ' always returns False.
        Dim catp As New LORVAVEX.EVRERA.Forms.ChPass(xUsr)
        Try
            catp.ShowDialog()
        Catch
        Finally
            catp.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Same as the first overload, but also hands formPermisivos to the form.
    ''' </summary>
    Public Shared Function ChPass_(ByRef xUsr As CLS_USUARIO, ByVal formPermisivos As Object) As Boolean
        Dim catp As New LORVAVEX.EVRERA.Forms.ChPass(xUsr, formPermisivos)
        Try
            catp.ShowDialog()
        Catch
        Finally
            catp.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Alt+S opens the calculator on sender, Alt+D the agenda, Alt+C the calendar, Alt+M messages
    ''' and Alt+L password change; the last two do nothing without a user. Alt+P fills the questions
    ''' form from the user, so with no user it throws, and that exception is swallowed by the empty
    ''' Catch like any other.
    ''' </summary>
    Public Shared Sub Teclas_(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs, Optional ByVal USUARIO As CLS_USUARIO = Nothing)
        Try
            If e.KeyCode = Keys.S And e.Alt = True Then
                Calculadora_(sender)
            ElseIf e.KeyCode = Keys.D And e.Alt = True Then
                Agenda_()
            ElseIf e.KeyCode = Keys.C And e.Alt = True Then
                Calendario_(sender)
            ElseIf e.KeyCode = Keys.M And e.Alt = True Then
                If USUARIO Is Nothing Then Exit Sub
                Mensajes_(USUARIO)
            ElseIf e.KeyCode = Keys.L And e.Alt = True Then
                If USUARIO Is Nothing Then Exit Sub
                ChPass_(USUARIO)
            ElseIf e.KeyCode = Keys.P And e.Alt = True Then
                Dim p As New LORVAVEX.EVRERA.Forms.Preguntas
                With p
                    .userInitials = USUARIO.Iniciales
                    .userName = USUARIO.Nombre
                    .userLevel = USUARIO.Nivel
                    .ShowDialog()
                End With
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Same key handling as Teclas_, but returns 1 only after Alt+M has opened the messages window
    ''' and 0 in every other case, so the caller can tell when that window was shown.
    ''' </summary>
    Public Shared Function Teclas1_(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs, Optional ByVal USUARIO As CLS_USUARIO = Nothing) As Integer
        Dim valor As Integer = 0
        Try
            If e.KeyCode = Keys.S And e.Alt = True Then
                Calculadora_(sender)
            ElseIf e.KeyCode = Keys.D And e.Alt = True Then
                Agenda_()
            ElseIf e.KeyCode = Keys.C And e.Alt = True Then
                Calendario_(sender)
            ElseIf e.KeyCode = Keys.M And e.Alt = True Then
                If USUARIO Is Nothing Then Exit Function
                Mensajes_(USUARIO)
                valor = 1
            ElseIf e.KeyCode = Keys.L And e.Alt = True Then
                If USUARIO Is Nothing Then Exit Function
                ChPass_(USUARIO)
            ElseIf e.KeyCode = Keys.P And e.Alt = True Then
                Dim p As New LORVAVEX.EVRERA.Forms.Preguntas
                With p
                    .userInitials = USUARIO.Iniciales
                    .userName = USUARIO.Nombre
                    .userLevel = USUARIO.Nivel
                    .ShowDialog()
                End With
            End If
        Catch
        End Try
        Return valor
    End Function

#Region "Excel"

#Region "Imagen"

#Region "Export to Excel"
    ''' <summary>
    ''' Exporta el contenido de un DataGrid a una hoja de Excel
    ''' </summary>
    ''' <param name="Datos"></param>
    ''' <remarks></remarks>
    Public Shared Sub ExportaDataGrid2Excel(ByVal Datos As DataGrid)
        ' Uses late-bound COM automation, with no compile-time reference: column headers and
        ' mapping names come from the grid's first table style, the data from its DataSource
        ' DataTable, and cells are written one at a time.
        Dim oExcel As Object = Nothing
        ' Holds up to 300 columns; a style with more columns overruns the arrays, and the outer
        ' catch reports it.
        Const MaxCols As Integer = 300
        Dim fila, columna, numColumnas As Integer
        Dim MENCABEZDO(MaxCols - 1) As String
        Dim MCOLS(MaxCols - 1) As String
        Dim vGrid As DataGridTableStyle
        Dim dg As DataGridColumnStyle

        Try

            If Datos.DataSource Is Nothing Then
                MessageBox.Show("No se pueden obtener datos.", "Ayuda", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' 3 Variables Especiales: Fila, Columna y número de columnas
            fila = 1 : columna = 0 : numColumnas = 0

            If Not Datos.TableStyles(0) Is Nothing Then
                vGrid = Datos.TableStyles(0)
                For Each dg In vGrid.GridColumnStyles
                    ' Se guarda el nombre (Cabecero de la Columna)
                    MENCABEZDO(numColumnas) = dg.HeaderText
                    MCOLS(numColumnas) = dg.MappingName
                    ' Incremento
                    numColumnas += 1
                Next
            End If

            ''----------------------------------------------------
            '' Se crea un objeto de Excel
            Try
                ' If Excel cannot be created, the user is told and the method returns; Finally
                ' still runs, but oExcel is Nothing, so there is nothing to release.
                oExcel = CreateObject("Excel.Application")
            Catch
                MessageBox.Show("No se ha localizado en la maquina, Microsoft Office", "Reporte", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End Try
            With oExcel
                .SheetsInNewWorkbook = 1
                .Workbooks.Add() '' Se agrega el libro
                .Worksheets(1).Activate()
                MessageBox.Show("Se exportarán los datos a Excel.", "Exportar a Excel", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                For columna = 0 To numColumnas - 1
                    ' ---------------------------------
                    ' Se colocan los campos del cabecero 
                    .Cells(fila, columna + 1).Value = MENCABEZDO(columna)
                Next
                fila = fila + 1
                ' ---------------------------------
                ' Se colocan los datos
                For Each dr As DataRow In CType(Datos.DataSource, DataTable).Rows
                    ' Contador de Columnas = 1
                    columna = 1

                    For columna = 0 To numColumnas - 1
                        Try
                            ' ---------------------------------
                            ' Mover de Fila y Columna
                            .Cells(fila, columna + 1).Value = dr(MCOLS(columna))
                        Catch
                        End Try
                    Next
                    ' Enumero 1 Renglon
                    fila = fila + 1
                Next
                ''----------------------------------------------------
                oExcel.Visible = True
            End With
        Catch ex As Exception
            MessageBox.Show("Se presentó el siguiente error: " & ex.Message)
        Finally
            If oExcel IsNot Nothing Then
                ' Releases only this method's reference to the COM object; Excel stays open and
                ' visible with the workbook for the user.
                Runtime.InteropServices.Marshal.ReleaseComObject(oExcel)
            End If
        End Try
    End Sub
#End Region

#End Region

#End Region


#Region "Correo"

    Public Shared Function SendMail(ByVal subject As String, ByVal target As String, ByVal body As String) As Integer

        Try
            ' The connection string for the mail database is stored encrypted and decrypted
            ' through CLS_Encryption on each call.
            Dim dbString As String = CLS_Encryption.AES256_Decrypt("<ENCRYPTED_CONNECTION_STRING>")
            Dim html As String = body
            ' Nothing is sent from here: a row is queued in PRO_MAILS with status 0, the body in
            ' the HTML column and an empty plain-text body. The function returns the row count, or
            ' -1 after a message box on error.
            Return SqlHelper.ExecuteNonQuery("INSERT INTO PRO_MAILS (MAIL_SUBJECT,MAIL_TARGET,MAIL_BODY,MAIL_BODY_HTML,MAIL_STATUS,MAIL_DATE_SENDING,MAIL_DATE_CREATED) " & _
                                          "VALUES('" & sqlEscape(subject) & "','" & sqlEscape(target) & "','','" _
                                          & sqlEscape(html) & "',0,GETDATE(),GETDATE())", dbString)

        Catch ex As Exception
            MessageBox.Show("Error enviando mail" + vbLf + vbLf + ex.Message)
            Return -1
        End Try

    End Function

#End Region

#Region "fn para dar formato a cada string que se manda a SQL"
    ''' <summary>
    ''' Obtiene la cadena lista para ser mandada a SQL. Sustituyendo todas las comillas simples por dos comillas simples seguidas.
    ''' </summary>
    ''' <param name="s">Cadena a ser formateada</param>
    ''' <returns>Cadena formateada</returns>
    ''' <remarks></remarks>
    Public Shared Function sqlEscape(ByVal s As String) As String
        ' Doubles every single quote, stepping past both quotes after each insert so the same
        ' quote is not found again. Example: "O'Brien" becomes "O''Brien". Nothing or an empty
        ' string gives an empty string, and no other character is changed.
        Dim temp As String = String.Empty, index As Integer = 0
        If Not (String.IsNullOrEmpty(s)) Then
            temp = s
            While True
                index = temp.IndexOf("'", index)
                If index < 0 Then Exit While
                temp = temp.Insert(index, "'")
                index += 2
            End While
        End If
        Return temp
    End Function

    ''' <summary>
    ''' Wraps '[', ']', '*' and '%' in brackets and doubles single quotes, which is the escaping
    ''' used in LIKE patterns of DataView.RowFilter and DataColumn expressions, where '*' and '%'
    ''' are wildcards. Example: "50%" becomes "50[%]". Nothing gives an empty string.
    ''' </summary>
    Public Shared Function EscaparLike(ByVal valor As String) As String
        If valor Is Nothing Then Return String.Empty
        Dim sb As New System.Text.StringBuilder()
        For Each ch As Char In valor
            Select Case ch
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(ch).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString()
    End Function

#End Region

End Class
