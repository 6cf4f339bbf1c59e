' Builds one condition row of a filter editor: a field label, an operator, a value (text or date),
' and optional settings for asking the value at run time with a linked help. A caller sets the
' public properties and then calls AddControl, which validates them, composes the label, picks the
' value editor, docks the row into the container and rebuilds the operator list from FieldType.
' Properties must therefore be set before AddControl. Value help opens by double-click or F4 on
' the value box, while the help link is picked in a dialog through txtHelp. The link is resolved
' against dt_Help, a help table loaded once per row and shared by FillHelpTable, LoadHelp and
' txtHelp_Validating.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Namespace eBook.Controls
Partial Public Class BuildFilterXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl
    Sub New()
        InitializeComponent()
        ' Operator rows are first filled here in the constructor, before a caller can assign
        ' FieldType or any other property, and are filled again in AddControl.
        FillOperators()
    End Sub

    ''' <summary>
    ''' Help catalog loaded lazily by FillHelpTable or LoadHelp and read by txtHelp_Validating; it
    ''' stays Nothing until one of those runs.
    ''' </summary>
    Private dt_Help As DataTable

#Region " PropertiesPublish "
    Public Property FilterId() As Integer
    Public Property FilterName() As String
    Public Property FieldName() As String
    Public Property FieldDescription() As String
    Public Property FieldType() As String
    Public Property SectionType() As String
    Public Property BookName() As String

    ''' <summary>
    ''' Mirrors the visibility of the "ask" check box directly, so it keeps no state of its own.
    ''' </summary>
    Public Property DisplayAskCheckEdit() As Boolean
        Get

            Return Me.AskFilterCheckEdit.Visible
        End Get
        Set(ByVal value As Boolean)
            Me.AskFilterCheckEdit.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Maps to btnHelp visibility; btnHelp_Click is the handler that removes this row from its
    ''' container.
    ''' </summary>
    Public Property ShowRemoveControlButton() As Boolean
        Get
            Return Me.btnHelp.Visible
        End Get
        Set(ByVal value As Boolean)
            Me.btnHelp.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Id of the linked help; values above zero count as a link. It is set by LoadHelp and
    ''' txtHelp_Validating and reset to 0 by txtHelp_Validated when txtHelp is emptied.
    ''' </summary>
    Public Property FieldHelpId() As Integer
    Public Property HelpTableName() As String

    ''' <summary>
    ''' Reads and writes the lookup's value member, the operator id such as "Igual" or "MayorQue",
    ''' not the Spanish display text.
    ''' </summary>
    Public Property [Operator]() As String
        Get
            Return Me.OperatorLookUpEdit.EditValue
        End Get
        Set(ByVal value As String)
            Me.OperatorLookUpEdit.EditValue = value
        End Set
    End Property

    Public Property IsExternalBook() As Boolean
    Public Property DbNameByExternalBook() As String
#End Region

    ''' <summary>
    ''' Returns True once the row is placed. Any exception is reported in a message box, and the
    ''' function then ends without a Return, so the caller gets False.
    ''' </summary>
    Public Function AddControl(ByVal FilterContainer As DevExpress.XtraEditors.XtraScrollableControl) As Boolean

        Try
            ' The three checks run in order and stop at the first missing value, so only one
            ' message is shown per call.
            If String.IsNullOrEmpty(FilterName) Then
                MessageBox.Show("El valor ""Nombre del Filtro"" es obligatorio.")
                Return False
            End If
            If String.IsNullOrEmpty(FieldName) Then
                MessageBox.Show("El valor ""Nombre del Campo"" es obligatorio.")
                Return False
            End If
            If String.IsNullOrEmpty(FieldType) Then
                MessageBox.Show("El valor ""Tipo del Campo"" es obligatorio.")
                Return False
            End If
            ' Label precedence, for example FieldName "CLI", FieldDescription "Cliente",
            ' SectionType "Cab", BookName "Libro" gives "Libro Cab Cliente": the description
            ' replaces the name, then the section and book are each prefixed.
            Me.FieldNameTextEdit.Text = FieldName
            If Not String.IsNullOrEmpty(FieldDescription) Then
                Me.FieldNameTextEdit.Text = FieldDescription
            End If
            If Not String.IsNullOrEmpty(SectionType) Then
                Me.FieldNameTextEdit.Text = String.Format("{0} {1}", SectionType, Me.FieldNameTextEdit.Text)
            End If
            If Not String.IsNullOrEmpty(BookName) Then
                Me.FieldNameTextEdit.Text = String.Format("{0} {1}", BookName, Me.FieldNameTextEdit.Text)
            End If
            ' Only the FECHA type gets the date editor; every other type, numeric included, uses
            ' the text box.
            If FieldType = LORVAVEX.MINETRA.CoreFoundation.Common.CustomTypes.eFieldType.FECHA Then
                Me.FilterValueTextEdit.Visible = False
                Me.FilterValueDateEdit.Visible = True
            Else
                Me.FilterValueTextEdit.Visible = True
                Me.FilterValueDateEdit.Visible = False
            End If
            Me.Dock = DockStyle.Top

            ' Checked before this row is added to the container, so the first row in an empty
            ' container hides the union selector and later rows show it.
            Me.FilterUnionComboBoxEdit.Visible = Me.TieneFiltrosPrevios(FilterContainer)

            ' Defaults the union to its first item when nothing is selected yet.
            If Me.FilterUnionComboBoxEdit.SelectedIndex < 0 Then
                Me.FilterUnionComboBoxEdit.SelectedIndex = 0
            End If
            'Operadores
            FilterContainer.Controls.Add(Me)
            ' The constructor already filled the rows while FieldType was still unset, so clearing
            ' and refilling here makes the "Contiene" row depend on the real field type and avoids
            ' duplicate rows.
            dtOperadores.Rows.Clear()
            FillOperators()
            Me.OperatorLookUpEdit.Properties.DataSource = dtOperadores
            Me.OperatorLookUpEdit.Properties.ValueMember = dtOperadores.Columns(0).ColumnName
            Me.OperatorLookUpEdit.Properties.DisplayMember = dtOperadores.Columns(1).ColumnName
            ' A new row defaults to the first operator, id "MayorOIgualA" (">= a"); an operator
            ' assigned earlier through the Operator property is kept.
            If Me.OperatorLookUpEdit.EditValue Is Nothing Then
                Me.OperatorLookUpEdit.EditValue = dtOperadores.Rows(0).Item(0)
            End If

            ' Puts the help id into txtHelp.Tag so LoadHelp can preselect it in the dialog.
            If Me.FieldHelpId > 0 Then
                Me.txtHelp.Tag = Me.FieldHelpId
            End If
            ' Loads the help catalog if needed and shows the linked help's CAMPO1 text in txtHelp.
            Me.FillHelpTable()
            Me.BringToFront()
            Return True

        Catch ex As Exception
            MessageBox.Show("Error al agregar el control." & vbNewLine _
                             & "Método: " & ex.TargetSite.Name & vbNewLine _
                             & "Mensaje: " & ex.Message, "Agregar control de filtro")
        End Try

    End Function

    ''' <summary>
    ''' Only controls of exactly this type count; a subclass or any other control in the container
    ''' does not.
    ''' </summary>
    Private Function TieneFiltrosPrevios(ByVal oFilterContainer As DevExpress.XtraEditors.XtraScrollableControl) As Boolean
        If oFilterContainer IsNot Nothing AndAlso oFilterContainer.Controls.Count > 0 Then
            Dim obj As Object
            For Each obj In oFilterContainer.Controls
                If GetType(BuildFilterXtraUserControl).Equals(obj.GetType) Then
                    Return True
                End If
            Next
        End If
        Return False
    End Function

    'Valor del filtro
    Private Sub FilterValueTextEdit_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilterValueTextEdit.DoubleClick
        LoadHelpTable()
    End Sub

    Private Sub FilterValueTextEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FilterValueTextEdit.KeyPress
        ' For NUMERICO fields, compared ignoring case, only digits and control keys such as
        ' Backspace pass. A minus sign or a decimal separator is therefore rejected as well.
        If String.Compare(Me.FieldType, LORVAVEX.MINETRA.CoreFoundation.Common.CustomTypes.eFieldType.NUMERICO, True) = 0 Then
            If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub FilterValueTextEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FilterValueTextEdit.KeyDown
        Try
            ' F4 opens the same value help as a double-click; errors are shown and swallowed.
            If e.KeyCode = Windows.Forms.Keys.F4 Then
                Me.LoadHelpTable()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Falla el siguiente error:{0}", ex.Message))
            Return
        End Try

    End Sub
    'Solicitar
    Private Sub AskFilterCheckEdit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AskFilterCheckEdit.CheckedChanged
        ' In ask mode the fixed value editors are disabled, and the mandatory, read-only,
        ' environment variable and help controls are shown and brought to the front. Unchecking
        ' reverses each of these steps.
        If Me.AskFilterCheckEdit.CheckState = Windows.Forms.CheckState.Checked Then
            Me.FilterValueTextEdit.Enabled = False
            Me.FilterValueDateEdit.Enabled = False
            Me.ObligatorioCheckEdit.Visible = True
            Me.ReadOnlyCheckEdit.Visible = True
            Me.EnvironmentVariablesComboBoxEdit.Visible = True
            Me.EnvironmentVariablesComboBoxEdit.BringToFront()
            Me.txtHelp.Visible = True
            Me.txtHelp.BringToFront()

        Else
            Me.FilterValueTextEdit.Enabled = True
            Me.FilterValueDateEdit.Enabled = True
            Me.ObligatorioCheckEdit.Visible = False
            Me.ReadOnlyCheckEdit.Visible = False
            Me.EnvironmentVariablesComboBoxEdit.Visible = False
            Me.EnvironmentVariablesComboBoxEdit.SendToBack()
            Me.txtHelp.Visible = False
            Me.txtHelp.SendToBack()


        End If

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Controls.Remove detaches the row, which is then disposed.
        If Not Me.Parent Is Nothing Then
            Me.Parent.Controls.Remove(Me)
            Me.Dispose()
        End If
    End Sub

    Private Sub BuildFilterXtraUserControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Environment variable names are appended on each Load; the combo is never cleared first.
        Call Me.LoadOperators()
    End Sub

    Private Sub txtHelp_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtHelp.ButtonClick
        Me.LoadHelp(sender)
    End Sub


    Private Sub txtHelp_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHelp.DoubleClick
        Me.LoadHelp(sender)
    End Sub

    Private Sub txtHelp_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHelp.Enter
        ' The hint reaches the status bar only when the host form is an eBookGeneralRibbonForm.
        Call ShowHintOnStatusBar(" <F4> Mostrar Ayuda")
    End Sub
    Private Sub txtHelp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHelp.KeyDown
        If e.KeyCode = Windows.Forms.Keys.F4 Then
            Me.LoadHelp(sender)
        End If
    End Sub


    ''' <summary>
    ''' Clearing the text also drops the help link, so the row no longer carries a stale id.
    ''' </summary>
    Private Sub txtHelp_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtHelp.Validated
        ShowHintOnStatusBar(String.Empty)
        If String.IsNullOrEmpty(Me.txtHelp.Text) Then
            Me.txtHelp.Tag = 0
            Me.FieldHelpId = 0
        End If
    End Sub

    Private Sub txtHelp_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtHelp.Validating

        Try
            If Not String.IsNullOrEmpty(Me.txtHelp.Text) Then
                ' Matches the typed text against the CAMPO2 column and doubles single quotes so
                ' the Select expression stays valid. With no match, or a DBNull id, the earlier
                ' Tag and FieldHelpId are kept. If dt_Help is still Nothing, the exception is
                ' caught and shown.
                Dim RowsFound = Me.dt_Help.Select(String.Format("CAMPO2 ='{0}'", Me.txtHelp.Text.Replace("'", "''")), String.Empty, DataViewRowState.CurrentRows)
                If RowsFound.Length > 0 Then
                    If Not IsDBNull(RowsFound(0)("id")) Then
                        ' The Tag and FieldHelpId both take the "id" column.
                        Me.txtHelp.Tag = RowsFound(0)("id")
                        Me.FieldHelpId = RowsFound(0)("id")
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("El siguente error ha ocurrido :{0}", ex.Message))
        End Try

    End Sub


