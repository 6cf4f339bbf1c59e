' Stores named string values for one session in the database: a header record marks the session
' and detail records hold each variable's name and value, keyed by the session id. The
' parameterless constructor inserts a new header and keeps its key, while the string constructor
' attaches to an existing id. getVar and putVar read and upsert detail rows for that id, and
' closeSession removes the details and then the header. Failures are written to the console and
' swallowed rather than thrown.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.EVRERA.[GLOBAL]

Namespace eBook.BusinessLayer
    Public Class CLS_SESS_VARS
#Region "PROPIEDADES"

        ''' <summary>
        ''' Session key kept as text; stays Nothing when a new header could not be inserted, and
        ''' holds "0" when the given id is missing or not an integer.
        ''' </summary>
        Private m_sessionId As String

#End Region

#Region "SUBS"

        Public Sub New()
            CreateSession()
        End Sub

        ''' <summary>
        ''' Round-trips the id through Integer so the stored text is normalised, e.g. "007" becomes
        ''' "7"; input that fails the conversion falls back to "0".
        ''' </summary>
        Public Sub New(ByVal sessionid As String)
            If sessionid Is Nothing Then
                m_sessionId = CStr(0)
            End If

            Try
                Dim Id As Integer = sessionid
                m_sessionId = Id
            Catch
                m_sessionId = CStr(0)
            End Try
        End Sub

#End Region

#Region "METODOS PRIVADOS"

        Private Sub CreateSession()
            Try
                Dim session As New CLS_SESSVARS_HDR
                With session
                    ' The key returned by Insert is kept only when positive, otherwise m_sessionId
                    ' stays Nothing.
                    .Create_Date = DateAndTime.Today
                    .Create_User = gUsuario.Iniciales
                    .Session_Status = 1
                End With

                Dim Id As Integer = session.Insert
                If Id > 0 Then m_sessionId = Id

            Catch ex As Exception
                Console.WriteLine(ResourceStrings2.Lookup(889442156) & ex.Message)
                Exit Sub
            End Try
        End Sub

#End Region

#Region "METODOS PUBLICOS"

        Public Sub closeSession()
            Dim Ex As Exception

            Try
                ' Only a numeric, positive id triggers deletion; detail rows are cleared before
                ' the header so no variables remain under a removed session.
                If m_sessionId IsNot Nothing Then
                    If IsNumeric(m_sessionId) Then
                        Dim Id As Integer = m_sessionId
                        If Id > 0 Then
                            'ELIMINAR DETALLE
                            CLS_SESSVARS_DET.ClearVariables(Id)

                            'ELIMINAR SESSION
                            Dim session As New CLS_SESSVARS_HDR(Id)
                            session.Delete()
                        End If
                    End If
                End If
            Catch Ex
                Dim msg As String = ResourceStrings2.Lookup(889442065) & Ex.TargetSite.Name & ResourceStrings2.Lookup(889366693) & Ex.Message
                Console.WriteLine(msg)
                Exit Sub
            End Try
        End Sub

        Public Function getVar(ByVal varName As String, ByRef found As Boolean) As String
            Try
                'CONSULTAR 
                Dim var As New CLS_SESSVARS_DET(m_sessionId, varName)
                ' A positive Session_Id on the loaded detail means a row for this session and name
                ' exists, which sets found and returns its value.
                If var.Session_Id > 0 Then
                    found = True
                    Return var.Var_Value
                Else
                    found = False
                    Return String.Empty
                End If
            Catch Exc As Exception
                Dim msg As String = ResourceStrings2.Lookup(889441483) & Exc.TargetSite.Name & ResourceStrings2.Lookup(889366693) & Exc.Message
                Console.WriteLine(msg)
                Return String.Empty
            End Try
        End Function

        Public Function putVar(ByVal varName As String, ByVal varValue As String) As Boolean
            Try
                Dim var As New CLS_SESSVARS_DET(m_sessionId, varName)
                With var
                    .Var_Name = varName
                    .Var_Value = varValue
                    ' Upsert: an existing row is updated in place; otherwise the new row is tagged
                    ' with this session's id before Insert.
                    If .Session_Id > 0 Then
                        .Update()
                    Else
                        .Session_Id = m_sessionId
                        .Insert()
                    End If
                End With
                Return True
            Catch ex As Exception
                Dim msg As String = ResourceStrings2.Lookup(889441531) & ex.TargetSite.Name & ResourceStrings2.Lookup(889366693) & ex.Message
                Console.WriteLine(msg)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Returns the key trimmed, or an empty string when no header was created.
        ''' </summary>
        Public Function getSessionId() As String
            If m_sessionId Is Nothing Then
                Return String.Empty
            Else
                Return m_sessionId.Trim
            End If
        End Function

#End Region

    End Class
End Namespace
