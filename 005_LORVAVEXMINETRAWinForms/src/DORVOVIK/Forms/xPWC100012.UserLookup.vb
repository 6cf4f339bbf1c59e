Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.EntityObjects
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace DORVOVIK.Forms

    Partial Public Class xPWC100012
        Inherits eBookGeneralRibbonForm

        Private btn_forzarpw As System.Windows.Forms.Button

        Private _usuario As CLS_USUARIO

        Private _permisoscol As CLS_PERMISOS_COLLECTION

        Private dtGrupos As DataTable

        Private dt_Grupos_Sistema As DataTable
        Private dt_Combo_Grupos_Total As DataTable

        Private _seg As LORVAVEX.EVRERA.CLS_ENUMERATORS.eSecurityLevel

        Private Sub FindUserByInit()
            Dim usrADTmp As CLS_ADUser_Info = Nothing
            Dim iniciales As String = Me.Text_iniciales.Text
            _permisoscol.Clear()
            _usuario = CLS_USUARIO.GetUsuaurioByIniciales_(iniciales)
            If _usuario IsNot Nothing Then
                Me.Text_iniciales.Text = _usuario.Iniciales
                Me.Text_nombre.Text = _usuario.Nombre
                Me.text_login.Text = _usuario.Login
                Me.text_pass.Text = _usuario.Password
                Me.text_correo.Text = _usuario.Correo
                Me.text_tel.Text = CStr(_usuario.Telefono)
                Me.Combo_puesto.SelectedValue = _usuario.Puesto
                Me.Text_codigo.Text = _usuario.Codigo
                Me.Text_Name_Directory.Text = String.Empty
                Me.Text_Name_Directory.Tag = Nothing
                If Not String.IsNullOrWhiteSpace(_usuario.ADUserGUID) Then
                    Try
                        Me.Text_Name_Directory.Tag = _usuario.ADUserGUID
                        Dim tmp As CLS_ADUser_Info = CLS_ActiveDirectory.GetUserInfo(System.Guid.Parse(_usuario.ADUserGUID))
                        usrADTmp = tmp
                        If usrADTmp IsNot Nothing Then
                            Me.Text_Name_Directory.Text = usrADTmp.Name
                        End If
                    Catch
                    End Try
                End If
                If _usuario.GroupsIds IsNot Nothing Then
                    If _usuario.GroupsIds.Count >= 2 Then
                        dtGrupos.Clear()
                        dtGrupos = dt_Grupos_Sistema.Copy
                        Me.combogrupos.DataSource = dtGrupos
                        Me.combogrupos.SelectedValue = 0
                    Else
                        dtGrupos.Clear()
                        dtGrupos = dt_Grupos_Sistema.Copy
                        dtGrupos.Merge(dt_Combo_Grupos_Total)
                        Me.combogrupos.DataSource = dtGrupos
                        Me.combogrupos.SelectedValue = _usuario.GroupsIds.FirstOrDefault()
                    End If
                End If
                If _usuario.NivelUser = 1 Then
                    Me.jefe_si_radio.Checked = True
                Else
                    Me.jefe_si_radio.Checked = False
                End If
                Dim nivel As String = String.Empty
                If _usuario.NivelPos = 1 Then
                    nivel = "VENTAS"
                Else
                    nivel = "SOPORTE"
                End If
                If _usuario.NivelGroup = 1 Then
                    nivel += "Y"
                Else
                    nivel += "O"
                End If
                If _usuario.Nivel = 1 Then
                    nivel += "ADMINISTRATIVO"
                Else
                    nivel += "OPERATIVO"
                End If
                Me.jefe_si_radio.Text = String.Format("JEFE DE {0}", nivel)
                Me.comboiniciohora.SelectedIndex = _usuario.DiaInicio - 1
                Me.combofinhora.SelectedIndex = _usuario.DiaFin - 1
                Me.combohorainicio.SelectedIndex = _usuario.HoraInicial
                Me.combominutoinicio.SelectedIndex = _usuario.MinutoInicial
                Me.combohorafin.SelectedIndex = _usuario.HoraFinal
                Me.combominutofin.SelectedIndex = _usuario.MinutoFinal
                Me.check_lunes.Checked = _usuario.Lunes
                Me.check_martes.Checked = _usuario.Martes
                Me.check_miercoles.Checked = _usuario.Miercoles
                Me.check_jueves.Checked = _usuario.Jueves
                Me.check_viernes.Checked = _usuario.Viernes
                Me.check_sabado.Checked = _usuario.Sabado
                Me.check_domingo.Checked = _usuario.Domingo
                If _usuario.UseEmail = 1 Then
                    Me.usesemail.Checked = True
                Else
                    Me.usesemail.Checked = False
                End If
                Dim jefe As CLS_USUARIO = CLS_USUARIO.GetUserById_(_usuario.IdJefe)
                If jefe IsNot Nothing Then
                    Me.Text_iniciales_jefe.Text = jefe.Iniciales
                Else
                    Me.Text_iniciales_jefe.Text = String.Empty
                End If
                Me.text_login.Enabled = True
                Me.text_pass.Enabled = False
            Else
                If Me.Text_Name_Directory.Tag Is Nothing Then
                    Me.Text_nombre.Text = String.Empty
                    Me.text_login.Text = String.Empty
                    Me.text_pass.Text = String.Empty
                    Me.Combo_puesto.SelectedIndex = 0
                    Me.combogrupos.SelectedValue = 1
                    Me.Text_codigo.Text = String.Empty
                    Me.Text_iniciales_jefe.Text = String.Empty
                    Me.Text_Name_Directory.Text = String.Empty
                    Me.Text_Name_Directory.Tag = Nothing
                    Me.jefe_si_radio.Checked = False
                    Me.text_correo.Text = String.Empty
                    Me.text_tel.Text = String.Empty
                    Me.comboiniciohora.SelectedIndex = 0
                    Me.combofinhora.SelectedIndex = Me.combofinhora.Items.Count - 1
                    Me.combohorainicio.SelectedIndex = 0
                    Me.combominutoinicio.SelectedIndex = 0
                    Me.combohorafin.SelectedIndex = Me.combohorafin.Items.Count - 1
                    Me.combominutofin.SelectedIndex = Me.combominutofin.Items.Count - 1
                    Me.check_lunes.Checked = True
                    Me.check_martes.Checked = True
                    Me.check_miercoles.Checked = True
                    Me.check_jueves.Checked = True
                    Me.check_viernes.Checked = True
                    Me.check_sabado.Checked = True
                    Me.check_domingo.Checked = True
                    Me.usesemail.Checked = False
                    Me.text_login.Enabled = True
                    Me.text_pass.Enabled = True
                Else
                    Exit Sub
                End If
            End If
            _seg = LORVAVEX.EVRERA.Funciones.GetPasswordSecurityLevel(Me.text_pass.Text.Trim())
        End Sub

        Private Function llenarGruposOpcional() As DataTable
            Dim dt As New DataTable
            Try
                Dim dt_gruposImp As DataTable = Me.dt_Combo_Grupos_Total.Clone
                dt = dt_gruposImp
                dt.Rows.Add(New Object() {0, "PARA:CONSULTORES", "PARA:CONSULTORES"})
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al cargar grupos: {0}", ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
            Return dt
        End Function

    End Class

End Namespace
