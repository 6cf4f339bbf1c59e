Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Namespace eBOOK.DataLayer
Public Class CLS_SESSVARS_HDR

#Region "PROPIEDADES"
    ''' <summary>
    ''' Insert leaves this column out, so the object's value is not written on insert; Update,
    ''' Delete and load key on it.
    ''' </summary>
    Public Property Session_Id As Integer
    ''' <summary>
    ''' Defaults to today at midnight, taken when the instance is built; Insert does not write it,
    ''' and findBy treats this default as "no date filter".
    ''' </summary>
    Public Property Create_Date As Date = Today
    Public Property Session_Status As Short
    ''' <summary>
    ''' Defaults to the current user's initials at construction; findBy treats a case-insensitive
    ''' match with this default as unset.
    ''' </summary>
    Public Property Create_User As String = gUsuario.Iniciales
#End Region

#Region "METODOS DE INSTANCIA DE LA CLASE"

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Loads the header through load; a missing row leaves every default in place, including
    ''' Session_Id 0.
    ''' </summary>
    Public Sub New(ByVal Session_Id As Integer)

        Call load(Session_Id)
    End Sub
#End Region

#Region "CRUD - INSERT, UPDATE, DELETE"
    ''' <summary>
    ''' Sends only status and user; creation date and id are left to the database.
    ''' </summary>
    Public Function Insert() As Integer

        Try

            Dim _INS_Stat As Integer =
                SqlHelper.ExecuteScalar("INSERT INTO CS_SESSVARS_HDR(SESSION_STATUS, CREATE_USER)" & _
                                        " VALUES(" & Me.Session_Status & "," & _
                                        sqlEscape(Me.Create_User) & ")",
                                        CONFIG.SystemConnectionString)

            Return _INS_Stat

        Catch ex As Exception
            Console.WriteLine("CLS_SESSVARS_HDR.Insert[ERROR] : " & ex.TargetSite.Name & " - " & ex.Message)
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Rewrites date, status and user for the row with this Session_Id. The date is formatted with
    ''' the invariant culture as eight digits of year, month and day, then a space and 24-hour time,
    ''' so separators do not depend on the thread culture.
    ''' </summary>
    Public Function Update() As Integer

        Try

            Dim _UP_Stat As Integer =
                SqlHelper.ExecuteScalar("UPDATE CS_SESSVARS_HDR" & _
                                        " SET CREATE_DATE = '" & Me.Create_Date.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & _
                                        "', SESSION_STATUS = " & Me.Session_Status & _
                                        ", CREATE_USER = " & sqlEscape(Me.Create_User) & _
                                        " WHERE SESSION_ID = " & Me.Session_Id,
                                        CONFIG.SystemConnectionString)

            Return _UP_Stat

        Catch ex As Exception
            Console.WriteLine("CLS_SESSVARS_HDR.Update[ERROR] : " & ex.TargetSite.Name & " - " & ex.Message)
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Removes only the header row; variable rows of the session are cleared by
    ''' CLS_SESSVARS_DET.ClearVariables, which is not called here.
    ''' </summary>
    Public Function Delete() As Integer

        Try

            Dim _DEL_Stat As Integer =
                SqlHelper.ExecuteScalar("DELETE FROM cs.cs_sessvars_hdr WHERE SESSION_ID = " & Me.Session_Id,
                                        CONFIG.SystemConnectionString)

            Return _DEL_Stat

        Catch ex As Exception
            Console.WriteLine("CLS_SESSVARS_HDR.Delete[ERROR] : " & ex.TargetSite.Name & " - " & ex.Message)
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Reads the first matching header row. Each column except CREATE_USER is skipped when DBNull,
    ''' and the method logs and rethrows like the detail class.
    ''' </summary>
    Private Sub load(ByVal Session_Id As Integer)

        Try

            Dim _Var_Hdr As DataTable =
                SqlHelper.ExecuteDatatable("SELECT SESSION_ID, CREATE_DATE, SESSION_STATUS, CREATE_USER" & _
                                           " FROM CS.CS_SESSVARS_HDR" & _
                                           " WHERE SESSION_ID = " & Session_Id,
                                           CONFIG.SystemConnectionString)

            If Not _Var_Hdr Is Nothing Then

                If _Var_Hdr.Rows.Count > 0 Then

                    If Not IsDBNull(_Var_Hdr.Rows(0)("SESSION_ID")) Then
                        Me.Session_Id = _Var_Hdr.Rows(0)("SESSION_ID")
                    End If


                    If Not IsDBNull(_Var_Hdr.Rows(0)("CREATE_DATE")) Then
                        Me.Create_Date = _Var_Hdr.Rows(0)("CREATE_DATE")
                    End If

                    If Not IsDBNull(_Var_Hdr.Rows(0)("SESSION_STATUS")) Then
                        Me.Session_Status = _Var_Hdr.Rows(0)("SESSION_STATUS")
                    End If


                    ' A DBNull user becomes an empty string, replacing the default initials.
                    Me.Create_User = _Var_Hdr.Rows(0)("CREATE_USER").ToString.Trim

                End If

            End If

        Catch ex As Exception
            Console.WriteLine("CLS_SESSVARS_HDR.load[ERROR] : " & ex.TargetSite.Name & " - " & ex.Message)
            Throw
        End Try

    End Sub
