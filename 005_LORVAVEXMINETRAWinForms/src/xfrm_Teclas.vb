' Works as a launcher form: its click handlers either open another form directly or ask a shared
' CLS_FormFunctionTrigger to run an action such as backup, scheduling, configuration or
' documentation. The Load handler builds that trigger from WelraviaMainForm, so WelraviaMainForm
' must be set before the form loads, and the handlers that use the trigger depend on Load having
' run first. Most handlers share one pattern: they act only while bEnableEvents is True, clear it
' while working, show a wait cursor, report any exception in a message box, and in Finally clear
' the program message, restore the cursor and set bEnableEvents back. Load also disables parts of
' the layout for users whose level is not 1.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer

Partial Public Class xfrm_Teclas
    Inherits eBookGeneralRibbonForm

    Friend WithEvents lnk_ChangePY As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk_Teclas As System.Windows.Forms.LinkLabel
    Friend WithEvents btn_RespaldarPY As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lnk_Proyecto As System.Windows.Forms.LinkLabel
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lci_MainRibbon As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lcg_MainTree As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lci_Tecla As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lci_Proyecto As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents imcParSystem_32 As DevExpress.Utils.ImageCollection
    ''' <summary>
    ''' Created in Load and then shared by every handler that delegates to it; it stays Nothing
    ''' until Load runs, or if its constructor throws.
    ''' </summary>
    Private Ofrm_FunctionTrigger As Welravia.CLS_FormFunctionTrigger

    ''' <summary>
    ''' Typed Object, so calls made on it are late-bound. It is handed to the trigger's constructor
    ''' in Load, so assigning it after the form has loaded has no effect on the trigger.
    ''' </summary>
    Public Property WelraviaMainForm As Object

    ''' <summary>
    ''' The body runs only once, because bStart is cleared on first entry. bEnableEvents is also
    ''' checked so that setup cannot overlap a handler already in progress.
    ''' </summary>
    Private Sub xfrm_Teclas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Text = ProgramStrings.MinetraMainFormText
                FormNameBarStaticItem.Caption = Me.Name
                Cursor = Cursors.WaitCursor
                Try
                    Ofrm_FunctionTrigger = New Welravia.CLS_FormFunctionTrigger(WelraviaMainForm)
                    ' Only level 1 keeps the tree group and the ribbon item enabled. For example,
                    ' a user with Nivel = 2 or Nivel = 0 gets both disabled.
                    If Not (gUsuario.Nivel = 1) Then
                        lcg_MainTree.Enabled = False
                        lci_MainRibbon.Enabled = False
                    End If
                Catch objException As Exception
                    ' Unlike the click handlers, Load writes the failure to the event log as a
                    ' critical entry before showing the raw exception message.
                    Call CLS_EventLog.WriteToEventLog(String.Format(ErrorControl.UnexpectedError, objException.Message), ProgramStrings.MinetraMainFormText, EventLogEntryType.Error, CLS_EventLog.ErrorCategories.Critical)
                    Call MessageBox.Show(objException.Message)
                Finally
                    ' Runs even when setup fails, so bEnableEvents always returns to True. If the
                    ' trigger constructor threw, Ofrm_FunctionTrigger stays Nothing, and the
                    ' guarded handlers that use it then raise an exception, which their own Catch
                    ' reports.
                    SetProgramMessage(String.Empty)
                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clearing bEnableEvents first makes any other guarded handler fired during this work return
    ''' without doing anything. The Finally block restores it, so an exception cannot leave the form
    ''' unresponsive.
    ''' </summary>
    Private Sub lnk_RespaldarPY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RespaldarPY.Click
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                Ofrm_FunctionTrigger.PerformBackupProject()
            Catch objException As Exception
                Call MessageBox.Show(String.Format(ErrorControl.UnexpectedError, objException.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the calculator form directly rather than through the trigger.
    ''' </summary>
    Private Sub lnk_Calculadora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                Dim objForm As New LORVAVEX.EVRERA.Forms.Calculadora
                ' Inside an MDI parent the form becomes a non-modal child, and this handler does
                ' not dispose it. Closing a non-modal form disposes it.
                If Not MdiParent Is Nothing Then
                    objForm.MdiParent = MdiParent
                    objForm.Show()
                Else
                    ' Without an MDI parent the form is shown modally. It is disposed explicitly
                    ' here because a modal form is not disposed when it closes.
                    objForm.ShowDialog()
                    objForm.Dispose()
                End If
            Catch objException As Exception
                Call MessageBox.Show(String.Format(ErrorControl.UnexpectedError, objException.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same modal or MDI-child choice as the calculator handler, but for the calendar form. The
    ''' schedule form opened through the trigger is a separate path.
    ''' </summary>
    Private Sub lnk_Calendario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                Dim objForm As New LORVAVEX.EVRERA.Forms.Calendario
                If Not MdiParent Is Nothing Then
                    objForm.MdiParent = MdiParent
                    objForm.Show()
                Else
                    objForm.ShowDialog()
                    objForm.Dispose()
                End If
            Catch objException As Exception
                Call MessageBox.Show(String.Format(ErrorControl.UnexpectedError, objException.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub lbl_PWC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                ' The Using block disposes the dialog as soon as ShowDialog returns, including
                ' when the dialog throws.
                Using objForm As New LORVAVEX.MINETRA.WinForms.DORVOVIK.Forms.xPWC230011
                    objForm.ShowDialog()
                End Using
            Catch objException As Exception
                Call MessageBox.Show(String.Format(ErrorControl.UnexpectedError, objException.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Unlike lnk_Calendario_Click, this handler opens the schedule form through the trigger
    ''' instead of creating a Calendario form itself.
    ''' </summary>
    Private Sub lbl_Calendario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                Ofrm_FunctionTrigger.PerformScheduleForm()
            Catch objException As Exception
                Call MessageBox.Show(String.Format(ErrorControl.UnexpectedError, objException.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub lbl_Preguntas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                Dim objForm As New LORVAVEX.EVRERA.Forms.Preguntas
                ' The form is always shown non-modally. It becomes an MDI child only when this
                ' form has an MDI parent.
                If Not MdiParent Is Nothing Then objForm.MdiParent = MdiParent
                ' The user's initials, name and level are assigned before Show, so they are set by
                ' the time the form's own Load runs.
                objForm.userInitials = gUsuario.Iniciales
                objForm.userName = gUsuario.Nombre
                objForm.userLevel = gUsuario.Nivel
                objForm.Show()
                ' This only drops the local reference. The open form keeps running until the user
                ' closes it.
                objForm = Nothing
            Catch objException As Exception
                Call MessageBox.Show(String.Format(ErrorControl.UnexpectedError, objException.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub lbl_ChPass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                ' Passes the whole current user object, so ChPass_ works with the same gUsuario
                ' instance the rest of the program uses.
                Funciones.ChPass_(gUsuario)
            Catch objException As Exception
                Call MessageBox.Show(String.Format(ErrorControl.UnexpectedError, objException.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Not gated by bEnableEvents, so it closes the form even while another handler has the flag
    ''' cleared. FindForm returns the form this control belongs to.
    ''' </summary>
    Private Sub OnBotonSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not Me.FindForm Is Nothing Then
            Me.FindForm.Close()
        End If
    End Sub

    Private Sub lnk_PreTeclas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                ' Delegates to the trigger, which was built with WelraviaMainForm in Load.
                Ofrm_FunctionTrigger.PerfomWelraviaGeneralConfiguration()
            Catch objException As Exception
                Call MessageBox.Show(String.Format(ErrorControl.UnexpectedError, objException.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub
    Private Sub lnk_PreMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                ' The menu permission form is reached only through the trigger.
                Ofrm_FunctionTrigger.PerformMenuPermitionForm()
            Catch objException As Exception
                Call MessageBox.Show(String.Format(ErrorControl.UnexpectedError, objException.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub LinkLabelControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                ' The handler's name does not describe its action. It opens the DORVOVIK form
                ' through the trigger.
                Ofrm_FunctionTrigger.PerformDORVOVIKForm()
            Catch objException As Exception
                Call MessageBox.Show(String.Format(ErrorControl.UnexpectedError, objException.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub LinkLabeleBookControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                ' Opens the eBook form through the trigger, using the same guard and error pattern
                ' as the other handlers.
                Ofrm_FunctionTrigger.PerformeBookForm()
            Catch objException As Exception
                Call MessageBox.Show(String.Format(ErrorControl.UnexpectedError, objException.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Unlike most handlers, this one calls the main form directly instead of going through
    ''' Ofrm_FunctionTrigger.
    ''' </summary>
    Private Sub OnBotonProyecto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                ' WelraviaMainForm is typed Object, so this call is late-bound and resolved at run
                ' time. If the property is Nothing, or the object has no ShowSearchDockPanel, the
                ' call raises an exception that the Catch shows.
                WelraviaMainForm.ShowSearchDockPanel()
            Catch ex As Exception
                Call MessageBox.Show(String.Format(ErrorControl.UnexpectedError, ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub OnBotonLicencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                ' The trigger decides whether a project or a license selection is shown.
                Ofrm_FunctionTrigger.PerformProjectOrLicenseSelection()
            Catch objException As Exception
                Call MessageBox.Show(String.Format(ErrorControl.UnexpectedError, objException.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub lnk_ECSR100020_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                ' A new instance is created on each click, so repeated clicks can open several
                ' copies.
                Dim objForm As New Welravia.Forms.xESR100010
                ' Passing Me makes this form the owner, so the new form stays above it and is
                ' closed when this form closes.
                objForm.Show(Me)
            Catch objException As Exception
                Call MessageBox.Show(String.Format(ErrorControl.UnexpectedError, objException.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this one has no bEnableEvents guard, wait cursor or Try block.
    ''' Any exception from the trigger propagates out of the event handler.
    ''' </summary>
    Private Sub lnk_RibbonConfiguration(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Ofrm_FunctionTrigger.PerformRibbonConfigurationForm()
    End Sub

    ''' <summary>
    ''' Both this handler and lnk_SmartDocumentation open the same documentation tree form. This one
    ''' takes plain EventArgs for a Click event.
    ''' </summary>
    Private Sub OX_SmartDocumentation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                Ofrm_FunctionTrigger.PerformDocumentationTreeForm()
            Catch objException As Exception
                Call MessageBox.Show(String.Format(ErrorControl.UnexpectedError, objException.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Takes LinkLabelLinkClickedEventArgs, so it fits a LinkLabel's LinkClicked event rather than
    ''' Click. The event data is not used.
    ''' </summary>
    Private Sub lnk_SmartDocumentation(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                Ofrm_FunctionTrigger.PerformDocumentationTreeForm()
            Catch objException As Exception
                Call MessageBox.Show(String.Format(ErrorControl.UnexpectedError, objException.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

End Class
