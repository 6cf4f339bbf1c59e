' Maps rows of the T_Notas_Campos table, keyed by cve_nota_c, to objects and back, sending SQL
' text through SqlHelper on the system connection string. An object is either built empty or
' loaded by key through the Id constructor, which calls _getFromDB. Insert, Update and Delete then
' write its properties back to the table. findBy takes a template object, turns each property that
' differs from a fresh default into an equality condition, and loads every matching row by its
' key. Every database method catches exceptions and writes them to the console, returning -1 or
' Nothing instead of throwing.
Namespace eBook.DataLayer
Public Class CLS_NOTAS_CAMPO

#Region "PROPERTIES"
    Public Property Id As Integer
    Public Property Cve_Bloq As Integer
    Public Property Num_Doc As Integer
    Public Property Campo As String = String.Empty
    ''' <summary>
    ''' The default is the zero character, and findBy treats that value as "no filter on Tipo_Sec".
    ''' </summary>
    Public Property Tipo_Sec As Char = Nothing
    Public Property Renglon As Integer
    Public Property Nota As String = String.Empty
#End Region

#Region "Constructores"
    Public Sub New()

    End Sub

    ''' <summary>
    ''' If no row matches or the query fails, the properties keep their defaults, so Id stays 0.
    ''' </summary>
    Public Sub New(Id As Integer)
        _getFromDB(Id)
    End Sub
#End Region

