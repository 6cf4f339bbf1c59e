''' <summary>
''' Serves as a bar-item menu in which each click opens another window. Some handlers construct a
''' form class directly; others pass a string key to MenuOptionRouter, with this form as its parent.
''' Each handler that opens a window follows the same pattern: it checks and clears the
''' bEnableEvents flag, shows the wait cursor, and in Finally clears the program message, restores
''' the flag and resets the cursor. Exceptions are caught and shown in a message box instead of
''' propagating to the bar manager. One handler closes the form, and an empty override disables the
''' inherited center-panel image step.
''' </summary>
Public Class MainMenuForm

    ''' <summary>
    ''' InitializeComponent runs after the base constructor so the designer-created bar items exist.
    ''' The Handles clauses below bind to those items only once their WithEvents fields are
    ''' assigned.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Event Handlers"
    ''' <summary>
    ''' Opens xPWC270010 directly rather than through MenuOptionRouter. Whether it is shown modally
    ''' depends on ParentForm, as the branch below decides.
    ''' </summary>
    Private Sub btnLoadCatCoa_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnLoadCatCoa.ItemClick
        ' The flag acts as a re-entrancy guard: while it is False, clicks on any guarded item
        ' return at once. Within each handler, only the Finally block sets it back to True.
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Try
                Dim oVentana As New LORVAVEX.MINETRA.WinForms.DORVOVIK.Forms.xPWC270010

                ' With a parent form, the window becomes an MDI child and Show returns
                ' immediately. The window therefore stays open after this handler ends and is not
                ' disposed here.
                If Me.ParentForm IsNot Nothing Then
                    oVentana.MdiParent = Me.ParentForm
                    oVentana.Show()
                Else
                    ' Without a parent, ShowDialog blocks until the window closes. A form shown
                    ' with ShowDialog is not disposed on close, so it is disposed explicitly
                    ' afterwards.
                    oVentana.ShowDialog()
                    oVentana.Dispose()
                End If

            Catch ex As Exception
                ' Only ex.Message is shown. The exception stops here, so the cleanup in Finally
                ' runs and the menu stays usable.
                MessageBox.Show(String.Format("Ocurrió un error que genero la siguiente excepción {0}", ex.Message))
            Finally
                ' These three resets sit in Finally, so they happen whether the window opened,
                ' failed to open, or (when modal) was closed.
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Routes by key instead of naming a form class. The router-based handlers differ only in the
    ''' key string they pass.
    ''' </summary>
    Private Sub btnLoadConceptoRemuneracion_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnLoadConceptoRemuneracion.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Try
                ' ParentForm is assigned before PerformOption so the router has this form when it
                ' acts. The key is the only other input it gets.
                Dim miOpcion As New MenuOptionRouter("PWC100012")
                miOpcion.ParentForm = Me
                miOpcion.PerformOption()
            Catch ex As Exception
                MessageBox.Show(String.Format("Ocurrió un error que genero la siguiente excepción {0}", ex.Message))
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub
    Private Sub btnProcesadorArchivos_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnProcesadorArchivos.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Try
                ' The key is passed verbatim, and MenuOptionRouter, not this form, decides what it
                ' opens. Any edit to the text, including spacing, changes what the router
                ' receives.
                Dim miOpcion As New MenuOptionRouter("Pregunta 02")
                miOpcion.ParentForm = Me
                miOpcion.PerformOption()
            Catch ex As Exception
                MessageBox.Show(String.Format("Ocurrió un error que genero la siguiente excepción {0}", ex.Message))
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Always modal. The Using block disposes xPWC280010 when the block exits, whether ShowDialog
    ''' returns normally or throws.
    ''' </summary>
    Private Sub btnLoadCovTec_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnLoadCovTec.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Try
                Using oVentana As New LORVAVEX.MINETRA.WinForms.DORVOVIK.Forms.xPWC280010

                    oVentana.ShowDialog()
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format("Ocurrió un error que genero la siguiente excepción {0}", ex.Message))
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same modal pattern for xPWC290010. This form stays blocked until that window closes, and the
    ''' flag is restored only afterwards.
    ''' </summary>
    Private Sub btnLoadCatDepartamento_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnLoadCatDepartamento.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Try
                Using oVentana As New LORVAVEX.MINETRA.WinForms.DORVOVIK.Forms.xPWC290010

                    oVentana.ShowDialog()
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format("Ocurrió un error que genero la siguiente excepción {0}", ex.Message))
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The key here is free text containing spaces, so it must be kept exactly as the router
    ''' expects to receive it.
    ''' </summary>
    Private Sub btnLoadRemunMesAfec_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnLoadRemunMesAfec.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Try
                Dim miOpcion As New MenuOptionRouter("Cursos de la Fase")
                miOpcion.ParentForm = Me
                miOpcion.PerformOption()
            Catch ex As Exception
                MessageBox.Show(String.Format("Ocurrió un error que genero la siguiente excepción {0}", ex.Message))
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub
    Private Sub btnLoadRemunMesExento_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnLoadRemunMesExento.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Try
                Dim miOpcion As New MenuOptionRouter("Pregunta 5")
                miOpcion.ParentForm = Me
                miOpcion.PerformOption()
            Catch ex As Exception
                MessageBox.Show(String.Format("Ocurrió un error que genero la siguiente excepción {0}", ex.Message))
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub
    Private Sub btnLoadDeduccionesRemun_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnLoadDeduccionesRemun.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Try
                Dim miOpcion As New MenuOptionRouter("Pregunta 6")
                miOpcion.ParentForm = Me
                miOpcion.PerformOption()
            Catch ex As Exception
                MessageBox.Show(String.Format("Ocurrió un error que genero la siguiente excepción {0}", ex.Message))
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The method name differs from the item name; the Handles clause alone determines that
    ''' btnOpPersonal triggers it.
    ''' </summary>
    Private Sub bntOpPersonal(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnOpPersonal.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Try
                Dim miOpcion As New MenuOptionRouter("Pregunta 7")
                miOpcion.ParentForm = Me
                miOpcion.PerformOption()
            Catch ex As Exception
                MessageBox.Show(String.Format("Ocurrió un error que genero la siguiente excepción {0}", ex.Message))
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' This handler does not check or change bEnableEvents, so a click closes the form at once. It
    ''' is bound to btnSeleccionarIdioma by its Handles clause, whatever the method name suggests.
    ''' </summary>
    Private Sub bntExit(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSeleccionarIdioma.ItemClick
        Me.Close()
    End Sub
#End Region

    ''' <summary>
    ''' The override does not call MyBase, so the inherited implementation does not run for this
    ''' form.
    ''' </summary>
    Protected Overrides Sub GetCenterPanelImage()
    End Sub
End Class
