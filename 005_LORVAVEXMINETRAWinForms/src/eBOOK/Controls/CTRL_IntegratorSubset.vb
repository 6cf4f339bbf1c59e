' A user control that lists the subsets of one integrator configuration in a grid and lets the
' user add, edit or delete them. Add and edit open the xEBC890020 dialog with the current
' configuration, and for edit also the focused subset, then reload the grid only when the dialog
' returns OK. Delete asks for confirmation, then removes the subset by configuration key and
' subset name before reloading. IntegratorConfigInfo must be set before any action or load runs,
' since each one reads its Key.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Forms
Namespace eBOOK.Controls
Public Class CTRL_IntegratorSubset

    Private GestorSubset As New CLS_IntegratorSubset_BAL
    Private GestorConfig As New CLS_IntegratorConfig_BAL
    ''' <summary>
    ''' Reentrancy guard: each action sets it False while running and back to True in Finally, so a
    ''' second call made while a dialog or message box is open is ignored.
    ''' </summary>
    Private _block As Boolean = True
    Private _IntegratorConfigInfo As CLS_IntegratorConfig_Info
    Private _IntegratorSubsetInfo As CLS_IntegratorSubset_Info

    Public Property IntegratorConfigInfo() As CLS_IntegratorConfig_Info
        Get
            Return CType(_IntegratorConfigInfo, CLS_IntegratorConfig_Info)
        End Get
        Set(ByVal value As CLS_IntegratorConfig_Info)
            _IntegratorConfigInfo = value
        End Set
    End Property
    Public Property IntegratorSubsetInfo() As CLS_IntegratorSubset_Info
        Get
            Return CType(_IntegratorSubsetInfo, CLS_IntegratorSubset_Info)
        End Get
        Set(ByVal value As CLS_IntegratorSubset_Info)
            _IntegratorSubsetInfo = value
        End Set
    End Property

    Private Sub GridView_Datos_DoubleClick(sender As Object, E As EventArgs) Handles GridView_Datos.DoubleClick
        ' Double-click edits only when IsRow accepts the grid's current row.
        If IsRow(GridView_Datos) Then Me.Editar()
    End Sub

    Public Sub Agregar()
        If _block = True Then
            _block = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Using X As New xEBC890020
                    X.IntegratorConfigInfo = Me.IntegratorConfigInfo
                    If X.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Me.CargarDatos()
                    End If
                End Using
            Catch Ex As Exception
                MessageBox.Show(String.Format(My.Resources.ResourceEBook.CTRL_IntegratorSubset_MESSAGE01, Ex.Message), My.Resources.ResourceEBook.TitleMessageApplication, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                Me.Cursor = Cursors.Default
                _block = True
            End Try
        End If
    End Sub
    Public Sub Editar()
        If _block = True Then
            _block = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If Me.GridView_Datos.RowCount > 0 Then
                    Dim lsubsetInfo As CLS_IntegratorSubset_Info
                    ' TryCast yields Nothing when the focused row is not a subset, and the Exit
                    ' Sub below still runs Finally, so the cursor and _block are restored.
                    lsubsetInfo = TryCast(GridView_Datos.GetFocusedRow(), CLS_IntegratorSubset_Info)
                    If lsubsetInfo Is Nothing Then Exit Sub
                    Using X As New xEBC890020
                        X.IntegratorConfigInfo = Me.IntegratorConfigInfo
                        X.IntegratorSubsetInfo = lsubsetInfo
                        If X.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            CargarDatos()
                        End If
                    End Using
                End If
            Catch Ex As Exception
                MessageBox.Show(String.Format(My.Resources.ResourceEBook.CTRL_IntegratorSubset_MESSAGE02, Ex.Message), My.Resources.ResourceEBook.TitleMessageApplication, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                Me.Cursor = Cursors.Default
                _block = True
            End Try
        End If
    End Sub

    Public Sub Borrar()
        If _block = True Then
            _block = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' The subset name comes from the focused row's NomSubset column; together with the
                ' configuration key it identifies the record to delete.
                Dim name As String = CStr(GridView_Datos.GetFocusedRowCellValue(NomSubset))
                ' Any answer other than Yes leaves without deleting, and Finally still resets the
                ' cursor and the guard.
                If MessageBox.Show(String.Format(My.Resources.ResourceEBook.CTRL_IntegratorSubset_MESSAGE03, name), My.Resources.ResourceEBook.TitleMessageApplication, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
                GestorSubset.Delete(Me.IntegratorConfigInfo.Key, name)
                CargarDatos()
            Catch Ex As Exception
                MessageBox.Show(String.Format(My.Resources.ResourceEBook.CTRL_IntegratorSubset_MESSAGE04, Ex.Message), My.Resources.ResourceEBook.TitleMessageApplication, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                Me.Cursor = Cursors.Default
                _block = True
            End Try
        End If
    End Sub
    Public Sub CargarDatos()
        Try
            ' The fetched list is stored on the configuration object, so the object and the grid
            ' refer to the same subsets after each reload.
            Me.IntegratorConfigInfo.Subsets = GestorSubset.GetSubsets(Me.IntegratorConfigInfo.Key)
            GridControl_Datos.DataSource = Me.IntegratorConfigInfo.Subsets
        Catch Ex As Exception
            ' Agregar, Editar and Borrar catch this exception and show its text inside their own
            ' message, so the user sees both messages nested.
            Throw New Exception(String.Format(My.Resources.ResourceEBook.CTRL_IntegratorSubset_MESSAGE05, Ex.Message))
        End Try
    End Sub

End Class
End Namespace
