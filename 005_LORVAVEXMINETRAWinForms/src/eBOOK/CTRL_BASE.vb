' The base of one header field of a book document, used by the header field controls CTRL_CLAVE, CTRL_MEMO,
' CTRL_CheckBox and the capture screens xEBC110014 and CTRL_BookCapture. It shows the field's
' description (lblTexto), an editor (txtField) and a help picture (cmdHelp); the derived controls may swap in their own
' editor through Editor. The control carries its field's name as Name and its CLS_Template_Fields as Tag, which is how
' eBook.CLS_Book_Document finds it.
Namespace eBook
Public Class CTRL_BASE
    Inherits System.Windows.Forms.UserControl

    Protected m_objField As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
    Protected m_objDocumentUI As CLS_Book_Document
    Protected m_Editor As Object
    Protected bContinua As Boolean = True
    ''' <summary>Title of the field controls' message boxes.</summary>
    Protected ReadOnly gc_AppName As String = Application.ProductName
    Protected WithEvents txtField As DevExpress.XtraEditors.TextEdit
    Protected WithEvents lblTexto As System.Windows.Forms.Label
    Protected WithEvents cmdHelp As System.Windows.Forms.PictureBox

    Public Sub New()
        lblTexto = New System.Windows.Forms.Label With {.Location = New Point(0, 3), .Width = 100, .AutoEllipsis = True}
        txtField = New DevExpress.XtraEditors.TextEdit With {.Location = New Point(103, 0), .Width = 146}
        cmdHelp = New System.Windows.Forms.PictureBox With {.Location = New Point(250, 0), .Size = New Size(20, 20), .Visible = False}
        Controls.AddRange(New Control() {lblTexto, txtField, cmdHelp})
        Size = New Size(275, 22)
    End Sub

    Public Sub New(ByVal DocumentUI As CLS_Book_Document)
        Me.New()
        m_objDocumentUI = DocumentUI
    End Sub

    ''' <summary>A plain text field of the header (the capture screen's controls for fields without their own editor).</summary>
    Public Sub New(ByVal Field As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields, ByVal DocumentUI As CLS_Book_Document)
        Me.New(DocumentUI)
        m_objField = Field
    End Sub

    Public ReadOnly Property Field As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
        Get
            Return m_objField
        End Get
    End Property

    Public Overridable Property Editor() As Object
        Get
            If m_Editor Is Nothing Then m_Editor = txtField
            Return m_Editor
        End Get
        Set(ByVal value As Object)
            m_Editor = value
        End Set
    End Property

    Public Overridable Property EditValue() As Object
        Get
            Return txtField.EditValue
        End Get
        Set(ByVal value As Object)
            txtField.EditValue = value
        End Set
    End Property

    Public Overrides Property Text As String
        Get
            Dim v As Object = EditValue
            Return If(v Is Nothing OrElse IsDBNull(v), String.Empty, v.ToString())
        End Get
        Set(ByVal value As String)
            EditValue = value
        End Set
    End Property

    Public Overridable Sub CtrlBaseLoad()
        CTRL_BASE_Load(Me, EventArgs.Empty)
    End Sub

    ''' <summary>Takes the field's name, description and geometry.</summary>
    Protected Overridable Sub CTRL_BASE_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        If m_objField Is Nothing Then Return
        Name = m_objField.FieldName
        Tag = m_objField
        lblTexto.Text = m_objField.Description
        If m_objField.Width > 0 Then txtField.Width = m_objField.Width
        txtField.TabIndex = m_objField.TabIndex
        cmdHelp.Visible = m_objField.HelpId > 0
        Visible = Not m_objField.Hide
    End Sub

    Private Sub CTRL_BASE_LoadEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CTRL_BASE_Load(sender, e)
    End Sub

    Public Overridable Sub ClearControl()
        EditValue = Nothing
    End Sub

    ''' <summary>A value given for this field in ParameterValues, else the field's DefaultValue.</summary>
    Public Overridable Sub InitDefaultValue(ByVal ParameterValues As System.Collections.Hashtable)
        If m_objField Is Nothing Then Return
        If ParameterValues IsNot Nothing AndAlso ParameterValues.ContainsKey(m_objField.FieldName) Then
            EditValue = ParameterValues(m_objField.FieldName)
        ElseIf m_objField.DefaultValue <> String.Empty Then
            EditValue = m_objField.DefaultValue
        End If
    End Sub

    ''' <summary>Shows the value of this field in the first row of dtDocument.</summary>
    Public Overridable Sub BindTable(ByVal dtDocument As System.Data.DataTable)
        If m_objField Is Nothing OrElse dtDocument Is Nothing OrElse dtDocument.Rows.Count = 0 Then Return
        If dtDocument.Columns.Contains(m_objField.FieldName) Then EditValue = dtDocument.Rows(0)(m_objField.FieldName)
    End Sub

    Public Overridable Sub SetDocumentNumber(ByVal num_doc As Integer, ByVal cve_enc As Integer)
    End Sub

    Public Sub SetHelpDescription()
        If m_objField IsNot Nothing AndAlso m_objField.Documentation <> String.Empty Then
            Dim tip As New ToolTip()
            tip.SetToolTip(Me, m_objField.Documentation)
        End If
    End Sub

    ''' <summary>The field's special function recalculates the document's formula fields.</summary>
    Public Sub ExecuteSpecialFunction()
        If m_objDocumentUI IsNot Nothing Then m_objDocumentUI.CalculateFields()
    End Sub

    Protected Overridable Sub txtField_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtField.Enter
        If m_objField IsNot Nothing Then RaiseEvent My_Message(Me, New LORVAVEX.EVRERA.EventArguments.CLS_MessageEventArgs(m_objField.Documentation))
    End Sub
    Protected Overridable Sub txtField_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtField.DoubleClick
    End Sub
    ''' <summary>Enter moves to the next field.</summary>
    Protected Overridable Sub txtField_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtField.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Parent IsNot Nothing Then Parent.SelectNextControl(Me, True, True, True, True)
    End Sub
    Protected Overridable Sub txtField_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtField.KeyPress
    End Sub
    Protected Overridable Sub txtField_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtField.LocationChanged
    End Sub
    Protected Overridable Sub txtField_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtField.Validated
    End Sub
    ''' <summary>The field's own check (CLS_Template_Fields.dataIsValid); a message keeps the focus here.</summary>
    Protected Overridable Sub txtField_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtField.Validating
        If m_objField Is Nothing Then Return
        Dim msg As String = m_objField.dataIsValid(Text)
        If msg <> String.Empty Then
            MessageBox.Show(msg, m_objField.Description, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.Cancel = True
        End If
    End Sub

    ''' <summary>The book whose document the field belongs to (set by the capture screens).</summary>
    Public Property Book As CoreFoundation.eBook.EntityObjects.CLS_BookInfo

    ''' <summary>The field's status messages (its documentation on entering it), which the capture screens show in their status bar.</summary>
    Public Event My_Message(ByVal sender As Object, ByVal e As LORVAVEX.EVRERA.EventArguments.CLS_MessageEventArgs)

    ''' <summary>Binds the editor's value to this field's column of Source (the header's binding source).</summary>
    Public Overridable Sub BindTable(ByVal Source As System.Windows.Forms.BindingSource)
        If m_objField Is Nothing OrElse Source Is Nothing Then Return
        CType(Editor, Control).DataBindings.Add("EditValue", Source, m_objField.FieldName, True)
    End Sub
End Class
End Namespace
