' A Windows Forms user control that shows one filter row inside a work panel: a field label, an
' operator combo that the user cannot change, and a value input. The row is built either from an
' existing CTRL_FILTRO, copying its label, operator list, field type and environment-variable
' choice, or from loose strings naming the filter, operator, field type, lookup table and lookup
' column. After construction, addControl must be called to fill the row and add it to the panel
' below the rows already there. While the value box has focus, the status bar shows the field
' description. F4 or a double click runs a distinct-value lookup against the book database and
' writes the chosen value into the box.
Namespace eBook
Public Class CTRL_SELFILTRO

    ''' <summary>
    ''' Builds a row that copies a CTRL_FILTRO; the loose string fields stay Nothing, so every later
    ''' method checks m_ctrlFiltro first.
    ''' </summary>
    Public Sub New(ByVal pnlAreatrabajo As Windows.Forms.Panel, ByVal ctrlFiltro As CTRL_FILTRO, ByVal stabar As Windows.Forms.StatusBar)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.pnlAreaTrabajo = pnlAreatrabajo
        m_ctrlFiltro = ctrlFiltro
        Me.stabar1 = stabar
    End Sub

    ''' <summary>
    ''' Builds a row from strings; m_ctrlFiltro stays Nothing, which sends addControl, the key
    ''' handlers and the lookup down their string-based branches. tablaAyuda and Campo feed the F4
    ''' lookup, which runs only when both are nonblank.
    ''' </summary>
    Public Sub New(ByVal pnlAreatrabajo As Windows.Forms.Panel, ByVal nomFiltro As String, ByVal descFiltro As String, ByVal Compara As String, ByVal tipoCampo As String, ByVal tablaAyuda As String, ByVal Campo As String, ByVal stabar As Windows.Forms.StatusBar)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.pnlAreaTrabajo = pnlAreatrabajo
        m_nomFiltro = nomFiltro
        m_descFiltro = descFiltro
        m_Compara = Compara
        m_Tabla = tablaAyuda
        m_CampoF4 = Campo
        m_tipoCampo = tipoCampo
        Me.stabar1 = stabar
    End Sub

    ''' <summary>
    ''' Its panel at index 1 shows the field description while the value box has focus and is
    ''' cleared when the box loses focus.
    ''' </summary>
    Private stabar1 As System.Windows.Forms.StatusBar

    ''' <summary>
    ''' Hosts the rows; addControl adds this control to it, and getContar counts its children to
    ''' place the row vertically.
    ''' </summary>
    Public Property pnlAreaTrabajo As System.Windows.Forms.Panel

#Region " Declaraciones "

    Private m_nomFiltro As String
    Private m_descFiltro As String
    Private m_tipoCampo As String
    Private m_Compara As String
    Private m_Tabla As String
    Private m_CampoF4 As String
    ''' <summary>
    ''' When set, this source filter takes precedence over the string fields in every method.
    ''' </summary>
    Private m_ctrlFiltro As CTRL_FILTRO

    Public Property nomFiltro() As String
        Get
            Return m_nomFiltro
        End Get
        Set(ByVal Value As String)
            m_nomFiltro = Value
        End Set
    End Property

    Public Property descFiltro() As String
        Get
            Return m_descFiltro
        End Get
        Set(ByVal Value As String)
            ' Also updates the label, so a change made after addControl shows at once.
            m_descFiltro = Value
            txtCampo.Text = m_descFiltro
        End Set
    End Property

    Public Property tipoCampo() As String
        Get
            Return m_tipoCampo
        End Get
        Set(ByVal Value As String)
            m_tipoCampo = Value
        End Set
    End Property

    Public Property Compara() As String
        Get
            Return m_Compara
        End Get
        Set(ByVal Value As String)
            m_Compara = Value
        End Set
    End Property

    Public Property TablaAyuda() As String
        Get
            Return m_Tabla
        End Get
        Set(ByVal Value As String)
            m_Tabla = Value
        End Set
    End Property

    Public Property nomCampo() As String
        Get
            Return m_CampoF4
        End Get
        Set(ByVal Value As String)
            m_CampoF4 = Value
        End Set
    End Property

    Public Property ctrlFiltro() As CTRL_FILTRO
        Get
            Return m_ctrlFiltro
        End Get
        Set(ByVal Value As CTRL_FILTRO)
            m_ctrlFiltro = Value
        End Set
    End Property

#End Region

