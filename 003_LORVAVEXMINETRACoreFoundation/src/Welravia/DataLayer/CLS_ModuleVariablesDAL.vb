Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects

Namespace Welravia.DataLayer
    ''' <summary>
    ''' Reads and writes rows of TBL_MODULEVARIABLES, where each row is identified by its MODULENAME
    ''' and VARIABLENAME pair. Each method builds SQL text by joining values, escaped with sqlEscape
    ''' and wrapped in single quotes, and hands it to SqlHelper. Most methods use
    ''' [GLOBAL].CONFIG.WelraviaConnectionString; only the GetSimpleHelpTable overloads use the
    ''' instance ConnectionString property. The constructor that takes an info object fills it in
    ''' place from the stored row. Failures are handled differently per method: writes return -1,
    ''' lookups either rethrow or return Nothing, and all of them log to the console first.
    ''' </summary>
    Public Class CLS_ModuleVariablesDAL

        ''' <summary>
        ''' Read only by the GetSimpleHelpTable overloads, so it must be set before calling them;
        ''' the other methods ignore it.
        ''' </summary>
        Public Property ConnectionString As String

        ''' <summary>Empty data object, as CLS_ModuleVariablesBAL creates it.</summary>
        Sub New()
        End Sub

        ''' <summary>
        ''' Overwrites the given object's fields with the stored row that has the same module and
        ''' variable name; if no row matches, the object is left as it was. Any database error
        ''' escapes from the constructor because fillObject rethrows.
        ''' </summary>
        Sub New(ModuleVariablesInfo As EntityObjects.CLS_ModuleVariablesInfo)
            fillObject(ModuleVariablesInfo)
        End Sub

        Public Function Insert(ModuleVariablesInfo As CLS_ModuleVariablesInfo) As Integer
            Try
                ' CreateDate is placed between quotes in its default text form without sqlEscape,
                ' so the database must accept that format; the other five values are escaped.
                Return SqlHelper.ExecuteScalar("INSERT INTO TBL_MODULEVARIABLES ( MODULENAME,VARIABLENAME,DESCRIPTION,TYPE,CREATEDATE,MODE_ )" &
                                    " VALUES( " & " '" & sqlEscape(ModuleVariablesInfo.ModuleName) & "', " &
                                                   " '" & sqlEscape(ModuleVariablesInfo.VariableName) & "', " &
                                                   " '" & sqlEscape(ModuleVariablesInfo.Description) & "', " &
                                                   " '" & sqlEscape(ModuleVariablesInfo.Type) & "', " &
                                                   " '" & ModuleVariablesInfo.CreateDate & "', " &
                                                   " '" & sqlEscape(ModuleVariablesInfo.Mode) & "') ", [GLOBAL].CONFIG.WelraviaConnectionString)
            Catch ex As Exception
                ' Exceptions are not passed on; callers learn of a failure only from the -1
                ' returned next.
                Console.WriteLine("Method: " & ex.TargetSite.Name & ". Error: " & ex.Message)
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' The WHERE clause matches on the same ModuleName and VariableName that the SET clause
        ''' writes, so this method cannot change a row's key; only DESCRIPTION, TYPE, CREATEDATE and
        ''' MODE_ are changed in effect.
        ''' </summary>
        Public Function Update(ModuleVariablesInfo As EntityObjects.CLS_ModuleVariablesInfo) As Integer
            Try
                Return SqlHelper.ExecuteScalar("UPDATE TBL_MODULEVARIABLES SET MODULENAME = '" & sqlEscape(ModuleVariablesInfo.ModuleName) & "' , " &
                                                              " VARIABLENAME = '" & sqlEscape(ModuleVariablesInfo.VariableName) & "' , " &
                                                              " DESCRIPTION = '" & sqlEscape(ModuleVariablesInfo.Description) & "' , " &
                                                              " TYPE = '" & sqlEscape(ModuleVariablesInfo.Type) & "' , " &
                                                              " CREATEDATE = '" & ModuleVariablesInfo.CreateDate & "', " &
                                                              " MODE_ = '" & sqlEscape(ModuleVariablesInfo.Mode) & "' " &
                                       " WHERE MODULENAME = '" & sqlEscape(ModuleVariablesInfo.ModuleName) & "'" &
                                       " AND VARIABLENAME = '" & sqlEscape(ModuleVariablesInfo.VariableName) & "' ", [GLOBAL].CONFIG.WelraviaConnectionString)
            Catch ex As Exception
                Console.WriteLine("Method: " & ex.TargetSite.Name & ". Error: " & ex.Message)
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' Only ModuleName and VariableName of the argument are used; its other fields are ignored.
        ''' </summary>
        Public Function Delete(ModuleVarianlesInfo As EntityObjects.CLS_ModuleVariablesInfo) As Integer
            Try
                Return SqlHelper.ExecuteScalar("DELETE FROM TBL_MODULEVARIABLES " &
                                       " WHERE MODULENAME = '" & sqlEscape(ModuleVarianlesInfo.ModuleName) & "'" &
                                       " AND VARIABLENAME = '" & sqlEscape(ModuleVarianlesInfo.VariableName) & "' ", [GLOBAL].CONFIG.WelraviaConnectionString)

            Catch ex As Exception
                Console.WriteLine("Method: " & ex.TargetSite.Name & ". Error: " & ex.Message)
                Return -1
            End Try
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            Dim dt As DataTable = Nothing
            Try
                ' ROWNUM is applied before ORDER BY in Oracle-style SQL, so at most 3999 rows are
                ' taken first and only those are then sorted by rowid.
                Dim ModuleVariables As DataTable = SqlHelper.ExecuteDatatable("select  * from tbl_Modulevariables where rownum<4000 order by rowid", ConnectionString)
                dt = ModuleVariables
            Catch er As Exception
                Console.WriteLine("Funciones, GetSimpleHelpTable: " & er.Message)
                ' Unlike Insert, Update and Delete, the error is logged and then raised again to
                ' the caller.
                Throw (er)
            End Try
            Return dt
        End Function

        Public Function GetSimpleHelpTable(OptionType As String) As DataTable
            Dim dt As DataTable = Nothing
            Try
                ' OptionType is inserted unescaped directly before "rownum", so it must be a
                ' complete condition ending in a connector; for example "TYPE = 'X' AND " yields
                ' "where TYPE = 'X' AND  rownum<4000". An empty string gives the same query as the
                ' overload without parameters.
                Dim ModuleVariables As DataTable = SqlHelper.ExecuteDatatable(String.Format("select  * from tbl_Modulevariables where {0} rownum<4000 order by rowid", OptionType), ConnectionString)
                dt = ModuleVariables
            Catch er As Exception
                Console.WriteLine("Funciones, GetSimpleHelpTable: " & er.Message)
                Throw (er)
            End Try
            Return dt
        End Function

#Region "Methods"
        ''' <summary>
        ''' Only the first returned row is used, because the module and variable name pair is
        ''' expected to select one row. Text columns are trimmed, and a NULL CREATEDATE leaves the
        ''' object's current date untouched.
        ''' </summary>
        Private Sub fillObject(ByVal ModuleVariablesInfo As EntityObjects.CLS_ModuleVariablesInfo)
            Dim dt As DataTable
            Try
                dt = SqlHelper.ExecuteDatatable("Select * From TBL_MODULEVARIABLES WHERE MODULENAME = '" & sqlEscape(ModuleVariablesInfo.ModuleName) & "'" _
                                                     & " AND VARIABLENAME = '" & sqlEscape(ModuleVariablesInfo.VariableName) & "'", [GLOBAL].CONFIG.WelraviaConnectionString)

                ' Guards against SqlHelper returning no table; in that case the object keeps its
                ' values.
                If dt Is Nothing Then Exit Sub

                If (dt.Rows.Count > 0) Then
                    With ModuleVariablesInfo
                        .ModuleName = dt.Rows(0).Item("MODULENAME").ToString.Trim
                        .VariableName = dt.Rows(0).Item("VARIABLENAME").ToString.Trim
                        .Description = dt.Rows(0).Item("DESCRIPTION").ToString.Trim
                        .Type = dt.Rows(0).Item("TYPE").ToString.Trim

                        If (Not IsDBNull(dt.Rows(0).Item("CREATEDATE"))) Then
                            .CreateDate = CDate(dt.Rows(0).Item("CREATEDATE"))
                        End If

                        .Mode = dt.Rows(0).Item("MODE_").ToString.Trim
                    End With
                End If
            Catch ex As Exception
                Dim mensaje As String = "Method: " & ex.TargetSite.Name & ". Error: " & ex.Message
                Console.WriteLine(mensaje)
                Throw
            End Try

        End Sub

        ''' <summary>
        ''' A field of Var becomes a search condition only if it differs from the same field of a
        ''' freshly constructed info object. All conditions are joined with OR, and the method
        ''' returns the matching rows as an array. It returns Nothing when Var is Nothing, when no
        ''' rows match, or when an error occurs.
        ''' </summary>
        Public Function findBy(Var As EntityObjects.CLS_ModuleVariablesInfo) As EntityObjects.CLS_ModuleVariablesInfo()
            Dim querySQL As String = String.Empty
            Dim tempVar As New EntityObjects.CLS_ModuleVariablesInfo

            Try
                If Not Var Is Nothing Then

                    ' CreateDate is compared exactly. The text fields below are compared trimmed
                    ' and upper-cased, so blank or default-valued fields count as unset, while the
                    ' SQL still uses the untrimmed value.
                    If Not Var.CreateDate = tempVar.CreateDate Then
                        If querySQL.Trim = String.Empty Then
                            querySQL += "CREATEDATE = '" & Var.CreateDate & "' AND "
                        Else
                            querySQL += " OR CREATEDATE = '" & Var.CreateDate & "' AND "
                        End If
                    End If

                    ' If either object's field is Nothing, .Trim throws; the catch below then
                    ' makes the method return Nothing.
                    If Not Var.ModuleName.Trim.ToUpper = tempVar.ModuleName.Trim.ToUpper Then
                        If querySQL.Trim = String.Empty Then
                            querySQL += "MODULENAME = '" & sqlEscape(Var.ModuleName) & "' AND "
                        Else
                            querySQL += " OR MODULENAME = '" & sqlEscape(Var.ModuleName) & "' AND "
                        End If
                    End If


                    If Not Var.Description.Trim.ToUpper = tempVar.Description.Trim.ToUpper Then
                        If querySQL.Trim = String.Empty Then
                            querySQL += "DESCRIPTION = '" & sqlEscape(Var.Description) & "' AND "
                        Else
                            querySQL += " OR DESCRIPTION = '" & sqlEscape(Var.Description) & "' AND "
                        End If
                    End If

                    If Not Var.Mode.Trim.ToUpper = tempVar.Mode.Trim.ToUpper Then
                        If querySQL.Trim = String.Empty Then
                            querySQL += "MODE_ = '" & sqlEscape(Var.Mode) & "' AND "
                        Else
                            querySQL += " OR MODE_ = '" & sqlEscape(Var.Mode) & "' AND "
                        End If
                    End If


                    If Not Var.VariableName.Trim.ToUpper = tempVar.VariableName.Trim.ToUpper Then
                        If querySQL.Trim = String.Empty Then
                            querySQL += "VARIABLENAME = '" & sqlEscape(Var.VariableName) & "' AND "
                        Else
                            querySQL += " OR VARIABLENAME = '" & sqlEscape(Var.VariableName) & "' AND "
                        End If
                    End If

                    If Not Var.Type.Trim.ToUpper = tempVar.Type.Trim.ToUpper Then
                        If querySQL.Trim = String.Empty Then
                            querySQL += "TYPE = '" & sqlEscape(Var.Type) & "' AND "
                        Else
                            querySQL += " OR TYPE = '" & sqlEscape(Var.Type) & "' AND "
                        End If
                    End If


                    If Not querySQL.Trim = String.Empty Then
                        ' Example with ModuleName "M" and Type "T": the text "MODULENAME = 'M' AND
                        ' OR TYPE = 'T' AND " loses its last 5 characters, then " AND  OR "
                        ' becomes " OR ". The result is "WHERE (MODULENAME = 'M' OR TYPE = 'T')
                        ' AND ".
                        querySQL = "WHERE (" + querySQL.Substring(0, querySQL.Length - 5).Replace(" AND  OR ", " OR ") + ") AND "
                    Else
                        ' With no conditions, the query becomes "WHERE  ROWNUM < 4000", which
                        ' returns up to 3999 rows of any content.
                        querySQL = "WHERE "
                    End If

                    Dim dt As DataTable = SqlHelper.ExecuteDatatable("SELECT * FROM TBL_MODULEVARIABLES " _
                                                               & " " & querySQL & " ROWNUM < 4000", [GLOBAL].CONFIG.WelraviaConnectionString)

                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            ' Starts as an empty array; each row grows it by one and fills the new
                            ' last slot, so three rows give lengths 1, 2 and 3.
                            Dim listVariables(-1) As EntityObjects.CLS_ModuleVariablesInfo
                            For Each r As DataRow In dt.Rows
                                ReDim Preserve listVariables(listVariables.Length)
                                listVariables(listVariables.Length - 1) = New EntityObjects.CLS_ModuleVariablesInfo
                                With listVariables(listVariables.Length - 1)
                                    .ModuleName = r.Item("MODULENAME").ToString.Trim
                                    .VariableName = r.Item("VARIABLENAME").ToString.Trim
                                    .Description = r.Item("DESCRIPTION").ToString.Trim
                                    .Type = r.Item("TYPE").ToString.Trim
                                    If (Not IsDBNull(r.Item("CREATEDATE"))) Then
                                        .CreateDate = CDate(r.Item("CREATEDATE"))
                                    End If
                                    .Mode = r.Item("MODE_").ToString.Trim
                                End With
                            Next
                            ' This is the only non-Nothing return, so an empty result reaches the
                            ' caller as Nothing, not as an empty array.
                            Return listVariables
                        End If
                    End If
                Else
                    ' A Nothing argument is only logged, and execution falls through to return
                    ' Nothing.
                    Console.WriteLine("No Hay variables con los parametros especificados")
                End If

            Catch ex As Exception
                ' The error is swallowed, so the caller cannot tell a failure from a search with
                ' no matches.
                Dim mensaje As String = "Method: " & ex.TargetSite.Name & ". Error: " & ex.Message
                Console.WriteLine(mensaje)
            End Try

            Return Nothing
        End Function
#End Region

    End Class
End Namespace
