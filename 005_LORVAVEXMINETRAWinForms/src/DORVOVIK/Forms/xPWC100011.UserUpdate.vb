Imports System.Text.RegularExpressions
Imports LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataAccess

Namespace DORVOVIK.Forms
Partial Public Class xPWC100011
    Inherits eBookGeneralRibbonForm

    Private y As System.Windows.Forms.Button
    Private ua As CLS_USUARIO
    Private wa As CLS_PERMISOS_COLLECTION

    Private Sub Module_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        If bEnableEvents = True Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            Try
                Using newForm As New xPWC120011() With {.PositionCodeParm = CType(Cmbpuesto.SelectedValue, String)}
                    newForm.ShowDialog()
                End Using

            Catch ex As Exception
                MessageBox.Show(String.Format(My.Resources.ER_BOTON_START, ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub Module_1Click(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim newForm As New xPWC170011() With {.GroupCodeParm = CType(cmbgroup.SelectedValue, String)}
        newForm.ShowDialog()
        newForm.Dispose()
    End Sub

    Private Sub btnseek(ByVal sender As Object, ByVal e As System.EventArgs)
        If bEnableEvents = True Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            Try
                If Txtinic.Text.Length > 0 Then
                    Dim oCLSUSER As New CLS_User(LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString)
                    Dim objUser As New CLS_UserInfo

                    objUser = oCLSUSER.GetUser(Txtinic.Text)

                    If objUser IsNot Nothing AndAlso Not String.IsNullOrEmpty(objUser.Initials) Then

                        Using seek As New xPWC180011() With {.userInitials = Txtinic.Text}
                            seek.ShowDialog()
                        End Using
                    Else
                        Throw New Exception(String.Format(My.Resources.ER_NO_USUARIOS_INI))
                    End If
                Else
                    MessageBox.Show(My.Resources.MSG_NO_USUARIO_INI, My.Resources.CONFIRM)
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format(My.Resources.ER_BUSCAR_USUARIO, ex.Message), My.Resources.ER_BOTON_BUSCAR, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                SetProgramMessage(String.Empty)
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

#Region "User update procedure"

    Private Sub llenarcombo(ByVal Combo As ComboBox, ByVal Init As Integer, ByVal Final As Integer)
        Dim i As Integer
        For i = Init To Final
            Dim Iterator As String
            Iterator = IIf(i < 10, My.Resources.CEROSTRING & i.ToString, i.ToString)
            Combo.Items.Add(Iterator)
        Next
    End Sub

    Private Sub LimpiezaDatos()
        ua = Nothing
        Txtinic.Text = String.Empty
        txtnombre.Text = String.Empty
        txtlogin.Text = String.Empty
        txtclave.Text = String.Empty
        Txtcorreo.Text = String.Empty
        Cmbpuesto.SelectedIndex = 0
        cmbgroup.SelectedIndex = 0
        txtcode.Text = String.Empty
        chknm.Checked = True
        Txtjefeinic.Text = String.Empty
        CMBdi.SelectedIndex = 0
        Cmbfdi.SelectedIndex = 0
        Cmbdhi.SelectedIndex = 0
        Cmbdmi.SelectedIndex = 0
        Cmbdhf.SelectedIndex = Cmbdhf.Items.Count - 1
        Cmbdmf.SelectedIndex = Cmbdmf.Items.Count - 1
        prilazaL.Checked = True
        prilazaM.Checked = True
        prilazaX.Checked = True
        prilazaJ.Checked = True
        prilazaV.Checked = True
        prilazaS.Checked = True
        prilazaD.Checked = True
        PrilazaUMail.Checked = False
    End Sub

    Private Sub LlenarSitemas()
        Dim i As Integer = 0
        Dim Btn As Button
        Dim row As DataRow
        Dim mDt As DataTable

        Dim maxSistemas As Short = 12
        Try
            mDt = CLS_SISTEMA.GetAllSistemas_()
            If mDt IsNot Nothing Then
                For Each row In mDt.Rows
                    If i < maxSistemas Then
                        Btn = DirectCast(Group4.Controls.Item(i), Button)
                        Btn.Tag = row(My.Resources.CMB_ID)
                        Btn.Text = CStr(row(My.Resources.MSG_SISTEMA))
                        Btn.Visible = True
                        i += 1
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(My.Resources.ER_CLASS_OBTENER_SISTEMAS & ex.Message)
        End Try
    End Sub

    Private Sub estadoHorario(ByVal enab As Boolean)
        Try
            Dim ctrl As Button
            For Each ctrl In Group4.Controls
                ctrl.Enabled = enab
            Next
        Catch ex As Exception
            MessageBox.Show(My.Resources.ER_CLASS_GETPERMISOS & ex.Message)
        End Try
    End Sub

    Private Function ValidacionGuardado() As Boolean
        If Txtinic.Text.Trim = String.Empty Then
            MessageBox.Show(My.Resources.MSG_DEF_INICIALES, My.Resources.CONFIRM, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Txtinic.Focus()
            Return False
        ElseIf txtnombre.Text.Trim = String.Empty Then
            MessageBox.Show(My.Resources.MSG_DEF_LOGIN, My.Resources.CONFIRM, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtnombre.Focus()
            Return False
        ElseIf txtlogin.Text.Trim = String.Empty Then
            MessageBox.Show(My.Resources.MSG_NOM_PUESTO, My.Resources.CONFIRM, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtlogin.Focus()
            Return False
        ElseIf txtclave.Text.Trim = String.Empty Then
            MessageBox.Show(My.Resources.MSG_ASIGN_PASS, My.Resources.CONFIRM, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtclave.Focus()
            Return False
        ElseIf Txtcorreo.Text.Trim = String.Empty Then
            MessageBox.Show(My.Resources.MSG_ASIGNAR_CORREO, My.Resources.CONFIRM, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Txtcorreo.Focus()
            Return False
        ElseIf Not validarcorreo(Txtcorreo.Text.Trim) Then
            MessageBox.Show(My.Resources.MSG_CONFIR_CORREO, My.Resources.CONFIRM, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Txtcorreo.Focus()
            Return False
        ElseIf Txtinic.Text.Trim = Txtjefeinic.Text.Trim Then
            MessageBox.Show(My.Resources.MSG_JEFE_USUARIO, My.Resources.CONFIRM, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Txtjefeinic.Focus()
            Return False
        ElseIf Txtjefeinic.Text.Trim.Length > 0 Then
            Dim jefeId As CLS_USUARIO = CLS_USUARIO.GetUsuaurioByIniciales_(Txtjefeinic.Text.Trim)
            If jefeId Is Nothing Then
                MessageBox.Show(My.Resources.ER_EXISTE_USUARIO_INI, My.Resources.CONFIRM, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Txtjefeinic.Focus()
                Return False
            End If
        End If
        Return True
    End Function

    Private Function TiempoTrabajo(ByVal Inicial As Integer) As Boolean
        Try

            Dim pu_info As CLS_PUESTO = CLS_PUESTO.GetPuestoById_(Inicial)
            If pu_info IsNot Nothing Then
                If pu_info.Nivel = 1 Then
                    chknm.Checked = True
                Else
                    chknm.Checked = False
                End If
                CMBdi.SelectedIndex = pu_info.DiaInicio - 1
                Cmbfdi.SelectedIndex = pu_info.DiaFin - 1
                Cmbdhi.SelectedIndex = pu_info.HoraInicial
                Cmbdmi.SelectedIndex = pu_info.MinutoInicial
                Cmbdhf.SelectedIndex = pu_info.HoraFinal
                Cmbdmf.SelectedIndex = pu_info.MinutoFinal
                prilazaL.Checked = pu_info.Lunes
                prilazaM.Checked = pu_info.Martes
                prilazaX.Checked = pu_info.Miercoles
                prilazaJ.Checked = pu_info.Jueves
                prilazaV.Checked = pu_info.Viernes
                prilazaS.Checked = pu_info.Sabado
                prilazaD.Checked = pu_info.Domingo
                wa = CLS_PERMISOS_COLLECTION.GetPuestoPermisosCollection_(Inicial)
            End If
        Catch ex As Exception
            MessageBox.Show(My.Resources.ER_OBTENER_INF_PUESTO & ex.Message)
        End Try

    End Function

    Private Sub ayudaF4(ByVal Ayuda1 As Object)
        Try
            Dim Usuariof4 As DataRow
            Usuariof4 = LORVAVEX.EVRERA.Funciones.ayudaF4x_(CLS_USUARIO.GetAllUsuario_, CStr(Ayuda1.Lista.SelectedValue), My.Resources.CMB_ID, My.Resources.TXT_INICIALES, My.Resources.TXT_CORREO, My.Resources.TXT_INICIALES, My.Resources.TITULO_AYUDA_USUARIOS, String.Empty, String.Empty, String.Empty, String.Empty)
            If Usuariof4 IsNot Nothing Then
                Ayuda1.Text = Usuariof4(My.Resources.TXT_INICIALES)
            End If
        Catch ex As Exception
            MessageBox.Show(My.Resources.ER_RETORNAR_USUARIO & ex.Message)
        End Try
    End Sub

    Private Function validarUsuarios(ByRef maxUsers As Integer) As Boolean
        Dim regObj As New CLS_LocalLicense
        Dim usersCnt As Integer

        Dim unlickObj As CLS_LocalLicenseInfo = regObj.GetEntityObject

        maxUsers = unlickObj.MaxUsers

        usersCnt = GetPassNumUsersCount_()
        If usersCnt < 0 Then
            Return False
        ElseIf usersCnt < maxUsers Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Function GetPassNumUsersCount_() As Integer
        Dim CData As New CLS_DATA
        Dim ds As New DataSet(My.Resources.LIC_SYSTEMS)
        Try
            'Busqueda el numero de usuarios en la configuracion de pass
            CData.SetConnection_(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)
            CData.SetDataAdapter_(My.Resources.QRY_NO_USUARIOS)
            CData.DataAdapter.Fill(ds, My.Resources.TABLE_SETTINGS)

            If ds.Tables(My.Resources.TABLE_SETTINGS).Rows.Count > 0 Then
                Dim NoUsers As Integer = CInt(ds.Tables(My.Resources.TABLE_SETTINGS).Rows(0)(My.Resources.COLUMN_SETTINGS))
                Return NoUsers
            Else
                Return -1
            End If
        Catch
            Return -1
        Finally
            CData = Nothing
        End Try
    End Function

    Private Function validarcorreo(ByVal correo As String) As Boolean
        Dim efecto As Match = Regex.Match(correo, My.Resources.QRY_MAIL_VER)
        If efecto.Success Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub ClearData()
        Dim iniciales As String = Txtinic.Text
        wa.Clear()

        ua = CLS_USUARIO.GetUsuaurioByIniciales_(iniciales)

        If ua IsNot Nothing Then
            Txtinic.Text = ua.Iniciales
            txtnombre.Text = ua.Nombre
            txtlogin.Text = ua.Login
            txtclave.Text = ua.Password
            Txtcorreo.Text = ua.Correo
            Cmbpuesto.SelectedValue = ua.Puesto
            cmbgroup.SelectedValue = ua.GroupId

            txtcode.Text = ua.Codigo

            If ua.Nivel = 1 Then
                chknm.Checked = True
            Else
                chknm.Checked = False
            End If

            CMBdi.SelectedIndex = ua.DiaInicio - 1
            Cmbfdi.SelectedIndex = ua.DiaFin - 1
            Cmbdhi.SelectedIndex = ua.HoraInicial
            Cmbdmi.SelectedIndex = ua.MinutoInicial
            Cmbdhf.SelectedIndex = ua.HoraFinal
            Cmbdmf.SelectedIndex = ua.MinutoFinal


            Me.prilazaL.Checked = ua.Lunes
            Me.prilazaM.Checked = ua.Martes
            Me.prilazaX.Checked = ua.Miercoles
            Me.prilazaJ.Checked = ua.Jueves
            Me.prilazaV.Checked = ua.Viernes
            Me.prilazaS.Checked = ua.Sabado
            Me.prilazaD.Checked = ua.Domingo

            If ua.UseEmail = 1 Then
                PrilazaUMail.Checked = True
            Else
                PrilazaUMail.Checked = False
            End If

            Dim jefeId As CLS_USUARIO = CLS_USUARIO.GetUserById_(ua.IdJefe)

            If jefeId IsNot Nothing Then
                Txtjefeinic.Text = jefeId.Iniciales
            Else
                Txtjefeinic.Text = String.Empty
            End If
            Exit Sub
        End If

        txtnombre.Text = String.Empty
        txtlogin.Text = String.Empty
        txtclave.Text = String.Empty
        Cmbpuesto.SelectedIndex = 0
        cmbgroup.SelectedIndex = 0
        txtcode.Text = String.Empty
        Txtjefeinic.Text = String.Empty
        chknm.Checked = False
        PrilazaUMail.Checked = False
        Txtcorreo.Text = String.Empty
        CMBdi.SelectedIndex = 0
        Cmbfdi.SelectedIndex = Cmbfdi.Items.Count - 1
        Cmbdhi.SelectedIndex = 0
        Cmbdmi.SelectedIndex = 0
        Cmbdhf.SelectedIndex = Cmbdhf.Items.Count - 1
        Cmbdmf.SelectedIndex = Cmbdmf.Items.Count - 1
        prilazaL.Checked = True
        prilazaM.Checked = True
        prilazaX.Checked = True
        prilazaJ.Checked = True
        prilazaV.Checked = True
        prilazaS.Checked = True
        prilazaD.Checked = True

    End Sub

#End Region

End Class
End Namespace
