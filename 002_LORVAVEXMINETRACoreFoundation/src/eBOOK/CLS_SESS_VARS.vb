Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook

    Public Class CLS_SESS_VARS

#Region "Variables"

        Private _sessionId As String
        Private _connectionString As String

#End Region


#Region "Constructores"
        ''' <summary>
        ''' Constructor
        '''     Si se define conexión configurada de Sistema (Minetra), la asignamos como conexión por defecto
        '''     Abrimos o Continuamos la sesion actual
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            If [GLOBAL].CONFIG IsNot Nothing Then
                If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                    Me.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
                End If
            End If
            Me.loadSessionId()
        End Sub
        ''' <summary>
        ''' Constructor
        '''     Si se define conexión configurada de Sistema (Minetra), la asignamos como conexión por defecto
        '''     Recuperamos el identificador de sesión, valida como entero
        ''' </summary>
        ''' <param name="sessionid">Identificador de la sesión</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal sessionid As String)
            If [GLOBAL].CONFIG IsNot Nothing Then
                If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                    Me.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
                End If
            End If

            If sessionid Is Nothing Then
                Me._sessionId = 0
            End If
            Try
                Dim newSessionid As Integer = CInt(sessionid)
                Me._sessionId = newSessionid
            Catch ex As Exception
                Me._sessionId = 0
            End Try
        End Sub
#End Region

#Region "Métodos de la Clase"

        ''' <summary>
        '''     Abrimos o continuamos una sesión existente
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub loadSessionId()
            Try
                Dim sql As String = "SELECT ID FROM lorvavex.ebook_vars_session WHERE IUSUARIO='" & [GLOBAL].gUsuario.Iniciales & "' ORDER BY CREATION_DATE DESC"
                Dim id As String = CStr(SqlHelper.ExecuteScalar(sql, Me.ConnectionString))
                If IsNumeric(id) Then
                    Me._sessionId = id
                End If
            Catch ex As Exception
                MessageBox.Show("Obtener session id" & ex.Message)
                Exit Sub
            End Try
        End Sub

        ''' <summary>
        '''     Cerramos una sesión
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub closeSession()
            If Me._sessionId IsNot Nothing Then
                If IsNumeric(Me._sessionId) Then
                    Dim sql As String = "UPDATE lorvavex.ebook_vars_session SET CLOSED_DATE=SYSDATE WHERE (ID=" & Me._sessionId & " OR ID_SESSIONP=" & Me._sessionId & ") AND CLOSED_DATE IS NULL"
                    Try
                        SqlHelper.ExecuteNonQuery(sql, Me.ConnectionString)
                    Catch ex As Exception
                        MessageBox.Show("Cerrando sesion" & ex.Message)
                        Exit Sub
                    End Try
                End If
            End If
        End Sub

        ''' <summary>
        '''     Obtener el valor de una variable de sesión
        ''' </summary>
        ''' <param name="varName">Nombre de la variabble</param>
        ''' <returns>String con el valor de la variable de sesión</returns>
        ''' <remarks></remarks>
        Public Function getVar(ByVal varName As String, ByRef found As Boolean) As String
            Dim result As String
            found = False
            Dim sql As String = "SELECT VARVALUE FROM lorvavex.ebook_vars_session WHERE ID_SESSIONP=" & Me._sessionId & " AND VARNAME='" & ModFunciones.sqlEscape(varName.Trim.ToUpper) & "' AND CLOSED_DATE IS NULL"
            Try
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(sql, Me.ConnectionString)
                If dt.Rows.Count > 0 Then
                    found = True
                    Dim varValue As String = dt.Rows(0)("VARVALUE")
                    result = varValue
                Else
                    found = False
                    result = String.Empty
                End If
            Catch ex As Exception
                result = String.Empty
            End Try

            Return result
        End Function

        ''' <summary>
        '''     Guardamos el valor de una variable de sesión (Si no existe la insertamos)
        ''' </summary>
        ''' <param name="varName">Nombre de la varible</param>
        ''' <param name="varValue">Valor de la varible</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function putVar(ByVal varName As String, ByVal varValue As String) As Boolean
            Dim found As Boolean
            Me.getVar(varName, found)

            Dim sql As String
            If found Then
                sql = "UPDATE lorvavex.ebook_vars_session SET
                            VARVALUE='" & ModFunciones.sqlEscape(varValue.Trim) & "' 
                        WHERE ID_SESSIONP=" & Me._sessionId & " AND VARNAME='" & ModFunciones.sqlEscape(varName.Trim.ToUpper) & "' AND CLOSED_DATE IS NULL"
            Else
                sql = "INSERT INTO lorvavex.ebook_vars_session (ID_SESSIONP, VARNAME,VARVALUE) VALUES (" & Me._sessionId & ", '" & ModFunciones.sqlEscape(varName.Trim.ToUpper) & "', '" & ModFunciones.sqlEscape(varValue.Trim) & "')"
            End If

            Try
                SqlHelper.ExecuteNonQuery(sql, Me.ConnectionString)
                Return True
            Catch ex As Exception
                MessageBox.Show("Guardando variable de sesion" & ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        '''     Obtenemos el Id de sesión como una cadena de caracteres, eliminando los espacios al inicio y final
        ''' </summary>
        ''' <returns>Identificador de sesion</returns>
        ''' <remarks></remarks>
        Public Function getSessionId() As String
            If Me._sessionId Is Nothing Then
                Return String.Empty
            End If
            Return Me._sessionId.Trim
        End Function

#End Region

#Region "Propiedades"

        Public Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(value As String)
                _connectionString = value
            End Set
        End Property

#End Region

    End Class

End Namespace
