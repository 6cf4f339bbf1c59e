' Maps one row of the EB_SESSWorkspace table to an object and back. The Id constructor reads a
' row, Insert and Update write one through their script builders, and FindBy searches by example.
' Chain and SqlStatement are split into three 2000-character columns on write and rejoined on
' read, so at most 6000 characters of each survive a round trip. Every database call goes through
' SQLDisconectedSchema with CONFIG.SystemConnectionString. Each method logs a failure to the
' console and rethrows it as a new Exception with a Spanish prefix.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.Funciones
Namespace eBOOK.DataLayer
Public Class CLS_SessWorkSpace

    ''' <summary>
    ''' Leaves every property at its default; FindBy uses such an instance as the reference that
    ''' marks a property as unset.
    ''' </summary>
    Sub New()
    End Sub
    ''' <summary>
    ''' Fills the object from the row whose Ws_Sess_ID equals Id, throwing when no row matches.
    ''' </summary>
    Sub New(Id As Integer)
        LoadData(Id)
    End Sub
#Region "Auto Properties"
    ''' <summary>
    ''' Maps to Ws_Sess_ID. It is the key in the update script's WHERE clause and is not written by
    ''' the insert script, which leaves the value to the database.
    ''' </summary>
    Public Property Id As Integer
    Public Property WsReport_Id As Integer
    Public Property User_Ini As String = String.Empty
    Public Property Chain As String = String.Empty
    Public Property SqlStatement As String = String.Empty
    Public Property Actual_Prompts As String = String.Empty
    Public Property Filter_Selection As String = String.Empty
    Public Property Aditional_Info1 As String = String.Empty
    Public Property Aditional_Info2 As String = String.Empty
    Public Property Aditional_Info3 As String = String.Empty

#End Region

#Region "Data Access Methods"
    ''' <summary>
    ''' SessId is an Integer, so interpolating it into the query text yields only a numeric literal.
    ''' </summary>
    Private Sub LoadData(SessId As Integer)
        Try
            Dim dt As System.Data.DataTable = SQLDisconectedSchema.ExecuteDatatable($"SELECT *
                                                                    FROM EB_SESSWorkspace
                                                                        WHERE Ws_Sess_ID = {SessId}", CONFIG.SystemConnectionString)
            ' A Nothing table leaves every property at its default without error; only a table
            ' with zero rows raises.
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    With dt.Rows(0)
                        Actual_Prompts = .Item("PROMPTS").ToString.Trim
                        Aditional_Info1 = .Item("AD_INFO1").ToString.Trim
                        Aditional_Info2 = .Item("AD_INFO2").ToString.Trim
                        Aditional_Info3 = .Item("AD_INFO3").ToString.Trim
                        ' Rejoins the three chunks written by the insert and update scripts;
                        ' chunks of 2000, 2000 and 500 characters give back a 4500-character
                        ' Chain.
                        Chain = (.Item("CHAIN").ToString & .Item("CHAIN1").ToString & .Item("CHAIN2").ToString).Trim
                        Filter_Selection = .Item("FILTER_SELECTION").ToString.Trim
                        ' Id and WsReport_Id are assigned only when their column is not null, so a
                        ' null keeps the current value, 0 on a new object.
                        If Not IsDBNull(.Item("Ws_Sess_ID")) Then
                            Id = .Item("Ws_Sess_ID")
                        End If

                        SqlStatement = (.Item("Sql_Statement0").ToString & .Item("Sql_Statement1").ToString & .Item("Sql_Statement2").ToString).Trim
                        User_Ini = .Item("USER_INI").ToString.Trim
                        If Not IsDBNull(.Item("REPORT_ID")) Then
                            WsReport_Id = .Item("REPORT_ID")
                        End If
                    End With

                Else
                    ' Caught below and rethrown with the history-error prefix, so callers see both
                    ' messages joined.
                    Throw New Exception("No se encontro ningun registro a desplegar la informacion (55 - 1)")
                End If
            End If

        Catch ex As Exception
            Dim msg As String = "Error Al Obtener Historico del WorkSpace : " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a literal INSERT with every string passed through sqlEscape. Values are trimmed
    ''' before splitting, and Ws_Sess_ID is left out of the column list.
    ''' </summary>
    Public Function GetInsertScript() As String
        Try
            Dim Sql As String = "INSERT INTO EB_SESSWorkspace (Report_id,User_ini,Chain,Chain1,Chain2,Sql_Statement0,Sql_Statement1,Sql_Statement2,
                                                    Prompts,FILTER_SELECTION,Ad_Info1,Ad_Info2,Ad_Info3) values ( " &
                                                      WsReport_Id & ",'" &
                                                      sqlEscape(User_Ini.Trim) & "','" &
                                                      sqlEscape(Mid(Chain.Trim, 1, 2000)) & "','" &
                                                      sqlEscape(Mid(Chain.Trim, 2001, 2000)) & "','" &
                                                      sqlEscape(Mid(Chain.Trim, 4001, 2000)) & "','" &
                                                      sqlEscape(Mid(SqlStatement.Trim, 1, 2000)) & "','" &
                                                      sqlEscape(Mid(SqlStatement.Trim, 2001, 2000)) & "','" &
                                                      sqlEscape(Mid(SqlStatement.Trim, 4001, 2000)) & "','" &
                                                       sqlEscape(Actual_Prompts.Trim) & "','" &
                                                       sqlEscape(Filter_Selection.Trim) & "','" &
                                                       sqlEscape(Aditional_Info1.Trim) & "','" &
                                                       sqlEscape(Aditional_Info2.Trim) & "','" &
                                                       sqlEscape(Aditional_Info3.Trim) & "')"
            Return Sql
        Catch ex As Exception
            Dim msg As String = "Error al obtener la instruccion SQL para insertar un nuevo registro EB_SESSWorkspace: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function
    ''' <summary>
    ''' Sends the insert and SCOPE_IDENTITY() in one batch, so the scalar is the identity created by
    ''' this insert, converted to Integer; the object's Id is left unchanged.
    ''' </summary>
    Public Function Insert() As Integer
        Try
            Insert = SQLDisconectedSchema.ExecuteScalar(GetInsertScript() & vbCrLf & "Select SCOPE_IDENTITY();", CONFIG.SystemConnectionString)
        Catch ex As Exception
            Dim msg As String = "Error al insertar un nuevo EB_SESSWorkspace: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Unlike the insert script, values are not trimmed before splitting, so leading spaces in
    ''' Chain or SqlStatement count toward the first 2000-character chunk. Id must already hold the
    ''' row's key.
    ''' </summary>
    Public Function GetUpdateScript() As String
        Try
            Dim Sql As String = "UPDATE EB_SESSWorkspace set Report_id=" & WsReport_Id & ",User_ini='" &
                                                      sqlEscape(User_Ini) & "',Chain='" &
                                                      sqlEscape(Mid(Chain, 1, 2000)) & "',Chain1='" &
                                                      sqlEscape(Mid(Chain, 2001, 2000)) & "',Chain2='" &
                                                      sqlEscape(Mid(Chain, 4001, 2000)) & "',Sql_Statement0='" &
                                                       sqlEscape(Mid(SqlStatement, 1, 2000)) & "',Sql_Statement1='" &
                                                       sqlEscape(Mid(SqlStatement, 2001, 2000)) & "',Sql_Statement2='" &
                                                       sqlEscape(Mid(SqlStatement, 4001, 2000)) & "',Prompts='" &
                                                      sqlEscape(Actual_Prompts) & "',FILTER_SELECTION='" &
                                                      sqlEscape(Filter_Selection) & "',Ad_Info1='" &
                                                      sqlEscape(Aditional_Info1) & "',Ad_Info2='" &
                                                      sqlEscape(Aditional_Info2) & "',Ad_Info3='" &
                                                      sqlEscape(Aditional_Info3) & "' " &
                                                      " WHERE Ws_Sess_ID = " & Id.ToString
            Return Sql
        Catch ex As Exception
            Dim msg As String = "Error al obtener la instruccion SQL para actualizar EB_SESSWorkspace : " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function
    Public Function Update() As Integer
        Try
            ' The trailing Select 1 gives ExecuteScalar a value, so Update returns 1 whenever the
            ' batch runs, however many rows matched.
            Update = SQLDisconectedSchema.ExecuteScalar(GetUpdateScript() & ";Select 1", CONFIG.SystemConnectionString)
        Catch ex As Exception
            Dim msg As String = "Error al Actualizar EB_SESSWorkspace: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function
#End Region

#Region "Search Methods"
    ''' <summary>
    ''' Query by example: every property of Session that differs from a default instance becomes an
    ''' equality condition, and the conditions are joined with AND.
    ''' </summary>
    Public Shared Function FindBy(Session As CLS_SessWorkSpace) As Generic.List(Of CLS_SessWorkSpace)
        Dim dt As DataTable
        Dim Dats As Generic.List(Of CLS_SessWorkSpace)
        Try
            If Session IsNot Nothing Then
                Dim ReferenceObject As New CLS_SessWorkSpace
                Dim Sql As New Text.StringBuilder
                With Session
                    ' A string counts as a criterion only when, trimmed and upper-cased, it
                    ' differs from the default. The condition itself carries the untrimmed,
                    ' escaped value.
                    If ReferenceObject.Actual_Prompts.Trim.ToUpper <> .Actual_Prompts.Trim.ToUpper() Then
                        If Sql.ToString.Trim <> String.Empty Then : Sql.Append(" AND ") : End If
                        Sql.AppendFormat(" PROMPTS = '{0}' ", sqlEscape(.Actual_Prompts))
                    End If
                    If ReferenceObject.Aditional_Info1.Trim.ToUpper <> .Aditional_Info1.Trim.ToUpper() Then
                        If Sql.ToString.Trim <> String.Empty Then : Sql.Append(" AND ") : End If
                        Sql.AppendFormat(" AD_INFO1 = '{0}' ", sqlEscape(.Aditional_Info1))
                    End If
                    If ReferenceObject.Aditional_Info2.Trim.ToUpper <> .Aditional_Info2.Trim.ToUpper() Then
                        If Sql.ToString.Trim <> String.Empty Then : Sql.Append(" AND ") : End If
                        Sql.AppendFormat(" AD_INFO2 = '{0}' ", sqlEscape(.Aditional_Info2))
                    End If
                    If ReferenceObject.Aditional_Info3.Trim.ToUpper <> .Aditional_Info3.Trim.ToUpper() Then
                        If Sql.ToString.Trim <> String.Empty Then : Sql.Append(" AND ") : End If
                        Sql.AppendFormat(" AD_INFO3 = '{0}' ", sqlEscape(.Aditional_Info3))
                    End If
                    If ReferenceObject.Filter_Selection.Trim.ToUpper <> .Filter_Selection.Trim.ToUpper() Then
                        If Sql.ToString.Trim <> String.Empty Then : Sql.Append(" AND ") : End If
                        Sql.AppendFormat(" FILTER_SELECTION = '{0}'", sqlEscape(.Filter_Selection))
                    End If
                    ' Numeric criteria treat the default 0 as unset, so Id 0 or WsReport_Id 0
                    ' cannot be searched for.
                    If .Id <> ReferenceObject.Id Then
                        If Sql.ToString.Trim <> String.Empty Then : Sql.Append(" AND ") : End If
                        Sql.AppendFormat(" Ws_Sess_ID = {0}", .Id)
                    End If
                    If ReferenceObject.User_Ini.Trim.ToUpper <> .User_Ini.Trim.ToUpper() Then
                        If Sql.ToString.Trim <> String.Empty Then : Sql.Append(" AND ") : End If
                        Sql.AppendFormat(" USER_INI = '{0}'", sqlEscape(.User_Ini))
                    End If
                    If .WsReport_Id <> ReferenceObject.WsReport_Id Then
                        If Sql.ToString.Trim <> String.Empty Then : Sql.Append(" AND ") : End If
                        Sql.AppendFormat(" REPORT_ID = {0}", .WsReport_Id)
                    End If


                End With

                ' With User_Ini "ab" and WsReport_Id 7 as the only set values, the query ends in
                ' WHERE USER_INI = 'ab' AND REPORT_ID = 7.
                dt = SQLDisconectedSchema.ExecuteDatatable(String.Format("SELECT distinct WS_SESS_ID FROM EB_SESSWorkspace WHERE {0}", Sql.ToString.Trim), CONFIG.SystemConnectionString)

                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        Dats = New Generic.List(Of CLS_SessWorkSpace)
                        For Each row As DataRow In dt.Rows
                            With row
                                If Not IsDBNull(.Item("WS_SESS_ID")) Then
                                    ' Each match is reloaded through the Id constructor, which
                                    ' runs one more query per row.
                                    Dats.Add(New CLS_SessWorkSpace(.Item("WS_SESS_ID")))
                                End If
                            End With
                        Next
                        ' When the table is Nothing or has no rows, the Try block ends without a
                        ' Return, so the function yields Nothing rather than an empty list.
                        Return Dats
                    End If
                End If
            Else
                ' Raised for a Nothing argument, then wrapped by the catch below with the
                ' search-error prefix.
                Throw New Exception("OBJETO INICIAL DE BUSQUEDA")
            End If
        Catch ex As Exception
            Dim msg As String = "error en la busqueda : " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function
#End Region
End Class
End Namespace
