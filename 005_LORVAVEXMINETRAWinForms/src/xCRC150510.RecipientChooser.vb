' Sends a templated email to people drawn from the book's header table, then records the mail body
' and marks the form as changed. The send handler first narrows the header rows to the chosen
' recipients through a checklist dialog. It then asks for an email template and checks each
' recipient's address. It stops without sending at the first checked row whose address is missing
' or invalid. The _isDirty flag is the state a successful send leaves behind.
Imports LORVAVEX.EVRERA.PresentationLayer
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Menu
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.Common
Imports LORVAVEX.MINETRA.WinForms.Common.Classes

Partial Public Class xCRC150510
    Inherits eBookGeneralRibbonForm

    ''' <summary>
    ''' Set to True only after a send completes without an exception; nothing here resets it.
    ''' </summary>
    Private _isDirty As Boolean

#Region " Métodos Privados "

    ''' <summary>
    ''' Returns a table with the input's columns holding the rows to mail. A single-row input is
    ''' copied as is, while two or more rows go through a checklist dialog. Returns Nothing when the
    ''' input is Nothing, or after showing the message for any error. Cancelling the dialog yields
    ''' an empty table.
    ''' </summary>
    Private Function BuildValidADUserList(ByVal data As DataTable) As DataTable
        Dim userList As DataTable = Nothing
        Try
            If Data IsNot Nothing Then
                Dim ClonedTable As DataTable = Data.Clone
                If Data.Rows.Count > 1 Then
                    Using frm = New xCRC150510_AddressChooser
                        ' optionRows is filled in the same order as the checklist items, so a
                        ' checked index maps straight back to its row. Rows whose ID is missing,
                        ' non-numeric or not positive are left out of both. For example, rows with
                        ' IDs 0, 7 and 9 give two items, and checking index 1 imports the row with
                        ' ID 9.
                        Dim optionRows As New List(Of DataRow)
                        frm.lblTitle.Text = strAditionalEmailReq
                        For Each row As DataRow In Data.Rows
                            If Not IsDBNull(row.Item(strIDFuncionario)) AndAlso _
                               IsNumeric(row.Item(strIDFuncionario)) AndAlso _
                               CInt(row.Item(strIDFuncionario)) > 0 Then
                                frm.clbOptions.Items.Add(String.Format(strFuncionarioEmail, row.Item(strNombreCompleto).ToString.Trim, row.Item(strEmail).ToString.Trim))
                                optionRows.Add(row)
                            End If
                        Next
                        If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                            For Each index As Integer In frm.clbOptions.CheckedIndices
                                ClonedTable.ImportRow(optionRows(index))
                            Next
                        End If
                    End Using
                Else
                    ' With one row, that row is copied without its ID being checked; the caller
                    ' only passes tables with at least one row.
                    ClonedTable.ImportRow(Data.Rows.Item(0))
                End If
                userList = ClonedTable
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format(Mensaje_Proceso_Error, ex.Message))
        End Try
        Return userList
    End Function

#End Region

#Region " Eventos "

    Private Sub btnEnviar_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Dim hdr = _bookDataset.HeaderTable
        If hdr IsNot Nothing AndAlso hdr.Rows.Count > 0 Then
            Dim dt = BuildValidADUserList(hdr)
            ' Nothing or an empty table means an error already reported or no one chosen, so the
            ' handler stops quietly.
            If dt Is Nothing OrElse dt.Rows.Count <= 0 Then Exit Sub
            Dim et = CLS_Email.GetOrEditEmailTemplateConfig(OpcionesBusqueda.NingunaSeleccion)
            ' A missing template ends the send with no message.
            If et Is Nothing Then Exit Sub
            Dim mail As String, name As String, usrid As Integer
            Dim mLst As New List(Of String)
            For Each row As DataRow In dt.Rows
                mail = row.Item(strEmail).ToString.Trim
                name = row.Item(strNombreCompleto).ToString.Trim
                If Not IsDBNull(row.Item(strIDFuncionario)) AndAlso _
                   IsNumeric(row.Item(strIDFuncionario)) AndAlso _
                   CInt(row.Item(strIDFuncionario)) > 0 Then
                    usrid = CInt(row.Item(strIDFuncionario))
                End If
                If usrid > 0 Then
                    If Not String.IsNullOrEmpty(mail) AndAlso _
                        LORVAVEX.EVRERA.BusinessLayer.CLS_Email.IsValidEmailAddress(mail) Then
                        mLst.Add(mail)
                    Else
                        MessageBox.Show(String.Format(strFuncionarioSinEmail, name), _
                                        strNotificar, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If
            Next
            ' No collected address means nothing to send.
            If mLst.Count = 0 Then Exit Sub
            Try
                ' The body is recorded and the flag set only after sending succeeds. If sending
                ' throws, neither happens and the error text is shown.
                SendMasiveEmail(et, mLst)
                btneBookControlMailInfo(et.Body)
                _isDirty = True
                MessageBox.Show(strEmailsEnviados, strEmailsEnviadosTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        Else
            MessageBox.Show(strFichaHdrdInvalido)
        End If
    End Sub

#End Region

End Class