#Region " Funciones y Subs "

    Public Sub addControl()
        Try
            If Me.m_ctrlFiltro Is Nothing Then
                ' The string path needs descFiltro and tipoCampo to be nonblank; if either is
                ' Nothing, Trim throws, the Catch shows the error, and the row is never added to
                ' the panel.
                If Me.m_descFiltro.Trim <> String.Empty AndAlso Me.m_tipoCampo.Trim <> String.Empty Then
                    If Not Me.pnlAreaTrabajo Is Nothing Then
                        txtCampo.Text = Me.m_descFiltro
                        ' The comparison string becomes the combo's only item, and the combo is
                        ' then disabled so the operator stays fixed.
                        Me.cboOperador.Items.Add(Me.m_Compara)
                        Me.cboOperador.Text = Me.m_Compara
                        Me.cboOperador.Enabled = False
                        ' A DateTime field type shows the date picker; any other type shows the
                        ' text box.
                        If Me.m_tipoCampo = "System.DateTime" OrElse Me.m_tipoCampo = "System.DateTime" Then
                            Me.dtpFiltro.Visible = True
                            Me.txtFiltro.Visible = False
                        Else
                            Me.dtpFiltro.Visible = False
                            Me.txtFiltro.Visible = True
                        End If
                    End If
                End If
            Else
                txtCampo.Text = Me.m_ctrlFiltro.txtCampo.Text
                ' Shares the source combo's data source and binding members, then copies its
                ' selected index so the same operator appears.
                Me.cboOperador.DataSource = Me.m_ctrlFiltro.cboOperador.DataSource
                Me.cboOperador.DisplayMember = Me.m_ctrlFiltro.cboOperador.DisplayMember
                Me.cboOperador.ValueMember = Me.m_ctrlFiltro.cboOperador.ValueMember
                Me.cboOperador.SelectedIndex = Me.m_ctrlFiltro.cboOperador.SelectedIndex
                Me.cboOperador.Enabled = False
                If Me.m_ctrlFiltro.tipoCampo = "System.DateTime" Then 'date
                    Me.dtpFiltro.Visible = True
                    Me.txtFiltro.Visible = False
                    ' Index 0 of the environment-variable combo means no variable; a higher index
                    ' is cast to eVariable, and that variable's current value preloads the picker,
                    ' but only if IsDate accepts it.
                    If Me.m_ctrlFiltro.EnvironmentVariablesComboBoxEdit.SelectedIndex > 0 Then
                        Dim VariableValue As Object = Common.EntityObjects.CLS_EnvironmentVariables.GetEnvironmentVariableValue(CType(Me.m_ctrlFiltro.EnvironmentVariablesComboBoxEdit.SelectedIndex, Common.EntityObjects.CLS_EnvironmentVariables.eVariable))
                        If Not (VariableValue Is Nothing) AndAlso IsDate(VariableValue) Then
                            Me.dtpFiltro.Value = CDate(VariableValue)
                        End If
                    End If
                Else
                    Me.dtpFiltro.Visible = False
                    Me.txtFiltro.Visible = True
                    If Me.m_ctrlFiltro.EnvironmentVariablesComboBoxEdit.SelectedIndex > 0 Then
                        Dim VariableValue As Object = Common.EntityObjects.CLS_EnvironmentVariables.GetEnvironmentVariableValue(CType(Me.m_ctrlFiltro.EnvironmentVariablesComboBoxEdit.SelectedIndex, Common.EntityObjects.CLS_EnvironmentVariables.eVariable))
                        ' For non-date fields, any non-Nothing variable value is written as text.
                        If Not (VariableValue Is Nothing) Then
                            Me.txtFiltro.Text = VariableValue.ToString()
                        End If
                    End If
                End If
            End If

            ' X is fixed at 25, and Y is the row count times the row height plus 20; with a height
            ' of 30 and two rows already present, Y = 2*30+20 = 80. The count is taken before the
            ' Add, so the new row does not count itself.
            Me.Location = New Point(25, Me.getContar * Me.Height + 20)
            Me.pnlAreaTrabajo.Controls.Add(Me)
        Catch ex As Exception
            MessageBox.Show("Cod.       : Control SelFiltro." & ex.TargetSite.Name & vbCrLf & "Error  : " & ex.Message, "Error de Sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' For Decimal fields, any key that is neither a number character nor a control character such
    ''' as backspace is swallowed, so separators and signs cannot be typed either. The field type
    ''' comes from m_ctrlFiltro when it is present.
    ''' </summary>
    Private Sub SelFiltro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFiltro.KeyPress

        If Not Me.m_ctrlFiltro Is Nothing Then
            If Me.m_ctrlFiltro.tipoCampo = "System.Decimal" Then
                If Not Char.IsNumber(e.KeyChar) Then
                    If Not Char.IsControl(e.KeyChar) Then : e.Handled = True : End If
                End If
            End If
        Else
            If Me.m_tipoCampo = "System.Decimal" Then
                If Not Char.IsNumber(e.KeyChar) Then
                    If Not Char.IsControl(e.KeyChar) Then : e.Handled = True : End If
                End If
            End If
        End If

    End Sub

    Private Sub SelFiltro_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFiltro.KeyDown
        ' Only F4 opens the lookup; other keys pass through.
        Me.addControlF4(e)
    End Sub

    Private Sub SelFiltro_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFiltro.GotFocus
        Try
            If Not Me.m_ctrlFiltro Is Nothing Then
                ' Shows the source filter's description; on the string path, text is shown only
                ' when a lookup table is set.
                Me.stabar1.Panels(1).Text = "Campo: " & Me.m_ctrlFiltro.descCampos
            Else
                If Me.m_Tabla.Trim <> String.Empty Then
                    Me.stabar1.Panels(1).Text = "Campo: " & Me.m_descFiltro
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Cod.: Control SelFiltro." & ex.TargetSite.Name & vbCrLf & "Msg: " & ex.Message, "Error de Sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub SelFiltro_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFiltro.Leave
        Try
            Me.stabar1.Panels(1).Text = String.Empty
        Catch ex As Exception
            MessageBox.Show("Cod.: Control SelFiltro." & ex.TargetSite.Name & vbCrLf & "Msg: " & ex.Message, "Error de Sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub SelFiltro_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFiltro.DoubleClick
        CFun_Ayuda_F4()
    End Sub

    Private Sub addControlF4(ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            If e.KeyCode = Keys.F4 Then
                CFun_Ayuda_F4()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CFun_Ayuda_F4()
        Try
            If Not Me.m_ctrlFiltro Is Nothing Then
                ' Selects the distinct values of the filter column, ordered by that column, from
                ' the header table when tipoSec is "E" and from the detail table otherwise.
                Dim Tabla As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("select distinct " & Me.m_ctrlFiltro.nomCampo & " from " & IIf(Me.m_ctrlFiltro.tipoSec = "E", Me.m_ctrlFiltro.Tab_Enc, Me.m_ctrlFiltro.Tab_Det) & " order by " & Me.m_ctrlFiltro.nomCampo, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                If Tabla Is Nothing Then Exit Sub
                If Tabla.Rows.Count > 0 Then
                    ' ayudaF4x_ offers the rows for choosing, with the description as title and
                    ' column header; a Nothing result means nothing was chosen, and the box keeps
                    ' its text.
                    Dim Row As DataRow = LORVAVEX.EVRERA.Funciones.ayudaF4x_(Tabla, String.Empty, "Ayuda -> " & Me.m_ctrlFiltro.descCampos, Me.m_ctrlFiltro.nomCampo, Me.m_ctrlFiltro.descCampos, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
                    If Row Is Nothing Then Exit Sub
                    txtFiltro.Text = Row(Me.m_ctrlFiltro.nomCampo).ToString.Trim
                End If
            Else
                If Me.m_Tabla.Trim <> String.Empty AndAlso Me.m_CampoF4.Trim <> String.Empty Then
                    ' Runs the same query against m_Tabla and m_CampoF4; it is skipped when either
                    ' is blank.
                    Dim Tabla As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("select distinct " & Me.m_CampoF4 & " from " & Me.m_Tabla & " order by " & Me.m_CampoF4, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                    If Tabla Is Nothing Then Exit Sub
                    If Tabla.Rows.Count > 0 Then
                        Dim Row As DataRow = LORVAVEX.EVRERA.Funciones.ayudaF4x_(Tabla, String.Empty, "Ayuda -> " & Me.m_descFiltro, Me.m_CampoF4, Me.m_descFiltro, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
                        If Row Is Nothing Then Exit Sub
                        txtFiltro.Text = Row(Me.m_CampoF4).ToString.Trim
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Cod.       : Control SelFiltro." & ex.TargetSite.Name & vbCrLf & "Error  : " & ex.Message, "Error de Sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns how many rows the panel already holds. It expects the panel to contain only
    ''' CTRL_SELFILTRO rows, since each child is cast to that type.
    ''' </summary>
    Private Function getContar() As Integer
        Try
            Dim contar As Integer = 0
            For Each CTRL As CTRL_SELFILTRO In Me.pnlAreaTrabajo.Controls
                contar += 1
            Next
            Return contar
        Catch ex As Exception
            MessageBox.Show("Cod.: Control SelFiltro." & ex.TargetSite.Name & vbCrLf & "Msg: " & ex.Message, "Error de Sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

#End Region

End Class
End Namespace
