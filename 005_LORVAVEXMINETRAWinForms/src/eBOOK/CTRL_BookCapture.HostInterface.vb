' Holds the public surface of the book capture control: the events a host uses to mirror toolbar
' button state and progress, the properties it sets before loading, the load sequence, hot-key
' dispatch, the close confirmation and the document-number text box handlers. Most routines share
' m_EventsEnabled as a reentrancy guard. They return at once while it is False, clear it while
' they work, and set it back to True in Finally. When one guarded routine has to run another, it
' sets the flag True just around that call. LoadData acts only while m_PendingLoad is set, and
' clears that flag before anything else.
Imports LORVAVEX.EVRERA.EventArguments
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.Minetra.Enumeraciones
Imports LORVAVEX.MINETRA.WinForms.eBook.UserInterface
Imports LORVAVEX.MINETRA.WinForms.SharedForms
Imports DevExpress.XtraGrid.Views.Grid
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.eBook.SharedForms
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports DevExpress.XtraPrinting.Metafile
Imports DevExpress.XtraTreeList.Filtering
Imports DataGridEx
Imports LORVAVEX.MINETRA.WinForms.eBook.SharedForms.CTRL_DocumentUDF

Namespace eBOOK

Partial Public Class CTRL_BookCapture
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Raised so the host can enable or disable one of its capture buttons; the args name the
    ''' button and the new Enabled value.
    ''' </summary>
    Public Event OnButtonEnabledChange As EventHandler(Of ButtonStatusEventArgs)

    Public Event OnButtonVisibilityChange As EventHandler(Of ButtonStatusEventArgs)

    ''' <summary>
    ''' The Boolean payload is the new visibility of the host's progress indicator.
    ''' </summary>
    Public Event OnProgressVisibilityChange As EventHandler(Of Boolean)

    ''' <summary>
    ''' The Integer payload is the new progress value for the host's indicator.
    ''' </summary>
    Public Event OnProgressValueChange As EventHandler(Of Integer)

    ''' <summary>Which capture button changes, and to what; raised by OnButtonEnabledChange and OnButtonVisibilityChange.</summary>
    Public Class ButtonStatusEventArgs
        Inherits EventArgs

        ''' <summary>
        ''' Each member identifies one host-side button that the status events can target.
        ''' </summary>
        Public Enum eButton
            NUEVO_DOCUMENTO
            GUARDAR_DOCUMENTO
            BORRAR_DOCUMENTO
            BUSCAR_DOCUMENTO
            BUSQUEDA_AVANZADA
            IMPORTAR_DOCUMENTO
            EXPORTAR_DOCUMENTO
            NAVEGAR_RESGISTROS
            EXPORTAR_DETALLES_EXCEL
            IMPORTAR_DETALLES_EXCEL
            NOTAS
            REPORTES
            PROCESO_OPCIONAL
            LISTA_TAREAS
            CONSULTAR_FORMULAS
            AYUDA_TECLAS
            FIRMAR_DOCUMENTO
        End Enum

        Public Property Button As eButton
        Public Property Enabled As Boolean
        Public Property Visible As Boolean
    End Class
