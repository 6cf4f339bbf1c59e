' Loads, creates, clears and saves book documents on an eBook ribbon form, runs the book's
' configured special-event handlers, and opens a book's task list with values taken from the
' header editors. ExecuteCreateNewDoc either starts a blank document or hands the typed number to
' RetrieveDocument. RetrieveDocument first clears the form through ReiniciarControles, then loads
' the header and detail tables of m_BookDoc and runs the PostLoad handler. ShowTaskListDetailForm
' calls PostDocument before it opens a task list, so the document is saved first. Most steps add
' one to the progress bar through UpdateProgresBar when they finish.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraTab

Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes

Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls

Imports DataGridEx
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.Welravia

Imports System.Linq
Imports LORVAVEX.MINETRA.WinForms.Welravia.Controls
Imports System.ComponentModel
Imports LORVAVEX.MINETRA.xBook
Imports LORVAVEX.MINETRA.WinForms.eBook.Editores

Namespace eBook
    Partial Public Class xEBC110014
        Inherits eBookGeneralRibbonForm

        Private AuxBarButtonItem As DevExpress.XtraBars.BarButtonItem

        ''' <summary>
        ''' ReiniciarControles sets this to Nothing, so a notes form reference does not carry over
        ''' from one document to the next.
        ''' </summary>
        Protected frmNotes As xEBN180021

        ''' <summary>
        ''' RetrieveDocument calls Trim on this value, so it must not be Nothing by then. Otherwise
        ''' the resulting exception is shown as the search-exception message. A non-blank value is
        ''' wrapped between two resource strings and goes at the start of the search filter.
        ''' </summary>
        Protected PredefinedFilter As String

        ''' <summary>
        ''' When it is not empty, ExecuteCreateNewDoc passes this to objDocumentUI.InitDefaultValues
        ''' for each new blank document.
        ''' </summary>
        Private VarGlob1 As String
        ''' <summary>
        ''' Passed to the Hashtable overload of InitDefaultValues only when it has at least one
        ''' entry. This happens after the VarGlob1 string form has been applied.
        ''' </summary>
        Private VarGlobTable As Hashtable

        ''' <summary>
        ''' Looks up the handler name and the event definition for the PostLoad event type. The
        ''' handler runs with the definition's in/out parameters only when a name is set. Any
        ''' exception is shown in a message box and swallowed, so a failing handler does not undo a
        ''' load that has already finished.
        ''' </summary>
        Private Sub ExecutePostLoad()
            Try
                Dim eventHandler As String = GetEventHandler(BookSpecialEventInfo.eEventType.PostLoad)
                Dim specialEvt As New BookSpecialEventInfo
                specialEvt = GetBookSpecialEvent(BookSpecialEventInfo.eEventType.PostLoad)
                If Not String.IsNullOrEmpty(eventHandler) Then
                    BookEventHandlers.ExecuteHandler(Me, eventHandler, specialEvt.InParameters, specialEvt.OutParameters)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(GetResourceString("msgPostLoadEventException"), ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Same lookup-and-run pattern for the PreDelete event type, with errors shown and
        ''' swallowed.
        ''' </summary>
        Private Sub ExecutePreDelete()
            Try
                Dim eventHandler As String = GetEventHandler(BookSpecialEventInfo.eEventType.PreDelete)
                Dim specialEvt As New BookSpecialEventInfo
                specialEvt = GetBookSpecialEvent(BookSpecialEventInfo.eEventType.PreDelete)
                If Not String.IsNullOrEmpty(eventHandler) Then
                    BookEventHandlers.ExecuteHandler(Me, eventHandler, specialEvt.InParameters, specialEvt.OutParameters)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(GetResourceString("msgPreDeleteEventException"), ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Same pattern for the PostDelete event type. ExecuteCreateNewDoc calls it right after a
        ''' blank document is prepared.
        ''' </summary>
        Private Sub ExecutePostDelete()
            Try
                Dim eventHandler As String = GetEventHandler(BookSpecialEventInfo.eEventType.PostDelete)
                Dim specialEvt As New BookSpecialEventInfo
                specialEvt = GetBookSpecialEvent(BookSpecialEventInfo.eEventType.PostDelete)
                If Not String.IsNullOrEmpty(eventHandler) Then
                    BookEventHandlers.ExecuteHandler(Me, eventHandler, specialEvt.InParameters, specialEvt.OutParameters)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(GetResourceString("msgPostDeleteEventException"), ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Uses the CheckIntegrity event type and returns the handler's own result. It returns True
        ''' when no handler is configured. Unlike the three methods above, it has no Try, so handler
        ''' exceptions reach the caller.
        ''' </summary>
        Private Function ExecutePreInsert() As Boolean
            Dim eventHandler As String = GetEventHandler(BookSpecialEventInfo.eEventType.CheckIntegrity)
            Dim specialEvt As New BookSpecialEventInfo
            specialEvt = GetBookSpecialEvent(BookSpecialEventInfo.eEventType.CheckIntegrity)
            If Not String.IsNullOrEmpty(eventHandler) Then
                Return BookEventHandlers.ExecuteHandler(Me, eventHandler, specialEvt.InParameters, specialEvt.OutParameters)
            End If

            Return True
        End Function

        ''' <summary>
        ''' Empties both tables and calls AcceptChanges so they hold no pending changes. It also
        ''' clears the editors and hides the delete button, which stays hidden until
        ''' RetrieveDocument finds a document. The progress bar still moves on if clearing fails.
        ''' </summary>
        Private Sub ReiniciarControles()
            SetProgramMessage(GetResourceString("msgResetingControls"))
            Try
                If Not m_BookDoc Is Nothing Then
                    With m_BookDoc
                        If Not .dtEnc Is Nothing Then
                            .dtEnc.Clear()
                            .dtEnc.AcceptChanges()
                        End If
                        If Not .dtDet Is Nothing Then
                            .dtDet.Clear()
                            .dtDet.AcceptChanges()
                        End If
                    End With
                End If
                If objDocumentUI IsNot Nothing Then
                    objDocumentUI.ClearControls()
                End If
                Me.bDeleteDocBarButtonItem.Visible = False
                frmNotes = Nothing
            Catch ex As Exception
                MessageBox.Show(GetResourceString("msgResetingControlsError") & ex.TargetSite.Name & " - " & ex.Message, GetResourceString("msgErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.UpdateProgresBar()
            End Try

        End Sub

        ''' <summary>
        ''' Callers pass the text of txtNumDoc. Implicit conversion turns it into an Integer, so
        ''' non-numeric text throws in the caller before this body runs. Zero or a negative number
        ''' only shows the "not specified" message and leaves the form untouched.
        ''' </summary>
        Private Sub RetrieveDocument(ByVal NumDoc As Integer)
            SetProgramMessage(GetResourceString("msgSearchingDocument"))
            Try
                If NumDoc > 0 Then
                    ReiniciarControles()
                    ' IIf evaluates both branches, but both are harmless here. A blank
                    ' PredefinedFilter just gives an empty starting filter.
                    Dim NewFilter As String = IIf(PredefinedFilter.Trim <> String.Empty, GetResourceString("strSearchFilter") & PredefinedFilter & GetResourceString("strSearchFilterClose"), String.Empty)

                    ' A user without permission 0 but with permission 8 is limited to documents
                    ' they created: their login is added to the filter. Every other user gets only
                    ' the closing string.
                    If Not gUsuario.Permisos(0) AndAlso gUsuario.Permisos(8) Then
                        NewFilter &= String.Format(GetResourceString("msgCreationUserFilter"), gUsuario.Login)
                    Else
                        NewFilter &= GetResourceString("strDetailsByUser_Close")
                    End If

                    m_BookDoc.SetNumDocto(NumDoc, NewFilter)
                    ' The document counts as found only if the header table has at least one row.
                    ' Only row 0 is read below.
                    If Not m_BookDoc.dtEnc Is Nothing AndAlso m_BookDoc.dtEnc.Rows.Count > 0 Then
                        bDeleteDocBarButtonItem.Visible = True
                        ' The document number is shown only when both LineaEsta and NumPred are
                        ' non-null.
                        If Not IsDBNull(m_BookDoc.dtEnc.Rows(0).Item("LineaEsta")) AndAlso Not IsDBNull(m_BookDoc.dtEnc.Rows(0).Item("NumPred")) Then
                            objDocumentUI.SetDocumentNumber(m_BookDoc.dtEnc)
                        End If
                        ' NumExp is optional in the header table. When present and non-null, it is
                        ' handed on to objCRM.
                        If m_BookDoc.dtEnc.Columns.Contains("NumExp") Then
                            If Not IsDBNull(m_BookDoc.dtEnc.Rows(0).Item("NumExp")) Then
                                objCRM.setNumDocto(m_BookDoc.dtEnc.Rows(0).Item("NumExp"))
                            End If
                        End If
                        ExecutePostLoad()
                    Else
                        MessageBox.Show(GetResourceString("msgDoctoNoEncontrado"), GetResourceString("msgInformationTitle"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.txtNumDoc.Focus()
                    End If
                Else
                    MessageBox.Show(GetResourceString("msgDoctoNoEspecificado"), GetResourceString("msgInformationTitle"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(GetResourceString("msgExceptionOnSearchDocument"), ex.Message))
            Finally
                ' Runs whether or not the search succeeded, so the status caption never keeps the
                ' "searching" text.
                Me.ProgramMessageBarStaticItem.Caption = String.Empty
                Me.UpdateProgresBar()
            End Try
        End Sub

        ''' <summary>
        ''' Blanks the number box and moves focus off it with events turned on, so the form's own
        ''' handlers react to an empty number. The flag is switched off again afterwards so later
        ''' focus moves do not trigger them.
        ''' </summary>
        Private Sub ShowKeyPressed()

            SetProgramMessage(GetResourceString("msgKeyPressed"))
            Try
                Me.txtNumDoc.Text = String.Empty
                Me.txtNumDoc.Focus()
                Me.bEnableEvents = True
                Me.ProcessTabKey(True)
                Me.bEnableEvents = False
            Catch ex As Exception
                MessageBox.Show(GetResourceString("msgKeyPressedException") & ex.TargetSite.Name & " - " & ex.Message, GetResourceString("msgErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                SetProgramMessage(String.Empty)
                Me.UpdateProgresBar()
            End Try
        End Sub

        ''' <summary>
        ''' Does nothing but show a message unless the book has at least one task list id above
        ''' zero. Otherwise it logs the access, then fills GlobalVars with editor text for each
        ''' global variable defined for the book. A control is used when its field name matches the
        ''' variable's BookField, trimmed and case-insensitive. If no variables are defined,
        ''' GlobalVars stays Nothing.
        ''' </summary>
        Private Sub ShowTaskListDetailForm()
            Try
                If m_objBook IsNot Nothing AndAlso (m_objBook.TaskList1 > 0 OrElse m_objBook.TaskList2 > 0) Then
                    Dim GlobalVars As String()
                    BitacoraBAL.PushBitacora(gUsuario, CLS_BitacoraInfo.eType.ModuleAccess, String.Format(GetResourceString("msgOnBookDoubleClickBitacora"), m_objBook.Name, m_objBook.TaskList1, m_objBook.TaskList2), Me.Name, CLS_OptionTypeInfo.eMinetraElement.book)
                    Dim myGlobalVariables As CLS_BOOK_GLOVALVARIABLES() = CLS_BOOK_GLOVALVARIABLES.getGlobalVars(m_objBook.Id)
                    If Not myGlobalVariables Is Nothing Then
                        If myGlobalVariables.Length > 0 Then
                            GlobalVars = New String() {}

                            For Each GlobalVarsEach As CLS_BOOK_GLOVALVARIABLES In myGlobalVariables
                                Dim specificVar As CLS_BOOK_GLOVALVARIABLES = GlobalVarsEach

                                If Not specificVar Is Nothing Then
                                    ' Header fields are searched inside the tab pages when the tab
                                    ' control sits in the header panel. Otherwise they are
                                    ' searched directly in the panel.
                                    If Me.pnlEncabezado.Controls.Contains(tbcEncabezado) Then 'ES UN GRUPO DE CONTROLES CONTENIDOS EN UNA PAGINA DE TAB

                                        For Each PestanaCtrls As XtraTabPage In tbcEncabezado.TabPages
                                            For Each CtrlEach As Object In PestanaCtrls.Controls
                                                ' Only controls whose immediate base type is exactly
                                                ' CTRL_BASE are checked. Deeper subclasses and
                                                ' CTRL_BASE instances themselves are skipped.
                                                If GetType(CTRL_BASE).Equals(CtrlEach.GetType.BaseType) Then
                                                    With DirectCast(CtrlEach, CTRL_BASE)
                                                        If .Field.FieldName.Trim.ToUpper = specificVar.BookField.Trim.ToUpper Then
                                                            ' Grows the array by one and fills the new last
                                                            ' slot. A variable that matches no control adds
                                                            ' nothing, so positions can shift: with variables A
                                                            ' and B where only B matches, the array is
                                                            ' {textOfB}.
                                                            ReDim Preserve GlobalVars(GlobalVars.Length)
                                                            GlobalVars(GlobalVars.Length - 1) = .Editor.Text
                                                        End If
                                                    End With
                                                End If
                                            Next
                                        Next
                                    Else
                                        For Each CtrlEach As Object In Me.pnlEncabezado.Controls
                                            If GetType(CTRL_BASE).Equals(CtrlEach.GetType.BaseType) Then

                                                With DirectCast(CtrlEach, CTRL_BASE)
                                                    If .Field.FieldName.Trim.ToUpper = specificVar.BookField.Trim.ToUpper Then
                                                        ReDim Preserve GlobalVars(GlobalVars.Length)
                                                        GlobalVars(GlobalVars.Length - 1) = .Editor.Text
                                                    End If
                                                End With
                                            End If
                                        Next
                                    End If
                                End If
                            Next
                        End If
                    End If

                    Dim TaskListId As Integer
                    ' With ids 5 and 5 the shared id is used. With 5 and 7 the user picks from a
                    ' two-row table. With 5 and 0, or 0 and 7, the positive one is used without
                    ' asking.
                    If m_objBook.TaskList1 > 0 AndAlso m_objBook.TaskList2 > 0 Then
                        If m_objBook.TaskList1 = m_objBook.TaskList2 Then
                            TaskListId = m_objBook.TaskList1
                        Else
                            Dim runtimeDefinedDt As New DataTable(GetResourceString("msgTaskListTitle"))
                            With runtimeDefinedDt
                                .Columns.Add(GetResourceString("fldId"), GetType(Integer))
                                .Columns.Add(GetResourceString("fldName"), GetType(String))
                            End With

                            Dim objTaskList As New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_TaskList
                            Dim newRow As DataRow

                            newRow = runtimeDefinedDt.NewRow
                            newRow.Item(GetResourceString("fldId")) = m_objBook.TaskList1
                            newRow.Item(GetResourceString("fldName")) = objTaskList.GetTaskListName(m_objBook.TaskList1)
                            runtimeDefinedDt.Rows.Add(newRow)

                            newRow = runtimeDefinedDt.NewRow
                            newRow.Item(GetResourceString("fldId")) = m_objBook.TaskList2
                            newRow.Item(GetResourceString("fldName")) = objTaskList.GetTaskListName(m_objBook.TaskList2)
                            runtimeDefinedDt.Rows.Add(newRow)

                            ' If the user cancels the picker, no row comes back, TaskListId stays
                            ' 0 and no task dialog opens.
                            Dim selectedRow As DataRow = ayudaF4x_(runtimeDefinedDt, String.Empty, GetResourceString("msgChooseOneTaskList"), GetResourceString("fldId"), GetResourceString("fldId"), GetResourceString("fldName"), GetResourceString("ChoozeTaskList"), String.Empty, String.Empty, String.Empty, String.Empty)
                            If Not selectedRow Is Nothing Then
                                ' The chosen id is read from the returned row's column named by
                                ' the fldIdAyF4x_ resource, not the fldId column used to build the
                                ' table.
                                TaskListId = selectedRow.Item(GetResourceString("fldIdAyF4x_"))
                            End If
                        End If
                    Else
                        If m_objBook.TaskList1 > 0 Then
                            TaskListId = m_objBook.TaskList1
                        ElseIf m_objBook.TaskList2 > 0 Then
                            TaskListId = m_objBook.TaskList2
                        End If
                    End If

                    If TaskListId > 0 Then
                        ' The task dialog opens only after PostDocument agrees. Using disposes the
                        ' dialog once it closes.
                        If PostDocument() Then
                            Using xgTask As New SC240020(TaskListId)
                                xgTask.Global_Variables = GlobalVars
                                xgTask.ShowDialog()
                            End Using
                        End If

                    End If

                Else
                    MessageBox.Show(GetResourceString("msgTaskListseNotDefinedInBook"))
                End If
            Catch ex As Exception
                MessageBox.Show(GetResourceString("msgOnBookDoubleClickException") & ex.TargetSite.Name & " - " & ex.Message, GetResourceString("msgErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Adds one only when the bar already has a value. EditValue is an Object, so the addition
        ''' is late-bound. Any error is reported rather than thrown.
        ''' </summary>
        Private Sub UpdateProgresBar()
            Try
                If Not Me.ProgressBarEditItem.EditValue Is Nothing Then
                    Me.ProgressBarEditItem.EditValue += 1
                End If
            Catch ex As Exception
                MessageBox.Show(GetResourceString("msgProgressBarException") & ex.Message, GetResourceString("msgErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Shows the progress bar at half its maximum. If there are unsaved changes and the user
        ''' agrees, it saves through the Save button with events on. The number text is kept across
        ''' that save and tab move and then written back. A blank number starts a new document; any
        ''' other number is loaded.
        ''' </summary>
        Private Sub ExecuteCreateNewDoc()
            Dim openErrmessage As String
            Me.ProgramMessageBarStaticItem.Caption = String.Empty
            Me.ProgressBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Me.ProgressBarEditItem.EditValue = Me.RepositoryItemProgressBar1.Maximum / 2
            Try
                SetProgramMessage(GetResourceString("msgSearchingDocument"))
                If HasPendingChanges() Then
                    If MessageBox.Show(GetResourceString("msgQuestionSaveBeforeCreateNew"), GetResourceString("msgWarning"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        Me.bEnableEvents = True
                        openErrmessage = Me.txtNumDoc.Text
                        Me.SaveBarButtonItem.PerformClick()
                        Me.bEnableEvents = False
                        Me.ProcessTabKey(True)
                        Me.txtNumDoc.Text = openErrmessage
                    End If
                End If
                SetProgramMessage(GetResourceString("msgSearchingDocument"))
                If Me.txtNumDoc.Text.Trim = String.Empty Then
                    ReiniciarControles()
                    If m_BookDoc.dtEnc.Columns.Contains("NumPred") Then
                        ' Sets the NumPred column default to a fresh Guid before NewRow. This
                        ' gives the header row added below that Guid; later rows would share it
                        ' until the default is set again.
                        m_BookDoc.dtEnc.Columns("NumPred").DefaultValue = Guid.NewGuid
                    End If
                    Dim NewNumDocRow As DataRow = m_BookDoc.dtEnc.NewRow
                    If Not m_BookDoc Is Nothing Then m_BookDoc.dtEnc.Rows.Add(NewNumDocRow)
                    ' The string defaults are applied first and the Hashtable defaults second.
                    ' Environment variables and help text come after both.
                    If Not objDocumentUI Is Nothing AndAlso Not String.IsNullOrEmpty(VarGlob1) Then objDocumentUI.InitDefaultValues(VarGlob1)
                    If Not objDocumentUI Is Nothing AndAlso Not VarGlobTable Is Nothing AndAlso VarGlobTable.Count <> 0 Then objDocumentUI.InitDefaultValues(VarGlobTable)
                    If Not objDocumentUI Is Nothing Then objDocumentUI.InitializeEnvironmentVariables()
                    If Not objDocumentUI Is Nothing Then objDocumentUI.SetHelpDescription()

                    ' The PostDelete handler is the event run once a blank document is ready.
                    ExecutePostDelete()
                Else
                    RetrieveDocument(Me.txtNumDoc.Text.Trim)
                End If
                Me.ProgramMessageBarStaticItem.Caption = String.Empty
                ' Both branches finish with the bar at its maximum, followed by the
                ' special-function checks.
                Me.ProgressBarEditItem.EditValue = Me.RepositoryItemProgressBar1.Maximum
                If Not objDocumentUI Is Nothing Then objDocumentUI.PerformChecksSpecialFunctions()
            Catch ex As Exception
                MessageBox.Show(String.Format(GetResourceString("msgCreateNewDocumentException"), ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Returns True without saving when the Save button is not fully visible. With a number
        ''' already present, it saves without asking. With no number, it asks first: Yes saves, puts
        ''' the returned number in the box and reloads; No returns False, so the task list is not
        ''' opened.
        ''' </summary>
        Private Function PostDocument() As Boolean
            If Me.SaveBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
                If Not String.IsNullOrEmpty(Me.txtNumDoc.Text.Trim()) Then
                    SaveDocument(False)
                Else
                    If MessageBox.Show(GetResourceString("msgAskForSaveDataBeforeCreateNewDoc_TaskList"), GetResourceString("msgWarning"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        Me.txtNumDoc.Text = SaveDocument(False)
                        ' Reloading clears the editors and fills them again from the stored
                        ' document. This also runs the PostLoad handler.
                        Me.RetrieveDocument(Me.txtNumDoc.Text)
                    Else
                        Return False
                    End If
                End If
            End If
            Return True
        End Function
    End Class
End Namespace
