' A DataGrid text column bound to one template field. The constructor copies the field's metadata
' onto the column and wires the embedded TextBox's events. The handlers give F1 help, F3 notes, an
' F4 or double-click catalog lookup and an F12 special function, and they keep a status-bar panel
' in step with the field. Every handler shares the bContinua flag as a re-entrancy guard and
' re-raises a My_TextBox_* event after its own work. BookId must be set before the first lookup,
' because it is only read when the lookup helper is first built.
Imports System.ComponentModel
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA
Namespace eBook
Public Class CLS_GRIDFieldBaseColumn

    Inherits CLS_GridColumnEnable
    ''' <summary>
    ''' Re-entrancy guard: each handler sets it False on entry and restores it in Finally, so an
    ''' event raised while another handler runs (for example, focus moving when a MessageBox opens)
    ''' is ignored.
    ''' </summary>
    Protected bContinua As Boolean = True
    Protected m_Field As CLS_Template_Fields
    Protected m_Note As CLS_FIELDNOTES
    ''' <summary>
    ''' Catalog info is loaded lazily on the first non-empty Leave and then reused; it is not
    ''' reloaded if Field is replaced later.
    ''' </summary>
    Dim m_TabEstInfo As CLS_TabEstInfo
    ''' <summary>
    ''' Created on the first lookup with the TextBox, help, Multiple flag, filter and the BookId of
    ''' that moment; later lookups only update ParentFilter.
    ''' </summary>
    Dim m_PerformHelp As CLS_PERFORMHELP
    Dim bActivo As Boolean = True
    ''' <summary>
    ''' Late-bound: handlers read and write its Text property, so any object assigned here must
    ''' expose Text, or the handler's catch shows an error.
    ''' </summary>
    Protected m_StaBarPnl As Object
    Protected m_BookId As Integer
    Protected m_IdEnc As Integer
    ''' <summary>The decimal point that numeric cells accept once, and the general numeric format they show.</summary>
    Protected Const SEPARADOR_DECIMALES As Char = "."c
    Protected Const VALOR_NUMERICO As String = "G"
    ''' <summary>
    ''' Raised after the column's own handling; My_TextBox_Validating passes the original
    ''' CancelEventArgs typed as EventArgs, so subscribers can cast it to cancel.
    ''' </summary>
    Event My_TextBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
    Event My_TextBox_Enter(ByVal sender As Object, ByVal e As EventArgs)
    Event My_TextBox_Leave(ByVal sender As Object, ByVal e As EventArgs)
    Event My_TextBox_Validating(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Metadata is applied before the handlers are attached, so the TextBox from the base class is
    ''' already sized and limited when events start arriving.
    ''' </summary>
    Sub New(ByVal nCol As Integer, ByVal Field As CLS_Template_Fields)
        MyBase.New(nCol)
        m_Field = Field
        LoadFieldRelated()
        AddHandler TextBox.KeyDown, AddressOf TextBox_KeyDown
        AddHandler TextBox.Enter, AddressOf TextBox_Enter
        AddHandler TextBox.Leave, AddressOf TextBox_Leave
        AddHandler TextBox.Validating, AddressOf TextBox_Validating
        AddHandler TextBox.Validated, AddressOf TextBox_Validated
        AddHandler TextBox.DoubleClick, AddressOf TextBox_DoubleClick
    End Sub

    ''' <summary>
    ''' Setting this after construction does not rerun LoadFieldRelated, so header, width and limits
    ''' keep the old field's values while handlers use the new one.
    ''' </summary>
    Public Property Field As CLS_Template_Fields
        Get
            Return m_Field
        End Get
        Set(ByVal Value As CLS_Template_Fields)
            m_Field = Value
        End Set
    End Property

    Public Property StaBarPnl() As Object
        Get
            Return m_StaBarPnl
        End Get
        Set(ByVal Value As Object)
            m_StaBarPnl = Value
        End Set
    End Property

    ''' <summary>
    ''' Only consumed when CLS_PERFORMHELP is first created, so changing it after the first lookup
    ''' has no effect on that helper.
    ''' </summary>
    Public WriteOnly Property BookId() As Integer
        Set(ByVal Value As Integer)
            m_BookId = Value
        End Set
    End Property

    Public WriteOnly Property idEnc() As Integer
        Set(ByVal Value As Integer)
            m_IdEnc = Value
        End Set
    End Property

    ''' <summary>
    ''' Maps field metadata to column display. Example: Hide=True with Width 120 gives width 0 and
    ''' forces ReadOnly, whatever Read_Only says. FieldType " character" is trimmed and uppercased,
    ''' so it matches and MaxLength becomes Length; any other type gets 50. A Nothing field leaves
    ''' the base defaults.
    ''' </summary>
    Private Sub LoadFieldRelated()
        Try
            If m_Field Is Nothing = False Then
                With m_Field
                    Me.HeaderText = .Description
                    Me.MappingName = .FieldName
                    Me.Width = IIf(.Hide = True, 0, .Width)
                    Me.TextBox.MaxLength = IIf(.FieldType.Trim.ToUpper = "CHARACTER", .Length, 50)
                    Me.ReadOnly = IIf(.Read_Only = True, True, IIf(.Hide = True, True, False))
                    Me.NullText = String.Empty
                End With
            End If
        Catch ex As Exception
            MessageBox.Show("Error al ejecutar el método : TextBoxColumn.LoadFieldRelated()" & vbLf &
                            "El error es: " & ex.TargetSite.Name & vbLf & ex.Message, "Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The control is renamed "ebTEXT" plus the field Id before F1, so the help routine gets a name
    ''' tied to the field. With no field, Exit Sub still runs Finally but skips raising
    ''' My_TextBox_KeyDown; otherwise the event fires for every key, including after F1, F3, F4 and
    ''' F12.
    ''' </summary>
    Protected Overridable Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If bContinua = False Then
        Else
            Try
                bContinua = False
                If m_Field Is Nothing Then Exit Sub
                TextBox.Name = "ebTEXT" & m_Field.Id
                If e.KeyCode = Keys.F1 Then
                    Call Funciones.ayudaF1_(TextBox, gUsuario)
                ElseIf e.KeyCode = Keys.F3 Then
                    Call TextBox_F3_Notas()
                ElseIf e.KeyCode = Keys.F4 Then
                    TextBox_F4_Ayuda()
                ElseIf e.KeyCode = Keys.F12 Then
                    TextBox_F12_FuncionAvanzada()
                End If
                RaiseEvent My_TextBox_KeyDown(Me, e)
            Catch ex As Exception
                MessageBox.Show("Error al ejecutar el método : CLS_TextBoxColumn.TextBox_KeyDown()" & vbLf &
                                "El error es: " & ex.TargetSite.Name & vbLf & ex.Message, "Error", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                bContinua = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Builds hints in the status panel after clearing it. Mid(..., 7) drops the first six
    ''' characters of the help description. " | " is only prefixed when a hint is already present,
    ''' so with help and a manual special function both set, the text reads "En la siguiente tecla
    ''' ... | Presione F12 ...". An automatic special function shows no hint.
    ''' </summary>
    Protected Overridable Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        If bContinua = False Then
        Else
            Dim oPnl As Object
            Try
                bContinua = False
                If m_StaBarPnl Is Nothing = False Then
                    If Not m_StaBarPnl Is Nothing AndAlso Not m_Field Is Nothing Then
                        With m_Field
                            m_StaBarPnl.Text = String.Empty
                            If .HelpId > 0 Then
                                If .Help Is Nothing = False AndAlso .Help.Id > 0 Then
                                    oPnl = m_StaBarPnl
                                    oPnl.Text = oPnl.Text & IIf(m_StaBarPnl.Text.Trim = String.Empty, "En la siguiente tecla " & Mid(.Help.Description, 7), " | En la siguiente tecla " & Mid(.Help.Description, 7))
                                End If
                            End If
                            If .SpecialFunction.Trim <> String.Empty Then
                                If .AutomaticSpecialFunction = False Then
                                    oPnl = m_StaBarPnl
                                    oPnl.Text = oPnl.Text & IIf(m_StaBarPnl.Text.Trim = String.Empty, "Presione F12 Para ejecutar la función especial.", " | Presione F12 Para ejecutar la función especial.")
                                End If
                            End If
                        End With
                    End If
                End If
                RaiseEvent My_TextBox_Enter(Me, e)
            Catch ex As Exception
                MessageBox.Show("Error al ejecutar el méodo : DataGrid_Sigoplan_Task.TextBoxColumn.TextBox_Enter() " & vbLf &
                                "El error es: " & ex.TargetSite.Name & vbLf & ex.Message, "Error", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                bContinua = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Protected Friend, so code elsewhere in the assembly can trigger the check. sender is
    ''' late-bound and must have Text. Empty input skips the catalog check, so blanks are always
    ''' accepted.
    ''' </summary>
    Protected Friend Overridable Sub TextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If bContinua = False Then
        Else
            Dim oHelp As CLS_HELP
            Try
                bContinua = False
                If sender.Text.Trim <> String.Empty Then

                    If m_Field Is Nothing = False AndAlso m_Field.HelpId > 0 Then
                        oHelp = New CLS_HELP
                        If m_TabEstInfo Is Nothing Then
                            m_TabEstInfo = oHelp.GetHelp(m_Field.HelpId)
                        End If
                        If oHelp.ChkifExistsinHelp(m_TabEstInfo, sender.Text.Trim) = False Then
                            MessageBox.Show("El valor que se acaba de capturar '" &
                            sender.Text.Trim & "' no existe en la base de datos del" &
                            vbLf & "Catálogo '" & m_TabEstInfo.Description, "Catálogos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ' Puts the grid's current cell back on this row and column, so focus
                            ' returns to the value that was not found.
                            Me.DataGridTableStyle.DataGrid.CurrentCell = New DataGridCell(Me.CurrentRowNumber, m_col)
                        End If
                    End If
                End If
                RaiseEvent My_TextBox_Leave(Me, e)
            Catch ex As Exception
                MessageBox.Show("Error al ejecutar el metodo : DataGrid_Sigoplan_Task.TexboxColumn.TextBox_leave()" & vbLf &
                                "El error es: " & ex.TargetSite.Name & vbLf & ex.Message, "Error", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                bContinua = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Adds no checks of its own; any cancelling is left to subscribers of My_TextBox_Validating.
    ''' </summary>
    Protected Overridable Sub TextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If bContinua = False Then
        Else
            Try
                bContinua = False
                RaiseEvent My_TextBox_Validating(Me, e)
            Catch ex As Exception
                MessageBox.Show("Error al ejecutar el método : DataGrid_Sigoplan_Task.TextBoxColumn.TextBox_Validating()" & vbLf &
                                "El error es: " & ex.TargetSite.Name & vbLf & ex.Message, "Error", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                bContinua = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Clears the panel that TextBox_Enter filled, so the hints only show while the cell is being
    ''' edited.
    ''' </summary>
    Protected Overridable Sub TextBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        If bContinua = False Then
        Else
            Try
                bContinua = False
                If m_StaBarPnl Is Nothing = False Then
                    m_StaBarPnl.Text = String.Empty
                End If
            Catch ex As Exception
                MessageBox.Show("Error al ejecutar el método : DataGrid_Sigoplan_Task.TextBoxColumn.TextBox_Validated()" & vbLf &
                                "El error es: " & ex.TargetSite.Name & vbLf & ex.Message, "Error", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                bContinua = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same lookup as F4, but run under the guard here; TextBox_F4_Ayuda has no guard of its own
    ''' and relies on its callers for it.
    ''' </summary>
    Protected Overridable Sub TextBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If bContinua = False Then
        Else
            Try
                bContinua = False
                Call TextBox_F4_Ayuda()
            Catch ex As Exception
                MessageBox.Show("Error al ejecutar elmétodo : DataGrid_Sigoplan_Task.TextBoxColumn.TextBox_DoubleClick()" & vbLf &
                                "El error es: " & ex.TargetSite.Name & vbLf & ex.Message, "Error", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                bContinua = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens a modal notes editor seeded with the stored note and stores the trimmed text back
    ''' however the dialog closed. The note object is created on first use and kept in memory on the
    ''' column; the dialog is disposed in Finally even on error.
    ''' </summary>
    Private Sub TextBox_F3_Notas()

        Dim oTextAreaNotes As New EN190011(TextBox)
        Try

            If m_Note Is Nothing Then m_Note = New CLS_FIELDNOTES
            oTextAreaNotes.txtMessage.Text = m_Note.Note
            Call oTextAreaNotes.ShowDialog()
            m_Note.Note = oTextAreaNotes.txtMessage.Text.Trim

        Catch ex As Exception
            MessageBox.Show("Error al ejecutar el método : CLS_GridColumn.TextBoxColumn.TextBox_F3_Notas()" & vbLf &
                            "El error es: " & ex.TargetSite.Name & vbLf & ex.Message, "Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            oTextAreaNotes.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when HelpId &gt; 0 and a Help with Id &gt; 0 is loaded. The parent filter is
    ''' recomputed on each call.
    ''' </summary>
    Private Sub TextBox_F4_Ayuda()
        Dim nMsg As String = String.Empty
        Try
            If Not m_Field Is Nothing Then
                With m_Field
                    If .HelpId > 0 Then
                        If .Help Is Nothing = False AndAlso .Help.Id > 0 Then
                            nMsg = Check_Validate_Filter()
                            If m_PerformHelp Is Nothing = True Then
                                m_PerformHelp = New CLS_PERFORMHELP(TextBox, .Help, m_Field.Multiple, nMsg, m_BookId)
                            Else
                                m_PerformHelp.ParentFilter = nMsg
                            End If
                            m_PerformHelp.PerformHelp()
                            ' Writes the lookup's result from the TextBox to the bound row and
                            ' then marks the column as editing, so the grid treats the change as
                            ' an edit to commit.
                            SetColumnValueAtRow(cmSource, CurrentRowNumber, TextBox.Text)
                            MyBase.ColumnStartedEditing(TextBox)
                        End If
                    End If
                End With
            End If
        Catch ex As Exception
            MessageBox.Show("Error al ejecutar el método : DataGrid_Sigoplan_Task.TextBoxColumn.TextBox_F4_Ayuda()" & vbLf &
                            "El error es: " & ex.TargetSite.Name & vbLf & ex.Message, "Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the hosting form, this column and the function name to the shared routine. Pressing
    ''' F12 runs it whether or not AutomaticSpecialFunction is set.
    ''' </summary>
    Private Sub TextBox_F12_FuncionAvanzada()
        Try
            If Not m_Field Is Nothing AndAlso m_Field.SpecialFunction <> String.Empty Then
                Call LORVAVEX.MINETRA.xBook.xBook.Funcion_Avanzada_(Me.DataGridTableStyle.DataGrid.FindForm, Me, m_Field.SpecialFunction)
            End If
        Catch ex As Exception
            MessageBox.Show("Error al ejecutar el método : DataGrid_Sigoplan_Task.TextBoxColumn.TextBox_F12_FuncionAvanzada()" & vbLf &
                            "El error es: " & ex.TargetSite.Name & vbLf & ex.Message, "Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Pushes the TextBox text to the data source for the grid's current row. It is skipped when
    ''' there is no current row (index below 0) or when the editor is hidden, i.e. not editing.
    ''' </summary>
    Public Sub writeValue()
        Try
            If Me.DataGridTableStyle.DataGrid.CurrentRowIndex >= 0 Then
                If TextBox.Visible = True Then
                    SetColumnValueAtRow(cmSource, Me.DataGridTableStyle.DataGrid.CurrentRowIndex, TextBox.Text)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error al ejecutar el método : CLS_TextBoxColumn.writeValue()" & vbLf &
                            "El error es: " & ex.TargetSite.Name & vbLf & ex.Message, "Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Every path, including the error path, returns String.Empty, so the lookup helper always gets
    ''' an empty parent filter.
    ''' </summary>
    Private Function Check_Validate_Filter() As String
        Dim ochild As Control
        Try
            If Not m_Field Is Nothing Then
                With m_Field
                    If .ParentField <> String.Empty AndAlso .FilterField <> String.Empty Then
                        For Each ochild In Me.DataGridTableStyle.DataGrid.Parent.Controls
                        Next
                    Else
                        Return String.Empty
                    End If
                End With
            Else
                Return String.Empty
            End If
            Return String.Empty
        Catch ex As Exception
            MessageBox.Show("Error al ejecutar el método : DataGrid_Sigoplan_Task.Check_Validate_Filter()" & vbLf &
                            "El error es: " & ex.TargetSite.Name & vbLf & ex.Message, "Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return String.Empty
        End Try
    End Function

End Class
End Namespace
