' Collects the parameter values a report needs before it runs. On first load the form takes the
' report's SQL and builds a book-info control, a prompts panel and, when filter rows exist, a
' filters panel inside the work area, then sizes itself to fit them. Values from session variables
' and from arg1/arg2 are queued in m_varValues and copied, in order, into empty visible prompt
' boxes and then into empty non-"F" filter boxes. If no required box is still empty, the book
' table replacements run and Generar is clicked automatically; otherwise the user fills the boxes
' and clicks it. A successful Generar updates the books, sets SELECCIONOK and closes the form,
' while the prompts panel's update event keeps m_sQuery in step with its modified query.
Imports LORVAVEX.EVRERA.CoreFoundation
Imports LORVAVEX.EVRERA.Forms
Imports DevExpress

Namespace eBook
Public Class frmInputReportQuestions
    Inherits LORVAVEX.EVRERA.Forms.Generic.FRM_EBook_Grl1

#Region "Variables Privadas"
    Private m_objReport As CLS_Reportes
    Private m_dtFilters As DataTable
    ''' <summary>
    ''' Only btnGenerar_Click sets this to True, after filter validation passes, so closing the form
    ''' any other way leaves it False.
    ''' </summary>
    Private m_blnSeleccionOK As Boolean = False
    Private m_ctrlFilters As CTRL_PNLFILTROS
    Private m_sQuery As String
    Private m_sSessionId As String
    Public m_arg1 As String
    Private m_arg2 As String
    ''' <summary>
    ''' Guards the Load handler so the controls are built and values applied only once, even if Load
    ''' fires again.
    ''' </summary>
    Private m_bLoad As Boolean = True
    Private m_ctrlBookInfo As CTRL_REPORTBOOKSINFO
    Private m_ctrlPnlPrompts As CTRL_PNLBOOKPROMPTS
    ''' <summary>
    ''' The initial capacity of 10 sets how many session variables (arg01 to arg10) GetFormVariables
    ''' reads. Count grows only with non-empty values, plus arg1 and arg2, so the list ends up
    ''' holding 0 to 12 entries.
    ''' </summary>
    Private m_varValues As ArrayList = New ArrayList(10)
#End Region

#Region "Constructores"
    ''' <summary>
    ''' Only stores the report and filter table; no controls are built until Load.
    ''' </summary>
    Public Sub New(ByVal objReport As CLS_Reportes, ByVal dtFilters As DataTable)
        MyBase.New()
        InitializeComponent()
        m_objReport = objReport
        m_dtFilters = dtFilters
    End Sub
#End Region

#Region "Propiedades"
    Public Property objReport() As CLS_Reportes
        Get
            Return m_objReport
        End Get
        Set(ByVal Value As CLS_Reportes)
            m_objReport = Value
        End Set
    End Property
    Public Property dtFilters() As DataTable
        Get
            Return m_dtFilters
        End Get
        Set(ByVal Value As DataTable)
            m_dtFilters = Value
        End Set
    End Property
    Public ReadOnly Property SELECCIONOK() As Boolean
        Get
            Return m_blnSeleccionOK
        End Get
    End Property
    Public Property CTRL_FILTERS() As CTRL_PNLFILTROS
        Get
            Return m_ctrlFilters
        End Get
        Set(ByVal Value As CTRL_PNLFILTROS)
            m_ctrlFilters = Value
        End Set
    End Property
    Public Property CTRL_PNLBOOKINFO() As CTRL_REPORTBOOKSINFO
        Get
            Return m_ctrlBookInfo
        End Get
        Set(ByVal Value As CTRL_REPORTBOOKSINFO)
            m_ctrlBookInfo = Value
        End Set
    End Property
    Public Property CTRL_PNLBOOKPROMPTS() As CTRL_PNLBOOKPROMPTS
        Get
            Return m_ctrlPnlPrompts
        End Get
        Set(ByVal Value As CTRL_PNLBOOKPROMPTS)
            m_ctrlPnlPrompts = Value
        End Set
    End Property
    Public Property REPORTQUERY() As String
        Get
            Return m_sQuery
        End Get
        Set(ByVal Value As String)
            m_sQuery = Value
        End Set
    End Property
    ''' <summary>
    ''' Must be set before the form loads, because GetFormVariables reads it during Load.
    ''' </summary>
    Public WriteOnly Property SessionId() As String
        Set(ByVal Value As String)
            m_sSessionId = Value
        End Set
    End Property
    ''' <summary>
    ''' Should hold a string, even an empty one, before Load, since GetFormVariables calls Trim on
    ''' it.
    ''' </summary>
    Public Property arg1() As String
        Get
            Return m_arg1
        End Get
        Set(ByVal Value As String)
            m_arg1 = Value
        End Set
    End Property
    ''' <summary>
    ''' Same rule as arg1; its value is queued after arg1's.
    ''' </summary>
    Public Property arg2() As String
        Get
            Return m_arg2
        End Get
        Set(ByVal Value As String)
            m_arg2 = Value
        End Set
    End Property