#Region "Propiedades Publicas"

    ''' <summary>
    ''' Identifies the book whose configuration and documents the control loads.
    ''' </summary>
    Public Property BookId As Integer

    Private m_TemplateId As Integer
    ''' <summary>
    ''' Write-only, so the host can set it but cannot read it back through this property; the value
    ''' is kept in m_TemplateId.
    ''' </summary>
    Public WriteOnly Property TemplateId As Integer
        Set(value As Integer)
            m_TemplateId = value
        End Set
    End Property

    Private m_DocumentNumber As Integer
    Public WriteOnly Property DocumentNumber As Integer
        Set(value As Integer)
            m_DocumentNumber = value
        End Set
    End Property

    Private m_BookParent As Integer
    Public WriteOnly Property BookParent As Integer
        Set(value As Integer)
            m_BookParent = value
        End Set
    End Property

    Private m_OnlyOneDocument As Boolean
    Public WriteOnly Property OnlyOneDocument As Boolean
        Set(value As Boolean)
            m_OnlyOneDocument = value
        End Set
    End Property

    Private m_InitArgumentsString As String
    Public WriteOnly Property InitArgumentsString As String
        Set(value As String)
            m_InitArgumentsString = value
        End Set
    End Property

    Private m_ParameterValues As Hashtable
    ''' <summary>
    ''' The getter never returns Nothing: if the field is unset, or the setter was given Nothing,
    ''' the next Get stores a new empty Hashtable and returns it.
    ''' </summary>
    Public Property ParameterValues As Hashtable
        Get
            If m_ParameterValues Is Nothing Then
                m_ParameterValues = New Hashtable
            End If
            Return m_ParameterValues
        End Get
        Set(value As Hashtable)
            m_ParameterValues = value
        End Set
    End Property

    Private m_FilterId As Integer
    Public WriteOnly Property FilterId As Integer
        Set(value As Integer)
            m_FilterId = value
        End Set
    End Property

    Private m_FilterParams As ArrayList
    Public WriteOnly Property FilterParams As ArrayList
        Set(value As ArrayList)
            m_FilterParams = value
        End Set
    End Property

    Public Property SessionId As Integer


    Public Property HeaderFields As CLS_Template_Field_Collection

    ''' <summary>
    ''' UI-side document object; it is a different type from BookDoc, which uses the business-layer
    ''' class of the same short name.
    ''' </summary>
    Private m_objDocumentUI As LORVAVEX.MINETRA.WinForms.eBook.CLS_Book_Document
    Public Property objDocumentUI As LORVAVEX.MINETRA.WinForms.eBook.CLS_Book_Document
        Get
            Return m_objDocumentUI
        End Get
        Set(value As LORVAVEX.MINETRA.WinForms.eBook.CLS_Book_Document)
            m_objDocumentUI = value
        End Set
    End Property

    Private m_BookDoc As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book_Document
    Public Property BookDoc As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book_Document
        Get
            Return m_BookDoc
        End Get
        Set(value As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book_Document)
            m_BookDoc = value
        End Set
    End Property


    Public Property BookDataSet As CLS_BookDataset

    Public Property [ReadOnly] As Boolean

    Public Property SavedDocumentNumber As Integer
    ''' <summary>
    ''' LoadData creates a fresh BarEditItem here if the host supplied none, so the Finally blocks
    ''' that hide it never hit Nothing.
    ''' </summary>
    Public Property ProgressBarEditItem As DevExpress.XtraBars.BarEditItem


    ''' <summary>
    ''' Ctrl+S and Alt+Z in HotKey close through this button's PerformClick, so whatever the host
    ''' wires to its click is what runs.
    ''' </summary>
    Public Property ExitBarButtonItem As DevExpress.XtraBars.BarButtonItem


    Public Property RepositoryItemProgressBar1 As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar

    Public Property FormParent As Form

    Public Property UrlDocumentation As String
    ''' <summary>
    ''' Read-only auto-properties can be assigned only from inside the class.
    ''' </summary>
    Public ReadOnly Property HeaderControlGroups As List(Of DevExpress.XtraLayout.LayoutControlGroup)

    Public ReadOnly Property DetailsControlGroup As DevExpress.XtraLayout.LayoutControlGroup

    Public ReadOnly Property SavedDocument As Boolean

