' Holds the values a caller hands to the xEBC110014 document form and the event handlers that
' drive it. Callers fill the book, template, document and filter properties before the form loads.
' The Load handler then runs once: it loads session and book configuration, then builds the
' schema, tab pages, controls and drop-downs. The document number box is the main entry point; it
' accepts only digits, opens a lookup on F4 or double-click, and loads the document when focus
' leaves it. Every handler shares the bEnableEvents flag, clearing it while it works and restoring
' it in Finally, so events raised in the meantime are ignored.
Imports System.IO
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.eBook.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.Core.Exceptions
Imports LORVAVEX.MINETRA.WinForms.Reportes.Classes
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes
Imports System.Runtime.InteropServices
Namespace eBook
    Partial Public Class xEBC110014
        Inherits eBookGeneralRibbonForm

#Region " Propiedades Públicas  "
        ''' <summary>
        ''' Document object exposed through objDocumentUI; its type resolves through the imported
        ''' namespaces, while m_BookDoc below names the business-layer class explicitly.
        ''' </summary>
        Private m_objDocumentUI As CLS_Book_Document
        Private m_BookDoc As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book_Document
        ''' <summary>
        ''' The WriteOnly properties that follow only store their value; the caller sets them before
        ''' the form is shown, and the rest of the class reads the fields directly.
        ''' </summary>
        Private m_BookId As Integer
        Private m_TemplateId As Integer
        Private m_DocumentNumber As Integer
        Private m_BookParent As Integer
        Private m_OnlyOneDocument As Boolean
        Private m_InitArgumentsString As String
        ''' <summary>
        ''' Parameter table created on first read, so the getter returns an empty Hashtable rather
        ''' than Nothing.
        ''' </summary>
        Private m_ParameterValues As Hashtable
        Private m_FilterId As Integer
        Private m_FilterParams As ArrayList
        Private m_SessionId As Integer
        ''' <summary>
        ''' Header template fields; the lookup in txtNumDoc_DoubleClick takes columns from them, and
        ''' BarButtonItem5_ItemClick joins them with the detail fields.
        ''' </summary>
        Private m_HeaderFields As CLS_Template_Field_Collection
        Private m_ReadOnly As Boolean
        Private m_SavedDocumentNumber As Integer

        Public Property BookId() As Integer
            Get
                Return m_BookId
            End Get
            Set(ByVal value As Integer)
                m_BookId = value
            End Set
        End Property
        Public WriteOnly Property TemplateId() As Integer
            Set(ByVal value As Integer)
                m_TemplateId = value
            End Set
        End Property
        Public WriteOnly Property DocumentNumber() As Integer
            Set(ByVal value As Integer)
                m_DocumentNumber = value
            End Set
        End Property
        Public WriteOnly Property BookParent() As Integer
            Set(ByVal value As Integer)
                m_BookParent = value
            End Set
        End Property
        Public WriteOnly Property OnlyOneDocument() As Boolean
            Set(ByVal value As Boolean)
                m_OnlyOneDocument = value
            End Set
        End Property
        Public WriteOnly Property InitArgumentsString() As String
            Set(ByVal value As String)
                m_InitArgumentsString = value
            End Set
        End Property
        Public Property ParameterValues() As Hashtable
            Get
                ' If the setter has stored Nothing, the next read replaces it with a new empty
                ' table. Callers that keep the old reference will not see later additions.
                If m_ParameterValues Is Nothing Then
                    m_ParameterValues = New Hashtable
                End If
                Return m_ParameterValues
            End Get
            Set(ByVal value As Hashtable)
                m_ParameterValues = value
            End Set
        End Property
        Public WriteOnly Property FilterId() As Integer
            Set(ByVal value As Integer)
                m_FilterId = value
            End Set
        End Property
        Public WriteOnly Property FilterParams() As ArrayList
            Set(ByVal value As ArrayList)
                m_FilterParams = value
            End Set
        End Property
        Public Property SessionId() As Integer
            Get
                Return m_SessionId
            End Get
            Set(ByVal value As Integer)
                m_SessionId = value
            End Set
        End Property
        Public Property HeaderFields() As CLS_Template_Field_Collection
            Get
                Return m_HeaderFields
            End Get
            Set(ByVal value As CLS_Template_Field_Collection)
                m_HeaderFields = value
            End Set
        End Property
        Public Property objDocumentUI() As CLS_Book_Document
            Get
                Return m_objDocumentUI
            End Get
            Set(ByVal value As CLS_Book_Document)
                m_objDocumentUI = value
            End Set
        End Property
        Public Property BookDataset() As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book_Document
            Get
                Return m_BookDoc
            End Get
            Set(ByVal value As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book_Document)
                m_BookDoc = value
            End Set
        End Property
        Public Property [ReadOnly]() As Boolean
            Get
                Return m_ReadOnly
            End Get
            Set(ByVal value As Boolean)
                m_ReadOnly = value
            End Set
        End Property
        Public Property SavedDocumentNumber() As Integer
            Get
                Return m_SavedDocumentNumber
            End Get
            Set(ByVal value As Integer)
                m_SavedDocumentNumber = value
            End Set
        End Property
