' A memo editor for one template field of an eBook document: it takes the field definition, lays
' itself out from it when loaded, binds its text to a column of the document's table and filters
' keys for multiple fields. The field comes either from the constructor or from the Id setter,
' which builds it only if none exists yet. CtrlBaseLoad or the base load event then size txtMemo
' and hide the inherited txtField, and BindTable connects EditValue to the field's column. The key
' handlers share the bContinua flag with CTRL_BASE so that a handler already running turns later
' calls into no-ops.
Imports WinForms = System.Windows.Forms
Imports Drawing = System.Drawing
Imports OracleClient = Oracle.ManagedDataAccess.Client
Imports Data = System.Data
Imports LORVAVEX.DATASOURCE
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.EventArguments

Namespace eBook
''' <summary>
''' Shows txtMemo in the place of the base control's txtField, which stays disabled and hidden once
''' the load layout has run.
''' </summary>
Public Class CTRL_MEMO

    Inherits LORVAVEX.MINETRA.WinForms.eBook.CTRL_BASE

#Region "Constructor..."
    ''' <summary>
    ''' When a non-Nothing Field is passed here, a later Id assignment changes nothing, because
    ''' make_obj_Field returns as soon as m_objField is set.
    ''' </summary>
    Sub New(ByVal Field As CLS_Template_Fields, _
                ByVal DocumentUI As CLS_Book_Document)
        MyBase.New(DocumentUI)
        '' The Mandatory call is required by the Windows Form Designer.
        InitializeComponent()

        ' Set after InitializeComponent, so the designer's setup cannot be affected by the field;
        ' Field may be Nothing and be built later through Id.
        m_objField = Field
    End Sub
#End Region

#Region "Eventos..."
    ''' <summary>
    ''' Destinado para poner texto en campos múltiples
    ''' </summary>
    ''' <param name="Sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Event My_TextMessaging(ByVal Sender As Object, ByVal e As CLS_MessageEventArgs)
#End Region

#Region "Propiedades.."
    ''' <summary>
    ''' Write-only: the value is used just once, to create the field definition. For example, Id = 0
    ''' or -3 leaves m_objField Nothing, and the load then skips all layout.
    ''' </summary>
    WriteOnly Property Id() As Integer
        Set(ByVal value As Integer)
            Call make_obj_Field(value)
        End Set
    End Property

    ReadOnly Property HasAttachedFile() As Boolean
        Get
            Return m_bViewFiles
        End Get
    End Property
#End Region

#Region "Manejo de CTRL_BASE Methods..."
    Private m_bViewFiles As Boolean
    ''' <summary>The help of a multiple field. Nothing in this control starts one, so it stays Nothing and SaveMultipleHelp returns 0.</summary>
    Private objPerformHelp As Object
    ''' <summary>The source the memo's field is loaded from by its Id: a text field (TXT, as CLS_Template_Fields reads it).</summary>
    Private Const gc_strAplicacion As String = "TXT"
    ''' <summary>
    ''' Falls back to txtMemo on first read, so EditValue works even before the load layout runs or
    ''' if no editor was assigned.
    ''' </summary>
    Overrides Property [Editor]() As Object
        Get
            If m_Editor Is Nothing Then m_Editor = txtMemo
            Return m_Editor
        End Get
        Set(ByVal value As Object)

            m_Editor = value
        End Set
    End Property

    ''' <summary>
    ''' Editor is typed Object, so EditValue is resolved late-bound at run time. Any object assigned
    ''' through the Editor setter must expose an EditValue member, or reads and writes fail.
    ''' </summary>
    Overrides Property EditValue() As Object
        Get

            Return Editor.EditValue
        End Get
        Set(ByVal value As Object)
            Editor.EditValue = value
        End Set
    End Property


    ''' <summary>
    ''' Este método debe hacer algunas cuestiones al momento de cargar el documento de acuerdo a los valores guardados en la base de datos
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub CtrlBaseLoad()
        ' Runs the same layout as the Load event, with this control as sender, so callers can
        ' apply the field settings on demand.
        Call CTRL_BASE_Load(Me, New System.EventArgs)
    End Sub
#End Region

