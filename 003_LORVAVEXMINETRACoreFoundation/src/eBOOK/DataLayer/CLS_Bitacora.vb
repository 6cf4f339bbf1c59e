' Maps rows of the bitacora table to CLS_Bitacora_Info entities and back. SQL text is built by
' string formatting and run through SQLDisconectedSchema against the system connection string.
' GetEntityObject by id queries the table and passes the first row to the row overload. Insert and
' Update each build their statement with GetInsertScript or GetUpdateScript and run it as a
' scalar. Every method catches any exception, writes a Spanish message carrying the original text
' to the console, and rethrows it as a new plain Exception.
Imports LORVAVEX.EVRERA.DataAccess.SqlHelper
Imports LORVAVEX.EVRERA.GLOBAL.CONFIG
Imports LORVAVEX.EVRERA

Namespace eBOOK.DataLayer
    Public Class CLS_Bitacora
        ''' <summary>
        ''' Returns Nothing when the query gives no table or no rows; if several rows match, only
        ''' the first is mapped.
        ''' </summary>
        Public Shared Function GetEntityObject(ByVal Id As Integer) As EntityObjects.CLS_Bitacora_Info
            Dim dt As DataTable = Nothing
            Dim objectoout As EntityObjects.CLS_Bitacora_Info = Nothing

            Try

                dt = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(String.Format("select * from bitacora where idr = {0}", Id), LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)

                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then
                        objectoout = CLS_Bitacora.GetEntityObject(dt.Rows(0))
                    End If
                End If
            Catch ex As Exception
                Dim txt_error As String = String.Format("Error al real al obtener bitacora. [{0}]", ex.Message)
                Console.WriteLine(txt_error)
                ' Only the original message text is kept; the new exception has no inner
                ' exception, so the original stack trace is lost.
                Throw New Exception(txt_error)
            End Try

            Return objectoout

        End Function

        ''' <summary>
        ''' A Nothing row returns Nothing. A null column leaves the entity's default for that
        ''' property. Message is the exception: ToString turns DBNull into an empty string. The row
        ''' must contain all five columns, or the indexer throws and the catch below rewraps the
        ''' error.
        ''' </summary>
        Public Shared Function GetEntityObject(ByVal Row As DataRow) As EntityObjects.CLS_Bitacora_Info

            Dim objectoout As EntityObjects.CLS_Bitacora_Info = Nothing

            Try

                If Not Row Is Nothing Then

                    objectoout = New EntityObjects.CLS_Bitacora_Info

                    With objectoout

                        If Not IsDBNull(Row("idr")) Then
                            .Id = Row("idr")
                        End If

                        If Not IsDBNull(Row("LogDate")) Then
                            .LogDate = Row("LogDate")
                        End If

                        If Not IsDBNull(Row("LogType")) Then
                            .LogType = Row("LogType")
                        End If

                        .Message = Row("Message").ToString.Trim

                        If Not IsDBNull(Row("UserId")) Then
                            .UserId = Row("UserId")
                        End If

                    End With
                End If
            Catch ex As Exception
                Dim txt_error As String = String.Format("Error al real al obtener bitacora. [{0}]", ex.Message)
                Console.WriteLine(txt_error)
                Throw New Exception(txt_error)
            End Try

            Return objectoout

        End Function

        ''' <summary>
        ''' Builds an INSERT that omits idr. Message is passed through Funciones.sqlEscape and
        ''' quoted. LogType and UserId are written unquoted.
        ''' </summary>
        Public Shared Function GetInsertScript(ByVal Bitacora As EntityObjects.CLS_Bitacora_Info) As String

            Dim sqlscritp As String = String.Empty

            Dim sb As System.Text.StringBuilder

            Try
                sb = New System.Text.StringBuilder

                sb.Append(String.Format("insert into Bitacora ( {0},{1},{2}", "LogDate", "Message", "LogType"))

                sb.Append(String.Format(",{0}) ", "UserId"))

                ' The "MMM" part of the date pattern produces an abbreviated month name in the
                ' current culture, so the text varies with the machine's culture settings.
                sb.Append(String.Format("values ('{0}','{1}',{2}", Format(Bitacora.LogDate, "dd/MMM/yyyy HH:mm:ss"), Funciones.sqlEscape(Bitacora.Message), Bitacora.LogType))

                sb.Append(String.Format(",{0}) ", Bitacora.UserId))

                sqlscritp = sb.ToString()

            Catch ex As Exception
                Dim txt_error As String = String.Format("Error al obtener el codigo SQL para insert en Bitacora. [{0}]", ex.Message)
                Console.WriteLine(txt_error)
                Throw New Exception(txt_error)
            End Try

            Return sqlscritp

        End Function

        ''' <summary>
        ''' The returned number is whatever ExecuteScalar gives back for the insert text, converted
        ''' to Integer.
        ''' </summary>
        Public Shared Function Insert(ByVal Bitacora As EntityObjects.CLS_Bitacora_Info) As Integer


            Try
                If Bitacora Is Nothing = False Then

                    Dim idr As Integer = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(String.Format("{0}", GetInsertScript(Bitacora)), LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)

                    Return idr
                Else
                    ' A Nothing entity is rejected here, then caught below, so the final message
                    ' nests this text inside the insert prefix.
                    Throw New Exception("Error, Bitacora que se desea guradar es nula.")
                End If

            Catch ex As Exception
                Dim txt_error As String = String.Format("Error al insertar Bitacora. [{0}]", ex.Message)
                Console.WriteLine(txt_error)
                Throw New Exception(txt_error)
            End Try

        End Function

        ''' <summary>
        ''' Unlike the insert script, every value is quoted, including LogType, UserId and the date.
        ''' LogDate uses its default string conversion instead of an explicit format. Only idr in
        ''' the WHERE clause is left unquoted.
        ''' </summary>
        Public Shared Function GetUpdateScript(ByVal Bitacora As EntityObjects.CLS_Bitacora_Info) As String
            Dim sqlscritp As String = String.Empty

            Try
                Dim sb As New Text.StringBuilder

                sb.Append(String.Format("update Bitacora set {0}='{1}' ", "LogDate", Bitacora.LogDate))

                sb.Append(String.Format(",{0}='{1}' ", "Message", Funciones.sqlEscape(Bitacora.Message)))
                sb.Append(String.Format(",{0}='{1}' ", "LogType", Bitacora.LogType))

                sb.Append(String.Format(",{0}='{1}' ", "UserId", Bitacora.UserId))

                sb.Append(String.Format("where idr = {0}", Bitacora.Id))


                sqlscritp = sb.ToString()

            Catch ex As Exception
                Dim txt_error As String = String.Format("Error al obtener el codigo SQL para actualizar Bitacora. [{0}]", ex.Message)
                Console.WriteLine(txt_error)
                Throw New Exception(txt_error)
            End Try

            Return sqlscritp
        End Function

        ''' <summary>
        ''' Applies the same null check and rewrapping as Insert. The number returned is whatever
        ''' ExecuteScalar yields for the update text.
        ''' </summary>
        Public Shared Function Update(ByVal Bitacora As EntityObjects.CLS_Bitacora_Info) As Integer

            Try


                If Bitacora Is Nothing = False Then

                    Dim Id As Integer = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(String.Format("{0}", GetUpdateScript(Bitacora)), LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)

                    Return Id
                Else
                    Throw New Exception("Error, Bitacora que se desea guradar es nula.")
                End If

            Catch ex As Exception
                Dim txt_error As String = String.Format("Error al insertar Bitacora. [{0}]", ex.Message)
                Console.WriteLine(txt_error)
                Throw New Exception(txt_error)
            End Try

        End Function


    End Class
End Namespace
