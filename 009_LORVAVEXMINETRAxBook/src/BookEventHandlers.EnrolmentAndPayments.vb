' Holds shared handlers for an enrolment book form, reached through late binding on an Object
' form. One checks that the payments grid total matches the amount field. Two send a notice email
' once the book has a foreign folio stored in BK15_Books, with SMTP settings read from the first
' row of sel_SolicitudEmail. The last handler links a new book to a matricula folio and then marks
' that folio through CLS_MatriculaBAL. Each handler catches its own exceptions and shows them in a
' MessageBox.
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.[GLOBAL]

Partial Public Class BookEventHandlers

    ''' <summary>
    ''' Returns True when there is no form, so only a loaded form can block. Both texts are
    ''' converted to Double implicitly, and text that cannot be converted shows the mismatch
    ''' message and returns False.
    ''' </summary>
    Public Shared Function ValidarImporteContraPagos(ByVal eBookForm As Object) As Boolean
        If (eBookForm IsNot Nothing) Then
            ' The form is typed Object, so every member used inside this With block is resolved by
            ' late binding at run time.
            With eBookForm
                Dim parcial As Double
                Dim nImporte As Double
                Try
                    parcial = .eBookTabControl.GetControlText("txtUIgrid_Contrapagos")
                    nImporte = .eBookTabControl.GetControlText("txtUINImporte")
                Catch ex As InvalidCastException
                    MessageBox.Show("El importe total de liquidos no coincide con la suma de los pagos")
                    Return False
                End Try
                ' Both values are rounded to two decimals before comparing, so 99.999 and 100.00
                ' both become 100.00 and pass. Math.Round rounds midpoints to even by default.
                If (Math.Round(parcial, 2) <> Math.Round(nImporte, 2)) Then
                    MessageBox.Show("El importe total de liquidos no coincide con la suma de los pagos")
                    Return False
                End If
            End With
        End If

        Return True
    End Function

    ''' <summary>
    ''' Emails a project-approval notice to a fixed list of recipients. The email is sent only when
    ''' the book already has details, the AsistenteMatricula field is empty, FolioForaneo is set and
    ''' OpcionPago equals "gen-005", ignoring case.
    ''' </summary>
    Public Shared Function SendProjectFinishedEmail(ByVal eBookForm As Object) As Boolean
        Try
            Dim dr As DataRow
            Dim idBook As Integer
            Dim dt As DataTable
            If (eBookForm IsNot Nothing) Then
                With eBookForm
                    If (.AdditionalEntities.BookItemsDetail.Detail <> String.Empty) Then
                        Dim email As String = .eBookTabControl.GetFieldValue("AsistenteMatricula")
                        Dim area As String = .eBookTabControl.GetFieldValue("AreaAcademica")
                        Dim carrera As String = .eBookTabControl.GetFieldValue("Carrera")
                        Dim subject As String = .eBookTabControl.GetFieldValue("OpcionPago")

                        ' String.Compare with ignoreCase True returns 0 here only for an empty
                        ' value, so the mail path runs only while that field is blank.
                        If (String.Compare(email, String.Empty, True) = 0) Then
                            ' Val reads the leading number of the detail text. Text with no
                            ' leading digits gives 0, which the next check turns away.
                            idBook = Val(.AdditionalEntities.BookItemsDetail.Detail)
                            If (idBook > 0) Then
                                ' Convert.ToString gives an empty string when the query returns no
                                ' row or a DBNull, so such books fail the folio check below.
                                Dim folio As String = Convert.ToString(SqlHelper.ExecuteScalar(String.Format("SELECT FolioForaneo FROM BK15_Books WHERE FolioBook = {0}", idBook), CONFIG.SystemConnectionString))
                                If (String.Compare(folio, String.Empty, True) <> 0 AndAlso String.Compare(subject, "gen-005", True) = 0) Then
                                    ' Only the first row of this result is used. It supplies the
                                    ' server, port, user, password and alias columns.
                                    dt = SqlHelper.ExecuteDatatable("sel_SolicitudEmail", CONFIG.WelraviaConnectionString)
                                    If (dt IsNot Nothing) Then
                                        If (dt.Rows.Count > 0) Then
                                            dr = dt.Rows(0)

                                            ' The placeholders are filled as {0} career, {1} book
                                            ' id and {2} academic area.
                                            Dim msg As String = String.Format("<p style='white-space: pre-line;font-size: 12pt;font-family: Calibri, sans-serif; color: #262626' align='justify'> Se ha autorizado la publicación del proyecto del Alumno <font face=Georgia color=#ff5a59 size=3><strong> {0} - {1} </strong></font> en el área de <font face=Georgia color=#ff5a59 size=3><strong> {2} </strong></font></p>", carrera, idBook, area)
                                            Dim postMsg As String = String.Format("Notas:Levantado por Proyecto Terminal con el rol de Aprobar Proyecto Terminal[ Manager:Pérez Lara Ana Sofía ] Tipo Solicitud:[ {0} ]", idBook)
                                            ' DNS_User is passed in two argument positions. The
                                            ' recipients are a hard-coded pair rather than a value
                                            ' taken from the form.
                                            CLS_Email.SendEmailMessage(dr("DNS_Address"), dr("AD_Port"), dr("DNS_User"), dr("DNS_Pass"), dr("DNS_User"), dr("DNS_Alias"), New String() {"avisos1@escuela.example", "avisos2@escuela.example"}, postMsg, msg)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End With
            End If
            ' A caught exception shows its message and then leaves the function without a Return,
            ' so the caller gets the Boolean default, False.
            Return True
        Catch ex As Exception
            MessageBox.Show("Error al Enviar correo " + ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Sends the payment ticket to the addresses in the CorreoCliente field. It uses the same
    ''' guards as the project email, except that OpcionPago is not checked.
    ''' </summary>
    Public Shared Function SendTicketsEmail(ByVal eBookForm As Object) As Boolean
        Try
            Dim dr As DataRow
            Dim idBook As Integer
            Dim dt As DataTable

            If (eBookForm IsNot Nothing) Then
                With eBookForm
                    If (.AdditionalEntities.BookItemsDetail.Detail <> String.Empty) Then
                        Dim email As String = .eBookTabControl.GetFieldValue("AsistenteMatricula")
                        Dim subject As String = .eBookTabControl.GetFieldValue("OpcionPago")
                        Dim folioAsignado As String = .eBookTabControl.GetFieldValue("Folio")
                        Dim nroVenta As String = .eBookTabControl.GetFieldValue("NumVta")
                        Dim correo As String = .eBookTabControl.GetFieldValue("CorreoCliente")

                        If (String.Compare(email, String.Empty, True) = 0) Then
                            idBook = Val(.AdditionalEntities.BookItemsDetail.Detail)

                            If (idBook > 0) Then
                                Dim folio As String = Convert.ToString(SqlHelper.ExecuteScalar(String.Format("SELECT FolioForaneo FROM BK15_Books WHERE FolioBook = {0}", idBook), CONFIG.SystemConnectionString))
                                If (String.Compare(folio, String.Empty, True) <> 0) Then
                                    dt = SqlHelper.ExecuteDatatable("sel_SolicitudEmail", CONFIG.WelraviaConnectionString)
                                    If (dt IsNot Nothing) Then
                                        If (dt.Rows.Count > 0) Then
                                            dr = dt.Rows(0)

                                            ' {0} (idBook) is not used in the text. {1} is
                                            ' OpcionPago, the amount after "$" is NumVta, and {3}
                                            ' is the assigned Folio.
                                            Dim msg As String = String.Format("<p style='white-space: pre-line;font-size: 12pt;font-family: Calibri, sans-serif; color: #262626' align='justify'> Se le envía el ticket para pagar su trámite de {1} por $ {2} con el folio que le asignamos <font face=Georgia color=#ff5a59 size=3><strong> {3} </strong> </font></p>", idBook, subject, nroVenta, folioAsignado)
                                            Dim postMsg As String = String.Format("Notas:Levantado por Registros Escolares de la Universidad Ejemplo con el rol de Asistente de Autorización[ Manager:Ramírez Ortiz Laura ] Tipo Solicitud:[ {0} ]", idBook)
                                            ' Splits on semicolons, so "a@x;b@y" gives two
                                            ' recipients. A trailing semicolon leaves an empty
                                            ' last entry.
                                            Dim toMail = correo.Split(";"c)

                                            CLS_Email.SendEmailMessage(dr("DNS_Address"), dr("AD_Port"), dr("DNS_User"), dr("DNS_Pass"), dr("DNS_User"), dr("DNS_Alias"), toMail, postMsg, msg)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End With
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show("Error al Enviar correo " + ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Runs only while the book has no details yet. It resolves a matricula folio from the form,
    ''' writes the linking values into BK15_Books, and marks the folio only when that update touched
    ''' a row.
    ''' </summary>
    Public Shared Function UpdateMatriculaFol(ByVal eBookEdit As Object, ByVal InParameters As String, ByVal OutParameters As String) As Boolean
        Dim parameters As Hashtable
        Dim folio As String
        Try
            With eBookEdit
                If (.AdditionalEntities.BookItemsDetail.Detail = String.Empty) Then
                    parameters = New Hashtable
                    ' The matFolio entry of the parsed input parameters holds the name of the form
                    ' field to read, not the folio itself.
                    parameters = SplitPrefixedTokens(InParameters)

                    folio = parameters.Item("matFolio").ToString
                    Dim matFolio As String = .eBookTabControl.GetFieldValue(folio)

                    If (parameters IsNot Nothing AndAlso parameters.Count > 0) Then
                        Dim _Matricula As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_MatriculaBAL
                        _Matricula = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_MatriculaBAL

                        ' The returned number is later used as the FolioBook key of the update.
                        ' Only a positive result continues.
                        Dim actualizado As Integer = _Matricula.GetFolio(matFolio)

                        '@folio actualizado
                        If (actualizado > 0) Then
                            Dim status As String
                            '@folio de salida
                            parameters = SplitPrefixedTokens(OutParameters)
                            If (parameters IsNot Nothing AndAlso parameters.Count > 0) Then
                                folio = CStr(parameters.Item("matFolio"))
                                'update idbook
                                Dim id As Integer = .BookId
                                Dim book As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                                status = String.Empty

                                ' ActualFolio of the book loaded by the form's BookId becomes
                                ' FolioForaneo. Single quotes are doubled in the update so they
                                ' stay inside the SQL literal.
                                status = book.GetBook(id).ActualFolio

                                ' The value under "eValue" in the first entry of txt_Regente
                                ' supplies IdLectivo.
                                Dim idlectivo As Integer = .tabPage.pnDocuments.txt_Regente(0)("eValue")

                                ' The placeholders map as {0} status, {1} actualizado, {2}
                                ' idlectivo and {3} Val(folio). For example, actualizado 42
                                ' updates the row whose FolioBook is '42'.
                                Dim rowsAffected As Integer = SqlHelper.ExecuteNonQuery(String.Format("UPDATE dbo.BK15_Books SET FolioForaneo = '{0}', IdLectivo= {2},IdBookIns = {3} WHERE FolioBook = '{1}'",
                                                                                                    Replace(status, "'", "''"), actualizado, idlectivo, Val(folio)), CONFIG.SystemConnectionString)

                                ' UpdateFol runs only after a book row was actually changed, so a
                                ' folio whose number matched no book is left unmarked.
                                If (rowsAffected > 0) Then
                                    _Matricula.UpdateFol(matFolio)
                                End If
                            End If
                        End If
                    End If
                End If
            End With
            Return True

        Catch ex As Exception
            ' As with the email handlers, the message is shown and the function ends without a
            ' Return, so it yields False.
            MessageBox.Show(ex.Message)
        End Try
    End Function

End Class