#Region "Eventos..."

    ''' <summary>
    ''' The base load runs first. The memo layout then applies only when a field with a positive Id
    ''' exists; otherwise the base layout is left as it is.
    ''' </summary>
    Protected Overrides Sub CTRL_BASE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MyBase.CTRL_BASE_Load(sender, e)
        If m_objField Is Nothing Then Exit Sub
        If m_objField.Id <= 0 Then Exit Sub

        With m_objField
            Me.txtMemo.Properties.ReadOnly = .Read_Only
            ' txtMemo takes the position of txtField, which is hidden further down so that only
            ' one editor shows.
            Me.txtMemo.Location = txtField.Location
            Me.txtMemo.Properties.MaxLength = .Length
            Me.txtMemo.Properties.ReadOnly = .Read_Only
            Me.txtMemo.TabStop = Not .Read_Only
            Me.txtMemo.TabIndex = .TabIndex
            Me.txtMemo.Width = .Width
            Me.txtField.Enabled = False
            Me.txtField.Visible = False

            'muestra el clip de documentos
            Me.picAttachment.Location = New Drawing.Point(txtMemo.Location.X + txtMemo.Width + 1, txtMemo.Location.Y)
            ' Label, memo, clip and a 5-pixel margin make up the control's width. For example, a
            ' 100 wide label, a 200 wide memo and a 16 wide clip give 321.
            Me.Width = Me.lblTexto.Width + txtMemo.Width + Me.picAttachment.Width + 5
            Me.Height = txtMemo.Height + 2

            ' Makes the loaded memo the editor even if another object was assigned through the
            ' Editor setter earlier.
            m_Editor = Me.txtMemo
        End With
    End Sub

    Private Sub txtMemo_KeyDown(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMemo.KeyDown

        ' The base key handling always runs first. bContinua is cleared while a handler works and
        ' restored in Finally, so the flag is true again even when an exception is shown.
        MyBase.txtField_KeyDown(sender, e)

        If Not bContinua Then Exit Sub
        Try
            bContinua = False
            Me.Cursor = Cursors.WaitCursor
        Catch ex As Exception

            MessageBox.Show(String.Format(My.Resources.Error_txtField_KeyDown, ex.Message))
        Finally
            Me.Cursor = Cursors.Default
            bContinua = True
        End Try

    End Sub

    Protected Overrides Sub txtField_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        MyBase.txtField_KeyDown(sender, e)

        If Not bContinua Then Exit Sub
        Try
            bContinua = False
            Me.Cursor = Cursors.WaitCursor

        Catch ex As Exception

            MessageBox.Show(String.Format(My.Resources.Error_txtField_KeyDown, ex.Message))
        Finally
            Me.Cursor = Cursors.Default
            bContinua = True
        End Try

    End Sub

    ''' <summary>
    ''' For a multiple field, printable characters are swallowed, while control keys such as
    ''' Backspace still pass. Enter is also swallowed here: Asc of the Enter character is 13, equal
    ''' to Keys.Enter, so no new lines reach the memo.
    ''' </summary>
    Private Sub txtMemo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMemo.KeyPress
        Dim ex As Exception

        If Not bContinua Then Exit Sub
        Try
            bContinua = False
            Me.Cursor = Cursors.WaitCursor

            If Not Field Is Nothing Then
                If Field.Multiple Then
                    If Char.IsControl(e.KeyChar) = False Then
                        e.Handled = True
                    ElseIf Asc(e.KeyChar) = Keys.Enter Then
                        e.Handled = True
                    End If
                End If
            End If

        Catch ex
            MessageBox.Show(String.Format(My.Resources.Error_txtField_KeyPress, ex.TargetSite.Name, ex.Message), _
                            My.Resources.Msg_Inconsistencia, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
            bContinua = True
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the memo handler, this blocks only printable characters, so Enter still reaches
    ''' txtField for multiple fields.
    ''' </summary>
    Protected Overrides Sub txtField_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim ex As Exception

        If Not bContinua Then Exit Sub
        Try
            bContinua = False
            Me.Cursor = Cursors.WaitCursor

            If Not Field Is Nothing Then
                If Field.Multiple Then
                    If Char.IsControl(e.KeyChar) = False Then
                        e.Handled = True
                    End If
                End If
            End If

        Catch ex
            MessageBox.Show(String.Format(My.Resources.Error_txtField_KeyPress, ex.TargetSite.Name, ex.Message), _
                            My.Resources.Msg_Inconsistencia, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
            bContinua = True
        End Try
    End Sub

    Private Sub make_obj_Field(ByVal iId As Integer)

        Try
            ' An existing field is never replaced, so the first field supplied, by constructor or
            ' by Id, is the one that stays.
            If m_objField IsNot Nothing Then Exit Sub

            If iId > 0 Then m_objField = New CLS_Template_Fields(gc_strAplicacion, iId)

        Catch ex As Exception

            MessageBox.Show(String.Format(My.Resources.Error_make_obj_Field, ex.TargetSite.Name, ex.Message), _
                            My.Resources.Msg_Inconsistencia, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Operaciones..."

    ''' <summary>
    ''' Binds the memo's EditValue to the table column named by the field's FieldName. Without a
    ''' table or a field nothing is bound. A failure such as a missing column is reported in a
    ''' message box rather than thrown.
    ''' </summary>
    Public Overrides Sub BindTable(ByVal dtDocument As System.Data.DataTable)

        Try

            If dtDocument Is Nothing Then Exit Sub
            If m_objField Is Nothing Then Exit Sub

            With m_objField
                txtMemo.DataBindings.Add("EditValue", dtDocument, .FieldName)
            End With

        Catch ex As Exception

            MessageBox.Show(My.Resources.Error_BindTable & ex.Message, _
                            My.Resources.Msg_Inconsistencia, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End Try
    End Sub

    Public Overrides Sub SetDocumentNumber(ByVal num_doc As Integer, ByVal cve_enc As Integer)
        Dim ex As Exception
        ' The base numbering runs before this control's field check, whatever the field holds.
        MyBase.SetDocumentNumber(num_doc, cve_enc)

        Try
            If Not m_objField Is Nothing Then
                If m_objField.HelpId > 0 Then
                    Dim m As Boolean = m_objField.Multiple
                End If
            End If
        Catch ex
            MessageBox.Show(My.Resources.Error_SetDocumentNumber & ex.Message, _
                            My.Resources.Msg_Inconsistencia, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Metodos para trabajar con multiples que tienen ayudas definidas..."
    ''' <summary>
    ''' The save goes through the help only for a field whose HelpId is positive and which is
    ''' multiple. The call is late-bound because objPerformHelp is typed Object.
    ''' </summary>
    Public Function SaveMultipleHelp() As Integer
        Try
            If Not m_objField Is Nothing Then
                With m_objField
                    If .HelpId > 0 Then
                        If .Multiple Then
                            If Not objPerformHelp Is Nothing Then
                                If Not objPerformHelp.MultipleHelp Is Nothing Then
                                    Return objPerformHelp.MultipleHelp.Save()
                                End If
                            End If
                        End If
                    End If
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(My.Resources.Error_SaveMultipleHelp & ex.Message, My.Resources.Msg_Inconsistencia, _
                               MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' -1 tells the caller the save threw, as opposed to the value Save itself returns.
            Return -1
        End Try
    End Function
#End Region

End Class
End Namespace