#End Region

#Region "Métodos Privados"
    ''' <summary>
    ''' Runs the whole setup sequence: panels are created, the form is sized, queued values are
    ''' placed, and the report is generated automatically when every required box has text.
    ''' </summary>
    Private Sub frmInputReportQuestions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If m_bLoad Then
                m_bLoad = False
                Me.cursor = Cursors.waitCursor
                If Not (m_objReport Is Nothing) Then
                    m_sQuery = m_objReport.SentenciaSql
                    If m_sQuery.Trim <> String.Empty Then
                        ' Collapses doubled single quotes stored in the report SQL, so a stored
                        ' "name = ''X''" becomes "name = 'X'".
                        m_sQuery = Replace(m_sQuery.Trim, "''", "'")
                        ' A book-info control set through CTRL_PNLBOOKINFO before Load is reused;
                        ' otherwise one is built from the report's Cadena with height 0 so it adds
                        ' nothing to the form height.
                        If m_ctrlBookInfo Is Nothing Then
                            m_ctrlBookInfo = New CTRL_REPORTBOOKSINFO(m_objReport.Cadena, pnlAreaTrabajo)
                            Me.m_ctrlBookInfo.addControl()
                            Me.m_ctrlBookInfo.Height = 0
                        End If
                        ' The prompts panel takes m_ctrlBookInfo.BOOKS, so the book-info control
                        ' must exist before this line.
                        Me.m_ctrlPnlPrompts = New CTRL_PNLBOOKPROMPTS(Me.m_ctrlBookInfo.BOOKS, pnlAreaTrabajo, m_objReport.Id, m_sQuery)
                        Me.m_ctrlPnlPrompts.addControl()
                        AddHandler Me.m_ctrlPnlPrompts.Mi_UpdateBooks, New CTRL_PNLBOOKPROMPTS.Mi_UpdateBooksEventHandler(AddressOf Mi_ctrlPnlPrompts)
                        ' The filter panel is created only when a table with at least one row was
                        ' given; otherwise CTRL_FILTERS stays Nothing and the filter loops below
                        ' are skipped.
                        If Not (m_dtFilters Is Nothing) AndAlso m_dtFilters.Rows.Count > 0 Then
                            m_ctrlFilters = New CTRL_PNLFILTROS(m_dtFilters, pnlAreaTrabajo)
                            m_ctrlFilters.addControl()
                        End If
                        ' Called after every panel is added so their heights are known.
                        Me.SetFormHeight()
                        Call GetFormVariables()

                        ' Values must be gathered by GetFormVariables first; SetControlValues only
                        ' consumes m_varValues.
                        Call SetControlValues()
                        If evalControlsWithValue() Then
                            Me.m_ctrlPnlPrompts.ExecuteBookTableReplacements(False)
                            Me.btnGenerar.PerformClick()
                        End If
                    Else
                        MessageBox.Show("El reporte no tiene definida la sentencia Sql base", "No se puede continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Me.close()
                    End If
                Else
                    ' Without a report the warning is shown but the form is not closed.
                    MessageBox.Show("No se ha definido el reporte base", "No se puede continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Se generó el siguiente error: " & ex.TargetSite.Name & "...." & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.cursor = Cursors.default
        End Try
    End Sub
    ''' <summary>
    ''' Only filters are validated here; prompt boxes left empty do not block generation.
    ''' </summary>
    Private Sub btnGenerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerar.Click
        Try
            Me.cursor = Cursors.waitCursor
            If SetFilterControls() Then
                Me.m_ctrlBookInfo.UpdateBooks()
                Me.m_blnSeleccionOK = True
                Me.close()
            End If
        Catch ex As Exception
            MessageBox.Show("Se generó el siguiente error: " & ex.TargetSite.Name & "...." & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.cursor = Cursors.default
        End Try
    End Sub
    ''' <summary>
    ''' Base height 200 plus each existing panel's height: book info 0, prompts 150 and filters 90
    ''' give 440.
    ''' </summary>
    Private Sub SetFormHeight()
        Me.Height = 200
        If Not Me.m_ctrlBookInfo Is Nothing Then
            Me.Height += Me.m_ctrlBookInfo.Height
        End If
        If Not Me.m_ctrlPnlPrompts Is Nothing Then
            Me.Height += Me.m_ctrlPnlPrompts.Height
        End If
        If Not Me.m_ctrlFilters Is Nothing Then
            Me.Height += Me.m_ctrlFilters.Height
        End If
    End Sub
    Private Sub GetFormVariables()
        Try
            ' The id must be non-empty, numeric and above zero: "12" is read, while "0" or "abc"
            ' skips the session lookup and only arg1/arg2 are queued.
            If Not Me.m_sSessionId Is Nothing AndAlso Me.m_sSessionId.Trim <> String.Empty AndAlso IsNumeric(Me.m_sSessionId) AndAlso CInt(Me.m_sSessionId) > 0 Then
                Dim objSession As New CLS_SESS_VARS(Me.m_sSessionId)
                If objSession.getSessionId <> 0 Then
                    Dim sValue As String
                    Dim bFound As Boolean
                    Dim iInt As Integer
                    For iInt = 0 To Me.m_varValues.Capacity - 1
                        ' Variable names come from Format(iInt + 1, "00"), giving arg01 to arg10.
                        ' Empty values are skipped, so later ones shift forward and the order
                        ' follows the names, not the positions.
                        sValue = objSession.getVar("arg" & Format(iInt + 1, "00"), bFound)
                        If sValue.Length > 0 Then Me.m_varValues.Add(sValue)
                    Next
                End If
            End If
            ' arg1 and arg2 always go after any session values, so they fill the boxes left over
            ' once those values are used.
            If Not Me.arg1.Trim = String.Empty Then Me.m_varValues.Add(Me.arg1.Trim)
            If Not Me.arg2.Trim = String.Empty Then Me.m_varValues.Add(Me.arg2.Trim)
        Catch ex As Exception
            MessageBox.Show("Se generó el siguiente error: " & ex.TargetSite.Name & "...." & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Ix walks m_varValues in step with the boxes. Prompts are filled before filters, only empty
    ''' boxes take a value, and the method exits once the last value is used. With 3 values, 2 empty
    ''' prompts and 2 empty filters, the prompts get values 0 and 1, the first filter gets value 2,
    ''' and the second filter stays empty.
    ''' </summary>
    Private Sub SetControlValues()
        Dim Ix As Integer = 0
        Try
            If Not Me.m_varValues Is Nothing AndAlso Me.m_varValues.Count > 0 Then
                If Not Me.m_ctrlPnlPrompts Is Nothing Then
                    For Each ctrl As Control In Me.m_ctrlPnlPrompts.panelTools.Controls
                        ' An exact type match, so controls of a type derived from CTRL_REPPROMPT
                        ' are not filled.
                        If GetType(CTRL_REPPROMPT).Equals(ctrl.GetType) Then
                            If CType(ctrl, CTRL_REPPROMPT).Visible Then
                                For Each ctrlchild As CTRL_SELPROMPT In CType(ctrl, CTRL_REPPROMPT).panelPrompt.Controls
                                    If ctrlchild.Visible Then
                                        If ctrlchild.txtPrompt.Text.Trim = String.Empty Then
                                            ctrlchild.txtPrompt.Text = Me.m_varValues.Item(Ix)
                                            If Ix + 1 < Me.m_varValues.Count Then
                                                Ix += 1
                                            Else
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If
                If CTRL_FILTERS IsNot Nothing Then
                    For Each ctrlChild As CTRL_SELFILTRO In CTRL_FILTERS.pnlAreaTrabajo.Controls
                        If ctrlChild.ctrlFiltro IsNot Nothing Then
                            ' Filters of type "F" are never filled here, and evalControlsWithValue
                            ' and SetFilterControls never require them.
                            If ctrlChild.ctrlFiltro.tipoCampo <> "F" AndAlso ctrlChild.txtFiltro.Text.Trim = String.Empty Then
                                ctrlChild.txtFiltro.Text = Me.m_varValues.Item(Ix)
                                If Ix + 1 >= Me.m_varValues.Count Then
                                    Exit Sub
                                Else
                                    Ix += 1
                                End If
                            End If
                        ElseIf ctrlChild.tipoCampo <> "F" AndAlso ctrlChild.txtFiltro.Text.Trim = String.Empty Then
                            ctrlChild.txtFiltro.Text = Me.m_varValues.Item(Ix)
                            If Ix + 1 >= Me.m_varValues.Count Then
                                Exit Sub
                            Else
                                Ix += 1
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Se generó el siguiente error: " & ex.TargetSite.Name & "...." & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only if every visible prompt box and every non-"F" filter box has text, using
    ''' the same rules SetControlValues fills by. After an exception the message is shown and the
    ''' function falls through to its default False, so auto-generation is skipped.
    ''' </summary>
    Private Function evalControlsWithValue() As Boolean
        Try
            If Not Me.m_ctrlPnlPrompts Is Nothing Then
                For Each ctrl As Control In Me.m_ctrlPnlPrompts.panelTools.Controls
                    If GetType(CTRL_REPPROMPT).Equals(ctrl.GetType) Then
                        If CType(ctrl, CTRL_REPPROMPT).Visible Then
                            For Each ctrlchild As CTRL_SELPROMPT In CType(ctrl, CTRL_REPPROMPT).panelPrompt.Controls
                                If ctrlchild.Visible Then
                                    If ctrlchild.txtPrompt.Text.Trim = String.Empty Then Return False
                                End If
                            Next
                        End If
                    End If
                Next
            End If
            If Not CTRL_FILTERS Is Nothing Then
                For Each ctrlChild As CTRL_SELFILTRO In CTRL_FILTERS.pnlAreaTrabajo.Controls
                    If Not ctrlChild.ctrlFiltro Is Nothing Then
                        If ctrlChild.ctrlFiltro.tipoCampo <> "F" AndAlso ctrlChild.txtFiltro.Text.Trim = String.Empty Then
                            Return False
                        End If
                    Else
                        If ctrlChild.tipoCampo <> "F" AndAlso ctrlChild.txtFiltro.Text.Trim = String.Empty Then
                            Return False
                        End If

                    End If
                Next
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("Se generó el siguiente error: " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Stops at the first empty non-"F" filter, warns, focuses its text box and returns False.
    ''' After an exception the default False is returned, so Generar does not close the form.
    ''' </summary>
    Private Function SetFilterControls() As Boolean
        Try
            If Not Me.CTRL_FILTERS Is Nothing Then
                For Each ctrlChild As CTRL_SELFILTRO In CTRL_FILTERS.pnlAreaTrabajo.Controls
                    If Not ctrlChild.ctrlFiltro Is Nothing Then
                        If ctrlChild.ctrlFiltro.tipoCampo <> "F" AndAlso ctrlChild.txtFiltro.Text.Trim = String.Empty Then
                            MessageBox.Show("Debe especificar valores para todos los controles de búsqueda y selección de información", "Control Faltante", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ctrlChild.txtFiltro.Focus()
                            Return False
                        End If
                    Else
                        If ctrlChild.tipoCampo <> "F" AndAlso ctrlChild.txtFiltro.Text.Trim = String.Empty Then
                            MessageBox.Show("Debe especificar valores para todos los controles de búsqueda y selección de información", "Control Faltante", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ctrlChild.txtFiltro.Focus()
                            Return False
                        End If
                    End If
                Next
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("Se generó el siguiente error: " & ex.TargetSite.Name & "...." & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Handles the prompts panel's update event by copying its MODIFYQUERY into m_sQuery.
    ''' </summary>
    Private Sub Mi_ctrlPnlPrompts(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Only a sender of exactly CTRL_PNLBOOKPROMPTS is accepted; other senders are ignored.
            If GetType(CTRL_PNLBOOKPROMPTS).Equals(sender.GetType) Then
                ' The comparison ignores case, so "select a" against "SELECT A" changes nothing.
                ' When they do differ, the stored query becomes the trimmed, upper-cased modified
                ' query.
                If Me.m_sQuery.Trim.ToUpper <> CType(sender, CTRL_PNLBOOKPROMPTS).MODIFYQUERY.Trim.ToUpper Then Me.m_sQuery = CType(sender, CTRL_PNLBOOKPROMPTS).MODIFYQUERY.Trim.ToUpper
            End If
        Catch ex As Exception
            MessageBox.Show("Se generó el siguiente error: " & ex.TargetSite.Name & "...." & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region


End Class
End Namespace
