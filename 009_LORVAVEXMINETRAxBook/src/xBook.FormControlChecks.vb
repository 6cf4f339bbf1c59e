Imports System.Data.SqlClient
Imports app = MinetraCore.GeneraFunciones
Imports System.ServiceModel
Imports LORVAVEX.CORE
Imports LORVAVEX.EVRERA.LOGIC
Imports LORVAVEX.EVRERA.DataAccess
Imports DocESTRUCTURA = LORVAVEX.EVRERA.LOGIC
Imports MinetraCore
Imports LORVAVEX.CORE.APPLICATION
Imports LORVAVEX.CORE.COMPONENTS
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.BusinessLayer

Partial Public Class xBook

#Region "Métodos y funciones globales"

#Region "Implementación de metodos"

    Private Shared Function CheckDuplicateAndConfirm(ByVal UserControl As Object, ByVal strPass As String) As Boolean
        Dim blnValida As Boolean = True
        Dim iSenLarg As Integer
        Dim ivSenLarg As Integer
        Dim DT_Param As New DataTable
        Dim strEmpnasa As String = String.Empty
        Try

            DT_Param = SqlHelper.ExecuteDatatable("PROCNASA.SP_GET_PARAMETROS_MINETRA", gConfig.SystemConnectionString)

            If Not DT_Param Is Nothing Then
                If DT_Param.Rows.Count > 0 Then
                    If Not DT_Param.Rows(0)("dbdocestructura").ToString.Trim = String.Empty Then

                        strEmpnasa = DT_Param.Rows(0)("dbdocestructura").ToString.Trim

                    End If
                End If
            End If

            MsgBox("Para utilizar este comando se solicita la clave de autorización. Escriba la clave en el siguiente cuadro de diálogo", MsgBoxStyle.OkOnly)

            Dim oLlave As Object = SqlHelper.ExecuteScalar(String.Format("Select Coalesce(long, 0) as iLong from administracion.tcAutorizaLlave where  empnas = '{0}' and sCodPrivClave like '%{1}%'", strEmpnasa.Replace("'", "''"), If(strPass, String.Empty).Replace("'", "''")), gConfig.SystemConnectionString)
            ivSenLarg = CInt(oLlave)
            If oLlave Is Nothing Then
                blnValida = False
            ElseIf ivSenLarg = 0 Then
                blnValida = True
            Else
                ivSenLarg = CInt(SqlHelper.ExecuteScalar(String.Format("Select COALESCE(long, 1) as iLong from administracion.tcAutorizaLlave where  empnas = '{0}' and sCodPrivClave like '%{1}%'", strEmpnasa.Replace("'", "''"), If(strPass, String.Empty).Replace("'", "''")), gConfig.SystemConnectionString))
                If UserControl.TextBoxElement.Text.Trim() <> String.Empty Then
                    iSenLarg = CInt(Convert.ToInt32(UserControl.TextBoxElement.Text.Trim))
                End If

                If iSenLarg = ivSenLarg Then
                    blnValida = True
                Else
                    blnValida = False
                End If
            End If

            If Not blnValida Then
                If MsgBox(String.Format("La clave de seguridad {0} que ingreso esta incorrecta. Presione Si para inteno nuevamente, No para salir y abortar la actualización", strPass), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    CheckDuplicateAndConfirm = False
                Else
                    CheckDuplicateAndConfirm = False
                End If
            Else
                CheckDuplicateAndConfirm = True
            End If
        Catch ex As Exception
            MsgBox(String.Format("Se produjo un error al obtener validar la clave de seguridad. Error{0}", ex.Message))
        End Try

    End Function

    Private Shared Function ValidateRfcPersonaFisicaHyphenated(ByVal UserControl) As Boolean
        Try

            If UserControl.TextBoxElement.Text.Trim <> String.Empty Then
                If Not CLS_RegEx.IsRFCValidPersonaFisica_Guion(UserControl.TextBoxElement.Text.Trim) Then
                    MsgBox("El RFC no cumple con la estructura correcta.")
                    Return False
                End If
            End If

            Return True

        Catch oEx As System.Exception
            MessageBox.Show("Se produjo un error al validar el RFC. Error:" & oEx.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Shared Function ValidateRfc(ByVal UserControl) As Boolean
        Try

            If UserControl.TextBoxElement.Text.Trim <> String.Empty Then
                If Not CLS_RegEx.IsRFCValid(UserControl.TextBoxElement.Text.Trim) Then
                    MsgBox("El RFC (Empresa) no existe o no esta en la estructura correcta .")
                    Return False
                End If
            End If

            Return True

        Catch oEx As System.Exception
            MessageBox.Show("Se produjo un error al validar el RFC (Empresa). Error:" & oEx.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Shared Function SaveFormRecords(ByVal Form, ByVal TableName) As Boolean
        Dim oControl
        Dim oControlLimpiar
        Dim strValue As String = String.Empty
        Dim strOldDateTime As String = String.Empty
        Dim strDateAdd As String = String.Empty
        Dim strDateSubst As String = String.Empty

        Try
            If Not gConfig Is Nothing AndAlso Not gConfig.SystemConnectionString = String.Empty Then

                Dim DtConfig As DataTable =
                    SqlHelper.ExecuteDatatable("SELECT Coalesce(NOMBRE_DATABASE,'') as dbdocestructura FROM dbo.configuracion", gConfig.SystemConnectionString)

                If Not DtConfig Is Nothing Then
                    If DtConfig.Rows.Count > 0 AndAlso Not DtConfig.Rows(0)("dbdocestructura").ToString().Trim() = String.Empty Then

                        Dim DtEventosTabla As DataTable =
                            SqlHelper.ExecuteDatatable("" & DtConfig.Rows(0)("dbdocestructura").ToString().Trim() & "", gConfig.SystemConnectionString)

                        If Not DtEventosTabla Is Nothing Then
                            If DtEventosTabla.Rows.Count > 0 Then
                                Dim rowEventos As DataRow = DtEventosTabla.Rows(0)
                                If Not Form Is Nothing Then
                                    For Each oControl In Form.ContainerPanel.Controls
                                        If Not CType(oControl, System.Windows.Forms.Control).Tag Is Nothing Then
                                            If GetType(String).Equals(CType(oControl, System.Windows.Forms.Control).Tag.GetType()) Then
                                                If CType(oControl, System.Windows.Forms.Control).Tag = "INSERT" OrElse CType(oControl, System.Windows.Forms.Control).Tag = "UPDATE" OrElse CType(oControl, System.Windows.Forms.Control).Tag = "DELETE" OrElse CType(oControl, System.Windows.Forms.Control).Tag = "ACTION" Then

                                                    Select Case oControl.Name.Trim.ToUpper
                                                        Case rowEventos("sVarBusq").ToString.Trim.ToUpper
                                                            Try
                                                                strOldDateTime = CType(oControl.DateTimePicker, DateTimePicker).Value.ToString("yyyy-MM-dd HH:mm:ss")
                                                            Catch oEx As Exception

                                                            End Try

                                                        Case rowEventos("sVarSust").ToString.Trim.ToUpper
                                                            Try
                                                                strValue = CStr(oControl.TextBoxElement.Text.Trim)
                                                            Catch oEx As Exception

                                                            End Try

                                                        Case rowEventos("sEventoBD").ToString.Trim.ToUpper
                                                            Try
                                                                strDateAdd = DateAdd(DateInterval.Second, 1, CType(oControl.DateTimePicker, DateTimePicker).Value).ToString("yyyy-MM-dd HH:mm:ss")
                                                            Catch oEx As Exception

                                                            End Try

                                                        Case rowEventos("").ToString.Trim.ToUpper
                                                            Try
                                                                strDateSubst = CType(oControl.DateTimePicker, DateTimePicker).Value.ToString("yyyy-MM-dd HH:mm:ss")
                                                            Catch oEx As Exception

                                                            End Try
                                                    End Select

                                                End If
                                            End If
                                        End If
                                    Next

                                    If Not strOldDateTime.Trim = String.Empty AndAlso Not strValue.Trim = String.Empty AndAlso Not strDateAdd.Trim = String.Empty AndAlso Not strDateSubst.Trim = String.Empty Then

                                        Dim DtBaseDestino As DataTable =
                                            SqlHelper.ExecuteDatatable("" & rowEventos("") & "", gConfig.SystemConnectionString)

                                        If Not DtBaseDestino Is Nothing AndAlso DtBaseDestino.Rows.Count > 0 AndAlso Not DtBaseDestino.Rows(0)("dbdocestructura").ToString().Trim() = String.Empty Then

                                            Dim DtRegistros As DataTable =
                                                SqlHelper.ExecuteDatatable("" & DtBaseDestino.Rows(0)("dbdocestructura").ToString().Trim() &
                                                                           "" & rowEventos("").ToString.Trim &
                                                                           "" & strValue.Replace("'", "''") &
                                                                           "" & rowEventos("sVarBusq").ToString.Trim &
                                                                           "" & strOldDateTime &
                                                                           "" & rowEventos("").ToString.Trim &
                                                                           "" & strDateAdd &
                                                                           "" & strDateSubst &
                                                                           "" & rowEventos("").ToString.Trim &
                                                                           "" & strDateAdd &
                                                                           "" & strDateSubst &
                                                                           "" &
                                                                           IIf(Form.TextBoxElement.Text.Trim <> String.Empty AndAlso IsNumeric(Form.TextBoxElement.Text.Trim) AndAlso CInt(Form.TextBoxElement.Text.Trim) > 0, "" & Form.TextBoxElement.Text.Trim, String.Empty) &
                                                                           "", gConfig.SystemConnectionString)

                                            If Not DtRegistros Is Nothing AndAlso DtRegistros.Rows.Count > 0 Then
                                                MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

                                                For Each oControlLimpiar In Form.ContainerPanel.Controls
                                                    If Not CType(oControlLimpiar, System.Windows.Forms.Control).Tag Is Nothing AndAlso GetType(String).Equals(CType(oControlLimpiar, System.Windows.Forms.Control).Tag.GetType()) AndAlso CType(oControlLimpiar, System.Windows.Forms.Control).Tag = "INSERT" AndAlso oControlLimpiar.Name.ToString.Trim.ToUpper = rowEventos("sVarSust").ToString.Trim.ToUpper Then
                                                        oControlLimpiar.TextBoxElement.Text = String.Empty
                                                    End If
                                                Next

                                                Return False
                                            End If
                                        End If
                                    End If

                                End If
                            End If
                        End If
                    End If
                End If
            Else
                MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            Return True
        Catch oEx As System.Exception
            MessageBox.Show("Se produjo un error</br>" & oEx.TargetSite.Name & "</br>Descripción del error " & oEx.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function


#End Region

#End Region

End Class
