' Configures a toolbar edit item as a single filter entry and fills its value from lookup dialogs.
' LoadControlConfiguration reads the item's properties once and picks a date, button or plain text
' editor, registering it with the bar manager and attaching a key filter. The button editor sends
' its button click, double-click and F4 to PerformHelp. PerformHelp either lists the distinct
' values of a table column or opens a configured help, optionally narrowed by a parent filter's
' current value read through GetFilterActualValue. The user's pick is written back to EditValue.
Imports DevExpress.XtraEditors.Repository
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports DevExpress.XtraEditors
Imports LORVAVEX.EVRERA
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls

Public Class SelectFilterBarEditItem
    Inherits BarEditItem
    ''' <summary>
    ''' Read trimmed and case-insensitively: "D" selects a date editor and "N" limits typing to
    ''' digits. Any other value falls through to the help or text editor.
    ''' </summary>
    Property eBookFieldType As String
    Property FieldTableName As String = String.Empty
    Property FieldName As String
    Property FilterBarManager As DevExpress.XtraBars.BarManager
    Property FilterDescription As String
    Property JoinConditionOperator As String
    Property CompareOperator As String
    Property VariableName As String
    Property HelpId As Int32
    Property Obligatorio As Boolean = False
    Property SoloLectura As Boolean = False
    ''' <summary>
    ''' Name of another filter on the same bar whose current value is fed into the help's template
    ''' filters before the help opens.
    ''' </summary>
    Property FiltroPadre As String
    Public Property AyudaMultiple As Boolean = False
    ''' <summary>
    ''' When True, PerformHelp lets the help write into a temporary text box and copies its text.
    ''' Otherwise the first column of the selected row is used.
    ''' </summary>
    Public Property MultiHelp As Boolean

    ''' <summary>
    ''' Holds the editor built by LoadControlConfiguration. It is assigned to Edit and, when a bar
    ''' manager is set, also added to that manager's repository.
    ''' </summary>
    Dim RepositoryItem As Object

    Public Sub FilterButtonClick(sender As Object, e As System.EventArgs)
        Call PerformHelp()
    End Sub

    ''' <summary>
    ''' Only F4 opens the help. Other keys reach the editor unchanged.
    ''' </summary>
    Public Sub FilterKeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.F4 Then
            Call Me.PerformHelp()
        End If
    End Sub

    ''' <summary>
    ''' Attached to every editor kind. With field type "N", a character is swallowed unless it is a
    ''' digit or a control character: "7" or Backspace gets through, while "a" or "-" is blocked.
    ''' </summary>
    Private Sub Filter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If String.Compare(Trim(Me.eBookFieldType), "N", True) = 0 Then
            If Not Char.IsNumber(e.KeyChar) Then
                If Not Char.IsControl(e.KeyChar) Then
                    e.Handled = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Must run after the properties are set, since they are read only here. With an empty field
    ''' type nothing is built. Each call creates and registers a new editor. Exceptions are shown in
    ''' a message box rather than raised.
    ''' </summary>
    Public Sub LoadControlConfiguration()
        Try
            If Not String.IsNullOrEmpty(Me.eBookFieldType) Then
                Select Case Me.eBookFieldType.Trim.ToUpper

                    ' Date fields get no help wiring, even when HelpId or a table lookup is set.
                    Case "D"
                        Me.RepositoryItem = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
                        'Ayuda
                    Case Else
                        ' A positive HelpId or a table lookup (FieldTableName and FieldName) gets
                        ' the button editor. That is the only editor wired to F4, the button and
                        ' double-click.
                        If Me.HelpId > 0 OrElse (Not String.IsNullOrEmpty(Me.FieldTableName) AndAlso Not String.IsNullOrEmpty(Me.FieldName)) Then
                            Dim btn As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
                            AddHandler btn.ButtonClick, New DevExpress.XtraEditors.Controls.ButtonPressedEventHandler(AddressOf Me.FilterButtonClick)
                            AddHandler btn.DoubleClick, New System.EventHandler(AddressOf Me.FilterButtonClick)
                            AddHandler btn.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf Me.FilterKeyDown)
                            Me.RepositoryItem = btn
                        Else
                            Me.RepositoryItem = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
                        End If

                End Select

                ' Without a bar manager the editor is still assigned to the item but not
                ' registered in a repository.
                If Me.FilterBarManager IsNot Nothing Then
                    Me.FilterBarManager.RepositoryItems.Add(Me.RepositoryItem)
                End If

                Me.Edit = Me.RepositoryItem
                AddHandler Me.Edit.KeyPress, New System.Windows.Forms.KeyPressEventHandler(AddressOf Me.Filter_KeyPress)

                Me.Description = Me.FilterDescription
                Me.Caption = Me.FilterDescription
                Me.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph

                Me.Width = 112

                ' Mandatory filters (Obligatorio) show their caption in bold. The font size is the
                ' same either way.
                If Obligatorio Then
                    Me.ItemAppearance.SetFont(New System.Drawing.Font(("tahoma"), 10.0!, System.Drawing.FontStyle.Bold))
                Else
                    Me.ItemAppearance.SetFont(New System.Drawing.Font(("tahoma"), 10.0!))
                End If
            End If
        Catch ex As Exception
            MessageBox.Show($"Error cargando la configuracion de los controles {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' The table lookup takes precedence: when both FieldTableName and FieldName are set, HelpId is
    ''' ignored. If neither path applies, nothing happens.
    ''' </summary>
    Public Sub PerformHelp()
        If Not String.IsNullOrEmpty(Me.FieldTableName) AndAlso Not String.IsNullOrEmpty(Me.FieldName) Then
            '######################Mostrar la ayuda para el campo
            Dim query As String = String.Format("select distinct {0} from {1}", Me.FieldName, Me.FieldTableName)
            Dim dt As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(query, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
            ' A null or empty result opens no dialog and leaves EditValue unchanged.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                ' The fallback is stored on the item, so later dialog titles and captions keep
                ' using the field name.
                If String.IsNullOrEmpty(Me.FilterDescription) Then Me.FilterDescription = Me.FieldName
                Dim dr As DataRow = Funciones.ayudaF4x_(dt, String.Empty, String.Format("Selección de {0}", Me.FilterDescription), Me.FieldName, Me.FilterDescription, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
                If dr IsNot Nothing Then
                    ' The value is taken from the selected row's column named FieldName and
                    ' trimmed.
                    Me.EditValue = dr.Item(Me.FieldName).ToString.Trim
                End If
            End If
        Else
            If Me.HelpId > 0 Then
                Dim help As EntityBase = New CLS_HELP().GetHelp(Me.HelpId)
                Dim strFilter As String = String.Empty
                If help IsNot Nothing Then
                    Dim Help_ As CLS_TabEstInfo = CType(help, CLS_TabEstInfo)
                    ' The parent filter's current value becomes the single entry handed to
                    ' FillFilter, and the resulting filter string is passed to the help.
                    If Help_.FilterId > 0 Then
                        Dim TemplateFilters As New CLS_TemplateFilters(Help_.FilterId)
                        If Not String.IsNullOrEmpty(Me.FiltroPadre) Then
                            Dim dictionary As New ArrayList
                            dictionary.Add(Me.GetFilterActualValue(Me.FiltroPadre))
                            TemplateFilters.FillFilter(dictionary)
                        End If
                        strFilter = CLS_TemplateFilters.GenerateFilterString(TemplateFilters.FilterCollection, True)
                        Help_.FilterId = Nothing
                    End If
                End If
                ' strFilter stays empty when the help is missing or has no positive FilterId.
                Dim perform As New eBook.CLS_PERFORMHELP(Nothing, help, Me.AyudaMultiple, strFilter, 0)
                If Me.MultiHelp Then
                    ' The temporary TextEdit only collects the help's output and is disposed once
                    ' its text has been copied.
                    Using singleControl As New TextEdit
                        perform.TargetTextBox = singleControl
                        perform.PerformHelp()
                        Me.EditValue = singleControl.Text
                    End Using
                Else
                    Dim dr As DataRowView = perform.SelectFromHelp(help, String.Empty)
                    ' When no row comes back, EditValue keeps its previous value.
                    If dr IsNot Nothing Then
                        Me.EditValue = dr.Item(0).ToString
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up a sibling filter on the containing bar by name, case-insensitively. It returns that
    ''' filter's date editor value for type "D" and its text editor value otherwise. It returns
    ''' Nothing for an empty name or no match. It also returns Nothing after any exception raised
    ''' during the search, once the exception has been shown in a message box.
    ''' </summary>
    Public Function GetFilterActualValue(FilterName As String) As Object
        Dim Value As Object = Nothing
        Try
            Dim FilterBarUC As FilterBarXtraUserControl = CType(Me.Container, FilterBarXtraUserControl)
            If Not String.IsNullOrEmpty(FilterName) Then
                For Each fltUC As FilterSelectionXtraUserControl In FilterBarUC.Bar.ItemLinks
                    If String.Compare(fltUC.FilterName, FilterName, True) = 0 Then
                        Select Case fltUC.FieldType.Trim.ToUpper
                            Case "D"
                                Value = fltUC.dteValue.EditValue
                            Case Else
                                Value = CType(fltUC.txtValue, BaseEdit).EditValue
                        End Select
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show($"Error obteniendo el valor del filtro {ex.Message}")
        End Try
        Return Value
    End Function
End Class