#Region " Private Methods "
    ''' <summary>
    ''' Two sources for the value. When both HelpTableName and FieldName are set, it queries that
    ''' column from that table on the system connection. Otherwise, when FieldHelpId is positive, it
    ''' shows the CLS_TAB_EST simple help. With neither, nothing happens.
    ''' </summary>
    Private Sub LoadHelpTable()
        If (Not String.IsNullOrEmpty(Me.HelpTableName)) AndAlso (Not String.IsNullOrEmpty(Me.FieldName)) Then
            Dim tbHelp As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT {0} from {1}", Me.FieldName, Me.HelpTableName),
            LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
            If (Not tbHelp Is Nothing) AndAlso (tbHelp.Rows.Count > 0) Then
                ' Falls back to FieldName for the dialog caption and column title. This writes
                ' FieldDescription permanently, but the label built in AddControl is not rebuilt.
                If String.IsNullOrEmpty(Me.FieldDescription) Then
                    Me.FieldDescription = Me.FieldName
                End If
                ' Only a returned row changes the value box; the selected row's FieldName column
                ' is copied, trimmed.
                Dim oDataRow As DataRow = Funciones.ayudaF4x_(tbHelp, String.Empty, String.Format("Ayuda de {0}", Me.FieldDescription), Me.FieldName, Me.FieldDescription, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
                If (Not oDataRow Is Nothing) Then
                    Me.FilterValueTextEdit.Text = oDataRow(Me.FieldName).ToString.Trim
                End If
            End If
        Else
            If Me.FieldHelpId > 0 Then
                Dim oClassHelp As New LORVAVEX.MINETRA.CoreFoundation.eBook.CLS_TAB_EST(Me.FieldHelpId)
                Dim Row As DataRow = oClassHelp.showSimpleHelp
                If Not Row Is Nothing Then
                    ' The column to copy is named by the help's CAMPO1, trimmed before use as a
                    ' column name.
                    Me.FilterValueTextEdit.Text = Row(oClassHelp.CAMPO1.Trim).ToString.Trim
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Appends rows without clearing, so callers other than the constructor must clear dtOperadores
    ''' first. It returns True on success, and after an error message it returns False.
    ''' </summary>
    Private Function FillOperators() As Boolean
        Try
            Dim dtrow As DataRow

            dtrow = dtOperadores.NewRow
            dtrow.Item("id") = "MayorOIgualA"
            dtrow.Item("dec") = ">= a"
            dtOperadores.Rows.Add(dtrow)

            dtrow = dtOperadores.NewRow
            dtrow.Item("id") = "MayorQue"
            dtrow.Item("dec") = "Mayor que"
            dtOperadores.Rows.Add(dtrow)

            dtrow = dtOperadores.NewRow
            dtrow.Item("id") = "Igual"
            dtrow.Item("dec") = "Igual a"
            dtOperadores.Rows.Add(dtrow)

            dtrow = dtOperadores.NewRow
            dtrow.Item("id") = "Dif"
            dtrow.Item("dec") = "Diferente"
            dtOperadores.Rows.Add(dtrow)

            dtrow = dtOperadores.NewRow
            dtrow.Item("id") = "MenorOIgualA"
            dtrow.Item("dec") = "<= a"
            dtOperadores.Rows.Add(dtrow)

            dtrow = dtOperadores.NewRow
            dtrow.Item("id") = "MenorQue"
            dtrow.Item("dec") = "Menor que"
            dtOperadores.Rows.Add(dtrow)

            ' "Contiene" is added when FieldType equals NUMERICO or differs from FECHA, both
            ' compared ignoring case. A FECHA field therefore offers seven operators and the
            ' others eight.
            If String.Compare(Me.FieldType, LORVAVEX.MINETRA.CoreFoundation.Common.CustomTypes.eFieldType.NUMERICO, True) = 0 OrElse String.Compare(Me.FieldType, LORVAVEX.MINETRA.CoreFoundation.Common.CustomTypes.eFieldType.FECHA, True) <> 0 Then
                dtrow = dtOperadores.NewRow
                dtrow.Item("id") = "Contiene"
                dtrow.Item("dec") = "Contiene"
                dtOperadores.Rows.Add(dtrow)
            End If


            ' "Comienza" is added for every field type, after the optional "Contiene".
            dtrow = dtOperadores.NewRow
            dtrow.Item("id") = "Comienza"
            dtrow.Item("dec") = "Comienza con"
            dtOperadores.Rows.Add(dtrow)
            Return True
        Catch ex As Exception
            MessageBox.Show("Error al cargar los operadores." & vbNewLine _
                             & "Método: " & ex.TargetSite.Name & vbNewLine _
                            & "Mensaje: " & ex.Message)

        End Try

    End Function
    Private Sub LoadOperators()

        Dim names() As String
        Dim Variable As String
        ' Items are the names of the eVariable enum, in the order Enum.GetNames returns them.
        names = [Enum].GetNames(GetType(LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable))
        For Each Variable In names
            Me.EnvironmentVariablesComboBoxEdit.Properties.Items.Add(Variable)
        Next
    End Sub

    Private Sub ShowHintOnStatusBar(ByVal Message As String)
        Dim eBookForm As eBookGeneralRibbonForm = TryCast(Me.FindForm, eBookGeneralRibbonForm)
        If Not eBookForm Is Nothing Then
            eBookForm.SetProgramMessage(Message)
        End If
    End Sub

    ''' <summary>
    ''' The sender is txtHelp, reached through late binding, so its Tag and Text are read and
    ''' written without a cast. The Tag preselects the current help in the dialog.
    ''' </summary>
    Private Sub LoadHelp(ByVal sender As Object)
        Try
            Using frmHelp As New LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC140012
                With frmHelp
                    If Not sender.Tag Is Nothing Then
                        .CurrentHelp = CType(sender.Tag, Integer)
                    End If
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' Only a confirmed selection updates the link: the Tag and FieldHelpId
                        ' take the id, the text takes the description, and dt_Help is loaded if
                        ' still missing so later validation can look names up.
                        If .SelectedHelp Is Nothing = False Then
                            sender.Tag = .SelectedHelp.Id
                            sender.Text = .SelectedHelp.Description
                            Me.FieldHelpId = .SelectedHelp.Id
                            If Me.dt_Help Is Nothing Then
                                Dim OHELP As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_HELP
                                Me.dt_Help = OHELP.GetSimpleHelpTable
                            End If
                        End If

                    End If
                End With
            End Using

        Catch ex As Exception
            MessageBox.Show(String.Format("El siguiente error ha ocurrido:{0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Loads the catalog once per row. With a positive FieldHelpId, it shows the CAMPO1 of the
    ''' first row whose id matches; with no match, txtHelp keeps its current value.
    ''' </summary>
    Private Sub FillHelpTable()
        If Me.dt_Help Is Nothing Then
            Dim OHELP As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_HELP
            Me.dt_Help = OHELP.GetSimpleHelpTable
        End If
        If Me.FieldHelpId > 0 Then
            If Not Me.dt_Help Is Nothing Then
                Dim RowsFound = Me.dt_Help.Select(String.Format("id = {0}", Me.FieldHelpId), String.Empty, DataViewRowState.CurrentRows)
                If Not RowsFound Is Nothing Then
                    If RowsFound.Length > 0 Then
                        Me.txtHelp.EditValue = RowsFound(0)("CAMPO1").ToString.Trim
                    End If
                End If
            End If
        End If
    End Sub

#End Region

End Class

End Namespace
