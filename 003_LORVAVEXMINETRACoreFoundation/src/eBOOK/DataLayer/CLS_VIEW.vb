' Runs the searches and lookup tables for CLS_VIEW records, sending SQL text to
' [GLOBAL].CONFIG.SystemConnectionString through SqlHelper and SQLDisconectedSchema. FindBy and
' SimpleHelp_FindBy turn a filled-in CLS_VIEW into WHERE clauses. They compare each field with a
' freshly constructed CLS_VIEW, so only fields that differ from it filter, and then wrap the
' clauses in query pieces held elsewhere and map the rows back into CLS_VIEW arrays. The
' GetSimpleHelpTable family and GetViewId run fixed or formatted query text and return a DataTable
' or one integer. The searches log failures and return Nothing; the lookups that take a parameter
' log and rethrow, and the parameterless ones let exceptions pass unchanged.
Imports System.Data.OleDb
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.EVRERA.Pesistencia
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.Enums
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.EVRERA.DataAccess


Namespace eBOOK.DataLayer
    Partial Public Class CLS_VIEW
        Inherits CLS_CONF_DOC

        ''' <summary>
        ''' Settable per instance, but every query in this file takes its connection from
        ''' [GLOBAL].CONFIG.SystemConnectionString instead.
        ''' </summary>
        Property ConnectionString As String