#Region "Database Procedures"
    Public Function Insert() As Integer
        Try
            ' Id is not in the column list, so the key is left to the database, and this object's
            ' Id is not changed by the call.
            Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar("Insert into T_Notas_Campos(cve_bloq,num_doc,campo,tipo_sec,renglon,nota)" &
                                                            " values(" & Cve_Bloq & "," & Num_Doc & ",'" & LORVAVEX.EVRERA.Funciones.sqlEscape(Campo) & "','" & LORVAVEX.EVRERA.Funciones.sqlEscape(Tipo_Sec) & "'," & Renglon & ",'" & LORVAVEX.EVRERA.Funciones.sqlEscape(Nota) & "')", LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
        Catch ex As Exception
            Console.WriteLine("Function Insert" & ex.TargetSite.Name & "failed because" & ex.Message)
            ' -1 is the failure marker callers must test for.
            Return -1
        End Try
    End Function
    Public Function Update() As Integer
        Try
            ' Only Renglon and Nota are written, so changes to Cve_Bloq, Num_Doc, Campo or
            ' Tipo_Sec are not stored. The row is chosen by Id, which must already hold the loaded
            ' key, as it does after the Id constructor or findBy.
            Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar("update  t_notas_campos set renglon= " & Me.Renglon & ",nota = '" & LORVAVEX.EVRERA.Funciones.sqlEscape(Me.Nota) & "'" &
                                                " where cve_nota_c= " & Id & "", LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
        Catch ex As Exception
            Console.WriteLine("Function Update exception: " & ex.TargetSite.Name & "failed because" & ex.Message)
            Return -1
        End Try
    End Function
    Public Function Delete() As Integer
        Try
            ' The row is chosen by Id alone, so Id must hold the key of a loaded row.
            Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar("Delete FROM T_Notas_Campos Where cve_nota_c = " & Id & "", LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
        Catch ex As Exception
            Console.WriteLine("Function Delete" & ex.TargetSite.Name & "failed because" & ex.Message)
            Return -1
        End Try
    End Function


#End Region

    Private Sub _getFromDB(ByVal id As Integer)
        Try
            Dim dtResults As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("Select * From T_Notas_Campos Where cve_nota_c = " & id, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            If dtResults IsNot Nothing Then
                If dtResults.Rows.Count > 0 Then
                    ' A null column is skipped, so the integer property keeps its default of 0.
                    If IsDBNull(dtResults.Rows(0)("CVE_NOTA_C")) = False Then
                        Me.Id = CType(dtResults.Rows(0)("CVE_NOTA_C"), Integer)
                    End If
                    If IsDBNull(dtResults.Rows(0)("cve_bloq")) = False Then
                        Me.Cve_Bloq = CType(dtResults.Rows(0)("cve_bloq"), Integer)
                    End If

                    If IsDBNull(dtResults.Rows(0)("num_doc")) = False Then
                        Me.Num_Doc = CType(dtResults.Rows(0)("num_doc"), Integer)
                    End If

                    ' ToString turns a null column into an empty string, and Trim removes padding,
                    ' so Campo never ends up Nothing.
                    Me.Campo = dtResults.Rows(0)("campo").ToString.Trim


                    ' Converting the trimmed string keeps only its first character.
                    Me.Tipo_Sec = CType(dtResults.Rows(0)("tipo_sec").ToString.Trim, Char)

                    If IsDBNull(dtResults.Rows(0)("renglon")) = False Then
                        Me.Renglon = CType(dtResults.Rows(0)("renglon"), Integer)
                    End If

                    Me.Nota = dtResults.Rows(0)("nota").ToString.Trim

                End If
            End If
        Catch ex As Exception
            ' A failure part way leaves the properties set before the error with their loaded
            ' values.
            Console.WriteLine("Function setBy " & ex.TargetSite.Name & "failed because" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each template property that differs from a new object's default adds an AND condition. For
    ''' example, Cve_Bloq = 5 and Renglon = 2 give " Where  Cve_Bloq = 5 and Renglon = 2". Because
    ''' default values mean "no filter", a match on 0, an empty Campo or the zero character cannot
    ''' be asked for.
    ''' </summary>
    Public Shared Function findBy(NotaCampo As CLS_NOTAS_CAMPO) As CLS_NOTAS_CAMPO()
        Dim stringSQL As String = String.Empty
        Try
            Dim Resultado As CLS_NOTAS_CAMPO() = Nothing
            If NotaCampo IsNot Nothing Then
                Dim objTemplate As New CLS_NOTAS_CAMPO
                'reglas para saber si la informacion es nothing
                With NotaCampo
                    ' Both sides are trimmed and upper-cased, so a Campo made only of spaces adds
                    ' no condition.
                    If .Campo.Trim.ToUpper = objTemplate.Campo.Trim.ToUpper Then
                    Else
                        If stringSQL.Trim = String.Empty Then
                            stringSQL = stringSQL & " Campo = '" & LORVAVEX.EVRERA.Funciones.sqlEscape(.Campo) & "' "
                        Else
                            stringSQL = stringSQL & " and Campo = '" & LORVAVEX.EVRERA.Funciones.sqlEscape(.Campo) & "' "
                        End If
                    End If
                    If .Cve_Bloq = objTemplate.Cve_Bloq Then
                    Else
                        If stringSQL.Trim = String.Empty Then
                            stringSQL = stringSQL & " Cve_Bloq = " & .Cve_Bloq
                        Else
                            stringSQL = stringSQL & " and Cve_Bloq = " & .Cve_Bloq
                        End If
                    End If

                    If .Id = objTemplate.Id Then
                    Else
                        If stringSQL.Trim = String.Empty Then
                            stringSQL = stringSQL & " cve_nota_c = " & .Id
                        Else
                            stringSQL = stringSQL & " and cve_nota_c = " & .Id
                        End If
                    End If
                    ' Nota is compared without trimming, so a Nota of spaces does become a
                    ' condition, unlike Campo.
                    If .Nota <> objTemplate.Nota Then
                        If stringSQL.Trim = String.Empty Then
                            stringSQL = stringSQL & " Nota = '" & LORVAVEX.EVRERA.Funciones.sqlEscape(.Nota) & "' "
                        Else
                            stringSQL = stringSQL & " and Nota = '" & LORVAVEX.EVRERA.Funciones.sqlEscape(.Nota) & "' "
                        End If
                    End If

                    If .Num_Doc = objTemplate.Num_Doc Then
                    Else
                        If stringSQL.Trim = String.Empty Then
                            stringSQL = stringSQL & " Num_Doc = " & .Num_Doc
                        Else
                            stringSQL = stringSQL & " and Num_Doc = " & .Num_Doc
                        End If
                    End If

                    If .Renglon = objTemplate.Renglon Then
                    Else
                        If stringSQL.Trim = String.Empty Then
                            stringSQL = stringSQL & " Renglon = " & .Renglon
                        Else
                            stringSQL = stringSQL & " and Renglon = " & .Renglon
                        End If
                    End If


                    If .Tipo_Sec = objTemplate.Tipo_Sec Then
                    Else
                        If stringSQL.Trim = String.Empty Then
                            stringSQL = stringSQL & " Tipo_Sec = '" & LORVAVEX.EVRERA.Funciones.sqlEscape(.Tipo_Sec) & "' "
                        Else
                            stringSQL = stringSQL & " and Tipo_Sec = '" & LORVAVEX.EVRERA.Funciones.sqlEscape(.Tipo_Sec) & "' "
                        End If
                    End If


                    ' Where is added only if at least one condition was built, so an all-default
                    ' template selects the whole table.
                    If stringSQL.Trim = String.Empty = False Then
                        stringSQL = " Where " & stringSQL
                    End If

                End With
                Dim dtResults As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("Select * From T_Notas_Campos " & stringSQL, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                If dtResults IsNot Nothing Then
                    If dtResults.Rows.Count > 0 Then
                        ' Resultado is created only when rows exist, so no match returns Nothing
                        ' rather than an empty array.
                        Resultado = {}
                        For Each Registro As DataRow In dtResults.Rows
                            ' The array grows by one slot per row, and the new last slot receives
                            ' the object.
                            ReDim Preserve Resultado(Resultado.Length)
                            ' Each element reloads its row by key through the Id constructor, so N
                            ' matches cost N + 1 queries.
                            Resultado(Resultado.Length - 1) = New CLS_NOTAS_CAMPO(Registro("CVE_NOTA_C"))
                        Next
                    End If
                End If
                Return Resultado
            Else
                ' This path and the Catch below have no Return, so the function ends returning
                ' Nothing.
                Console.WriteLine("Function findBy failed because NotaCampo is Nothing")
            End If
        Catch ex As Exception
            Console.WriteLine("Function findBy " & ex.TargetSite.Name & "failed because" & ex.Message)
        End Try
    End Function

End Class
End Namespace
