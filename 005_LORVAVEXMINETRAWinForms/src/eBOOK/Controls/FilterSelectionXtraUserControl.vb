' Represents one filter in a stack of filter rows: the caller sets its properties, then AddControl
' fills the operator lookup, picks a date or a text editor from FieldType and docks the control
' into a scrollable container. Value help opens on F4, a double-click or the editor button. It
' either lists one column of a database table or passes the work to CLS_PERFORMHELP, optionally
' narrowed by the current value of a sibling filter in the same container. The properties must be
' set before AddControl runs, because it reads them once to configure the editors.
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook.Controls
Public Class FilterSelectionXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl
    Private _SoloLectura As Boolean
    Private _Obligatorio As Boolean
    Private _FilterName As String
    Private _FilterPrompt As String
    Private _FieldType As String
    Private _CompareOperator As String
    Private _FieldTableName As String
    Private _FieldName As String
    Private _HelpId As Integer
    ''' <summary>
    ''' Starts as Entrada because the constructor assigns it before InitializeComponent.
    ''' </summary>
    Private _Direction As eDirection
    ''' <summary>
    ''' Becomes True only inside SetDefaultValue, and only when the given value passed that method's
    ''' type check.
    ''' </summary>
    Private _ParameterHasBeenGiven As Boolean
    ''' <summary>
    ''' Holds the FilterName of another filter in the same container. PerformHelp reads that
    ''' filter's current value to narrow this filter's help list.
    ''' </summary>
    Private _FiltroPadre As String
    Private _ayudamultiple As Boolean
#Region "Constructores"
    Public Sub New()
        MyBase.New
        Direction = eDirection.Entrada

        Call Me.InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
    End Sub
#End Region
#Region "Propiedades"

    Public Property SoloLectura() As Boolean
        Get
            Return Me._SoloLectura
        End Get
        Set(ByVal value As Boolean)
            Me._SoloLectura = value
            ' This setter can only switch read-only on. Assigning False stores the flag but leaves
            ' both editors as they were.
            If Me.SoloLectura = True Then
                DirectCast(Me.dteValue.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).ReadOnly = True
                DirectCast(Me.txtValue.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).ReadOnly = True
            End If
        End Set
    End Property

    Public Property Obligatorio() As Boolean
        Get
            Return Me._Obligatorio
        End Get
        Set(ByVal value As Boolean)
            Me._Obligatorio = value
        End Set
    End Property

    Public Property FilterName() As String
        Get
            Return Me._FilterName
        End Get
        Set(ByVal value As String)
            Me._FilterName = value
        End Set
    End Property

    Public Property FilterPrompt() As String
        Get
            Return Me._FilterPrompt
        End Get
        Set(ByVal value As String)
            Me._FilterPrompt = value
        End Set
    End Property

    Public Property FieldType() As String
        Get
            Return Me._FieldType
        End Get
        Set(ByVal value As String)
            Me._FieldType = value
        End Set
    End Property

    Public Property CompareOperator() As String
        Get
            Return Me._CompareOperator
        End Get
        Set(ByVal value As String)
            Me._CompareOperator = value
        End Set
    End Property

    Public Property FieldTableName() As String
        Get
            Return Me._FieldTableName
        End Get
        Set(ByVal value As String)
            Me._FieldTableName = value
        End Set
    End Property

    Public Property FieldName() As String
        Get
            Return Me._FieldName
        End Get
        Set(ByVal value As String)
            Me._FieldName = value
        End Set
    End Property

    Public Property HelpId() As Integer
        Get
            Return Me._HelpId
        End Get
        Set(ByVal value As Integer)
            Me._HelpId = value
        End Set
    End Property

    Public Property Direction() As eDirection
        Get
            Return Me._Direction
        End Get
        Set(ByVal value As eDirection)
            Me._Direction = value
        End Set
    End Property
    Public Property ParameterHasBeenGiven() As Boolean
        Get
            Return Me._ParameterHasBeenGiven
        End Get
        Set(ByVal value As Boolean)
            Me._ParameterHasBeenGiven = value
        End Set
    End Property
    Public Property FiltroPadre() As String
        Get
            Return Me._FiltroPadre
        End Get
        Set(ByVal value As String)
            Me._FiltroPadre = value
        End Set
    End Property
    Public Property AyudaMultiple() As Boolean
        Get
            Return Me._ayudamultiple
        End Get
        Set(ByVal value As Boolean)
            Me._ayudamultiple = value
        End Set
    End Property
    Public Property id() As Integer
#End Region
#Region "Métodos"
    ''' <summary>
    ''' Returns True once the control has been added. If any step throws, the error is shown and the
    ''' function returns the default False.
    ''' </summary>
    Public Function AddControl(ByVal FilterContainer As DevExpress.XtraEditors.XtraScrollableControl) As Boolean
        Try
            ' Operator rows are appended on every call, so calling AddControl twice on the same
            ' instance lists each operator twice.
            Me.GeneraOperadores()
            Me.lkpOperator.Properties.DataSource = Me.dtOperadores
            ' The first column of dtOperadores supplies the stored value and the second the
            ' caption, so CompareOperator must be one of the value strings such as ">=" or "Like".
            Me.lkpOperator.Properties.ValueMember = Me.dtOperadores.Columns(0).ColumnName
            Me.lkpOperator.Properties.DisplayMember = Me.dtOperadores.Columns(1).ColumnName
            'Set prompt
            Me.txtPrompt.Text = Me.FilterPrompt
            'If Control is not optional, then the foreground text color must be red
            If Me.Obligatorio = True Then
                Me.txtPrompt.ForeColor = Color.Red
            End If
            'Set Operator
            Me.lkpOperator.EditValue = Me.CompareOperator
            'if the comparison operator was not found (is empty) then the lookup is not visible
            If String.IsNullOrEmpty(Me.lkpOperator.Text.Trim) Then
                ' The lookup shows an empty Text when EditValue matches no row. For example, a
                ' CompareOperator of "between" is not among the generated values, so the operator
                ' box is hidden.
                Me.lkpOperator.Visible = False
            End If
            'Si es fecha mostrar selector de fecha otherwise string
            If String.Compare(Me.FieldType, "Date", True) = 0 Then
                Me.dteValue.Visible = True
                Me.txtValue.Visible = False
            Else
                Me.dteValue.Visible = False
                Me.txtValue.Visible = True
            End If

            ' Help is offered when HelpId is non-zero or when both FieldTableName and FieldName
            ' are filled. A table name alone, with no field name, still hides the button.
            If Me.HelpId = 0 AndAlso (String.IsNullOrEmpty(Me.FieldTableName) OrElse String.IsNullOrEmpty(Me.FieldName)) Then
                ' The button is hidden only when neither HelpId nor a table lookup set through
                ' FieldTableName and FieldName is available.
                Me.txtValue.Properties.Buttons.Item(0).Visible = False
            End If
            'Put control inside the panel
            Me.Dock = DockStyle.Top
            FilterContainer.Controls.Add(Me)
            ' Docked controls are laid out from the back of the z-order. Bringing each new filter
            ' to the front docks it last, so filters appear top to bottom in the order they were
            ' added.
            Me.BringToFront()
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Concat("Error in ", ex.TargetSite.Name, " :: ", ex.Message), "")
        End Try
    End Function
    ''' <summary>
    ''' FieldType must be set first, because Trim on a Nothing FieldType throws here and nothing
    ''' catches it. A date or numeric default that fails IsDate or IsNumeric is ignored, and
    ''' ParameterHasBeenGiven keeps its value. Any other field type accepts the value as is.
    ''' </summary>
    Public Sub SetDefaultValue(ByVal DefaultValue As Object)
        Select Case Me.FieldType.Trim.ToUpper
            Case "DATE"
                If IsDate(DefaultValue) Then
                    Me.dteValue.EditValue = DefaultValue
                    Me.ParameterHasBeenGiven = True
                End If
            Case "NUMERIC"
                If IsNumeric(DefaultValue) Then
                    Me.txtValue.EditValue = DefaultValue
                    Me.ParameterHasBeenGiven = True
                End If
            Case Else
                Me.txtValue.EditValue = DefaultValue
                Me.ParameterHasBeenGiven = True
        End Select
    End Sub
    Private Function GeneraOperadores() As Boolean
        Try
            Dim dr As DataRow
            dr = Me.dtOperadores.NewRow
            dr("ColOPValue") = ">"
            dr("ColOpCaption") = "es mayor que"
            Me.dtOperadores.Rows.Add(dr)

            dr = Me.dtOperadores.NewRow
            dr("ColOPValue") = ">="
            dr("ColOpCaption") = "es mayor o igual que"
            Me.dtOperadores.Rows.Add(dr)

            dr = Me.dtOperadores.NewRow
            dr("ColOPValue") = "="
            dr("ColOpCaption") = "es igual a"
            Me.dtOperadores.Rows.Add(dr)

            dr = Me.dtOperadores.NewRow
            dr("ColOPValue") = "<="
            dr("ColOpCaption") = "es menor o igual que"
            Me.dtOperadores.Rows.Add(dr)

            dr = Me.dtOperadores.NewRow
            dr("ColOPValue") = "<"
            dr("ColOpCaption") = "es menor que"
            Me.dtOperadores.Rows.Add(dr)

            dr = Me.dtOperadores.NewRow
            dr("ColOPValue") = "<>"
            dr("ColOpCaption") = "no es igual a"
            Me.dtOperadores.Rows.Add(dr)
            ' The second test is negated, so "Like" is added for every FieldType except "Memo",
            ' compared case-insensitively. For example, "Date" and "Numeric" both receive it,
            ' while "MEMO" does not.
            If String.Compare(Me.FieldType, "Text", True) = 0 OrElse Not String.Compare(Me.FieldType, "Memo", True) = 0 Then
                dr = Me.dtOperadores.NewRow
                dr("ColOPValue") = "Like"
                dr("ColOpCaption") = "cumpla con el modelo"
                Me.dtOperadores.Rows.Add(dr)
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("Error en [GeneraOperadores]: " + ex.TargetSite.Name + " :: " + ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' For numeric fields only digits and control keys such as Backspace get through. A decimal
    ''' point or a minus sign is swallowed, and text pasted into the box does not pass through
    ''' KeyPress.
    ''' </summary>
    Private Sub CheckIfNumeric(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtValue.KeyPress
        If String.Compare(Me.FieldType, "numeric", True) = 0 AndAlso Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub
    Private Sub GetSelectionHelp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles txtValue.KeyDown
        If e.KeyCode = Keys.F4 Then
            Me.PerformHelp()
        End If
    End Sub
    Private Sub ShowProgramMessage(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtValue.GotFocus
        Try
            ' This test needs only a table name or a positive HelpId, unlike the button rule in
            ' AddControl, which also requires FieldName.
            If Not String.IsNullOrEmpty(FieldTableName) OrElse Me.HelpId > 0 Then
                Me.SetProgramMessage("Proporcione " + Me.FilterPrompt)
            End If
        Catch ex As Exception
            MessageBox.Show("Error in [ShowProgramMessage]: " + ex.TargetSite.Name + " :: " + ex.Message, "")
        End Try
    End Sub
    Private Sub ClearProgramMessage(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtValue.Leave
        Call Me.SetProgramMessage(String.Empty)
    End Sub
    Private Sub txtValue_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.DoubleClick
        Me.PerformHelp()
    End Sub
    Private Sub txtValue_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtValue.ButtonClick
        Me.PerformHelp()
    End Sub
    ''' <summary>
    ''' The table lookup takes precedence. The HelpId path runs only when FieldTableName or
    ''' FieldName is empty.
    ''' </summary>
    Private Sub PerformHelp()
        If Not String.IsNullOrEmpty(Me.FieldTableName) AndAlso Not String.IsNullOrEmpty(Me.FieldName) Then
            ' The column and table names are inserted directly into the query text. For example,
            ' FieldName "Codigo" and FieldTableName "Clientes" give "SELECT Codigo FROM Clientes",
            ' run on CONFIG.SystemConnectionString.
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT {0} FROM {1}", Me.FieldName, Me.FieldTableName), CONFIG.SystemConnectionString)
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                If String.IsNullOrEmpty(Me.FilterPrompt) Then
                    ' This changes the public FilterPrompt permanently, so later help titles and
                    ' program messages also use the field name.
                    Me.FilterPrompt = Me.FieldName
                End If
                Dim dr As DataRow = Funciones.ayudaF4x_(dt, String.Empty, String.Format("Seleccione {0}", Me.FilterPrompt), Me.FieldName, Me.FilterPrompt, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
                If Not dr Is Nothing Then
                    ' Only the chosen row's FieldName column is copied, trimmed, into the text
                    ' box. Cancelling the selection leaves the current text unchanged.
                    Me.txtValue.Text = dr.Item(Me.FieldName).ToString.Trim
                End If
            End If
        ElseIf Me.HelpId > 0 Then
            Dim Help As CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo = New CoreFoundation.eBook.BusinessLayer.CLS_HELP().GetHelp(Me.HelpId)
            Dim strFilter As String = String.Empty
            If Not Help Is Nothing AndAlso Help.FilterId > 0 Then
                Dim objHelpFilters As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters(Help.FilterId)
                If Not String.IsNullOrEmpty(Me.FiltroPadre) Then
                    Dim al As New ArrayList
                    ' The parent filter's value is handed over as a one-element list. It may be
                    ' Nothing if no sibling carries that FilterName.
                    al.Add(Me.GetFilterActualValue(Me.FiltroPadre))
                    objHelpFilters.FillFilter(al)
                End If
                strFilter = CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters.GenerateFilterString(objHelpFilters.FilterCollection, True)
                ' The filter id is cleared after strFilter has been built, so the help object
                ' carries no filter id of its own when it is handed on.
                Help.FilterId = 0
            End If
            'Se agrego un parámetro opcional IdFilter
            Dim helpPerformer As CLS_PERFORMHELP = New CLS_PERFORMHELP(Me.txtValue, Help, Me.AyudaMultiple, strFilter, 0)
            helpPerformer.PerformHelp()
        End If
    End Sub
    Public Function SetProgramMessage(ByVal Message As String) As Boolean
        Dim frm As eBookGeneralRibbonForm = Nothing
        ' The message reaches the screen only when the hosting form is an eBookGeneralRibbonForm.
        ' On any other form, or before the control has a form, nothing happens.
        frm = TryCast(MyBase.FindForm, eBookGeneralRibbonForm)
        If Not frm Is Nothing Then
            frm.SetProgramMessage(Message)
        End If
    End Function
    Public Function GetFilterActualValue(ByVal FilterName As String) As Object
        Dim Actualvalue As Object = Nothing
        Try
            ' The search is limited to this control's siblings. If the parent is not an
            ' XtraScrollableControl, or the container holds a control of another type, the cast
            ' fails, the error is shown and Nothing is returned.
            Dim pnlFilterContainer As DevExpress.XtraEditors.XtraScrollableControl = DirectCast(Me.Parent, DevExpress.XtraEditors.XtraScrollableControl)
            If Not String.IsNullOrEmpty(FilterName) Then
                For Each ctrl As FilterSelectionXtraUserControl In pnlFilterContainer.Controls
                    ' Names are compared case-insensitively and the first match wins. A date
                    ' filter returns its date editor's value and every other type returns the text
                    ' editor's value.
                    If String.Compare(ctrl.FilterName, FilterName, True) = 0 Then
                        Select Case ctrl.FieldType.Trim.ToUpper
                            Case "DATE"
                                Actualvalue = ctrl.dteValue.EditValue
                            Case Else
                                Actualvalue = ctrl.txtValue.EditValue
                        End Select
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Hubo un error al obtener el valor del filtro. {0}", ex.Message))
        End Try
        Return Actualvalue
    End Function
#End Region

    ''' <summary>
    ''' Direction is stored and read through its property, but nothing else in this class looks at
    ''' it.
    ''' </summary>
    Public Enum eDirection
        Entrada = 0
        Salida = 1
    End Enum

End Class
End Namespace