#Region "busqueda"

        ''' <summary>
        ''' Returns one CLS_VIEW per matching row, each built through the Integer constructor from
        ''' the row's CID column. Returns Nothing for a Nothing argument, for zero rows and for any
        ''' exception, so callers cannot tell these cases apart by the result.
        ''' </summary>
        Public Function FindBy(ByVal View As CLS_VIEW) As CLS_VIEW()
            Dim where As String = String.Empty

            Try

                If View IsNot Nothing Then
                    ' The defaults act as "not set" markers: a field filters only when it differs
                    ' from a new instance's value. Because of this, a search cannot ask for a
                    ' field that equals its default.
                    Dim ViewDefault As New CLS_VIEW

                    If View.Alto_Pnlenc <> ViewDefault.Alto_Pnlenc Then
                        ' An empty clause string means this is the first condition, so it gets no
                        ' leading "And"; each later condition is joined with "And".
                        If where.Trim = String.Empty Then
                            where += " Alto_Pnlenc = " & View.Alto_Pnlenc
                        Else
                            where += " And Alto_Pnlenc = " & View.Alto_Pnlenc
                        End If
                    End If


                    If View.Common_Template <> ViewDefault.Common_Template Then
                        If where.Trim = String.Empty Then
                            where += " Common_Template = " & View.Common_Template
                        Else
                            where += " And Common_Template = " & View.Common_Template
                        End If
                    End If



                    If View.Cve_Bloq <> ViewDefault.Cve_Bloq Then
                        If where.Trim = String.Empty Then
                            where += " Cve_Bloq = " & View.Cve_Bloq
                        Else
                            where += " And  Cve_Bloq = " & View.Cve_Bloq
                        End If
                    End If

                    ' Numeric fields are concatenated bare, so Cve_Doc = 7 adds " Cve_Doc = 7" to
                    ' the clauses.
                    If View.Cve_Doc <> ViewDefault.Cve_Doc Then
                        If where.Trim = String.Empty Then
                            where += " Cve_Doc = " & View.Cve_Doc
                        Else
                            where += " And Cve_Doc = " & View.Cve_Doc
                        End If
                    End If


                    ' Text fields are compared trimmed and upper-cased, so a change in case or
                    ' spacing alone adds no filter. The LIKE itself uses the untrimmed value with
                    ' single quotes doubled, e.g. "abc's" gives " Desc_Doc like'%abc''s%' escape
                    ' '``' ".
                    If View.Desc_Doc.Trim.ToUpper <> ViewDefault.Desc_Doc.Trim.ToUpper Then
                        If where.Trim = String.Empty Then
                            where += " Desc_Doc like'%" & View.Desc_Doc.Replace("'", "''") & "%' escape '``' "
                        Else
                            where += " And Desc_Doc like '%" & View.Desc_Doc.Replace("'", "''") & "%' escape '``' "
                        End If
                    End If

                    ' Estatus is appended with no default check, so every search filters on it and
                    ' the clause string is never empty after this step. If Estatus converts to an
                    ' empty string, the pattern is '%%', which matches any non-null value.
                    If where.Trim = String.Empty Then
                        where += " Estatus like'%" & CStr(View.Estatus).Replace("'", "''") & "%' escape '``' "
                    Else
                        where += " and Estatus like '%" & CStr(View.Estatus).Replace("'", "''") & "%' escape '``' "
                    End If

                    If View.PlantillaPadre <> ViewDefault.PlantillaPadre Then
                        If where.Trim = String.Empty Then
                            where += " PlantillaPadre = " & View.PlantillaPadre
                        Else
                            where += " And PlantillaPadre = " & View.PlantillaPadre
                        End If
                    End If

                    If View.Reporte.Trim.ToUpper <> ViewDefault.Reporte.Trim.ToUpper Then
                        If where.Trim = String.Empty Then
                            where += " Reporte like'%" & View.Reporte.Replace("'", "''") & "%' escape '``' "
                        Else
                            where += " And Reporte like '%" & View.Reporte.Replace("'", "''") & "%' escape '``' "
                        End If
                    End If

                    If View.Tipo_Doc <> ViewDefault.Tipo_Doc Then
                        If where.Trim = String.Empty Then
                            where += " Tipo_Doc = " & View.Tipo_Doc
                        Else
                            where += " And  Tipo_Doc = " & View.Tipo_Doc
                        End If
                    End If

                    ' Ult_Acc is compared by value, then turned into text with CStr so that LIKE
                    ' can match part of it.
                    If View.Ult_Acc <> ViewDefault.Ult_Acc Then
                        If where.Trim = String.Empty Then
                            where += " Ult_Acc like'%" & CStr(View.Ult_Acc).Replace("'", "''") & "%' escape '``' "
                        Else
                            where += " and Ult_Acc like '%" & CStr(View.Ult_Acc).Replace("'", "''") & "%' escape '``' "
                        End If
                    End If

                    If View.Ult_Pasw.Trim.ToUpper <> ViewDefault.Ult_Pasw.Trim.ToUpper Then
                        If where.Trim = String.Empty Then
                            where += " Ult_Pasw like'%" & View.Ult_Pasw.Replace("'", "''") & "%' escape '``' "
                        Else
                            where += " And  Ult_Pasw like '%" & View.Ult_Pasw.Replace("'", "''") & "%' escape '``' "
                        End If
                    End If

                    ' The final text is Busqueda, then Criterio_Busqueda, then the clauses, then "
                    ' order by " and Order_Type, so those pieces must fit together as one
                    ' statement.
                    If where.Trim <> String.Empty Then
                        where = [GLOBAL].Criterio_Busqueda & where & " order by " & Order_Type
                    Else
                        where = " order by " & Order_Type
                    End If
                    Dim dr As DataTable
                    dr = SqlHelper.ExecuteDatatable(Busqueda & where, [GLOBAL].CONFIG.SystemConnectionString)
                    ' No rows yields Nothing rather than an empty array.
                    If dr IsNot Nothing AndAlso dr.Rows.Count > 0 Then
                        Dim tmp_Recordset(-1) As CLS_VIEW
                        For Each r As DataRow In dr.Rows
                            ' Grows the array by one slot per row: on the first pass Length is 0,
                            ' so ReDim Preserve to bound 0 gives one element at index 0, and the
                            ' next line fills it.
                            ReDim Preserve tmp_Recordset(tmp_Recordset.Length)
                            tmp_Recordset(tmp_Recordset.Length - 1) = New CLS_VIEW(CInt(r(CID)))
                        Next
                        Return tmp_Recordset
                    End If
                Else
                    ' A Nothing argument is only logged, and the method falls through to Return
                    ' Nothing.
                    Console.WriteLine([GLOBAL].MSG_CRIT_NULL)
                End If
            Catch ex As Exception
                ' Every exception is swallowed here, so a failed query looks to the caller like a
                ' search with no match.
                Console.WriteLine([GLOBAL].ERR_MSG & ex.TargetSite.Name & MSG_DETAIL & ex.Message)
            End Try
            Return Nothing
        End Function


        ''' <summary>
        ''' Applies the same filters as FindBy, but wraps them in the Simple_Help query pieces and
        ''' fills each result with only Cve_Doc and Desc_Doc from the row. It is Shared, so it needs
        ''' no instance.
        ''' </summary>
        Public Shared Function SimpleHelp_FindBy(ByVal View As CLS_VIEW) As CLS_VIEW()
            Dim where As String = String.Empty
            Try

                If View IsNot Nothing Then
                    Dim ViewDefault As New CLS_VIEW

                    If View.Alto_Pnlenc <> ViewDefault.Alto_Pnlenc Then
                        If where.Trim = String.Empty Then
                            where += " Alto_Pnlenc = " & View.Alto_Pnlenc
                        Else
                            where += " And Alto_Pnlenc = " & View.Alto_Pnlenc
                        End If
                    End If


                    If View.Common_Template <> ViewDefault.Common_Template Then
                        If where.Trim = String.Empty Then
                            where += " Common_Template = " & View.Common_Template
                        Else
                            where += " And Common_Template = " & View.Common_Template
                        End If
                    End If

                    If View.Cve_Bloq <> ViewDefault.Cve_Bloq Then
                        If where.Trim = String.Empty Then
                            where += " Cve_Bloq = " & View.Cve_Bloq
                        Else
                            where += " And  Cve_Bloq = " & View.Cve_Bloq
                        End If
                    End If

                    If View.Cve_Doc <> ViewDefault.Cve_Doc Then
                        If where.Trim = String.Empty Then
                            where += " Cve_Doc = " & View.Cve_Doc
                        Else
                            where += " And Cve_Doc = " & View.Cve_Doc
                        End If
                    End If


                    If View.Desc_Doc.Trim.ToUpper <> ViewDefault.Desc_Doc.Trim.ToUpper Then
                        If where.Trim = String.Empty Then
                            where += " Desc_Doc like'%" & View.Desc_Doc.Replace("'", "''") & "%' escape '``' "
                        Else
                            where += " And Desc_Doc like '%" & View.Desc_Doc.Replace("'", "''") & "%' escape '``' "
                        End If
                    End If

                    If where.Trim = String.Empty Then
                        where += " Estatus like'%" & CStr(View.Estatus).Replace("'", "''") & "%' escape '``' "
                    Else
                        where += " and Estatus like '%" & CStr(View.Estatus).Replace("'", "''") & "%' escape '``' "
                    End If

                    If View.PlantillaPadre <> ViewDefault.PlantillaPadre Then
                        If where.Trim = String.Empty Then
                            where += " PlantillaPadre = " & View.PlantillaPadre
                        Else
                            where += " And PlantillaPadre = " & View.PlantillaPadre
                        End If
                    End If

                    If View.Reporte.Trim.ToUpper <> ViewDefault.Reporte.Trim.ToUpper Then
                        If where.Trim = String.Empty Then
                            where += " Reporte like'%" & View.Reporte.Replace("'", "''") & "%' escape '``' "
                        Else
                            where += " And Reporte like '%" & View.Reporte.Replace("'", "''") & "%' escape '``' "
                        End If
                    End If

                    If View.Tipo_Doc <> ViewDefault.Tipo_Doc Then
                        If where.Trim = String.Empty Then
                            where += " Tipo_Doc = " & View.Tipo_Doc
                        Else
                            where += " And  Tipo_Doc = " & View.Tipo_Doc
                        End If
                    End If

                    If View.Ult_Acc <> ViewDefault.Ult_Acc Then
                        If where.Trim = String.Empty Then
                            where += " Ult_Acc like'%" & CStr(View.Ult_Acc).Replace("'", "''") & "%' escape '``' "
                        Else
                            where += " and Ult_Acc like '%" & CStr(View.Ult_Acc).Replace("'", "''") & "%' escape '``' "
                        End If
                    End If

                    If View.Ult_Pasw.Trim.ToUpper <> ViewDefault.Ult_Pasw.Trim.ToUpper Then
                        If where.Trim = String.Empty Then
                            where += " Ult_Pasw like'%" & View.Ult_Pasw.Replace("'", "''") & "%' escape '``' "
                        Else
                            where += " And  Ult_Pasw like '%" & View.Ult_Pasw.Replace("'", "''") & "%' escape '``' "
                        End If
                    End If

                    ' The clauses sit between Criterio_Busqueda_Simple_Help and
                    ' Criterio_Busqueda_Simple_Help2. Any ordering comes from those pieces, not
                    ' from Order_Type.
                    If where.Trim <> String.Empty Then
                        where = [GLOBAL].Criterio_Busqueda_Simple_Help & where & [GLOBAL].Criterio_Busqueda_Simple_Help2
                    Else
                        where = [GLOBAL].Criterio_Busqueda_Simple_Help2
                    End If

                    Dim dr As DataTable
                    dr = SqlHelper.ExecuteDatatable([GLOBAL].Busqueda_Simple_Help & where, [GLOBAL].CONFIG.SystemConnectionString)
                    If dr IsNot Nothing AndAlso dr.Rows.Count > 0 Then
                        Dim tmp_Recordset(-1) As CLS_VIEW
                        For Each r As DataRow In dr.Rows

                            ReDim Preserve tmp_Recordset(tmp_Recordset.Length)
                            ' Built with the parameterless constructor, so every field except the
                            ' two set below keeps its default value.
                            tmp_Recordset(tmp_Recordset.Length - 1) = New CLS_VIEW
                            tmp_Recordset(tmp_Recordset.Length - 1).Cve_Doc = CInt(r(CID))
                            ' A DBNull description becomes an empty string through ToString, and
                            ' surrounding spaces are trimmed off.
                            tmp_Recordset(tmp_Recordset.Length - 1).Desc_Doc = r([GLOBAL].DESC_DOC).ToString.Trim

                        Next
                        Return tmp_Recordset
                    End If
                Else
                    Console.WriteLine([GLOBAL].MSG_CRIT_NULL)
                End If
            Catch ex As Exception
                Console.WriteLine([GLOBAL].ERR_MSG & ex.TargetSite.Name & MSG_DETAIL & ex.Message)
            End Try
            Return Nothing
        End Function
