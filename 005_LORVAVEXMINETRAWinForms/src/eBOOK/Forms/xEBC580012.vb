' Edits one subset record in a ribbon form. On the first activation it creates the subset business
' object and fills the source-type combo from the enum names. It then either locks the code of a
' subset passed in through Subset or starts a new one, loads that subset's process list, binds the
' editors to it and writes readable descriptions into the lookup boxes. Each lookup handler wraps
' its work in the same guard: it clears bEnableEvents, runs the lookup, logs or shows any error,
' and restores the flag and cursor in Finally, so one lookup cannot start while another is still
' running.
Namespace eBook.Forms
Partial Class xEBC580012
    Inherits eBookGeneralRibbonForm

    ''' <summary>
    ''' Each LI_ layout item below holds the editor of the same name inside the layout control, so
    ''' renaming or removing an editor means changing its layout item too.
    ''' </summary>
    Friend WithEvents LI_Fecha As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents imlImagenes As DevExpress.Utils.ImageCollection
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonP_CicloDeConfiguraciones As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPG_CicloDeConfiguracionPG As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents prilazaGenerarRiesgoMA As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LI_prilazaGenerarRiesgoMA As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents prilazaGenerarAvisosMC As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LI_prilazaGenerarAvisosMC As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents prilazaTraerMDBase As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LI_prilazaTraerMDBase As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtCodigoSubset As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LI_txtCodigoSubset As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Created once during the first activation and then used to read the process list of the
    ''' edited subset.
    ''' </summary>
    Private oSubSet As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet

    ''' <summary>
    ''' A caller sets this before the form is shown to edit an existing subset; if it is left
    ''' Nothing, a new empty subset is created on activation and the code stays editable.
    ''' </summary>
    Public Property Subset As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo

    Private Sub xEBC580012_Activated(sender As Object, e As EventArgs)
        ' bStart makes this body run only on the first activation, so refocusing the form does not
        ' add the combo items or the data bindings a second time.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Try
                    Text = ""
                    FormNameBarStaticItem.Caption = MyBase.Name
                    oSubSet = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet()
                    ' GetNames returns names ordered by their underlying value, so when the enum
                    ' values run 0, 1, 2 without gaps, a combo index equals the enum value.
                    For Each sTipo As String In [Enum].GetNames(GetType(LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo.eSubSetSourceType))
                        cboTipoOrigen.Properties.Items.Add(sTipo)
                    Next
                    ' An existing subset keeps its code fixed, because its process list is looked
                    ' up by its Id.
                    If _Subset IsNot Nothing Then
                        txtCodigo.Properties.ReadOnly = True
                    Else
                        _Subset = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo()
                    End If
                    ' _Subset is never Nothing here, since the branch above either kept the
                    ' caller's subset or created one, so this block runs for new and existing
                    ' subsets alike.
                    If Subset IsNot Nothing Then
                        _Subset.Processes = oSubSet.GetSubsetProcessList(_Subset.Id)
                        txtDescripcion.DataBindings.Add("", _Subset, "")
                        ' The enum value is used directly as the index; for example, SourceType
                        ' with value 1 selects the second name added above.
                        cboTipoOrigen.SelectedIndex = CInt(_Subset.SourceType)
                        txtOrigen.DataBindings.Add("", _Subset, "")
                        ' The bound value is overwritten with a readable description; this happens
                        ' after the index is set because the source-type change handler clears
                        ' txtOrigen.
                        txtOrigen.Text = ObtenerDescripcionOrigen()
                        txtProceso.DataBindings.Add("", _Subset, "")
                        txtProceso.Text = ObtenerDescripcionProceso()
                        prilazaActivo.DataBindings.Add("", _Subset, "")
                        prilazaObligatorio.DataBindings.Add("", _Subset, "")
                        prilazaGenerarAvisosMC.DataBindings.Add("", _Subset, "")
                        prilazaTraerMDBase.DataBindings.Add("", _Subset, "")
                        prilazaGenerarRiesgo.DataBindings.Add("", _Subset, "")
                        prilazaGenerarAvisos.DataBindings.Add("", _Subset, "")
                        prilazaGenerarHallazgos.DataBindings.Add("", _Subset, "")
                        prilazaTraerMD.DataBindings.Add("", _Subset, "")
                        prilazaGenerarRiesgoMA.DataBindings.Add("", _Subset, "")
                        txtResponsable.DataBindings.Add("", _Subset, "")
                        txtResponsable.Text = ObtenerDescripcionResponsable()
                        txtCodigoSubset.DataBindings.Add("", _Subset, "")
                        txtCodigoSubset.Text = ObtenerDescripcionCicloDeFirmas()
                        ' The code is copied in rather than bound, so editing txtCodigo does not
                        ' write back to _Subset through a binding.
                        txtCodigo.Text = _Subset.Code
                    End If
                Catch ex As Exception
                    ' Every failure during setup is written to the event log and shown to the
                    ' user; the form then stays open with whatever was bound before the exception.
                    Dim sMensaje As String = String.Format("", ex.Message)
                    LORVAVEX.EVRERA.BusinessLayer.CLS_EventLog.WriteToEventLog(sMensaje, "", EventLogEntryType.Error, "")
                    MessageBox.Show(sMensaje)
                Finally
                    ' These steps run even after an error, so the cursor and the event flag are
                    ' never left in the busy state.
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    Private Sub Control_MostrarMensaje(sender As Object, e As EventArgs)
        ' Reads a property from the sender control through late binding and shows it in the parent
        ' form's message bar; a sender without that property raises an error here.
        Me.FormularioPadre.MensajeBarStaticItem.Caption = CStr(CallByName(sender, "", CallType.Get))
    End Sub

    Private Sub cboTipoOrigen_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' Tag 0 and empty text drop any source chosen under the old type, so a source id from one
        ' type cannot stay paired with another type.
        txtOrigen.Tag = 0
        txtOrigen.Text = String.Empty
        ' Index 0, the first enum name by value, sets the box up for an internal source; every
        ' other index sets it up for an external one.
        If cboTipoOrigen.SelectedIndex = 0 Then
            ConfigurarOrigenInterno()
        Else
            ConfigurarOrigenExterno()
        End If
    End Sub

    Private Sub txtOrigen_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        ' If another lookup is already running, the flag is False and the click is ignored instead
        ' of opening a second lookup.
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                MostrarAyudaOrigen()
            Catch ex As Exception
                Dim sMensaje As String = String.Format("", ex.Message)
                LORVAVEX.EVRERA.BusinessLayer.CLS_EventLog.WriteToEventLog(sMensaje, "", EventLogEntryType.Error, "")
                MessageBox.Show(sMensaje)
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub txtOrigen_DoubleClick(sender As Object, e As EventArgs)
        ' Double-clicking opens the same source lookup as the button, under the same guard.
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                MostrarAyudaOrigen()
            Catch ex As Exception
                Dim sMensaje As String = String.Format("", ex.Message)
                LORVAVEX.EVRERA.BusinessLayer.CLS_EventLog.WriteToEventLog(sMensaje, "", EventLogEntryType.Error, "")
                MessageBox.Show(sMensaje)
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub txtProceso_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        ' Opens the process lookup; errors are logged and shown, and the flag is always restored
        ' in Finally.
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                MostrarAyudaProceso()
            Catch ex As Exception
                Dim sMensaje As String = String.Format("", ex.Message)
                LORVAVEX.EVRERA.BusinessLayer.CLS_EventLog.WriteToEventLog(sMensaje, "", EventLogEntryType.Error, "")
                MessageBox.Show(sMensaje)
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub txtProceso_DoubleClick(sender As Object, e As EventArgs)
        ' Double-click path to the process lookup, with the same guard and error handling as the
        ' button.
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                MostrarAyudaProceso()
            Catch ex As Exception
                Dim sMensaje As String = String.Format("", ex.Message)
                LORVAVEX.EVRERA.BusinessLayer.CLS_EventLog.WriteToEventLog(sMensaje, "", EventLogEntryType.Error, "")
                MessageBox.Show(sMensaje)
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub txtResponsable_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        ' Opens the responsible lookup under the same guard; unlike source and process, no
        ' double-click handler is shown for it.
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                MostrarAyudaResponsable()
            Catch ex As Exception
                Dim sMensaje As String = String.Format("", ex.Message)
                LORVAVEX.EVRERA.BusinessLayer.CLS_EventLog.WriteToEventLog(sMensaje, "", EventLogEntryType.Error, "")
                MessageBox.Show(sMensaje)
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both the button and a double-click; the helper receives the editor
    ''' itself, so the value it picks can be written straight into that box.
    ''' </summary>
    Private Sub txtCodigoSubset_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtCodigoSubset.ButtonClick, txtCodigoSubset.DoubleClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("")
                LORVAVEX.MINETRA.WinForms.eBOOK.CLS_BasicHelps.GetCicloDeFirmasHelp(sender)
            Catch ex As Exception
                ' Errors here are only shown, not written to the event log as in the other
                ' lookups.
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage(String.Empty)
                ' The cursor is reset even though this handler never set a wait cursor, so it also
                ' clears any busy cursor left over from elsewhere.
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub txtCodigoSubset_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoSubset.KeyDown
        If bEnableEvents Then
            bEnableEvents = False
            Try
                ' Only F4 opens the lookup; any other key still toggles the guard but does nothing
                ' else.
                If e.KeyCode = Keys.F4 Then
                    SetProgramMessage("")
                    LORVAVEX.MINETRA.WinForms.eBOOK.CLS_BasicHelps.GetCicloDeFirmasHelp(sender)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub Control_Leave(sender As Object, e As EventArgs) Handles txtCodigoSubset.Leave
        ' Clears the message bar when focus leaves the code box, so a hint shown on entry does not
        ' linger.
        SetProgramMessage(String.Empty)
    End Sub

    Private Sub txtCodigoSubset_Enter(sender As Object, e As EventArgs) Handles txtCodigoSubset.Enter
        ' Sets the message bar on focus entry; it pairs with the clearing done on Leave.
        SetProgramMessage("")
    End Sub

End Class
End Namespace
