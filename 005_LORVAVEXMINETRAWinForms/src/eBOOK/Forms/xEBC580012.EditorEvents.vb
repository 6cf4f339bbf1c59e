' Event handlers and display helpers for a form that edits one subset record held in U and saves
' it through T. Most handlers share one pattern: they run only while bEnableEvents is True, clear
' it and show a wait cursor, log and show any exception, and restore everything in Finally. That
' flag is shared, so while one handler runs, every other guarded handler ignores events, including
' any raised by the work itself. The BeforeShow handlers mirror a boolean property of the sender
' onto the visibility of a ribbon item. Saving runs ObtenerDatos, then IsDataValid, then
' T.Save(U), and the text helpers turn ids stored in U into display names.
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.BusinessLayer
Imports DevExpress.XtraLayout
Namespace eBook.Forms
Partial Public Class xEBC580012
    Inherits eBookGeneralRibbonForm


    Private WithEvents y As LayoutControlItem
    Private WithEvents T As CLS_SubSet
    Private WithEvents U As CLS_SubsetInfo


    ''' <summary>
    ''' Only F4 does anything: it opens the first list through MostrarLista1. Any other key still
    ''' briefly toggles the flag and cursor.
    ''' </summary>
    Private Sub Search_KeyUp(sender As Object, e As KeyEventArgs)
        If (Me.bEnableEvents) Then
            Me.bEnableEvents = False

            Me.Cursor = Cursors.WaitCursor
            Try

                If e.KeyCode = Keys.F4 Then
                    Me.MostrarLista1()
                End If
            Catch ex As Exception
                ' The exception message is formatted into a template, written to the event log and
                ' then shown to the user.
                Dim sMessage As String = String.Format(Global.y.a(183093789), ex.Message)
                CLS_EventLog.WriteToEventLog(sMessage, Global.y.a(183268962), EventLogEntryType.Error, Global.y.a(183301729))
                MessageBox.Show(sMessage)
            Finally

                ' Finally runs on success, on error and on early exit, so the flag and cursor are
                ' always restored.
                SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Same guard pattern as Search_KeyUp, but F4 opens the second list through MostrarLista2.
    ''' </summary>
    Private Sub Search_KeyUp2(sender As Object, e As KeyEventArgs)
        If (Me.bEnableEvents) Then
            Me.bEnableEvents = False

            Me.Cursor = Cursors.WaitCursor
            Try

                If e.KeyCode = Keys.F4 Then
                    Me.MostrarLista2()
                End If
            Catch ex As Exception
                Dim sMessage As String = String.Format(Global.y.a(183093831), ex.Message)
                CLS_EventLog.WriteToEventLog(sMessage, Global.y.a(183268962), EventLogEntryType.Error, Global.y.a(183301729))
                MessageBox.Show(sMessage)
            Finally

                SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Every printable character is marked handled and so never reaches the control. Control
    ''' characters such as Backspace still pass through, so the field can be cleared but not typed
    ''' into.
    ''' </summary>
    Private Sub Text_KeyPress(sender As Object, e As KeyPressEventArgs)
        If Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub
    Private Sub ListadoUsuarios_Leave(sender As Object, e As EventArgs)
        SetProgramMessage(String.Empty)
        ' Reads a property of a property of the sender by late binding. When that nested value is
        ' an empty string, another property of the sender is set to 0.
        If (CallByName(CallByName(sender, Global.y.a(183372771), CallType.Get), Global.y.a(182991578), CallType.Get) = String.Empty) Then
            CallByName(sender, Global.y.a(183017689), CallType.Let, 0)
        End If

    End Sub

    Private Sub bntAdjuntos_BeforeShow(sender As Object, e As EventArgs)
        ' The sender's boolean property is read by name. True shows bbiAdjuntos (Always) and False
        ' hides it (Never). The BeforeShow handlers below follow the same pattern for their own
        ' items.
        If CallByName(sender, Global.y.a(183275232), CallType.Get) Then
            Me.bbiAdjuntos.Visibility = BarItemVisibility.Always
        Else
            Me.bbiAdjuntos.Visibility = BarItemVisibility.Never
        End If

    End Sub

    Private Sub slbIdCicloDeFirmas_BeforeShow(sender As Object, e As EventArgs)
        If CallByName(sender, Global.y.a(183275232), CallType.Get) Then
            Me.bbiIdScCiclo.Visibility = BarItemVisibility.Always
        Else
            Me.bbiIdScCiclo.Visibility = BarItemVisibility.Never
        End If
    End Sub

    Private Sub slbPlantilla_BeforeShow(sender As Object, e As EventArgs)
        If CallByName(sender, Global.y.a(183275232), CallType.Get) Then
            Me.bbiPlantilla.Visibility = BarItemVisibility.Always
        Else
            Me.bbiPlantilla.Visibility = BarItemVisibility.Never
        End If
    End Sub

    Private Sub slbAplicar_BeforeShow(sender As Object, e As EventArgs)
        If CallByName(sender, Global.y.a(183275232), CallType.Get) Then
            Me.bbiAplicar.Visibility = BarItemVisibility.Always
        Else
            Me.bbiAplicar.Visibility = BarItemVisibility.Never
        End If
    End Sub

    Private Sub slbPropiedades_BeforeShow(sender As Object, e As EventArgs)
        If CallByName(sender, Global.y.a(183275232), CallType.Get) Then
            Me.bbiPropiedades.Visibility = BarItemVisibility.Always
        Else
            Me.bbiPropiedades.Visibility = BarItemVisibility.Never
        End If
    End Sub

    Private Sub slbRevisar2_BeforeShow(sender As Object, e As EventArgs)
        If CallByName(sender, Global.y.a(183275232), CallType.Get) Then
            Me.bbiRevisar2.Visibility = BarItemVisibility.Always
        Else
            Me.bbiRevisar2.Visibility = BarItemVisibility.Never
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as the BeforeShow handlers, applied to bbiRevisarArchivo.
    ''' </summary>
    Private Sub slbRevisionDeArchivo(sender As Object, e As EventArgs)
        If CallByName(sender, Global.y.a(183275232), CallType.Get) Then
            Me.bbiRevisarArchivo.Visibility = BarItemVisibility.Always
        Else
            Me.bbiRevisarArchivo.Visibility = BarItemVisibility.Never
        End If

    End Sub

    ''' <summary>
    ''' Unlike Search_KeyUp3, any click opens the third list through MostrarLista3, with no key
    ''' check.
    ''' </summary>
    Private Sub Search_Click3(sender As Object, e As EventArgs)
        If (Me.bEnableEvents) Then
            Me.bEnableEvents = False

            Me.Cursor = Cursors.WaitCursor
            Try
                Me.MostrarLista3()
            Catch ex As Exception
                Dim sMessage As String = String.Format(Global.y.a(183093931), ex.Message)
                CLS_EventLog.WriteToEventLog(sMessage, Global.y.a(183268962), EventLogEntryType.Error, Global.y.a(183301729))
                MessageBox.Show(sMessage)
            Finally

                SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub Search_KeyUp3(sender As Object, e As KeyEventArgs)
        If (Me.bEnableEvents) Then
            Me.bEnableEvents = False

            Me.Cursor = Cursors.WaitCursor
            Try

                If e.KeyCode = Keys.F4 Then
                    Me.MostrarLista3()
                End If
            Catch ex As Exception
                Dim sMessage As String = String.Format(Global.y.a(183096664), ex.Message)
                CLS_EventLog.WriteToEventLog(sMessage, Global.y.a(183268962), EventLogEntryType.Error, Global.y.a(183301729))
                MessageBox.Show(sMessage)
            Finally

                SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Edits U.Processes in a modal dialog. Nothing happens when U is Nothing.
    ''' </summary>
    Private Sub DefinirProcesos_ItemClick(sender As Object, e As EventArgs)
        If Not Me.bEnableEvents Then Exit Sub
        Dim oLocalObj As xEBC600011 = Nothing
        Me.bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor

        Try
            If U IsNot Nothing Then

                Using dlg As New xEBC600011
                    oLocalObj = dlg
                    ' The dialog starts from the current process list, so the user edits the
                    ' existing values rather than an empty set.
                    oLocalObj.Processes = U.Processes
                    ' On Cancel or any result other than OK, Exit Sub leaves U unchanged. The
                    ' Using block still disposes the dialog, and Finally still resets the flag.
                    If dlg.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
                    ' The edited list is copied back only after OK.
                    U.Processes = oLocalObj.Processes
                End Using
            End If

        Catch ex As Exception
            Dim sMessage As String = String.Format(Global.y.a(183093914), ex.Message)
            CLS_EventLog.WriteToEventLog(sMessage, Global.y.a(183268962), EventLogEntryType.Error, Global.y.a(183301729))
            MessageBox.Show(sMessage)
        Finally
            SetProgramMessage(String.Empty)
            Me.bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Save path: copy the form fields into U, validate, then persist through T.Save.
    ''' </summary>
    Private Sub Guardar_ItemClick(sender As Object, e As ItemClickEventArgs)
        If Not Me.bEnableEvents Then Exit Sub

        Me.bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            If U IsNot Nothing Then

                ' Must run before IsDataValid, so that validation sees the values currently on
                ' screen.
                ObtenerDatos()

                ' When validation fails, the form stays open. Finally still restores the flag and
                ' cursor.
                If IsDataValid() = False Then Exit Sub


                Try

                    ' Errors from Save are caught by the inner handler. They are shown with their
                    ' bare message and not logged, unlike errors from ObtenerDatos or IsDataValid.
                    Dim id As Integer = T.Save(U)

                    ' An id of 0 or more counts as success: the form returns OK, confirms and
                    ' closes. A negative id silently keeps the form open.
                    If id >= 0 Then
                        Me.DialogResult = DialogResult.OK
                        MessageBox.Show(Global.y.a(183094013), Global.y.a(183250218), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        Me.Close()
                    End If

                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End If

        Catch ex As Exception
            Dim sMessage As String = String.Format(Global.y.a(183342968), ex.Message)
            CLS_EventLog.WriteToEventLog(sMessage, Global.y.a(183268962), EventLogEntryType.Error, Global.y.a(183301729))
            MessageBox.Show(sMessage)
        Finally
            SetProgramMessage(String.Empty)
            Me.bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Function TemplateSource() As String
        Dim sValue As String = String.Empty

        Try
            ' A name is looked up only when a source type is set and SourceId is positive.
            ' Otherwise the result is an empty string.
            If U IsNot Nothing AndAlso U.SourceType <> CLS_SubsetInfo.eSubSetSourceType.NULL AndAlso U.SourceId > 0 Then
                ' Each source type uses its own lookup: a custom template goes through the book
                ' name, a standard template through the view description, and a report through its
                ' report name. Any other type leaves the result empty.
                Select Case U.SourceType
                    Case CLS_SubsetInfo.eSubSetSourceType.CUSTOMTEMPLATE
                        sValue = (New CLS_Book).GetBook(U.SourceId).Name
                    Case CLS_SubsetInfo.eSubSetSourceType.STANDARDTEMPLATE
                        sValue = New CLS_View(U.SourceId).Description
                    Case CLS_SubsetInfo.eSubSetSourceType.REPORT
                        sValue = New CLS_ReportBAL().GetReportName(U.SourceId)
                End Select
            End If
        Catch ex As Exception
            ' Lookup errors are shown and swallowed, so the caller gets an empty string instead of
            ' an exception.
            MessageBox.Show(String.Format(Global.y.a(183094058), ex.Message))
        End Try

        Return sValue
    End Function

    Private Function FilterText() As String
        Dim sValue As String = String.Empty
        Try
            ' A FilterId of 0 or less means no filter and yields an empty string.
            If U IsNot Nothing AndAlso U.FilterId > 0 Then
                sValue = New CLS_TemplateFilters(U.FilterId).FilterDescription
            End If
        Catch ex As Exception
            ' Unlike TemplateSource, the error is written to the console and passed on to the
            ' caller.
            Console.WriteLine(String.Format(Global.y.a(183094024), ex.Message))
            Throw ex
        End Try

        Return sValue
    End Function

    Private Function EmailTemplateText() As String
        Dim sValue As String = String.Empty
        Try
            Dim oDAL As New CLS_EmailTemplate
            If U IsNot Nothing Then
                ' An EmailTemplate value of 0 or less means none and yields an empty string.
                If U.EmailTemplate > 0 Then
                    sValue = oDAL.GetEmailTemplate(U.EmailTemplate).Name
                End If
            End If

        Catch ex As Exception
            Console.WriteLine(String.Format(Global.y.a(183094126), ex.Message))
            Throw ex
        End Try

        Return sValue
    End Function
    ''' <summary>
    ''' Returns the signature cycle's Nombre for U.IdCicloDeFirmas, or an empty string when the id
    ''' is 0 or less or no entity is found.
    ''' </summary>
    Private Function CicloDeFirmasText() As String
        Dim sValue As String = String.Empty
        Try
            Dim oBAL As New CLS_CicloDeFirmasBAL
            Dim oEO As CLS_CicloDeFirmasInfo

            If U IsNot Nothing Then
                If U.IdCicloDeFirmas > 0 Then
                    oEO = oBAL.GetEntityObject(U.IdCicloDeFirmas)
                    If oEO IsNot Nothing Then
                        sValue = oEO.Nombre
                    End If
                End If
            End If

        Catch ex As Exception
            'mostrar algún aviso
            MessageBox.Show(String.Format(Global.y.a(183094103), ex.Message))
        End Try

        ' Errors are shown in a message box and swallowed, so callers always get a string back.
        Return sValue
    End Function

End Class
End Namespace