#End Region

    ''' <summary>
    ''' Performs the one-time setup, guarded twice: m_PendingLoad makes it run at most once, and
    ''' m_EventsEnabled blocks reentry. m_PendingLoad is cleared before the second check, so a call
    ''' made while events are disabled throws the load away and does not put it off.
    ''' </summary>
    Public Sub LoadData()
        If Not _
            m_PendingLoad Then Return
        m_PendingLoad = False

        If Not m_EventsEnabled Then Return
        Try
            Me.Cursor = Cursors.WaitCursor
            m_EventsEnabled = False

            ' Default bar items are created before any loading step, because the Finally block
            ' below sets ProgressBarEditItem.Visibility without a null check.
            If Me.ProgressBarEditItem Is Nothing Then Me.ProgressBarEditItem = New DevExpress.XtraBars.BarEditItem
            If Me.ExitBarButtonItem Is Nothing Then Me.ExitBarButtonItem = New DevExpress.XtraBars.BarButtonItem
            If Me.RepositoryItemProgressBar1 Is Nothing Then Me.RepositoryItemProgressBar1 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar

            Me.XtraMinetraToolBar1 = New XtraMinetraToolBar

            Me.BitacoraBAL = New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora

            ' Setup runs in a fixed order: session variables, book configuration, table schema and
            ' style, the spread book, header data, a layout refresh, detail data, remote record
            ' data and finally the next document sequence. The layout refresh runs after the
            ' header data and before the detail data.
            LoadSessionVariables()

            LoadBookConfig()

            getTableSchema()

            createTableStyle()

            DoLoadSpreadBook()

            DoLoadHeaderData()

            GetMainLayoutControl().Refresh()

            DoLoadDetailData()

            LoadRemoteRecordData()

            DoLoadNextSequence()

            ' Focus goes to the document number only when it is editable, for example not when a
            ' setting has disabled it.
            If txtNumDoc.Enabled Then txtNumDoc.Focus()

        Catch ex As Exception
            ' Every setup error ends here with a single message. The Finally still clears the
            ' status text, hides the progress bar and turns events back on.
            MessageBox.Show($"Error al inicializar el control{ex.Message}")
        Finally
            Me.ShowProgressInfoMessage(String.Empty)
            Me.ProgressBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

            Me.Cursor = Cursors.Default
            m_EventsEnabled = True
        End Try

    End Sub

#Region "Cerrar Ventana"

    ''' <summary>
    ''' Returns True to stop the context change. That happens only when the document has unsaved
    ''' changes and the user answers No. An unmodified document, or a Yes, returns False, which is
    ''' the function's default value.
    ''' </summary>
    Public Function Closing() As Boolean
        If IsDocumentModified() Then

            Dim MsgResult As DialogResult
            MsgResult = MessageBox.Show("El documento ha cambiado desde la última vez que se guardó. Está seguro que desea cambiar de contexto?", "Contexto del documento", _
                                        MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            Return Not (MsgResult = DialogResult.Yes)

        End If

    End Function

#End Region

#Region "Hot Key"
    ''' <summary>
    ''' Maps Ctrl and Alt shortcuts to capture actions. The action routines check m_EventsEnabled
    ''' themselves, so each call is wrapped in setting the flag True and then False; without that,
    ''' the guard set just above would make them return without doing anything.
    ''' </summary>
    Public Sub HotKey(e As System.Windows.Forms.KeyEventArgs)

        If Not (m_EventsEnabled) Then Return

        Try
            Me.Cursor = Cursors.WaitCursor
            m_EventsEnabled = False

            ' Ctrl+N and Ctrl+G are tested in separate If blocks. Ctrl+B, I, A, S and R form one
            ' ElseIf chain, so one key press fires at most one action from that chain.
            If e.Control Then

                If e.KeyCode = System.Windows.Forms.Keys.N Then

                    m_EventsEnabled = True
                    NuevoDocumento()
                    m_EventsEnabled = False

                End If

            End If

            If e.Control AndAlso e.KeyCode = System.Windows.Forms.Keys.G Then
                m_EventsEnabled = True
                GuardarDocumento()
                m_EventsEnabled = False
            End If

            If e.Control AndAlso e.KeyCode = System.Windows.Forms.Keys.B Then
                m_EventsEnabled = True
                BusquedaAvanzada()
                m_EventsEnabled = False
            ElseIf e.Control AndAlso e.KeyCode = System.Windows.Forms.Keys.I Then
                m_EventsEnabled = True
                ImportarDocumento()
                m_EventsEnabled = False

            ElseIf e.Control AndAlso e.KeyCode = System.Windows.Forms.Keys.A Then
                m_EventsEnabled = True
                AyudaDeTeclas()
                m_EventsEnabled = False
            ElseIf e.Control AndAlso e.KeyCode = System.Windows.Forms.Keys.S Then
                m_EventsEnabled = True
                Me.ExitBarButtonItem.PerformClick()
                m_EventsEnabled = False

            ElseIf e.Control AndAlso e.KeyCode = System.Windows.Forms.Keys.R Then
                m_EventsEnabled = True
                Reportes()
                m_EventsEnabled = False
            ElseIf e.Alt And e.KeyCode = System.Windows.Forms.Keys.A Then
                Me.XtraMinetraToolBar1.BarButtonAdjuntosToolStrip.PerformClick()
            ElseIf e.Alt And e.KeyCode = System.Windows.Forms.Keys.S Then
                Me.XtraMinetraToolBar1.BarButtonSeñalesToolStrip.PerformClick()
            ElseIf e.Alt And e.KeyCode = System.Windows.Forms.Keys.D Then
                Me.XtraMinetraToolBar1.BarButtonDetallesToolStrip.PerformClick()
            ElseIf e.Alt And e.KeyCode = System.Windows.Forms.Keys.C Then
                Me.XtraMinetraToolBar1.BarButtonConsultaToolStrip.PerformClick()
            ElseIf e.Alt And e.KeyCode = System.Windows.Forms.Keys.P Then
                Me.XtraMinetraToolBar1.BarButtonEnPautaToolStrip.PerformClick()
            ElseIf e.Alt And e.KeyCode = System.Windows.Forms.Keys.L Then
                Me.XtraMinetraToolBar1.BarButtonAuditoriaToolStrip.PerformClick()
            ElseIf e.Alt And e.KeyCode = System.Windows.Forms.Keys.Z Then
                m_EventsEnabled = True
                Me.ExitBarButtonItem.PerformClick()
                m_EventsEnabled = False
            End If

        Catch ex As Exception
            MessageBox.Show($"Error al procesar las teclas rápidas. {ex.Message}", "HotKey", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Me.Cursor = Cursors.Default
            m_EventsEnabled = True
        End Try

    End Sub

#End Region


    ''' <summary>
    ''' Opens the document-number lookup on a double-click, or on F4 through the KeyDown handler,
    ''' and fills txtNumDoc with the user's choice.
    ''' </summary>
    Private Sub OnHelp(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumDoc.DoubleClick

        If Not (m_EventsEnabled) Then Return
        Try
            Dim TablaEstruct As New CLS_Template_Field_Collection
            Dim strAyuda As String = ""

            m_EventsEnabled = False
            Me.Cursor = Cursors.WaitCursor
            Dim FieldsToLookup As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo

            ' The lookup always lists Numero first. The base header fields then fill slots 2 to 6
            ' in order. Example: four non-null fields fill Field2 to Field5 and leave Field6
            ' unset; seven fill only Field2 to Field6, and the rest are ignored.
            With FieldsToLookup
                .Description = "Captura de Documentos"
                .TableName = m_objBook.HeaderTableName
                .Field1 = "Numero"
                .Header1 = "Número de documento"
                If Not Me.HeaderFields Is Nothing Then
                    If Me.HeaderFields.Count > 0 Then
                        TablaEstruct = CLS_Template_Field_Collection.getBaseFields(Me.HeaderFields)
                        If Not TablaEstruct Is Nothing Then
                            If TablaEstruct.Count > 0 Then
                                Dim fld As CLS_Template_Fields
                                Dim Cantidad As Integer = 0

                                For Each fld In TablaEstruct
                                    If Not fld Is Nothing Then
                                        Select Case Cantidad
                                            Case 0
                                                .Field2 = fld.FieldName
                                                .Header2 = fld.Description

                                            Case 1
                                                .Field3 = fld.FieldName
                                                .Header3 = fld.Description

                                            Case 2
                                                .Field4 = fld.FieldName
                                                .Header4 = fld.Description

                                            Case 3
                                                .Field5 = fld.FieldName
                                                .Header5 = fld.Description

                                            Case 4
                                                .Field6 = fld.FieldName
                                                .Header6 = fld.Description

                                        End Select

                                        ' Only non-null fields advance the counter, so a Nothing
                                        ' entry does not use up a slot.
                                        Cantidad += 1
                                    End If
                                Next
                            End If
                        End If
                    End If
                End If

                ' Builds the lookup's extra SQL filter text from the predefined filter, when there
                ' is one.
                strAyuda = IIf(Me.PredefinedFilter.Trim <> String.Empty, " where " & Me.PredefinedFilter & " ", String.Empty)

                ' A user with the QA permission but not administrator sees only documents whose
                ' login_user belongs to their own login. Single quotes in the login are doubled
                ' before it is put into the SQL text. All other users get a condition that is
                ' always true.
                If Not gUsuario.Permisos(CLS_ELEMENTO.PERMISOS_MODULOS.ADMINISTRADOR) AndAlso gUsuario.Permisos(CLS_ELEMENTO.PERMISOS_MODULOS.ADM_QA) Then
                    strAyuda &= " and login_user in (select cedula from e$user where loginproc='" & Replace(gUsuario.Login, "'", "''") & "')"
                Else
                    strAyuda &= " and 1 = 1 "
                End If

                Dim AyudaControl As New CLS_PERFORMHELP(Me.txtNumDoc, FieldsToLookup, False, strAyuda, 0)

                AyudaControl.PerformHelp()

                ' When the lookup leaves a positive number, for example "42", focus moves to the
                ' next control. That raises txtNumDoc.Leave, which loads the document. The flag is
                ' set True just for that move; otherwise the Leave handler's guard would skip it.
                If Me.txtNumDoc.Text.Trim <> String.Empty AndAlso IsNumeric(Me.txtNumDoc.Text) AndAlso CInt(Me.txtNumDoc.Text.Trim) > 0 Then
                    m_EventsEnabled = True
                    Me.ProcessTabKey(True)
                    m_EventsEnabled = False
                End If

            End With

        Catch ex As Exception
            MessageBox.Show($"Error en ayuda del {ex.TargetSite.Name}. {ex.Message}", "OnHelp", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            Me.Cursor = Cursors.Default
            m_EventsEnabled = True
        End Try

    End Sub

#Region "Eventos de la Ventana"

    Private Sub txtNumDoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNumDoc.KeyDown

        ' F4 goes to the same lookup as a double-click.
        If e.KeyCode = Keys.F4 Then
            OnHelp(sender, New EventArgs)
            Exit Sub
        End If

    End Sub

    Private Sub txtNumDoc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumDoc.KeyPress
        If Not (m_EventsEnabled) Then Return

        Try
            Me.Cursor = Cursors.WaitCursor
            m_EventsEnabled = False

            ' Lets through only digits and control characters such as Backspace. For example, '7'
            ' is typed, while 'a' and '-' are dropped by marking the key as handled.
            If Not (Char.IsDigit(e.KeyChar)) AndAlso Not (Char.IsControl(e.KeyChar)) Then e.Handled = True
        Catch ex As Exception
            MessageBox.Show("Error en el evento KeyPress del " & ex.TargetSite.Name & ". " & ex.Message, "KeyPress", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
            m_EventsEnabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Loads the document for the number entered when focus leaves the box, through
    ''' DoDocumentNumberKeyLeft. This is also the path OnHelp starts with ProcessTabKey.
    ''' </summary>
    Private Sub txtNumDoc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumDoc.Leave
        If Not (m_EventsEnabled) Then Return

        Try
            Me.Cursor = Cursors.WaitCursor
            m_EventsEnabled = False
            DoDocumentNumberKeyLeft()
            ' Exit Sub inside the Try still runs the Finally, so the progress bar is hidden and
            ' events are turned back on.
            Exit Sub
        Catch ex As Exception
            MessageBox.Show($"Error en el evento Leave del {ex.TargetSite.Name}. {ex.Message}", "Leave", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ProgressBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Me.Cursor = Cursors.Default
            m_EventsEnabled = True
        End Try

    End Sub

    Private Sub txtNumDoc_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumDoc.Enter
        ' Shows an entry prompt in the status area each time the number box gets focus.
        ShowProgressInfoMessage("Ingrese el código del documento")
    End Sub

    ''' <summary>
    ''' Public handler that child controls can raise to; it forwards their text to this control's
    ''' status message area.
    ''' </summary>
    Public Sub ControlMessaging(ByVal sender As Object, ByVal e As CLS_MessageEventArgs)
        ShowProgressInfoMessage(e.Message)
    End Sub

#End Region

End Class
End Namespace