#End Region

#Region "GetSimpleHelpTable"

        ''' <summary>
        ''' Has no Try, so a failure in Help_Template reaches the caller unchanged.
        ''' </summary>
        Public Shared Function GetSimpleHelpTable() As DataTable
            Dim dt As DataTable = Nothing
            dt = SQLDisconectedSchema.ExecuteDatatable(Help_Template, [GLOBAL].CONFIG.SystemConnectionString)
            Return dt
        End Function

        ''' <summary>
        ''' String.Format puts BookId into the template's placeholders, e.g. BookId 12 replaces {0}
        ''' with 12. Being an Integer, it needs no quoting.
        ''' </summary>
        Public Shared Function GetSimpleHelpTable(ByVal BookId As Integer) As DataTable
            Dim dt As DataTable = Nothing
            Try
                dt = SQLDisconectedSchema.ExecuteDatatable(String.Format(HelpTemplate_PNLENC_By_Cve_Bloq, BookId), [GLOBAL].CONFIG.SystemConnectionString)
            Catch ex As Exception
                ' Logs the formatted message, then throws a new plain Exception that carries only
                ' that text. The original exception is not attached as its inner exception.
                Dim msg = String.Format([GLOBAL].MSG_DETAIL_GET_DATATABLE, ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return dt
        End Function

        ''' <summary>
        ''' Works like the BookId overload above, but uses the HelpTemplate_BK_EXTERNO_By_Cve_Doc
        ''' template.
        ''' </summary>
        Public Shared Function GetSimpleHelpTableExternalBook(ByVal BookId As Integer) As DataTable
            Dim dt As DataTable = Nothing
            Try
                dt = SQLDisconectedSchema.ExecuteDatatable(String.Format(HelpTemplate_BK_EXTERNO_By_Cve_Doc, BookId), [GLOBAL].CONFIG.SystemConnectionString)
            Catch ex As Exception
                Dim msg = String.Format([GLOBAL].MSG_DETAIL_GET_DATATABLE, ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return dt
        End Function

        Public Shared Function GetViewId(ByVal ViewName As String) As Integer
            Try
                ' The name is trimmed, its quotes are doubled and a closing quote is appended.
                ' QueryHelper.GetViewId is therefore expected to end inside an opened string
                ' literal; e.g. " ab'c " becomes ab''c' in the query. CInt turns the scalar into
                ' the returned Id.
                Dim Id_Vista As Integer = CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(LORVAVEX.EVRERA.[GLOBAL].QueryHelper.GetViewId & ViewName.Trim.Replace("'", "''") & "'", LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString))
                Return Id_Vista
            Catch ex As Exception
                Dim msg = String.Format([GLOBAL].MSG_DETAIL_GET_DATATABLE, ex.Message)
                Console.WriteLine(msg)
                ' Query errors and a failed CInt conversion both end here and reach the caller as
                ' a plain Exception with the formatted message.
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Like the parameterless GetSimpleHelpTable, it runs Help_Template2 with no Try, so
        ''' exceptions pass through unchanged.
        ''' </summary>
        Public Shared Function GetSimpleHelpTableActualizarProyectobyBiblioteca() As DataTable
            Dim dt As DataTable = Nothing
            dt = SQLDisconectedSchema.ExecuteDatatable([GLOBAL].Help_Template2, [GLOBAL].CONFIG.SystemConnectionString)
            Return dt
        End Function
#End Region

    End Class

End Namespace
