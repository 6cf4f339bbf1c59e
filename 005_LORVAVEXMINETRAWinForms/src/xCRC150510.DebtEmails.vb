Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.[GLOBAL]

Partial Public Class xCRC150510
    Inherits eBookGeneralRibbonForm

    Private txtDays As DevExpress.XtraEditors.TextEdit
    Private _BookDocument As CLS_Book_Document
    Private _BookDataSet As CLS_BookDataset
    Private _WelraviaConfig As CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo
    Private _BookId As Integer
    Private _MacroProcessId As Integer
    Private _TemplateId As Integer
    Private SendEmail As Boolean

    Private Sub btnCORRER_eBook_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)

        If Not bEnableEvents Then Exit Sub

        Try
            bEnableEvents = False
            Cursor = System.Windows.Forms.Cursors.WaitCursor
            If ValidateBook() Then GoTo Continuar

            MessageBox.Show("Cree un libro para poder continuar")
            Exit Sub

Continuar:
            LoadBook("", _MacroProcessId, _BookId)
            LogAuditEvent("")
            SendEmail = True

        Catch ex As Exception
            MessageBox.Show(String.Format("Error al generar el documento: {0}", ex.Message))
        Finally
            Me.SetProgramMessage(String.Empty)
            Cursor = System.Windows.Forms.Cursors.Default
            bEnableEvents = True
        End Try


    End Sub

    Private Sub btnENVIAR_EMAIL_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)

        If Not bEnableEvents Then Exit Sub

        Try
            bEnableEvents = False
            Cursor = System.Windows.Forms.Cursors.WaitCursor

            If _TemplateId <= 0 Then MessageBox.Show("Cree un libro para poder continuar") : Exit Sub

            Dim body As String


            Dim _DeudaDT As DataTable = _BookDataSet.HeaderTable
            If _DeudaDT Is Nothing Then MessageBox.Show("Inserte deudas para poder enviar") : Exit Sub
            If _DeudaDT.Rows.Count <= 0 Then MessageBox.Show("Inserte deudas para poder enviar") : Exit Sub
            Dim _EstudianteDT As DataTable = FilterDebtorsWithoutEmail(_DeudaDT)
            If _EstudianteDT Is Nothing Then Exit Sub
            If _EstudianteDT.Rows.Count <= 0 Then Exit Sub

            Dim _templateInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_EmailTemplateInfo
            _templateInfo = New InternalBooks.CLS_EmailTemplate().GetEmailTemplate(_TemplateId)

            Me.SetProgramMessage(String.Format("Enviando Correos ..."))

            For Each drEstudiante As DataRow In _EstudianteDT.Rows
                Dim email As String = drEstudiante("e-mail").ToString.Trim
                Dim beneficiario As String = drEstudiante("Beneficiario").ToString.Trim
                Dim importe As Integer = 0
                If IsDBNull(drEstudiante("Saldo")) = False AndAlso IsNumeric(drEstudiante("Saldo")) AndAlso CInt(drEstudiante("Saldo")) > 0 Then importe = CInt(drEstudiante("Saldo"))
                If importe <= 0 Then Continue For

                If String.IsNullOrEmpty(email) OrElse Not CLS_Email.IsValidEmailAddress(email) Then
                    MessageBox.Show(String.Format("Estudiante {0} no posee e-mail preferido o es inválido", beneficiario), "Validación", MessageBoxButtons.OK, MessageBoxIcon.Warning) : Exit Sub
                End If

                Dim recipients As New List(Of String)
                recipients.Add(email)
                body = _templateInfo.Body

                body = Replace(body, "<<Fecha>>", DateTime.Now.ToLongDateString())
                body = Replace(body, "<<Representante>>", txtRepresentante.Text)
                body = Replace(body, "<<Cliente>>", String.Format("{0} derivado a la firma {1}", txtCliente.Text, IIf(cmbFirma.EditValue IsNot Nothing AndAlso Not IsDBNull(cmbFirma.EditValue), cmbFirma.Text, String.Empty)))
                body = Replace(body, "<<Beneficiario>>", beneficiario)
                body = Replace(body, "<<E-Mail>>", txtEmail.Text)
                body = Replace(body, "<<Usuario>>", gUsuario.Nombre)

                Dim PasswordBook As New CLS_BookDataset(New CLS_PasswordsTable().BookName, String.Format("Descripcion = '{0}'", Replace(gUsuario.Iniciales, "'", "''")))

                If PasswordBook.HeaderTable IsNot Nothing AndAlso PasswordBook.HeaderTable.Rows.Count > 0 Then
                    body = Replace(body, "<<Clave>>", PasswordBook.HeaderTable.Rows(0).Item("Ingreso").ToString().Trim())
                End If

                Me.SetProgramMessage(String.Format("Enviando al correo {0}...", beneficiario))

                CLS_Email.SendEmailMessage(_WelraviaConfig.SmtpServer, _WelraviaConfig.SmtpPort, _WelraviaConfig.SmtpLogin, _WelraviaConfig.SmtpPass, gUsuario.Correo, _templateInfo.DisplayName, recipients, _templateInfo.Subject, body, False, True, Nothing, _WelraviaConfig.SmtpSSL)
                LogAuditEvent("")
                SendEmail = True

            Next

            MessageBox.Show("Correos enviados con éxito", "Validación", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show(String.Format("Error al enviar correos: {0}", ex.Message))
        Finally
            Me.SetProgramMessage(String.Empty)
            Cursor = System.Windows.Forms.Cursors.Default
            bEnableEvents = True
        End Try

    End Sub

    Private Sub CRC_150220_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim _CambiosDT As DataTable = _BookDocument.dtEnc.GetChanges
        If _CambiosDT IsNot Nothing AndAlso _CambiosDT.Rows.Count > 0 AndAlso MessageBox.Show("Existen cambios sin guardar ¿Desea salir sin guardar los cambios?", "Validación", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then e.Cancel = True


        Dim eBook As New InternalBooks.CLS_ScheduleAppointment
        Dim CarteraXBook As New CLS_BookDataset(eBook.BookName, String.Format("XbmClienteId = {0} AND FechaProximaAccion = '{1}'", ClientId, New Date(Now.Year, Now.Month, Now.Day, 0, 0, 0).ToString("")))
        If CarteraXBook Is Nothing OrElse CarteraXBook.HeaderTable.Rows.Count <= 0 Then
            'En esta parte el sistema valida si el usuario no ha enviado el correo

            If (Not SendEmail AndAlso gUsuario.Nivel <> 1) Then
                MessageBox.Show("Se debe programar fecha de la próxima acción y de manera obligatoria" & vbCrLf & "enviar el Email al Cliente y/o Prospecto")
                e.Cancel = True
            End If
        End If

    End Sub
End Class
