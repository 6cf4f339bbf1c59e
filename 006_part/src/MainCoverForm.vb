' Serves as a main menu window in which almost every bar button click passes two numbered
' string-resource lookups to SetMenu. SetMenu builds a MenuCommandRouter from the second value,
' makes this form its parent and runs its option, using the first value only to label an error
' message. SetMenu and DefaultCilent both change the form's cursor and clear the program message.
' SetMenu also reads and writes the bEnableEvents flag, so a click that arrives while an option is
' running is ignored. On load, the form makes sure a client name is configured before it sets its
' caption and a shared design-mode flag, and two buttons bypass SetMenu to close the form or open
' a dialog directly.
Imports LORVAVEX.MINETRA.WinForms

Partial Class MainCoverForm

    ''' <summary>
    ''' InitializeComponent creates the bar items, and the Handles clauses below attach each handler
    ''' when its WithEvents field is assigned during that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each handler of this shape passes two resource lookups by number. The first becomes Perfil,
    ''' which appears only in SetMenu's error text. The second becomes XmlArchivo, the value the
    ''' router is built from, so it alone decides which option runs.
    ''' </summary>
    Private Sub BarButtonItem131_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem131.ItemClick
        SetMenu(StringResources.a(-439521552), StringResources.a(-439601391))
    End Sub
    Private Sub BarButtonItem55_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem55.ItemClick
        SetMenu(StringResources.a(-439521499), StringResources.a(-439602829))
    End Sub
    Private Sub BarButtonItem56_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem56.ItemClick
        SetMenu(StringResources.a(-439521518), StringResources.a(-439602871))
    End Sub
    Private Sub BarButtonItem57_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem57.ItemClick
        SetMenu(StringResources.a(-439521469), StringResources.a(-439602849))
    End Sub
    Private Sub BarButtonItem58_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem58.ItemClick
        SetMenu(StringResources.a(-439521356), StringResources.a(-439602859))
    End Sub
    Private Sub BarButtonItem59_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem59.ItemClick
        SetMenu(StringResources.a(-439521309), StringResources.a(-439602773))
    End Sub
    ''' <summary>
    ''' BarButtonItem143 passes the same first lookup as this handler with a different second one,
    ''' so the two buttons run different options but report failures under the same label.
    ''' </summary>
    Private Sub BarButtonItem72_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem72.ItemClick
        SetMenu(StringResources.a(-439521326), StringResources.a(-439602783))
    End Sub
    Private Sub BarButtonItem73_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem73.ItemClick
        SetMenu(StringResources.a(-439522298), StringResources.a(-439602762))
    End Sub
    Private Sub BarButtonItem74_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem74.ItemClick
        SetMenu(StringResources.a(-439522187), StringResources.a(-439602805))
    End Sub
    Private Sub BarButtonItem75_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem75.ItemClick
        SetMenu(StringResources.a(-439522141), StringResources.a(-439602816))
    End Sub
    Private Sub BarButtonItem76_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem76.ItemClick
        SetMenu(StringResources.a(-439522156), StringResources.a(-439601571))
    End Sub
    Private Sub BarButtonItem77_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem77.ItemClick
        SetMenu(StringResources.a(-439522100), StringResources.a(-439601581))
    End Sub
    Private Sub BarButtonItem62_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem62.ItemClick
        ' Handlers are grouped by purpose rather than by item number, so finding a button's
        ' behaviour means searching for its Handles clause.
        SetMenu(StringResources.a(-439521988), StringResources.a(-439602795))
    End Sub
    Private Sub BarButtonItem63_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem63.ItemClick
        SetMenu(StringResources.a(-439521948), StringResources.a(-439601510))
    End Sub
    Private Sub BarButtonItem64_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem64.ItemClick
        SetMenu(StringResources.a(-439521957), StringResources.a(-439601519))
    End Sub
    Private Sub BarButtonItem90_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem90.ItemClick
        SetMenu(StringResources.a(-439521910), StringResources.a(-439601432))
    End Sub
    Private Sub BarButtonItem91_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem91.ItemClick
        SetMenu(StringResources.a(-439521800), StringResources.a(-439601410))
    End Sub
    Private Sub BarButtonItem66_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem66.ItemClick
        SetMenu(StringResources.a(-439528922), StringResources.a(-439601420))
    End Sub
    Private Sub BarButtonItem67_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem67.ItemClick
        SetMenu(StringResources.a(-439528938), StringResources.a(-439601461))
    End Sub
    Private Sub BarButtonItem68_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem68.ItemClick
        SetMenu(StringResources.a(-439528892), StringResources.a(-439601470))
    End Sub
    Private Sub BarButtonItem69_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem69.ItemClick
        SetMenu(StringResources.a(-439528780), StringResources.a(-439602709))
    End Sub
    ''' <summary>
    ''' BarButtonItem97 reuses this first lookup, paired with a different second value.
    ''' </summary>
    Private Sub BarButtonItem70_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem70.ItemClick
        SetMenu(StringResources.a(-439528722), StringResources.a(-439601495))
    End Sub
    Private Sub BarButtonItem71_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem71.ItemClick
        SetMenu(StringResources.a(-439528761), StringResources.a(-439602719))
    End Sub
    Private Sub UnlinkedOption_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        SetMenu(StringResources.a(-439528761), StringResources.a(-439602739))
    End Sub
    ''' <summary>
    ''' BarButtonItem144 shares this first lookup, so an error from either button shows the same
    ''' Perfil text.
    ''' </summary>
    Private Sub BarButtonItem98_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem98.ItemClick
        SetMenu(StringResources.a(-439528650), StringResources.a(-439602727))
    End Sub
    Private Sub BarButtonItem97_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem97.ItemClick
        SetMenu(StringResources.a(-439528722), StringResources.a(-439602749))
    End Sub
    Private Sub BarButtonItem78_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem78.ItemClick
        SetMenu(StringResources.a(-439528595), StringResources.a(-439601567))
    End Sub
    Private Sub BarButtonItem79_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem79.ItemClick
        SetMenu(StringResources.a(-439528637), StringResources.a(-439601544))
    End Sub
    Private Sub BarButtonItem80_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem80.ItemClick
        SetMenu(StringResources.a(-439528516), StringResources.a(-439601585))
    End Sub
    Private Sub BarButtonItem81_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem81.ItemClick
        SetMenu(StringResources.a(-439528553), StringResources.a(-439601594))
    End Sub
    Private Sub BarButtonItem82_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem82.ItemClick
        SetMenu(StringResources.a(-439528464), StringResources.a(-439601524))
    End Sub
    Private Sub BarButtonItem92_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem92.ItemClick
        SetMenu(StringResources.a(-439529432), StringResources.a(-439601533))
    End Sub
    Private Sub BarButtonItem100_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem100.ItemClick
        SetMenu(StringResources.a(-439529451), StringResources.a(-439601447))
    End Sub
    Private Sub BarButtonItem84_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem84.ItemClick
        SetMenu(StringResources.a(-439529395), StringResources.a(-439601456))
    End Sub
    Private Sub BarButtonItem85_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem85.ItemClick
        SetMenu(StringResources.a(-439529285), StringResources.a(-439601369))
    End Sub
    Private Sub BarButtonItem86_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem86.ItemClick
        SetMenu(StringResources.a(-439529233), StringResources.a(-439601346))
    End Sub
    Private Sub BarButtonItem87_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem87.ItemClick
        SetMenu(StringResources.a(-439529277), StringResources.a(-439601355))
    End Sub
    Private Sub BarButtonItem88_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem88.ItemClick
        SetMenu(StringResources.a(-439529201), StringResources.a(-439601396))
    End Sub
    Private Sub BarButtonItem89_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem89.ItemClick
        SetMenu(StringResources.a(-439529089), StringResources.a(-439601405))
    End Sub
    ''' <summary>
    ''' Closing goes straight to Me.Close instead of through SetMenu, so the bEnableEvents check,
    ''' the wait cursor and the error message box do not apply to it.
    ''' </summary>
    Private Sub BarButtonItem83_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem83.ItemClick
        Me.Close()
    End Sub
    Private Sub BarButtonItem93_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem93.ItemClick
        SetMenu(StringResources.a(-439529128), StringResources.a(-439602697))
    End Sub
    Private Sub BarButtonItem99_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem99.ItemClick
        SetMenu(StringResources.a(-439529075), StringResources.a(-439601382))
    End Sub
    ''' <summary>
    ''' BarButtonItem102 passes this same first lookup with a different second one, so the pair
    ''' reports errors identically while running separate options.
    ''' </summary>
    Private Sub BarButtonItem101_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem101.ItemClick
        SetMenu(StringResources.a(-439528968), StringResources.a(-439601628))
    End Sub
    Private Sub BarButtonItem136_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem136.ItemClick
        SetMenu(StringResources.a(-439527892), StringResources.a(-439601606))
    End Sub
    Private Sub BarButtonItem137_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem137.ItemClick
        SetMenu(StringResources.a(-439527905), StringResources.a(-439601504))
    End Sub
    Private Sub BarButtonItem138_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem138.ItemClick
        SetMenu(StringResources.a(-439527819), StringResources.a(-439601482))
    End Sub
    Private Sub BarButtonItem102_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem102.ItemClick
        SetMenu(StringResources.a(-439528968), StringResources.a(-439601633))
    End Sub
    Private Sub BarButtonItem106_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem106.ItemClick
        SetMenu(StringResources.a(-439527751), StringResources.a(-439601643))
    End Sub
    Private Sub BarButtonItem108_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem108.ItemClick
        SetMenu(StringResources.a(-439527707), StringResources.a(-439601557))
    End Sub
    Private Sub BarButtonItem110_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem110.ItemClick
        SetMenu(StringResources.a(-439527743), StringResources.a(-439602821))
    End Sub
    Private Sub BarButtonItem111_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem111.ItemClick
        SetMenu(StringResources.a(-439527626), StringResources.a(-439601304))
    End Sub
    Private Sub BarButtonItem112_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem112.ItemClick
        SetMenu(StringResources.a(-439527577), StringResources.a(-439601312))
    End Sub
    Private Sub BarButtonItem116_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem116.ItemClick
        SetMenu(StringResources.a(-439527592), StringResources.a(-439601202))
    End Sub
    Private Sub BarButtonItem117_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem117.ItemClick
        SetMenu(StringResources.a(-439527547), StringResources.a(-439601187))
    End Sub
    Private Sub BarButtonItem121_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem121.ItemClick
        SetMenu(StringResources.a(-439527435), StringResources.a(-439601153))
    End Sub
    ''' <summary>
    ''' The order matters because DefaultCilent may show a modal setup dialog before the caption is
    ''' set or the design-mode flag changes.
    ''' </summary>
    Private Sub MainCoverForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' If DefaultCilent throws, the exception leaves this Load handler, and the caption and
        ' design-mode assignments below do not run for that load.
        DefaultCilent()
        ' The caption shows the form's Name property rather than its Text, so it changes only if
        ' the form's Name is changed.
        blblForma.Caption = Me.Name
        ' This sets a shared value on ModFunciones to True on every load, so any code that reads
        ' that value sees True once this form has loaded.
        LORVAVEX.MINETRA.CoreFoundation.eBook.ModFunciones.DesignMode = True
    End Sub
    ''' <summary>
    ''' Worked example: BarButtonItem123 and BarButtonItem124 both look up -439528407 for Perfil but
    ''' pass -439528419 and -439528340 as XmlArchivo, so they run different options and share one
    ''' error label.
    ''' </summary>
    Private Sub BarButtonItem123_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem123.ItemClick
        SetMenu(StringResources.a(-439528407), StringResources.a(-439528419))
    End Sub
    Private Sub BarButtonItem124_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem124.ItemClick
        SetMenu(StringResources.a(-439528407), StringResources.a(-439528340))
    End Sub
    Private Sub BarButtonItem127_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem127.ItemClick
        SetMenu(StringResources.a(-439528325), StringResources.a(-439528365))
    End Sub
    Private Sub BarButtonItem130_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem130.ItemClick
        SetMenu(StringResources.a(-439528286), StringResources.a(-439528300))
    End Sub
    Private Sub BarButtonItem120_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem120.ItemClick
        SetMenu(StringResources.a(-439528221), StringResources.a(-439602033))
    End Sub
    ''' <summary>
    ''' The dialog is shown modally and then disposed in Finally, because a form opened with
    ''' ShowDialog is hidden rather than disposed when it closes. Dispose therefore still runs if
    ''' ShowDialog throws. This path skips SetMenu, so neither the bEnableEvents guard nor the
    ''' cursor change applies.
    ''' </summary>
    Private Sub BarButtonItem133_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem133.ItemClick
        Dim objDiccionario As New xEBC550010
        Try
            objDiccionario.ShowDialog()
        Finally
            objDiccionario.Dispose()
        End Try
    End Sub

    Private Sub BarButtonItem139_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem139.ItemClick
        SetMenu(StringResources.a(-439528232), StringResources.a(-439601939))
    End Sub
    Private Sub BarButtonItem141_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem141.ItemClick
        SetMenu(StringResources.a(-439528144), StringResources.a(-439601983))
    End Sub
    Private Sub BarButtonItem142_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem142.ItemClick
        SetMenu(StringResources.a(-439528092), StringResources.a(-439601968))
    End Sub
    ''' <summary>
    ''' This reuses the first lookup of BarButtonItem98 with its own second value.
    ''' </summary>
    Private Sub BarButtonItem144_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem144.ItemClick
        SetMenu(StringResources.a(-439528650), StringResources.a(-439601617))
    End Sub
    Private Sub BarButtonItem146_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem146.ItemClick
        SetMenu(StringResources.a(-439528105), StringResources.a(-439601915))
    End Sub

#Region " GC Forma "

    ''' <summary>
    ''' The override is empty and does not call MyBase, so a call to GetCenterPanelImage on this
    ''' form runs no base-class code.
    ''' </summary>
    Protected Overrides Sub GetCenterPanelImage()

    End Sub

#End Region

#Region " Menu Options "

    ''' <summary>
    ''' Runs one menu option per call. It checks and clears bEnableEvents, sets a wait cursor,
    ''' builds a MenuCommandRouter from XmlArchivo, sets this form as its parent and calls
    ''' PerformOption. Any exception becomes a message box labelled with Perfil instead of being
    ''' propagated, and Finally always restores the flag, cursor and program message.
    ''' </summary>
    Private Sub SetMenu(ByVal Perfil As String, ByVal XmlArchivo As String)
        ' This guard drops the request without any message whenever another SetMenu call has not
        ' yet finished, so nested or repeated clicks cannot start a second option.
        If bEnableEvents = False Then Exit Sub

        ' The flag is cleared before any work starts, so a SetMenu call reached while
        ' PerformOption is running returns at the guard above.
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor

        Try
            ' A new router is created on every call, so SetMenu keeps no router state from one
            ' click to the next.
            Dim nodo As New MenuCommandRouter(XmlArchivo)
            ' ParentForm must be assigned before PerformOption, since it is set only here and the
            ' option runs on the next line.
            nodo.ParentForm = Me
            nodo.PerformOption()

        Catch ex As System.Exception
            ' The format string comes from a resource, with Perfil and the exception message as
            ' its two arguments, so a handler's first lookup shows up to the user only here.
            System.Windows.Forms.MessageBox.Show(String.Format(StringResources.a(-439606781), Perfil, ex.Message))
            ' Exit Sub inside Catch still runs the Finally block, so the flag and cursor are
            ' restored after the message box closes.
            Exit Sub
        Finally
            ' The program message is cleared on success and on failure alike, and bEnableEvents is
            ' set back to True afterwards, so a failed option does not leave every SetMenu button
            ' ignored.
            SetProgramMessage(String.Empty)
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Makes sure a client name exists before the menu is used by reading the client configuration
    ''' and, when the name is missing, showing a modal setup dialog. The Load handler ignores the
    ''' Boolean result.
    ''' </summary>
    Private Function DefaultCilent() As Boolean

        Try
            Me.Cursor = Cursors.WaitCursor

            Dim objCfg As LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration
            objCfg = New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration

            ' GetConfig is read once here. A null or empty ClientName opens the setup dialog,
            ' while a name made only of spaces counts as present and skips it.
            If String.IsNullOrEmpty(objCfg.GetConfig().ClientName) Then
                ' Using disposes the setup dialog once ShowDialog returns. Nothing after the
                ' dialog checks whether a client name was actually entered.
                Using frmClientSetup As New LORVAVEX.MINETRA.WinForms.Welravia.Forms.xESC320010
                    frmClientSetup.ShowDialog()
                End Using
            End If

        Catch ex As Exception
            ' The exception is rethrown to the Load handler, but Finally runs first, so the cursor
            ' and program message are reset before it leaves this method.
            Throw ex
        Finally
            ' Finally also runs when no dialog was needed, so every load clears the program
            ' message and restores the default cursor.
            SetProgramMessage(String.Empty)
            Me.Cursor = Cursors.Default
        End Try
    End Function

#End Region

    ''' <summary>
    ''' This handler's first lookup matches BarButtonItem72's, so both buttons label their errors
    ''' the same way.
    ''' </summary>
    Private Sub BarButtonItem143_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem143.ItemClick
        SetMenu(StringResources.a(-439521326), StringResources.a(-439601906))
    End Sub

    ''' <summary>
    ''' BarButtonItem144B is a separate item from BarButtonItem144, and both of its lookups differ
    ''' from those that BarButtonItem144 passes.
    ''' </summary>
    Private Sub BarButtonItem144B_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem144B.ItemClick
        SetMenu(StringResources.a(-439528051), StringResources.a(-439601857))
    End Sub
End Class
