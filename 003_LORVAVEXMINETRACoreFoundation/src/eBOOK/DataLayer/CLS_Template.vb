' Extends the CONF_DOC data class for templates with helpers that build SQL text and run it
' through SqlHelper, using either a given connection string or the global system connection. One
' group creates a supporting index on CONF_DOC and reads a code prefix from BS_CFG_CVE02. Another
' walks a list of field objects, asks each supported kind for its insert and update scripts, and
' runs the joined script as one call. The two search functions build a WHERE clause by comparing a
' filled template against a freshly constructed one, and they return the matching rows as new
' CLS_Template instances.
Imports System.Text
Imports LORVAVEX.EVRERA.GLOBAL

Namespace eBook.DataLayer
    Partial Public Class CLS_Template
        Inherits LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_CONF_DOC

#Region "Extras"
        ''' <summary>
        ''' Uses the global system connection string and otherwise behaves exactly like the overload
        ''' that takes a connection string.
        ''' </summary>
        Public Function CheckRelatedBookStruct() As Integer
            Return CheckRelatedBookStruct(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
        End Function


        ''' <summary>
        ''' Creates a nonclustered index on CONF_DOC keyed on CVE_DOC that also covers ProjectId,
        ''' LecturesY and Lecturesx. Callers of a lookup by CVE_DOC can then read those columns from
        ''' the index alone.
        ''' </summary>
        Public Function CheckRelatedBookStruct(ConnString As String) As Integer
            Try

                ' DROP_EXISTING = OFF means SQL Server refuses to create the index again once an
                ' index with this name exists on the table. A repeat call therefore lands in the
                ' Catch block and comes back as an exception.
                Dim inserted_rows_number As Integer =
                               LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(
                               "CREATE NONCLUSTERED INDEX [dbo.CONF_BOOK_CONF_DOC_ProjectId_Cve_DocX_LecturesYX] ON [dbo].[CONF_DOC]" & m_cve_doc &
                                " (" & m_cve_doc &
                                "  [CVE_DOC] ASC" & m_cve_doc &
                                ")" & m_cve_doc &
                                "INCLUDE([ProjectId],[LecturesY],[Lecturesx]) " & m_cve_doc &
                                "WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, SORT_IN_TEMPDB = OFF, DROP_EXISTING = OFF, ONLINE = OFF, " & m_cve_doc &
                                "ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON)" & m_cve_doc &
                                " ON [PRIMARY]", ConnString)

                ' Passes on whatever count SqlHelper.ExecuteNonQuery reports for the statement.
                ' Nothing here depends on its value.
                Return inserted_rows_number
            Catch ex As Exception
                ' The original exception is replaced by a plain Exception that holds only this
                ' message text. The original type and inner exception do not reach the caller.
                Dim msg = String.Format("Error al guardar los datos. Error: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

#Region "Campos de las Plantillas"

        ''' <summary>
        ''' Uses the global system connection string for both the generated fields and the final
        ''' execution.
        ''' </summary>
        Public Function VerifyTemplateFields(Fields As ArrayList) As Integer
            Return VerifyTemplateFields(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString, Fields)
        End Function

        ''' <summary>
        ''' Builds one SQL script from the supported field objects in Fields and runs it in a single
        ''' ExecuteNonQuery call. Fields are matched by exact runtime type, and any object of
        ''' another type is skipped without a message.
        ''' </summary>
        Public Function VerifyTemplateFields(ConnString As String, Fields As ArrayList) As Integer
            Dim stbSql As New StringBuilder
            Dim scripts As String = String.Empty
            Try
                ' When Fields is Nothing or empty, no SQL is sent and the function ends without a
                ' Return. It therefore yields the Integer default, 0.
                If Fields IsNot Nothing AndAlso Fields.Count > 0 Then

                    For Each Field In Fields
                        ' The test compares exact types, so a subclass of CLS_TemplateFieldInfo
                        ' does not enter this branch.
                        If GetType(LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TemplateFieldInfo).Equals(Field.GetType()) Then
                            Dim tmpField As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TemplateFieldInfo = CType(Field, LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TemplateFieldInfo)
                            ' FieldType must not be Nothing, because Trim runs on it. Trimming and
                            ' upper-casing let a value such as " cve_doc02 " match. Every other
                            ' field type produces no script.
                            Dim fieldType As String = tmpField.FieldType.Trim.ToUpper()
                            If fieldType = "CVE_DOC02" Then
                                ' The CLS_DOC_CVE02 helper gets the same connection string that
                                ' will run the final script.
                                Dim Cve_Doc02 = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_DOC_CVE02 With {.ConnectionString = ConnString}
                                ' Marks the start of this field's block with its template, so each
                                ' part of a saved failing script can be traced back to it.
                                stbSql.AppendLine(String.Format("/* table:{0} */", tmpField.TemplateId, tmpField.SectionType, tmpField.FieldName))
                                stbSql.AppendLine(Cve_Doc02.GetInsertScript(CType(Field, LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TemplateFieldInfo)))
                                ' GO sets a batch boundary between the insert script and the
                                ' update script of the same field.
                                stbSql.AppendLine("GO")
                                stbSql.AppendLine(Cve_Doc02.GetUpdateScript(CType(Field, LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TemplateFieldInfo)))

                            End If
                            tmpField = Nothing
                        ElseIf GetType(LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_BaseTemplateField).Equals(Field.GetType.BaseType) Then
                            Dim templField As LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_BaseTemplateField = CType(Field, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_BaseTemplateField)
                            ' Writes this template's Cve_Doc onto the field object itself, so any
                            ' value the field already held is overwritten. Me.Cve_Doc must
                            ' therefore be set before the call.
                            templField.Cve_Doc = Me.Cve_Doc

                            ' A field produces script only if three things hold: Cve_Doc is
                            ' positive, Nombre is not blank, and Tipo_Sec converts to a non-empty
                            ' string. If any guard fails, the field is skipped.
                            If templField.Cve_Doc > 0 Then
                                If templField.Nombre IsNot Nothing AndAlso templField.Nombre.Trim <> String.Empty Then
                                    If CStr(templField.Tipo_Sec) <> String.Empty Then
                                        ' Of the types that derive from CLS_BaseTemplateField,
                                        ' only CLS_DOC_GRL01 and CLS_Doc_Num03 produce script.
                                        ' Other derived types pass every guard and still add
                                        ' nothing.
                                        If GetType(LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_DOC_GRL01).Equals(Field.GetType) Then
                                            stbSql.AppendLine(String.Format("/* Cve_Doc:{0},Tipo_Sec:{1},Nombre:{2} */", templField.Cve_Doc, templField.Tipo_Sec, templField.Nombre))
                                            stbSql.AppendLine(CType(Field, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_DOC_GRL01).GetInsertScript)
                                            stbSql.AppendLine("GO")
                                            ' The update script is built from the same Cve_Doc,
                                            ' Tipo_Sec and Nombre values as the header comment.
                                            ' Tipo_Sec is passed as its string form.
                                            stbSql.AppendLine(CType(Field, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_DOC_GRL01).GetUpdateScript(templField.Cve_Doc, CStr(templField.Tipo_Sec), templField.Nombre))
                                        ElseIf GetType(LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_Doc_Num03).Equals(Field.GetType) Then
                                            stbSql.AppendLine(String.Format("/* Cve_Doc:{0},Tipo_Sec:{1},Nombre:{2} */", templField.Cve_Doc, templField.Tipo_Sec, templField.Nombre))
                                            stbSql.AppendLine(CType(Field, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_Doc_Num03).GetInsertScript())
                                            stbSql.AppendLine("GO")
                                            ' Uses the same three keys as the CLS_DOC_GRL01
                                            ' branch, so both field kinds are keyed alike.
                                            stbSql.AppendLine(CType(Field, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_Doc_Num03).GetUpdateScript(templField.Cve_Doc, CStr(templField.Tipo_Sec), templField.Nombre))
                                        End If
                                    End If

                                End If
                            End If
                            templField = Nothing
                        End If
                    Next
                    ' The script text is saved to scripts before it runs, so the Catch block can
                    ' write it out if execution fails. If the failure happens while the text is
                    ' being built, scripts is still empty.
                    scripts = stbSql.ToString()
                    ' Every generated block runs in one call, and the method returns the count
                    ' that SqlHelper reports.
                    Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(stbSql.ToString(), ConnString)
                End If
            Catch ex As Exception
                ' The message joins the error text and the failing script with an HTML line break,
                ' so it reads well when shown on a web page.
                Dim msg = String.Format("Error:{0}{1}SQLScript:{2}", ex.Message, "<br>", scripts)
                ' The script is also written out through CLS_FileAccess under the name ScriptSQL,
                ' so the exact failing text can be inspected later.
                LORVAVEX.EVRERA.BusinessLayer.CLS_FileAccess.WriteTextFile("ScriptSQL", scripts)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Works like the two-argument overload, but passes byCheckaModule to every GetUpdateScript
        ''' call. Insert scripts and the selection rules are unchanged.
        ''' </summary>
        Public Function VerifyTemplateFields(ConnString As String, Fields As ArrayList, byCheckaModule As Boolean) As Integer
            Dim stbSql As New StringBuilder
            Dim scripts As String = String.Empty
            Try
                If Fields IsNot Nothing AndAlso Fields.Count > 0 Then

                    For Each Field In Fields
                        If GetType(LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TemplateFieldInfo).Equals(Field.GetType()) Then
                            Dim tmpField As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TemplateFieldInfo = CType(Field, LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TemplateFieldInfo)
                            Dim fieldType As String = tmpField.FieldType.Trim.ToUpper()
                            If fieldType = "CVE_DOC02" Then
                                Dim Cve_Doc02 = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_DOC_CVE02 With {.ConnectionString = ConnString}
                                stbSql.AppendLine(String.Format("/* table:{0} */", tmpField.TemplateId, tmpField.SectionType, tmpField.FieldName))
                                stbSql.AppendLine(Cve_Doc02.GetInsertScript(CType(Field, LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TemplateFieldInfo)))
                                stbSql.AppendLine("GO")
                                ' The only change from the two-argument version is that the flag
                                ' is passed to the CVE_DOC02 update script.
                                stbSql.AppendLine(Cve_Doc02.GetUpdateScript(CType(Field, LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TemplateFieldInfo), byCheckaModule))

                            End If
                            tmpField = Nothing
                        ElseIf GetType(LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_BaseTemplateField).Equals(Field.GetType.BaseType) Then
                            Dim templField As LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_BaseTemplateField = CType(Field, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_BaseTemplateField)
                            ' Here too the field is stamped with this template's Cve_Doc before
                            ' the guards run.
                            templField.Cve_Doc = Me.Cve_Doc

                            If templField.Cve_Doc > 0 Then
                                If templField.Nombre IsNot Nothing AndAlso templField.Nombre.Trim <> String.Empty Then
                                    If CStr(templField.Tipo_Sec) <> String.Empty Then
                                        If GetType(LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_DOC_GRL01).Equals(Field.GetType) Then
                                            stbSql.AppendLine(String.Format("/* Cve_Doc:{0},Tipo_Sec:{1},Nombre:{2} */", templField.Cve_Doc, templField.Tipo_Sec, templField.Nombre))
                                            stbSql.AppendLine(CType(Field, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_DOC_GRL01).GetInsertScript)
                                            stbSql.AppendLine("GO")
                                            ' The flag goes only to the update script, so the
                                            ' CLS_DOC_GRL01 insert script is the same as without
                                            ' the flag.
                                            stbSql.AppendLine(CType(Field, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_DOC_GRL01).GetUpdateScript(templField.Cve_Doc, CStr(templField.Tipo_Sec), templField.Nombre, byCheckaModule))
                                        ElseIf GetType(LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_Doc_Num03).Equals(Field.GetType) Then
                                            stbSql.AppendLine(String.Format("/* Cve_Doc:{0},Tipo_Sec:{1},Nombre:{2} */", templField.Cve_Doc, templField.Tipo_Sec, templField.Nombre))
                                            stbSql.AppendLine(CType(Field, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_Doc_Num03).GetInsertScript())
                                            stbSql.AppendLine("GO")
                                            ' The CLS_Doc_Num03 update script gets the same flag
                                            ' as the CLS_DOC_GRL01 branch.
                                            stbSql.AppendLine(CType(Field, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_Doc_Num03).GetUpdateScript(templField.Cve_Doc, CStr(templField.Tipo_Sec), templField.Nombre, byCheckaModule))
                                        End If
                                    End If

                                End If
                            End If
                            templField = Nothing
                        End If
                    Next
                    scripts = stbSql.ToString()
                    ' All blocks run as one command on ConnString, just as in the two-argument
                    ' overload.
                    Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(stbSql.ToString(), ConnString)
                End If
            Catch ex As Exception
                Dim msg = String.Format("Error:{0}{1}SQLScript:{2}", ex.Message, "<br>", scripts)

                ' On failure the whole script is written out under ScriptSQL, matching the other
                ' overload.
                LORVAVEX.EVRERA.BusinessLayer.CLS_FileAccess.WriteTextFile("ScriptSQL", scripts)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

#End Region


        ''' <summary>
        ''' Returns the text before the first underscore of a CVE_DOC02 code in the SECTION_LABELS
        ''' rows of the given template. It always uses the global system connection.
        ''' </summary>
        Public Function GetLastLetter(ByVal TemplateId As Integer) As String
            Try
                ' T-SQL SUBSTRING with a start of 0 returns one character fewer than the length
                ' from position 1. For 'AB_12', CHARINDEX gives 3 and the result is 'AB'. A code
                ' without an underscore gives CHARINDEX 0 and an empty prefix. GROUP BY merges
                ' equal prefixes, and TOP 1 keeps a single one.
                Dim charLetter As String = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("SELECT TOP 1 CAST(substring(CVE_DOC02,0,CHARINDEX('_',CVE_DOC02)) AS NVARCHAR(5)) AS Letras FROM BS_CFG_CVE02 WHERE SECTION_TYPE='SECTION_LABELS' AND CVE_DOC={0} GROUP BY CAST(substring(CVE_DOC02,0,CHARINDEX('_',CVE_DOC02)) AS NVARCHAR(5))", TemplateId), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                Return charLetter
            Catch ex As Exception
                Dim msg = String.Format("Error al guardar los datos. Error: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Searches CONF_DOC by example. Each property of Template that differs from a new
        ''' CLS_Template adds an equality condition, and the conditions are joined with AND. The
        ''' Status condition is always added. Each matching Cve_Doc is passed to the
        ''' CLS_Template(Integer) constructor.
        ''' </summary>
        Public Shared Function FindBy(Template As CLS_Template) As CLS_Template()
            Dim sqlStatement As String = String.Empty
            Try
                ' A missing model is rejected at once. The exception is raised inside the Try, so
                ' the caller gets it wrapped in the CONF_DOC search message.
                If Template Is Nothing Then

                    Throw New Exception("Se requiere mandar un model.")
                End If
                ' A new instance holds the default value of each property. Only values that differ
                ' from these defaults count as search criteria.
                Dim NullEntity As New CLS_Template

                ' In each block, the first condition added starts without AND, and every later
                ' condition is prefixed with AND. This keeps the clause valid in any combination.
                If Template.Alto_Pnlenc <> NullEntity.Alto_Pnlenc Then
                    If sqlStatement.Trim() = String.Empty Then
                        sqlStatement = sqlStatement & " Alto_Pnlenc = " & Template.Alto_Pnlenc
                    Else
                        sqlStatement = sqlStatement & " AND Alto_Pnlenc = " & Template.Alto_Pnlenc
                    End If
                End If
                If Template.Common_Template <> NullEntity.Common_Template Then
                    If sqlStatement.Trim() = String.Empty Then
                        sqlStatement = sqlStatement & " Common_Template = " & Template.Common_Template
                    Else
                        sqlStatement = sqlStatement & " AND Common_Template = " & Template.Common_Template
                    End If
                End If
                If Template.Cve_Bloq <> NullEntity.Cve_Bloq Then
                    If sqlStatement.Trim() = String.Empty Then
                        sqlStatement = sqlStatement & " Cve_Bloq = " & Template.Cve_Bloq
                    Else
                        sqlStatement = sqlStatement & " AND Cve_Bloq = " & Template.Cve_Bloq
                    End If
                End If
                If Template.Cve_Doc <> NullEntity.Cve_Doc Then
                    If sqlStatement.Trim() = String.Empty Then
                        sqlStatement = sqlStatement & " Cve_Doc = " & Template.Cve_Doc
                    Else
                        sqlStatement = sqlStatement & " AND Cve_Doc = " & Template.Cve_Doc
                    End If
                End If
                ' String properties are compared trimmed and case-insensitively to decide whether
                ' they are criteria, but the condition uses the raw value with single quotes
                ' doubled. Desc_Doc, Reporte and Ult_Pasw must not be Nothing on either instance,
                ' because Trim runs on them.
                If Template.Desc_Doc.Trim().ToUpper() <> NullEntity.Desc_Doc.Trim().ToUpper() Then
                    If sqlStatement.Trim() = String.Empty Then
                        sqlStatement = sqlStatement & " Desc_Doc = '" & Template.Desc_Doc.Replace("'", "''") & "'"
                    Else
                        sqlStatement = sqlStatement & " AND Desc_Doc = '" & Template.Desc_Doc.Replace("'", "''") & "'"
                    End If
                End If
                ' Status is added without comparing it to the default. The WHERE clause therefore
                ' always filters on the template's Estatus, converted with CStr and quote-escaped.
                If sqlStatement.Trim() = String.Empty Then
                    sqlStatement = sqlStatement & " [Status] = '" & EscapeQuotes(CStr(Template.Estatus)) & "'"
                Else
                    sqlStatement = sqlStatement & " AND [Status] = '" & EscapeQuotes(CStr(Template.Estatus)) & "'"
                End If
                If Template.PlantillaPadre <> NullEntity.PlantillaPadre Then
                    If sqlStatement.Trim() = String.Empty Then
                        sqlStatement = sqlStatement & " PlantillaPadre = " & Template.PlantillaPadre
                    Else
                        sqlStatement = sqlStatement & " AND PlantillaPadre = " & Template.PlantillaPadre
                    End If
                End If
                If Template.Reporte.Trim().ToUpper() <> NullEntity.Reporte.Trim().ToUpper() Then
                    If sqlStatement.Trim() = String.Empty Then
                        sqlStatement = sqlStatement & " Reporte = '" & Template.Reporte.Replace("'", "''") & "'"
                    Else
                        sqlStatement = sqlStatement & " AND Reporte = '" & Template.Reporte.Replace("'", "''") & "'"
                    End If
                End If
                If Template.Tipo_Doc <> NullEntity.Tipo_Doc Then
                    If sqlStatement.Trim() = String.Empty Then
                        sqlStatement = sqlStatement & " Tipo_Doc = " & Template.Tipo_Doc
                    Else
                        sqlStatement = sqlStatement & " AND Tipo_Doc = " & Template.Tipo_Doc
                    End If
                End If
                ' Ult_Acc is converted with CStr and passed through EscapeQuotes, so a Nothing
                ' result becomes an empty quoted string.
                If Template.Ult_Acc <> NullEntity.Ult_Acc Then
                    If sqlStatement.Trim() = String.Empty Then
                        sqlStatement = sqlStatement & " Ult_Acc = '" & EscapeQuotes(CStr(Template.Ult_Acc)) & "'"
                    Else
                        sqlStatement = sqlStatement & " AND Ult_Acc = '" & EscapeQuotes(CStr(Template.Ult_Acc)) & "'"
                    End If
                End If
                If Template.Ult_Pasw.Trim().ToUpper() <> NullEntity.Ult_Pasw.Trim().ToUpper() Then
                    If sqlStatement.Trim() = String.Empty Then
                        sqlStatement = sqlStatement & " Ult_Pasw = '" & Template.Ult_Pasw.Replace("'", "''") & "'"
                    Else
                        sqlStatement = sqlStatement & " AND Ult_Pasw = '" & Template.Ult_Pasw.Replace("'", "''") & "'"
                    End If
                End If
                ' The comparison ignores case. No quotes are added here, because sqlEscape
                ' produces the literal that follows the equals sign.
                If String.Compare(Template.Version, NullEntity.Version, True) <> 0 Then
                    If sqlStatement.Trim() = String.Empty Then
                        sqlStatement = sqlStatement + String.Format(" [Version] = {0}", LORVAVEX.EVRERA.Funciones.sqlEscape(Template.Version))
                    Else
                        sqlStatement = sqlStatement + String.Format(" AND [Version] = {0}", LORVAVEX.EVRERA.Funciones.sqlEscape(Template.Version))
                    End If
                End If
                If sqlStatement.Trim() <> String.Empty Then
                    ' For example, if only Cve_Doc = 5 differs and Estatus converts to A, the
                    ' result is "WHERE  Cve_Doc = 5 AND [Status] = 'A'".
                    sqlStatement = String.Format("WHERE {0}", sqlStatement)
                Else
                    sqlStatement = Nothing
                End If

                ' Only Cve_Doc is read. Any further loading of each template is left to the
                ' constructor that takes that key.
                Dim allData As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT Cve_Doc FROM CONF_DOC " & sqlStatement, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                If allData IsNot Nothing AndAlso allData.Rows.Count > 0 Then
                    ' An array declared with upper bound -1 starts empty, with Length 0.
                    Dim ob(-1) As CLS_Template
                    Dim row As DataRow

                    For Each row In allData.Rows
                        ' ReDim Preserve to the old Length raises the upper bound by one and keeps
                        ' the existing entries. After three rows, Length is 3.
                        ReDim Preserve ob(ob.Length)
                        ob(ob.Length - 1) = New CLS_Template(CInt(row("Cve_Doc")))
                    Next
                    ' When no rows match, the function ends without a Return and yields Nothing,
                    ' not an empty array.
                    Return ob
                End If

            Catch ex As Exception
                Dim msg = String.Format("Error al buscar en la tabla CONF_DOC. Error: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function


        ''' <summary>
        ''' Runs the same search by example but fills only Cve_Doc and a trimmed Desc_Doc, reading
        ''' them straight from the query. Errors are printed to the console and not rethrown, so
        ''' both a missing model and a failure return Nothing.
        ''' </summary>
        Public Shared Function SimpleHelp_FindBy(Template As CLS_Template) As CLS_Template()
            Dim sqlStatement As String = String.Empty
            ' This check sits outside the Try, so a missing model is reported on the console and
            ' returns Nothing before any query is built.
            If Template Is Nothing Then
                System.Console.WriteLine("Se requiere mandar un model.")
                Return Nothing
            End If
            Try
                Dim NullEntity As New CLS_Template

                If Template.Alto_Pnlenc <> NullEntity.Alto_Pnlenc Then
                    If sqlStatement.Trim() = String.Empty Then
                        sqlStatement = sqlStatement & " Alto_Pnlenc = " & Template.Alto_Pnlenc
                    Else
                        sqlStatement = sqlStatement & " AND Alto_Pnlenc = " & Template.Alto_Pnlenc
                    End If
                End If
                If Template.Common_Template <> NullEntity.Common_Template Then
                    If sqlStatement.Trim() = String.Empty Then
                        sqlStatement = sqlStatement & " Common_Template = " & Template.Common_Template
                    Else
                        sqlStatement = sqlStatement & " AND Common_Template = " & Template.Common_Template
                    End If
                End If
                If Template.Cve_Bloq <> NullEntity.Cve_Bloq Then
                    If sqlStatement.Trim() = String.Empty Then
                        sqlStatement = sqlStatement & " Cve_Bloq = " & Template.Cve_Bloq
                    Else
                        sqlStatement = sqlStatement & " AND Cve_Bloq = " & Template.Cve_Bloq
                    End If
                End If
                If Template.Cve_Doc <> NullEntity.Cve_Doc Then
                    If sqlStatement.Trim() = String.Empty Then
                        sqlStatement = sqlStatement & " Cve_Doc = " & Template.Cve_Doc
                    Else
                        sqlStatement = sqlStatement & " AND Cve_Doc = " & Template.Cve_Doc
                    End If
                End If
                If Template.Desc_Doc.Trim().ToUpper() <> NullEntity.Desc_Doc.Trim().ToUpper() Then
                    If sqlStatement.Trim() = String.Empty Then
                        sqlStatement = sqlStatement & " Desc_Doc = '" & Template.Desc_Doc.Replace("'", "''") & "'"
                    Else
                        sqlStatement = sqlStatement & " AND Desc_Doc = '" & Template.Desc_Doc.Replace("'", "''") & "'"
                    End If
                End If
                If sqlStatement.Trim() = String.Empty Then
                    ' As in FindBy, the Status condition is always present, so the WHERE clause is
                    ' never empty.
                    sqlStatement = sqlStatement & " [Status] = '" & EscapeQuotes(CStr(Template.Estatus)) & "'"
                Else
                    sqlStatement = sqlStatement & " AND [Status] = '" & EscapeQuotes(CStr(Template.Estatus)) & "'"
                End If
                If Template.PlantillaPadre <> NullEntity.PlantillaPadre Then
                    If sqlStatement.Trim() = String.Empty Then
                        sqlStatement = sqlStatement & " PlantillaPadre = " & Template.PlantillaPadre
                    Else
                        sqlStatement = sqlStatement & " AND PlantillaPadre = " & Template.PlantillaPadre
                    End If
                End If
                If Template.Reporte.Trim().ToUpper() <> NullEntity.Reporte.Trim().ToUpper() Then
                    If sqlStatement.Trim() = String.Empty Then
                        sqlStatement = sqlStatement & " Reporte = '" & Template.Reporte.Replace("'", "''") & "'"
                    Else
                        sqlStatement = sqlStatement & " AND Reporte = '" & Template.Reporte.Replace("'", "''") & "'"
                    End If
                End If
                If Template.Tipo_Doc <> NullEntity.Tipo_Doc Then
                    If sqlStatement.Trim() = String.Empty Then
                        sqlStatement = sqlStatement & " Tipo_Doc = " & Template.Tipo_Doc
                    Else
                        sqlStatement = sqlStatement & " AND Tipo_Doc = " & Template.Tipo_Doc
                    End If
                End If
                If Template.Ult_Acc <> NullEntity.Ult_Acc Then
                    If sqlStatement.Trim() = String.Empty Then
                        ' String.Format turns a Nothing Ult_Acc into an empty string before its
                        ' quotes are escaped.
                        sqlStatement = sqlStatement + String.Format(" Ult_Acc = '{0}'", EscapeQuotes(String.Format("{0}", Template.Ult_Acc)))
                    Else
                        sqlStatement = sqlStatement + String.Format(" AND Ult_Acc = '{0}'", EscapeQuotes(String.Format("{0}", Template.Ult_Acc)))
                    End If
                End If
                ' Version is checked before Ult_Pasw here, the reverse of FindBy. Since the
                ' conditions are joined with AND, the rows found are the same.
                If String.Compare(Template.Version, NullEntity.Version, True) <> 0 Then
                    If sqlStatement.Trim() = String.Empty Then
                        sqlStatement = sqlStatement + String.Format(" [Version] = {0}", LORVAVEX.EVRERA.Funciones.sqlEscape(Template.Version))
                    Else
                        sqlStatement = sqlStatement + String.Format(" AND [Version] = {0}", LORVAVEX.EVRERA.Funciones.sqlEscape(Template.Version))
                    End If
                End If
                If Template.Ult_Pasw.Trim().ToUpper() <> NullEntity.Ult_Pasw.Trim().ToUpper() Then
                    If sqlStatement.Trim() = String.Empty Then
                        sqlStatement = sqlStatement & " Ult_Pasw = '" & Template.Ult_Pasw.Replace("'", "''") & "'"
                    Else
                        sqlStatement = sqlStatement & " AND Ult_Pasw = '" & Template.Ult_Pasw.Replace("'", "''") & "'"
                    End If
                End If
                If sqlStatement.Trim() <> String.Empty Then
                    ' The parentheses keep the joined conditions together as one group after
                    ' WHERE.
                    sqlStatement = "WHERE (" & sqlStatement & ")"
                Else
                    sqlStatement = Nothing
                End If
                ' Desc_Doc is read along with the key, so no constructor needs to look it up
                ' again.
                Dim allData As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT Cve_Doc, Desc_Doc FROM CONF_DOC " & sqlStatement, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                If allData IsNot Nothing AndAlso allData.Rows.Count > 0 Then
                    Dim ob(-1) As CLS_Template
                    Dim row As DataRow

                    For Each row In allData.Rows
                        ReDim Preserve ob(ob.Length)
                        ' Each result is a new default instance that has only Cve_Doc and Desc_Doc
                        ' set from the row. Its other properties keep their defaults.
                        ob(ob.Length - 1) = New CLS_Template
                        ob(ob.Length - 1).Cve_Doc = CInt(row("Cve_Doc"))
                        ' Desc_Doc is trimmed as it is read. A DBNull value becomes an empty
                        ' string through ToString.
                        ob(ob.Length - 1).Desc_Doc = row("Desc_Doc").ToString().Trim()
                    Next
                    Return ob
                End If

            Catch ex As Exception
                ' The error is only written to the console with the name of the failing method.
                ' Execution then leaves the function, which returns Nothing.
                Console.WriteLine(String.Format("ERROR[{0}]: ({1})", ex.TargetSite.Name, ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Doubles each single quote so the value can sit inside a T-SQL string literal, and turns
        ''' Nothing into an empty string. For example, a'b becomes a''b.
        ''' </summary>
        Private Shared Function EscapeQuotes(value As String) As String
            If value Is Nothing Then
                Return String.Empty
            End If
            Return value.Replace("'", "''")
        End Function
#End Region


    End Class

End Namespace
