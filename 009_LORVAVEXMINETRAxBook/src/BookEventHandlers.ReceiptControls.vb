' Decides, for the receipt selected in a form's receipts grid, whether the payment grid
' (dgvMedios) may be edited. Both handlers take the form late-bound as Object and act only when
' the current cell holds a number. The first handler locks the grid when either resolution number
' on the receipt is positive or the user lacks the permission. The second handler locks it when
' the view returns a positive receipt number. Both refresh the receipt before locking.
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess


Partial Public Class BookEventHandlers

    Public Shared Sub MonyorDisableControlsRecibos(ByVal eBookForm As Object)
        Try
            If Not eBookForm Is Nothing Then
                ' Obtener Permisos del Usuario para edicion en el modulo
                Dim xSystema As CLS_SystemInfo = New CLS_System().GetEntityObject("CON032")
                Dim xSysId As Integer = 0
                Dim xPermisos As LORVAVEX.EVRERA.Classes.CLS_PERMISOS

                ' A missing system record yields id 0, which makes both permission tests pass and
                ' never locks the grid.
                xSysId = If(xSystema Is Nothing, 0, xSystema.Id)
                xPermisos = LORVAVEX.EVRERA.Classes.CLS_PERMISOS.GetPermisosByUserAndSystem_(xSysId, gUsuario.ID)
                If Not String.IsNullOrEmpty(eBookForm.dgvRecibos.CurrentCell.FormattedValue) AndAlso IsNumeric(eBookForm.dgvRecibos.CurrentCell.Value) Then
                    Dim xselect As String = eBookForm.oRecibo.Item("NUM_RESUELVE_PERMIS")
                    Dim xselect2 As String = eBookForm.oRecibo.Item("NUM_RESUELVE_AFIL")
                    ' All three tests must hold to keep editing; e.g. NUM_RESUELVE_PERMIS "12"
                    ' locks the grid even with permission.
                    If (String.IsNullOrEmpty(xselect) OrElse (Not IsNumeric(xselect) OrElse Val(xselect) <= 0)) AndAlso
                            (String.IsNullOrEmpty(xselect2) OrElse (Not IsNumeric(xselect2) OrElse Val(xselect2) <= 0)) AndAlso
                            (xSysId <= 0 OrElse xPermisos(1)) Then
                        eBookForm.dgvMedios.Enabled = True
                    Else
                        eBookForm.oRecibo.Refresh()
                        eBookForm.dgvMedios.Enabled = False
                    End If
                ElseIf xSysId > 0 AndAlso xPermisos(1) = False Then
                    eBookForm.oRecibo.Refresh()
                    eBookForm.dgvMedios.Enabled = False
                Else
                    eBookForm.dgvMedios.Enabled = True
                End If
            End If
        Catch ex As Exception
            ' Errors are reported here and never leave the method.
            MessageBox.Show(String.Format("Estado Incorrecto ------------------------------------{0}------------------", ex.Message))
        End Try
    End Sub

    Public Shared Sub MemberDisableControlsRecibos(ByVal eBookForm As Object)
        Try
            ' AndAlso short-circuits, so a Nothing form is never dereferenced.
            If Not eBookForm Is Nothing AndAlso Not String.IsNullOrEmpty(eBookForm.dgvRecibos.CurrentCell.FormattedValue) AndAlso
                        IsNumeric(eBookForm.dgvRecibos.CurrentCell.Value) Then
                ' The selected cell is used as a settlement number, and ExecuteScalar returns the
                ' first row's NumRecibo.
                Dim xNumRecibo = SqlHelper.ExecuteScalar(String.Format("SELECT [NumRecibo] FROM [vwRecibos] WITH (NOLOCK) WHERE Numliquidacion = {0}", eBookForm.dgvRecibos.CurrentCell.Value), CONFIG.SystemConnectionString)
                Dim xNumRecFac As String = xNumRecibo
                ' A missing, non-numeric or zero receipt number leaves the grid editable; e.g. 57
                ' disables it.
                If Not xNumRecFac Is Nothing AndAlso IsNumeric(xNumRecFac) AndAlso CInt(xNumRecFac) > 0 Then
                    eBookForm.oRecibo.Refresh()
                    eBookForm.dgvMedios.Enabled = False
                Else
                    eBookForm.dgvMedios.Enabled = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Estado Incorrecto ------------------------------------{0}------------------", ex.Message))
        End Try
    End Sub

End Class
