Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Namespace eBOOK.DataLayer
Public Class CLS_SESSVARS_DET

#Region "PROPIEDADES"
    Public Property Session_Id As Integer
    Public Property Var_Name As String = String.Empty
    Public Property Var_Value As String = String.Empty
#End Region

#Region "METODOS DE INSTANCIA DE LA CLASE"

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Runs one query through load for the given session and name; if no row matches, all
    ''' properties keep their defaults (Session_Id 0, empty strings), not the values passed in,
    ''' because load assigns only from a found row.
    ''' </summary>
    Public Sub New(ByVal Session_Id As Integer, _
                   ByVal Var_Name As String)

        Call load(Session_Id, Var_Name)
    End Sub
#End Region

#Region "CRUD - INSERT, UPDATE, DELETE"
    ''' <summary>
    ''' Writes a new row from the current three properties and returns the value of the
    ''' ExecuteScalar call; any exception is written to the console and turned into -1 instead of
    ''' being raised.
    ''' </summary>
    Public Function Insert() As Integer

        Try

            Dim _INS_Stat As Integer =
                SqlHelper.ExecuteScalar("INSERT INTO CS_SESSVARS_DET (SESSION_ID, VAR_NAME, VAR_VALUE)" & _
                                        " VALUES(" & Me.Session_Id & "," & _
                                        sqlEscape(Me.Var_Name) & "," & _
                                        sqlEscape(Me.Var_Value) & ")",
                                        CONFIG.SystemConnectionString)

            Return _INS_Stat

        Catch ex As Exception
            Console.WriteLine("CLS_SESSVARS_DET.Insert[ERROR] : " & ex.TargetSite.Name & " - " & ex.Message)
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Only VAR_VALUE changes; the row is found by Session_Id together with Var_Name, whose single
    ''' quotes are doubled, so O'Neil is sent as 'O''Neil'.
    ''' </summary>
    Public Function Update() As Integer

        Try

            Dim _UP_Stat As Integer =
                SqlHelper.ExecuteScalar("UPDATE CS_SESSVARS_DET" & _
                                        " SET VAR_VALUE = " & sqlEscape(Me.Var_Value) & _
                                        " WHERE SESSION_ID = " & Me.Session_Id & " AND VAR_NAME = '" & Replace(Me.Var_Name, "'", "''") & "'",
                                        CONFIG.SystemConnectionString)

            Return _UP_Stat

        Catch ex As Exception
            Console.WriteLine("CLS_SESSVARS_DET.Update[ERROR] : " & ex.TargetSite.Name & " - " & ex.Message)
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Removes the one row keyed by Session_Id and Var_Name, using the same quote doubling as
    ''' Update; errors are logged and give -1.
    ''' </summary>
    Public Function Delete() As Integer

        Try

            Dim _DEL_Stat As Integer =
                SqlHelper.ExecuteScalar("DELETE FROM cs.cs_sessvars_det WHERE SESSION_ID = " & Me.Session_Id & " AND VAR_NAME = '" & Replace(Me.Var_Name, "'", "''") & "'",
                                        CONFIG.SystemConnectionString)

            Return _DEL_Stat

        Catch ex As Exception
            Console.WriteLine("CLS_SESSVARS_DET.Delete[ERROR] : " & ex.TargetSite.Name & " - " & ex.Message)
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Copies the first matching row into this instance; if more than one row matches, only the
    ''' first is used.
    ''' </summary>
    Private Sub load(ByVal Session_Id As Integer, _
                     ByVal Var_Name As String)

        Try

            Dim _Var_Det As DataTable =
                SqlHelper.ExecuteDatatable("SELECT SESSION_ID, VAR_NAME, VAR_VALUE" & _
                                           " FROM CS.CS_SESSVARS_DET" & _
                                           " WHERE SESSION_ID = " & Session_Id & " AND VAR_NAME = '" & Replace(Var_Name, "'", "''") & "'",
                                           CONFIG.SystemConnectionString)

            ' When the table is Nothing or empty, the instance keeps its current values.
            If Not _Var_Det Is Nothing Then

                If _Var_Det.Rows.Count > 0 Then

                    ' A DBNull session id leaves Session_Id as it was.
                    If Not IsDBNull(_Var_Det.Rows(0)("SESSION_ID")) Then
                        Me.Session_Id = _Var_Det.Rows(0)("SESSION_ID")
                    End If

                    ' A DBNull name or value becomes an empty string through ToString, and stored
                    ' padding is trimmed away.
                    Me.Var_Name = _Var_Det.Rows(0)("VAR_NAME").ToString.Trim

                    Me.Var_Value = _Var_Det.Rows(0)("VAR_VALUE").ToString.Trim

                End If

            End If

        Catch ex As Exception
            ' Unlike the CRUD methods, load logs and rethrows, so a failed read makes the
            ' two-argument constructor throw.
            Console.WriteLine("CLS_SESSVARS_DET.load[ERROR] : " & ex.TargetSite.Name & " - " & ex.Message)
            Throw
        End Try

    End Sub