#End Region


        Private Sub xEBC110014_Load(ByVal sender As Object, ByVal e As System.EventArgs)
            ' bStart makes the setup run only on the first Load; after that the flag stays False
            ' and later Load events do nothing.
            If Me.bStart = True Then
                Me.bStart = False
                If Me.bEnableEvents = True Then
                    Try
                        ' Events stay off during setup, so controls that raise events while they
                        ' are created or filled do not trigger the handlers below.
                        Me.bEnableEvents = False
                        Me.Cursor = Cursors.WaitCursor

                        ' When the form is hosted inside an MDI parent, its own toolbar panel is
                        ' hidden.
                        If Me.MdiParent Is Nothing = False Then
                            Me.ToolBarPanel.Visible = False
                        End If


                        Me.FormNameBarStaticItem.Caption = Me.Name
                        ' A new toolbar instance replaces any existing one here; the Alt shortcuts
                        ' in KeyDown press buttons on this object.
                        Me.XtraMinetraToolBar1 = New XtraMinetraToolBar

                        Me.BitacoraBAL = New CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora

                        ' Session variables and the book configuration are loaded before any of
                        ' the builder calls below run.
                        Me.LoadSessionVariables()
                        Me.LoadBookConfig()

                        ' The builders run in this fixed sequence. If one throws, the rest are
                        ' skipped and the message below is shown, but the Finally still hides the
                        ' progress bar and turns events back on.
                        Me.getTableSchema()
                        Me.createTableStyle()
                        Me.CreateTabPages()
                        Me.CreateComplementaryControls()
                        Me.CreateControls()
                        Me.LinkTabPages.Refresh()
                        Me.CreateBookMarkDropDown()
                        Me.CreateFilterDropDown()
                        Me.SetPropertiesControls()
                        ' Focus goes to the document number box only when it is enabled, since a
                        ' disabled control cannot take focus.
                        If Me.txtNumDoc.Enabled = True Then
                            Me.txtNumDoc.Focus()
                        End If

                    Catch ex As Exception
                        MessageBox.Show(String.Format("Ha ocurrido un error al leer el documento: " & vbCrLf & "{0}", ex.Message))
                    Finally
                        Me.ProgramMessageBarStaticItem.Caption = String.Empty
                        Me.ProgressBarEditItem.Visibility = BarItemVisibility.Never
                        Me.Cursor = Cursors.Default
                        Me.bEnableEvents = True
                    End Try
                End If
            End If
        End Sub
        Private Sub xEBC110014_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        End Sub
        ''' <summary>
        ''' Maps keyboard shortcuts to button clicks. Ctrl+N, G, B, I, A, S and R press the form's
        ''' ribbon buttons, and Alt+A, S, D, C, P and L press the matching toolbar buttons. Alt+Z
        ''' exits.
        ''' </summary>
        Private Sub xEBC110014_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
            Dim objEx As Exception

            If Me.bEnableEvents = True Then
                Try
                    Me.bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor


                    ' Each Ctrl branch turns bEnableEvents back on just for the PerformClick, so
                    ' the button's own guarded handler can run, then turns it off again before the
                    ' Finally restores it.
                    If e.Control = True AndAlso e.KeyCode = Keys.N Then
                        Me.bEnableEvents = True
                        Me.NewBarButtonItem1.PerformClick()
                        Me.bEnableEvents = False
                    ElseIf e.Control = True AndAlso e.KeyCode = Keys.G Then
                        Me.bEnableEvents = True
                        Me.SaveBarButtonItem.PerformClick()
                        Me.bEnableEvents = False
                    ElseIf e.Control = True AndAlso e.KeyCode = Keys.B Then
                        Me.bEnableEvents = True
                        Me.BrowsersBarButtonItem.PerformClick()
                        Me.bEnableEvents = False
                    ElseIf e.Control = True AndAlso e.KeyCode = Keys.I Then
                        Me.bEnableEvents = True
                        Me.EditBarButtonItem.PerformClick()
                        Me.bEnableEvents = False
                    ElseIf e.Control = True AndAlso e.KeyCode = Keys.A Then
                        Me.bEnableEvents = True
                        Me.ReportsBarButtonItem.PerformClick()
                        Me.bEnableEvents = False
                    ElseIf e.Control = True AndAlso e.KeyCode = Keys.S Then
                        Me.bEnableEvents = True
                        Me.ExitBarButtonItem.PerformClick()
                        Me.bEnableEvents = False
                    ElseIf e.Control = True AndAlso e.KeyCode = Keys.R Then
                        Me.bEnableEvents = True
                        Me.BarButtonItem3.PerformClick()
                        Me.bEnableEvents = False
                        'Shortcuts for Toolbar
                    ElseIf e.Alt = True And e.KeyCode = Keys.A Then
                        Me.XtraMinetraToolBar1.BarButtonNew.PerformClick()
                    ElseIf e.Alt = True And e.KeyCode = Keys.S Then
                        Me.XtraMinetraToolBar1.BarButtonSave.PerformClick()
                    ElseIf e.Alt = True And e.KeyCode = Keys.D Then
                        Me.XtraMinetraToolBar1.BarButtonDelete.PerformClick()
                    ElseIf e.Alt = True And e.KeyCode = Keys.C Then
                        Me.XtraMinetraToolBar1.BarButtonCancel.PerformClick()
                    ElseIf e.Alt = True And e.KeyCode = Keys.P Then
                        Me.XtraMinetraToolBar1.BarButtonPreview.PerformClick()
                    ElseIf e.Alt = True And e.KeyCode = Keys.L Then
                        Me.XtraMinetraToolBar1.BarButtonProcess.PerformClick()
                    ElseIf e.Alt = True And e.KeyCode = Keys.Z Then
                        Me.bEnableEvents = True
                        Me.ExitBarButtonItem.PerformClick()
                        Me.bEnableEvents = False
                    End If
                Catch ex As Exception
                    objEx = ex
                    ' TargetSite names the method that threw, which may be inside the clicked
                    ' button's handler rather than this one.
                    MessageBox.Show("Error al ejecutar la acción " + objEx.TargetSite.Name + vbCrLf + objEx.Message, "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End Sub

#Region " Control  Business Layer "
        ''' <summary>
        ''' Leaving the number box triggers LoadDocument. Because the flag is cleared first, any
        ''' focus changes LoadDocument makes do not re-enter this handler.
        ''' </summary>
        Private Sub txtNumDoc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumDoc.Leave
            If Me.bEnableEvents = True Then
                Try
                    Me.bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor

                    Me.LoadDocument()
                Catch ex As Exception
                    MessageBox.Show(String.Format("Error al cargar el documento en {0}: " & vbCrLf & "{1}", ex.TargetSite.Name, ex.Message), "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Me.ProgressBarEditItem.Visibility = BarItemVisibility.Never
                    Me.Cursor = Cursors.Default
                    Me.bEnableEvents = True
                End Try
            End If
        End Sub

        Private Sub txtNumDoc_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumDoc.Enter
            Me.SetProgramMessage("Presione F4 o haga doble clic para buscar un documento")
        End Sub

        ''' <summary>
        ''' Opens a lookup list over the book's header table so the user can pick a document number
        ''' into txtNumDoc. It then moves focus on, so the Leave handler loads the chosen document.
        ''' </summary>
        Private Sub txtNumDoc_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumDoc.DoubleClick
            Dim objHeaderFields As New CLS_Template_Field_Collection
            Dim objHeaderTableInfo As CLS_TabEstInfo
            Dim objHeaderField As CLS_Template_Fields
            Dim i As Integer
            Dim strFilter As String


            ' Reset before the guard, so the value is defined even if the body never runs.
            strFilter = String.Empty

            If Me.bEnableEvents = True Then
                Try
                    Me.bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor

                    objHeaderTableInfo = New CLS_TabEstInfo()
                    objHeaderTableInfo.Description = "Pantalla micro de documentos"
                    objHeaderTableInfo.TableName = Me.m_objBook.HeaderTableName
                    ' The first column is always the document number, pre_numdoc. Header fields
                    ' fill columns 2 to 6.
                    objHeaderTableInfo.Field1 = "pre_numdoc"
                    objHeaderTableInfo.Header1 = "Documento"

                    'Cargar información de los campos del Encabezado
                    If Me.HeaderFields Is Nothing = False Then
                        If Me.HeaderFields.Count > 0 Then
                            ' Only the base fields returned by getBaseFields are offered as
                            ' columns. At most five are used, and any beyond the fifth are
                            ' ignored.
                            objHeaderFields = CLS_Template_Field_Collection.getBaseFields(Me.HeaderFields)
                            If objHeaderFields Is Nothing = False Then
                                If objHeaderFields.Count > 0 Then
                                    i = 0
                                    For Each objHeaderField In objHeaderFields
                                        ' A Nothing entry is skipped without using up a column
                                        ' slot, because i grows only for non-null fields. For
                                        ' example, base fields A, Nothing, B fill Field2 with A
                                        ' and Field3 with B.
                                        If objHeaderField Is Nothing = False Then
                                            Select Case i
                                                Case 0
                                                    objHeaderTableInfo.Field2 = objHeaderField.FieldName
                                                    objHeaderTableInfo.Header2 = objHeaderField.Description
                                                Case 1
                                                    objHeaderTableInfo.Field3 = objHeaderField.FieldName
                                                    objHeaderTableInfo.Header3 = objHeaderField.Description
                                                Case 2
                                                    objHeaderTableInfo.Field4 = objHeaderField.FieldName
                                                    objHeaderTableInfo.Header4 = objHeaderField.Description
                                                Case 3
                                                    objHeaderTableInfo.Field5 = objHeaderField.FieldName
                                                    objHeaderTableInfo.Header5 = objHeaderField.Description
                                                Case 4
                                                    objHeaderTableInfo.Field6 = objHeaderField.FieldName
                                                    objHeaderTableInfo.Header6 = objHeaderField.Description
                                            End Select
                                            i = i + 1
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End If

                    ' A non-blank PredefinedFilter is wrapped in parentheses and followed by AND,
                    ' so a right-hand condition must always come next. For example, "x=1" becomes
                    ' "(x=1) AND t1.pre_numdoc IS NOT NULL" when the cost-centre branch is not
                    ' taken.
                    strFilter = CStr(IIf(PredefinedFilter.Trim <> "", "(" & Me.PredefinedFilter & ") AND", ""))
                    ' The cost-centre restriction applies only when the user lacks the all-centres
                    ' permission and has the filter-by-cost-centre permission; in every other case
                    ' the always-true pre_numdoc check fills the AND.
                    If CType([GLOBAL].gUsuario, CLS_ELEMENTO).Permisos(eChgUserModel.eAllCentros) = False AndAlso CType([GLOBAL].gUsuario, CLS_ELEMENTO).Permisos(eChgUserModel.eWithFilterByCentroGestor) = True Then
                        ' Single quotes in the login are doubled, so a login containing an
                        ' apostrophe stays inside the SQL string literal.
                        strFilter = strFilter & " t1.pre_centro IN (SELECT UC.Uco_Centrocosto FROM USUARIOS_X_CENTROSGESTORES UC WHERE UC.Uco_Usuario = '" & Replace([GLOBAL].gUsuario.Login, "'", "''") & "')"
                    Else
                        strFilter = strFilter & " t1.pre_numdoc IS NOT NULL"
                    End If

                    ' The lookup writes the chosen value back into txtNumDoc. It uses the form's
                    ' connection string only when one is set, and the default connection
                    ' otherwise.
                    Dim objPerformH As CLS_PERFORMHELP = New CLS_PERFORMHELP(Me.txtNumDoc, objHeaderTableInfo, False, strFilter, 0)
                    If String.IsNullOrEmpty(Me.ConnectionString) = True Then
                        objPerformH.PerformHelp()
                    Else
                        objPerformH.PerformHelp(Me.ConnectionString)
                    End If
                    ' A chosen number that is numeric and greater than zero moves focus to the
                    ' next control. Events are switched on around ProcessTabKey so the resulting
                    ' Leave event runs LoadDocument. A numeric text beyond Integer range makes
                    ' CInt throw, and the Catch below reports it.
                    If Me.txtNumDoc.Text.Trim <> "" Then
                        If IsNumeric(Me.txtNumDoc.Text) = True Then
                            If CInt(Me.txtNumDoc.Text.Trim) > 0 Then
                                Me.bEnableEvents = True
                                Me.ProcessTabKey(True)
                                Me.bEnableEvents = False
                            End If
                        End If
                    End If


                    objHeaderTableInfo = Nothing
                Catch ex As Exception
                    MessageBox.Show(String.Format("Ha ocurrido el siguiente error: " & vbCrLf & "{0}: {1}", ex.TargetSite.Name, ex.Message), "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Me.Cursor = Cursors.Default
                    Me.bEnableEvents = True
                End Try
            End If
        End Sub
        ''' <summary>
        ''' F4 reuses the double-click lookup. That handler applies its own bEnableEvents check, so
        ''' F4 does nothing while another handler is running.
        ''' </summary>
        Private Sub txtNumDoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNumDoc.KeyDown
            If e.KeyCode = Keys.F4 Then
                Me.txtNumDoc_DoubleClick(sender, New System.EventArgs)
            End If
        End Sub
        Private Sub txtNumDoc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumDoc.KeyPress
            Dim objEx As Exception

            If Me.bEnableEvents = True Then
                Try
                    Me.bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor

                    ' Digits pass through, and control characters such as Backspace are left
                    ' alone. Every other typed character is swallowed by setting Handled.
                    If Char.IsDigit(e.KeyChar) = False Then
                        If Char.IsControl(e.KeyChar) = True Then

                        Else
                            e.Handled = True
                        End If
                    End If

                Catch ex As Exception
                    objEx = ex
                    MessageBox.Show("Error de acceso en: " & vbCrLf & objEx.TargetSite.Name + ": " + objEx.Message, "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Me.Cursor = Cursors.Default
                    Me.bEnableEvents = True
                End Try
            End If
        End Sub
#End Region


#Region "Business loadQuery"

        ''' <summary>
        ''' Runs Buscar_Documento under the usual guard. Errors are reported with the name of the
        ''' method that threw.
        ''' </summary>
        Private Sub SearchMinetraAgile_ItemPressed(ByVal sender As Object, ByVal e As System.EventArgs)
            If Me.bEnableEvents = True Then
                Try
                    Me.bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor
                    Me.Buscar_Documento()
                Catch ex As Exception
                    MessageBox.Show("Error al buscar el documento " + ex.TargetSite.Name + vbCrLf + ex.Message, "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Me.Cursor = Cursors.Default
                    Me.bEnableEvents = True
                End Try
            End If
        End Sub

#End Region


#Region " Documentacion"

        ''' <summary>
        ''' Shows the documentation dialog pointed at this form's UrlDocumentation.
        ''' </summary>
        Private Sub DocumentationBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim objfrm As EA100020

            If Me.bEnableEvents = True Then
                Try
                    Me.bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor

                    objfrm = New EA100020
                    ' The inner Finally disposes the dialog even if ShowDialog throws; the outer
                    ' Catch then reports the error.
                    Try
                        objfrm.UrlDocumentation = Me.UrlDocumentation
                        objfrm.ShowDialog()
                    Finally
                        objfrm.Dispose()
                    End Try
                Catch ex As Exception
                    MessageBox.Show("Error accediendo el elemento " + ex.TargetSite.Name + vbCrLf + ex.Message, "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Me.Cursor = Cursors.Default
                    Me.bEnableEvents = True
                End Try
            End If

        End Sub

#End Region

#Region " Ejecuta proceso parametrizado "

        ''' <summary>
        ''' Starts the book's optional external process with parameters built for the current
        ''' document, after saving and logging the run.
        ''' </summary>
        Private Sub ParameterizedProcessBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim strStartInfo As String
            Dim objEx As Exception

            If Me.bEnableEvents = True Then
                Try
                    Me.bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor

                    ' A missing book or a blank OptionalProcess path takes the Else branch and
                    ' shows a message. Exit Sub inside Try still runs the Finally, so the cursor
                    ' and events are restored.
                    If Me.m_objBook Is Nothing = False AndAlso String.IsNullOrEmpty(Me.m_objBook.OptionalProcess.Trim) = False Then
                        ' If CheckAndSave returns False, nothing is started and no message is
                        ' shown. CheckAndSave also runs before the executable check below, so a
                        ' save can happen even when the executable is missing.
                        If Me.CheckAndSave = True Then
                            ' The command line is the process path, a space, and the text
                            ' GetOptionalParameters builds from the book's parameter definition
                            ' and a document number. A blank, non-numeric or zero txtNumDoc passes
                            ' 0; "57" passes 57.
                            strStartInfo = Me.m_objBook.OptionalProcess & " " & Me.GetOptionalParameters(Me.m_objBook.OptionalParameters, CInt(IIf(txtNumDoc.Text.Trim <> "" AndAlso IsNumeric(txtNumDoc.Text.Trim) = True AndAlso CInt(txtNumDoc.Text.Trim) <> 0, txtNumDoc.Text, 0)))
                            ' Existence is checked on the trimmed path alone, without the appended
                            ' parameters.
                            If New FileInfo(Me.m_objBook.OptionalProcess.Trim).Exists = False Then
                                MessageBox.Show("No existe el ejecutable del proceso", "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                            ' The run is written to the log before the process starts, including
                            ' the full command line.
                            Me.BitacoraBAL.PushBitacora([GLOBAL].gUsuario, CLS_BitacoraInfo.eType.EBOOKUA1, String.Format("Se ejecuta proceso opcional {0}: {1} ", Me.m_objBook.Name, strStartInfo), Me.Name, CLS_OptionTypeInfo.eMinetraElement.eBook)
                            ' With Wait set to False, Shell returns as soon as the process has
                            ' started, and the form does not wait for it to finish.
                            Shell(strStartInfo, AppWinStyle.NormalFocus, False, -1)
                        End If
                    Else
                        MessageBox.Show("No existe ningún proceso parametrizado")
                        Exit Sub
                    End If
                Catch ex As Exception
                    objEx = ex
                    MessageBox.Show("Error accediendo el elemento " + objEx.TargetSite.Name + vbCrLf + objEx.Message, "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Me.Cursor = Cursors.Default
                    Me.bEnableEvents = True
                End Try
            End If

        End Sub

#End Region



#Region "Header Fields"
        ''' <summary>
        ''' Opens the field dialog with the header fields and the detail fields, FieldsDET, combined
        ''' by the collection's + operator.
        ''' </summary>
        Private Sub BarButtonItem5_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim objForm As xEBC400011

            If Me.bEnableEvents = True Then
                Try
                    Me.bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor
                    objForm = New xEBC400011
                    Try
                        objForm.Fields = HeaderFields + Me.FieldsDET
                        objForm.ShowDialog()
                    Finally
                        objForm.Dispose()
                    End Try
                Catch Ex As Exception
                    MessageBox.Show("Error accediendo el elemento " + Ex.TargetSite.Name + vbCrLf + Ex.Message, "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Me.Cursor = Cursors.Default
                    Me.bEnableEvents = True
                End Try
            End If
        End Sub
#End Region

    ''' <summary>
    ''' Declared WithEvents and created in the Load handler. The Alt shortcuts in KeyDown press its
    ''' Save, New, Delete, Cancel, Preview and Process buttons.
    ''' </summary>
    Friend WithEvents XtraMinetraToolBar1 As XtraMinetraToolBar
    End Class
End Namespace
