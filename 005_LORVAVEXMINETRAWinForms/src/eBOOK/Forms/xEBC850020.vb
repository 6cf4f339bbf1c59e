' Hosts an integrator capture control and connects its ribbon commands to it. On the first
' activation, the form checks the user's permissions to decide which save and layout buttons
' appear. It then copies IntegratorId, IntegratorKey and SelectedId into the control, loads the
' control's data, and copies the id and key back. Each handler clears bEnableEvents before working
' and restores it in Finally, so clicks made while an operation is running are ignored. The layout
' is saved when the form closes, and any error there is swallowed.
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects

Namespace eBOOK.Forms
Partial Public Class xEBC850020

    ''' <summary>
    ''' Raised only after Save when the form's DialogResult is OK, so listeners can react to a
    ''' completed edit.
    ''' </summary>
    Public Event AfterEditFormSaved(ByVal e As System.EventArgs)

    ''' <summary>
    ''' Set by the caller before activation and overwritten with the control's value after LoadData.
    ''' </summary>
    Public Property IntegratorId As Integer
    Public Property IntegratorKey As String
    ''' <summary>
    ''' Zero or less means a new record, so VerifyPermissions checks the add permission instead of
    ''' the update permission; it is never copied back from the control.
    ''' </summary>
    Public Property SelectedId As Integer
    Public Property SelectedRow As System.Data.DataRow

    Private m_DALIntegratorPage As CLS_IntegratorPage_BAL
    Private m_bllConfig As CLS_IntegratorConfig_BAL

    Private mlstBookSpecialEvents As List(Of BookSpecialEventInfo)

    Sub New()

        m_bllConfig = New CLS_IntegratorConfig_BAL
        m_DALIntegratorPage = New CLS_IntegratorPage_BAL

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Only shows the form's Name in the status bar; all data setup waits for the first Activated
    ''' event.
    ''' </summary>
    Private Sub xEBC850020_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        Try
            FormNameBarStaticItem.Caption = Name

        Catch ex As Exception
            MessageBox.Show(String.Format("Se presentó el siguiente error al cargar el formulario [Error: {0}]", ex.Message), ModFunciones.TITLE_APPLICATION, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub xEBC850020_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated

        ' bStart makes setup run on the first activation only; later activations do nothing.
        If bStart Then
            bStart = False

            If bEnableEvents Then
                bEnableEvents = False

                Try

                    bcDesignMode.Visible = ModFunciones.DesignMode

                    ' If VerifyPermissions throws, LoadNecessaryData is skipped and the error is
                    ' shown. Because bStart is already False, setup is not retried on a later
                    ' activation.
                    VerifyPermissions()

                    LoadNecessaryData()

                Catch ex As Exception
                    MessageBox.Show(String.Format("Se presentó el siguiente error al activarse el formulario [Error: {0}]", ex.Message), ModFunciones.TITLE_APPLICATION, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally
                    bEnableEvents = True
                End Try

            End If
        End If

    End Sub

    Private Sub BarButtonItem_SaveChange_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem_SaveChange.ItemClick

        If bEnableEvents Then
            bEnableEvents = False

            Try

                ' Save runs first; the event fires only if DialogResult is OK afterwards, and any
                ' exception from Save skips the event.
                IntegratorCapture.Save()

                If DialogResult = System.Windows.Forms.DialogResult.OK Then
                    RaiseEvent AfterEditFormSaved(New System.EventArgs)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Se presentó el siguiente error al guardar la consulta [Error: {0}]", ex.Message), ModFunciones.TITLE_APPLICATION, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                bEnableEvents = True
            End Try
        End If

    End Sub

    Private Sub Btn_RestoreDsgn_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Btn_RestoreDsgn.ItemClick

        If bEnableEvents Then
            bEnableEvents = False

            Try
                If MessageBox.Show("¿Confirma que desea reiniciar las propiedades de esta consulta?" & vbCrLf &
                                    "Tenga en cuenta que la operación eliminará todas las modificaciones que haya realizado ", _
                                    ModFunciones.TITLE_APPLICATION, _
                                    MessageBoxButtons.YesNo, _
                                    MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then


                    ' Passes True, unlike the close handler which passes False; the success
                    ' message appears only if the call returns without an exception.
                    IntegratorCapture.SaveLayout(True)
                    MessageBox.Show("Diseño de consulta reiniciado satisfactoriamente", ModFunciones.TITLE_APPLICATION, MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Se presento el siguiente error al reiniciar el diseño de la consulta [Error: {0}]", ex.Message), ModFunciones.TITLE_APPLICATION, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                bEnableEvents = True
            End Try

        End If
    End Sub

    Private Sub Btn_ResetLayout_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Btn_ResetLayout.ItemClick

        If bEnableEvents Then
            bEnableEvents = False

            Try
                If MessageBox.Show("¿Confirma que desea reiniciar las propiedades de la consulta?", _
                                   ModFunciones.TITLE_APPLICATION, _
                                   MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

                    ' Unlike the restore button, this goes through ResetLayout and shows no
                    ' success message.
                    IntegratorCapture.ResetLayout()

                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("Se presentó el siguiente error al reiniciar las propiedades del reporte [Error: {0}]", ex.Message), ModFunciones.TITLE_APPLICATION, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                bEnableEvents = True
            End Try
        End If

    End Sub

    Private Sub xEBC850020_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Errors are swallowed so a failed layout save cannot interrupt closing.
            Me.IntegratorCapture.SaveLayout(False)
        Catch ex As Exception
            'No disparar errores
        End Try
    End Sub

    ''' <summary>
    ''' The ribbon and all three ids must be set on the control before LoadData. Afterwards the id
    ''' and key are copied back, since LoadData may change them.
    ''' </summary>
    Private Sub LoadNecessaryData()

        'Store config now
        IntegratorCapture.ParentRibbonControl = RibbonControl
        IntegratorCapture.IntegratorId = Me.IntegratorId
        IntegratorCapture.IntegratorKey = Me.IntegratorKey
        IntegratorCapture.SelectedId = Me.SelectedId

        IntegratorCapture.LoadData()

        Me.IntegratorId = IntegratorCapture.IntegratorId
        Me.IntegratorKey = IntegratorCapture.IntegratorKey
    End Sub

    Public Sub VerifyPermissions()
        Try
            ' Permissions are looked up once, for the current user and the control's option key,
            ' and reused if they are already set.
            If IntegratorCapture.OptionPermissions Is Nothing Then
                IntegratorCapture.OptionPermissions = CLS_PERMISOS.GetGlobalPermissions(ModFunciones.CurrentUser, IntegratorCapture.OptionKey)
            End If

            ' This branch can only enable the save button when the user lacks BtnSaveLayout. In
            ' that case the record decides: SelectedId 0 needs BtnAddReg, and SelectedId 7 needs
            ' BtnUptReg. A user with BtnSaveLayout keeps the button as the designer left it.
            If Not IntegratorCapture.OptionPermissions.HasPermission(AdmintItemTypes.BtnSaveLayout) Then
                If (SelectedId <= 0 AndAlso IntegratorCapture.OptionPermissions.HasPermission(AdmintItemTypes.BtnAddReg)) OrElse _
                    (SelectedId > 0 AndAlso IntegratorCapture.OptionPermissions.HasPermission(AdmintItemTypes.BtnUptReg)) Then
                    BarButtonItem_SaveChange.Enabled = True
                    BarButtonItem_SaveChange.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                End If
            End If


            ' Keeps only layout group items that show at run time (Always or OnlyInRuntime); if
            ' none remain, the whole group is hidden.
            Dim lstItemLinks = rbpageg_Layout.ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink).Where(Function(a) a.Item IsNot Nothing AndAlso (a.Item.Visibility = DevExpress.XtraBars.BarItemVisibility.Always OrElse a.Item.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInRuntime)).ToList

            If lstItemLinks Is Nothing OrElse lstItemLinks.Count <= 0 Then
                rbpageg_Layout.Visible = False
            End If

        Catch ex As Exception
            ' Rethrown with context so the Activated handler can show it in its message box.
            Throw New Exception(String.Format("Se presento el siguiente error al verificar los permisos del usuario en el formulario [Error: {0}]", ex.Message))
        End Try
    End Sub

    Private Sub Btn_NotasLeyenda_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Btn_NotasLeyenda.ItemClick

        ' Does nothing when the capture control or its tree browser is Nothing.
        If IntegratorCapture IsNot Nothing AndAlso IntegratorCapture.cntl_IntgrTreeBrowser IsNot Nothing Then
            IntegratorCapture.cntl_IntgrTreeBrowser.Notas()
        End If

    End Sub

    ''' <summary>
    ''' Reports OP_Reportes as this form's element type to the base form.
    ''' </summary>
    Protected Overrides Function SetElementType() As CLS_OptionTypeInfo.eMinetraElement
        Return CLS_OptionTypeInfo.eMinetraElement.OP_Reportes
    End Function
End Class
End Namespace