#End Region

#Region "METODOS ESTATICOS"
    ''' <summary>
    ''' Filters are added in the order date, user, id, status. The date is a lower bound and the
    ''' others are equalities; for example, Session_Status 2 with everything else at its defaults
    ''' gives " WHERE SESSION_STATUS = 2".
    ''' </summary>
    Public Shared Function findBy(ByVal Session As CLS_SESSVARS_HDR) As CLS_SESSVARS_HDR()

        Dim _Find_Str As String = String.Empty
        Dim _Empty_Det As CLS_SESSVARS_HDR
        Dim _Session_Hdr() As CLS_SESSVARS_HDR
        Dim _Sess_List As DataTable
        Dim _Result() As CLS_SESSVARS_HDR = Nothing

        Try

            If Not Session Is Nothing Then

                _Empty_Det = New CLS_SESSVARS_HDR

                ' A date equal to today at midnight counts as unset, so that exact lower bound
                ' cannot be requested.
                If Not Session.Create_Date = _Empty_Det.Create_Date Then
                    If _Find_Str.Trim = String.Empty Then
                        _Find_Str = _Find_Str & " CREATE_DATE >= '" & Session.Create_Date.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'"
                    Else
                        _Find_Str = _Find_Str & " AND CREATE_DATE >= '" & Session.Create_Date.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'"
                    End If

                End If

                ' Searching with the current user's own initials adds no user filter, so sessions
                ' of all users are returned.
                If Not Session.Create_User.Trim.ToUpper = _Empty_Det.Create_User.Trim.ToUpper Then
                    If _Find_Str.Trim = String.Empty Then
                        _Find_Str = _Find_Str & " CREATE_USER = '" & Replace(Session.Create_User, "'", "''") & "'"
                    Else
                        _Find_Str = _Find_Str & " AND CREATE_USER = '" & Replace(Session.Create_User, "'", "''") & "'"
                    End If

                End If

                If Not Session.Session_Id = _Empty_Det.Session_Id Then
                    If _Find_Str.Trim = String.Empty Then
                        _Find_Str = _Find_Str & " SESSION_ID = " & Session.Session_Id
                    Else
                        _Find_Str = _Find_Str & " AND SESSION_ID = " & Session.Session_Id
                    End If

                End If

                ' Status 0 is the unset value and is never filtered on.
                If Not Session.Session_Status = _Empty_Det.Session_Status Then
                    If _Find_Str.Trim = String.Empty Then
                        _Find_Str = _Find_Str & " SESSION_STATUS = " & Session.Session_Status
                    Else
                        _Find_Str = _Find_Str & " AND SESSION_STATUS = " & Session.Session_Status
                    End If

                End If

                If Not _Find_Str.Trim = String.Empty Then
                    _Find_Str = " WHERE" & _Find_Str
                End If

                _Sess_List =
                    SqlHelper.ExecuteDatatable("SELECT SESSION_ID, CREATE_DATE, SESSION_STATUS, CREATE_USER" & _
                                               " FROM CS.CS_SESSVARS_HDR" & _
                                               _Find_Str,
                                               CONFIG.SystemConnectionString)

                If Not _Sess_List Is Nothing AndAlso _Sess_List.Rows.Count > 0 Then

                    ' Starts empty and grows one slot per row, as in the detail finder.
                    ReDim _Session_Hdr(-1)

                    For Each _Sess_Row As DataRow In _Sess_List.Rows

                        ReDim Preserve _Session_Hdr(_Session_Hdr.Length)
                        ' Each header is rebuilt through the constructor, one extra query per row.
                        _Session_Hdr(_Session_Hdr.Length - 1) = New CLS_SESSVARS_HDR(_Sess_Row("SESSION_ID"))
                    Next

                    _Result = _Session_Hdr

                End If

            Else
                Console.WriteLine("CLS_SESSVARS_HDR.findBy[ERROR] : No session parameters to search for!")
            End If

        Catch ex As Exception
            Console.WriteLine("CLS_SESSVARS_DET.findBy[ERROR] : " & ex.TargetSite.Name & " - " & ex.Message)
            Throw
        End Try

        Return _Result

    End Function
#End Region

End Class
End Namespace
