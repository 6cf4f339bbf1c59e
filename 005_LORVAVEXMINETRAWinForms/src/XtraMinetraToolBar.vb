' A toolbar control whose large buttons each open one tool of the application, mostly as a modal
' dialog that a Using block disposes once it closes. The handlers share no state beyond the global
' gUsuario, which supplies the login, initials and level for the password and satellite-management
' buttons. The close button works on the hosting form or its active MDI child, and the last button
' raises ProductsFormClosed after its form call returns. Two eight-entry string arrays are exposed
' through properties for other code.
Imports LORVAVEX.MINETRA.WinForms.XTRA
Imports LORVAVEX.EVRERA

Public Class XtraMinetraToolBar

    Public Event MessageFormClosed()
    Public Event ProductsFormClosed()

    ''' <summary>
    ''' Both arrays start with eight entries each; the property setters replace the whole array with
    ''' no length check, so callers that swap one should keep the two the same size.
    ''' </summary>
    Private _keyNames() As String = {y.a(183298827), y.a(183298832), y.a(183298841), y.a(183298918), y.a(183298927), y.a(183298932), y.a(183298882), y.a(183298888)}
    Private _keyDescriptions() As String = {y.a(183298907), y.a(183299003), y.a(183298967), y.a(183299053), y.a(183299022), y.a(183298085), y.a(183298056), y.a(183298149)}

    ''' <summary>
    ''' Public so other code can open the default schedule form; the toolbar's own button calls it
    ''' inside a Try.
    ''' </summary>
    Public Sub StartNewAgenda()
        Dim _schedule As New LORVAVEX.MINETRA.WinForms.Schedule.Classes.CLS_Schedule
        _schedule.OpenDefaultScheduleForm(Nothing)
    End Sub

    Public Property keyNames() As String()
        Get
            ' Returns the live array rather than a copy, so a caller that changes an element
            ' changes the toolbar's array too.
            Return _keyNames
        End Get
        Set(ByVal value() As String)
            _keyNames = value
        End Set
    End Property

    Public Property keyDescriptions() As String()
        Get
            Return _keyDescriptions
        End Get
        Set(ByVal value() As String)
            _keyDescriptions = value
        End Set
    End Property

    Private Sub XtraMinetraToolBar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub LargeButtonCalc_ItemClick( _
                       ByVal sender As System.Object, _
                       ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
                       Handles BarLargeButtonItem1.ItemClick
        Try
            Using _ASA As New xfrm_Teclas
                ' FindForm gives the form that hosts this control; it is handed to the dialog
                ' before ShowDialog so the dialog has it when it opens.
                _ASA.WelraviaMainForm = Me.FindForm
                _ASA.WindowState = FormWindowState.Normal
                _ASA.ShowDialog()
            End Using
        Catch ex As Exception
            ' Any failure while building or showing the dialog is shown in a message box with only
            ' ex.Message filled into the format.
            MessageBox.Show(String.Format(y.a(183414353), ex.Message))
        End Try

    End Sub

    Private Sub relogin_ItemClick( _
                       ByVal sender As System.Object, _
                       ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
                       Handles BarLargeButtonItem2.ItemClick
        ' The Boolean from Start is kept but never checked, and there is no Try, so a launch
        ' failure propagates out of the click handler; disposing the Process object does not end
        ' the started process.
        Using _proc As New Process() With {.StartInfo = New ProcessStartInfo With { _
                                                                     .FileName = y.a(183414448), _
                                                                     .Arguments = String.Empty}}
            Dim result As Boolean = _proc.Start()
        End Using
    End Sub

    Private Sub OpenCalendar_ItemClick( _
                       ByVal sender As System.Object, _
                       ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
                       Handles BarLargeButtonItem3.ItemClick
        Using _ASA As New xCalendario

            _ASA.WindowState = FormWindowState.Normal
            ' The dialog result is discarded; the Using block disposes the calendar once it
            ' closes.
            Dim _DialogResult As DialogResult = _ASA.ShowDialog()
        End Using
    End Sub

    Private Sub OpenWorkOrder_ItemClick( _
                       ByVal sender As System.Object, _
                       ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
                       Handles BarLargeButtonItem4.ItemClick
        Using _ASA As New LORVAVEX.MINETRA.WinForms.DORVOVIK.Forms.xPWC230011

            _ASA.WindowState = FormWindowState.Maximized
            Dim _DialogResult As DialogResult = _ASA.ShowDialog()
        End Using

    End Sub

    Private Sub OpenContactDirectory_ItemClick( _
                        ByVal sender As System.Object, _
                        ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
                        Handles BarLargeButtonItem5.ItemClick
        Dim _directoryConfig As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ContactDirectoryConfigInfo
        Dim _dir As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ContactDirectoryConfigBAL
        ' The default directory config is fetched before the form exists and set on it before
        ' ShowDialog, so the form has it when it opens.
        _directoryConfig = _dir.GetDefaultDirectoryConfig

        Using _contactForm As New LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC950010
            _contactForm.ContactDirectoryInfo = _directoryConfig
            _contactForm.ShowDialog()
        End Using

    End Sub
    Private Sub OpenSourcesManagement_ItemClick( _
                       ByVal sender As System.Object, _
                       ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
                       Handles BarLargeButtonItem6.ItemClick
        Try
            Using _sourcesForm As New LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC960011
                _sourcesForm.ShowDialog()
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format(y.a(183414403), ex.Message))
        End Try
    End Sub
    Private Sub OpenNewAgenda_ItemClick( _
                       ByVal sender As System.Object, _
                       ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
                       Handles BarLargeButtonItem7.ItemClick

        Try

            StartNewAgenda()
        Catch ex As Exception
            ' Unlike the other handlers, this message passes the stack trace as a second format
            ' argument.
            MessageBox.Show(String.Format(y.a(183414496), ex.Message, ex.StackTrace))
        End Try
    End Sub

    Private Sub CambiarPassword_ItemClick( _
                                      ByVal sender As System.Object, _
                                      ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
                                      Handles BarLargeButtonItem8.ItemClick

        ' ForceUseOldEncrypt picks the path: the old one builds xPWC180011 with the user's
        ' initials and hands it with gUsuario to ChPass_, without a Using here; the other shows
        ' xChangePassword for the login and disposes it afterwards.
        If ForceUseOldEncrypt Then
            Dim _ASA As New LORVAVEX.MINETRA.WinForms.DORVOVIK.Forms.xPWC180011
            _ASA.userInitials = LORVAVEX.EVRERA.gUsuario.Iniciales
            LORVAVEX.EVRERA.Funciones.ChPass_(gUsuario, _ASA)
        Else
            Using _cambiarPasswordAccion As New MINETRA.WinForms.DORVOVIK.Forms.xChangePassword

                _cambiarPasswordAccion.UserLogin = gUsuario.Login
                _cambiarPasswordAccion.ShowDialog()
            End Using
        End If

    End Sub


    Private Sub closeButton_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExitBarLargeButtonItem.ItemClick
        ' With an active MDI child only that child closes; otherwise Form.ActiveForm, the
        ' application's currently active form, is closed. Both branches expect the control to be
        ' hosted on a form.
        If Me.FindForm.IsMdiContainer AndAlso Me.FindForm.ActiveMdiChild IsNot Nothing Then
            Me.FindForm.ActiveMdiChild.Close()
        Else
            Form.ActiveForm.Close()
        End If

    End Sub


    Private Sub BarLargeButtonItem9_ItemClick( _
                                  ByVal sender As System.Object, _
                                  ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
                                  Handles BarLargeButtonItem9.ItemClick

        Dim checkManager As New LORVAVEX.MINETRA.WinForms.Prilaza_Net.CLS_PrilazaNet
        ' Level 1 passes permission 1; any other level, for example 2, passes 0.
        If gUsuario.Nivel = 1 Then
            checkManager.ExecuteSatelliteManagmentFormWithPermissions(1)
        Else
            checkManager.ExecuteSatelliteManagmentFormWithPermissions(0)
        End If

        ' Raised once the call above returns, whichever permission was used.
        RaiseEvent ProductsFormClosed()
    End Sub
End Class