#End Region

#Region "METODOS ESTATICOS"
    ''' <summary>
    ''' Builds a WHERE clause from every property that differs from a fresh instance. For example,
    ''' Session_Id 5 and Var_Name "LANG" with an empty value give " WHERE SESSION_ID = 5 AND
    ''' VAR_NAME = 'LANG'". With no filters, every row is read. The result is Nothing when the
    ''' argument is Nothing or no row matches.
    ''' </summary>
    Public Shared Function findBy(ByVal Variable As CLS_SESSVARS_DET) As CLS_SESSVARS_DET()

        Dim _Find_Str As String = String.Empty
        Dim _Empty_Var As CLS_SESSVARS_DET
        Dim _Variables_Det() As CLS_SESSVARS_DET
        Dim _Var_List As DataTable
        Dim _Result() As CLS_SESSVARS_DET = Nothing

        Try

            If Not Variable Is Nothing Then

                _Empty_Var = New CLS_SESSVARS_DET

                ' A Session_Id of 0 counts as unset, so session 0 cannot be searched for.
                If Not Variable.Session_Id = _Empty_Var.Session_Id Then
                    If _Find_Str.Trim = String.Empty Then
                        _Find_Str = _Find_Str & " SESSION_ID = " & Variable.Session_Id
                    Else
                        _Find_Str = _Find_Str & " AND SESSION_ID = " & Variable.Session_Id
                    End If

                End If

                ' The name is trimmed before this test, so a name of spaces only adds no filter.
                If Not Variable.Var_Name.Trim.ToUpper = _Empty_Var.Var_Name.Trim.ToUpper Then
                    If _Find_Str.Trim = String.Empty Then
                        _Find_Str = _Find_Str & " VAR_NAME = '" & Replace(Variable.Var_Name, "'", "''") & "'"
                    Else
                        _Find_Str = _Find_Str & " AND VAR_NAME = '" & Replace(Variable.Var_Name, "'", "''") & "'"
                    End If

                End If


                ' The value is compared exactly, so even whitespace adds a VAR_VALUE filter.
                If Not Variable.Var_Value = _Empty_Var.Var_Value Then
                    If _Find_Str.Trim = String.Empty Then
                        _Find_Str = _Find_Str & " VAR_VALUE = '" & Replace(Variable.Var_Value, "'", "''") & "'"
                    Else
                        _Find_Str = _Find_Str & " AND VAR_VALUE = '" & Replace(Variable.Var_Value, "'", "''") & "'"
                    End If

                End If

                ' WHERE is added only when at least one filter was built; each filter already
                ' starts with a space.
                If Not _Find_Str.Trim = String.Empty Then
                    _Find_Str = " WHERE" & _Find_Str
                End If

                _Var_List =
                    SqlHelper.ExecuteDatatable("SELECT SESSION_ID, VAR_NAME, VAR_VALUE" & _
                                               " FROM CS.CS_SESSVARS_DET" & _
                                               _Find_Str,
                                               CONFIG.SystemConnectionString)

                If Not _Var_List Is Nothing AndAlso _Var_List.Rows.Count > 0 Then

                    ' An empty array that grows by one slot per row; three rows give lengths 1, 2
                    ' and 3.
                    ReDim _Variables_Det(-1)

                    For Each _Var_Row As DataRow In _Var_List.Rows

                        ReDim Preserve _Variables_Det(_Variables_Det.Length)
                        ' Each result is reloaded through the constructor, one extra query per
                        ' row; Var_Value comes from that reload, not from this row.
                        _Variables_Det(_Variables_Det.Length - 1) = New CLS_SESSVARS_DET(_Var_Row("SESSION_ID"), _
                                                                                         _Var_Row("VAR_NAME").ToString.Trim)
                    Next

                    _Result = _Variables_Det

                End If

            Else
                Console.WriteLine("CLS_SESSVARS_DET.findBy[ERROR] : No variable parameters to search for!")
            End If

        Catch ex As Exception
            Console.WriteLine("CLS_SESSVARS_DET.findBy[ERROR] : " & ex.TargetSite.Name & " - " & ex.Message)
            Throw
        End Try

        Return _Result

    End Function

    ''' <summary>
    ''' Deletes every variable row of the session in one statement, whatever its name; errors give
    ''' -1.
    ''' </summary>
    Public Shared Function ClearVariables(ByVal SessionId As Integer) As Integer

        Try

            Dim _DEL_Stat As Integer =
                SqlHelper.ExecuteScalar("DELETE FROM cs.cs_sessvars_det WHERE SESSION_ID = " & SessionId,
                                        CONFIG.SystemConnectionString)

            Return _DEL_Stat

        Catch ex As Exception
            Console.WriteLine("CLS_SESSVARS_DET.ClearVariables[ERROR] : " & ex.TargetSite.Name & " - " & ex.Message)
            Return -1
        End Try

    End Function
#End Region

End Class
End Namespace
