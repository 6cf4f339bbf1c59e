' Builds a key-entry field for the eBook document form on top of CTRL_BASE, and swaps the
' designer's txtField for the ICTRL_CLAVETextEdit1 editor once the field definition is known. The
' definition in m_objField comes directly from the first constructor, or is loaded by id through
' InitializeClave in the second. CTRL_BASE_Load runs the base load first, then copies the
' definition's password, read-only, length, tab and width settings onto the editor, hides txtField
' and moves cmdHelp beside it. Editor and EditValue go through m_Editor, which falls back to
' txtField until the load replaces it. Editor events are forwarded to the matching CTRL_BASE
' handlers, and BindTable links the editor's EditValue to a DataTable column.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Namespace eBook
Partial Public Class CTRL_CLAVE
    Inherits CTRL_BASE
    ''' <summary>
    ''' Takes a field definition that is already loaded; InitializeComponent must run before
    ''' anything touches the designer controls.
    ''' </summary>
    Public Sub New(ByVal Field As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields, _
                   ByVal DocumentUI As CLS_Book_Document)
        MyBase.New(DocumentUI)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        m_objField = Field
    End Sub

    ''' <summary>
    ''' Takes only an id and fetches the definition afterwards. m_objField stays Nothing when the id
    ''' is zero or negative, or when the lookup throws.
    ''' </summary>
    Public Sub New(ByVal Id As Integer,
                   ByVal DocumentUI As CLS_Book_Document)
        MyBase.New(DocumentUI)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        InitializeClave(Id)
    End Sub

    Private myCLAVE As Integer
    Public Property Id() As Integer
        Get
            Return myCLAVE
        End Get
        Set(ByVal value As Integer)
            myCLAVE = value
        End Set
    End Property
    ''' <summary>
    ''' Falls back to txtField, so EditValue works before load. After a load with a field Id above
    ''' zero, it returns ICTRL_CLAVETextEdit1 instead.
    ''' </summary>
    Public Overrides Property Editor() As Object
        Get
            If m_Editor Is Nothing Then
                m_Editor = txtField
            End If
            Return m_Editor
        End Get
        Set(ByVal value As Object)
            m_Editor = value
        End Set
    End Property
    'nombre de campo(field)
    Public Overrides Property EditValue() As Object

        Get
            Return Me.Editor.EditValue
        End Get
        Set(ByVal value As Object)
            Editor.EditValue = value
        End Set
    End Property

    ''' <summary>
    ''' Runs the load logic on demand, outside the Load event, with the control itself as sender.
    ''' </summary>
    Public Overrides Sub CtrlBaseLoad()
        CTRL_BASE_Load(Me, New System.EventArgs)
    End Sub

    Protected Overrides Sub CTRL_BASE_Load(ByVal sender As Object, ByVal e As System.EventArgs)

        MyBase.CTRL_BASE_Load(sender, e)

        ' bContinua guards against reentry: it is cleared while configuring and restored in
        ' Finally. The early Exit Sub also passes through Finally, so the cursor and the flag are
        ' restored even then.
        If bContinua Then
            Try
                Me.bContinua = False
                Me.Cursor = Cursors.WaitCursor

                'Evalua si el elemento es Nothing, en caso de serlo
                'termina sin configurar el control
                If m_objField Is Nothing Then Exit Sub


                'Verifica que ya se ha recuperado el Id del elemento
                'la verificación es para evitar que se disparen varios eventos
                If m_objField.Id > 0 Then
                    With m_objField
                        ' Masking is only ever switched on here, so a field that is not a password
                        ' keeps its existing PasswordChar.
                        If .isPassword Then
                            ICTRL_CLAVETextEdit1.Properties.PasswordChar = "*"
                        End If
                        ICTRL_CLAVETextEdit1.Properties.ReadOnly = .Read_Only
                        ' The editor takes txtField's screen position, and MaxLength, tab order
                        ' and width come straight from the definition.
                        ICTRL_CLAVETextEdit1.Location = txtField.Location
                        ICTRL_CLAVETextEdit1.Properties.MaxLength = .Length
                        ICTRL_CLAVETextEdit1.Properties.ReadOnly = .Read_Only
                        ICTRL_CLAVETextEdit1.TabStop = Not .Read_Only
                        ICTRL_CLAVETextEdit1.TabIndex = .TabIndex
                        ICTRL_CLAVETextEdit1.Width = .Width
                        'Si no tiene definido help debe ocultarlo
                        If .HelpId = 0 Then
                            ' The Count check avoids an index error when the editor has no
                            ' buttons; only the first button is hidden.
                            If ICTRL_CLAVETextEdit1.Properties.Buttons.Count > 0 Then
                                ICTRL_CLAVETextEdit1.Properties.Buttons(0).Visible = False
                            End If
                        End If

                        txtField.Enabled = False
                        txtField.Visible = False
                        Dim myPic As PictureBox = cmdHelp
                        Dim myLoc As Point = ICTRL_CLAVETextEdit1.Location
                        ' cmdHelp sits one pixel to the right of the editor on the same Y. For
                        ' example, an editor at X=100 with width 150 puts the picture at X=251.
                        myPic.Location = New Point(myLoc.X + ICTRL_CLAVETextEdit1.Width + 1, myLoc.Y)
                        ' Control width is the label, editor and help picture widths plus 5
                        ' pixels, e.g. 80 + 150 + 20 + 5 = 255.
                        Me.Width = lblTexto.Width + ICTRL_CLAVETextEdit1.Width + cmdHelp.Width + 5
                        ' From here on, Editor and EditValue refer to this editor instead of
                        ' txtField.
                        m_Editor = ICTRL_CLAVETextEdit1
                    End With
                End If

            Catch ex As Exception
                ' TargetSite names the method that threw. The error is shown rather than rethrown,
                ' so the form keeps loading.
                MessageBox.Show(String.Format("ERROR:CTRL_CLAVE>CTRL_BASE_Load>{0}: {1}", ex.TargetSite.Name, ex.Message),
                                gc_AppName,
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Forwarding each editor event to the base handler gives the substitute editor the same enter,
    ''' key and validation behaviour as txtField.
    ''' </summary>
    Protected Overrides Sub txtField_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ICTRL_CLAVETextEdit1.Enter
        MyBase.txtField_Enter(sender, e)
    End Sub

    Protected Overrides Sub txtField_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ICTRL_CLAVETextEdit1.KeyDown
        MyBase.txtField_KeyDown(sender, e)
    End Sub

    Protected Overrides Sub txtField_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ICTRL_CLAVETextEdit1.KeyPress
        MyBase.txtField_KeyPress(sender, e)
    End Sub

    Protected Overrides Sub txtField_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ICTRL_CLAVETextEdit1.LocationChanged
        MyBase.txtField_LocationChanged(sender, e)
    End Sub


    Protected Overrides Sub txtField_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ICTRL_CLAVETextEdit1.Validated
        MyBase.txtField_Validated(sender, e)
    End Sub

    Protected Overrides Sub txtField_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ICTRL_CLAVETextEdit1.Validating
        MyBase.txtField_Validating(sender, e)
    End Sub

    ''' <summary>
    ''' A click on the editor's button and a double-click both take the base double-click path.
    ''' </summary>
    Private Sub cmdHIDDEN_ClickX(ByVal sender As Object, ByVal e As EventArgs) Handles ICTRL_CLAVETextEdit1.ButtonClick, ICTRL_CLAVETextEdit1.DoubleClick
        MyBase.txtField_DoubleClick(sender, e)
    End Sub
#Region "Metodos privados locales"
    ''' <summary>
    ''' Fetches only when no definition was supplied and the id is positive; the lookup is built
    ''' from the "JE_ID = " text and the id.
    ''' </summary>
    Private Sub InitializeClave(ByVal Id As Integer)
        Try
            If m_objField Is Nothing Then
                If Id > 0 Then
                    m_objField = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields("JE_ID = ", Id)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR:CTRL_CLAVE>" & ex.TargetSite.Name & "-" & ex.Message, _
                                gc_AppName, MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Binds the editor's EditValue to the column named by the definition's FieldName. Nothing is
    ''' bound when the table or the definition is Nothing, and any binding error is shown instead of
    ''' thrown.
    ''' </summary>
    Public Overrides Sub BindTable(ByVal dtDocument As System.Data.DataTable)
        Try

            If Not dtDocument Is Nothing Then
                If Not m_objField Is Nothing Then
                    With m_objField
                        ICTRL_CLAVETextEdit1.DataBindings.Add("EditValue", dtDocument, .FieldName)
                    End With
                End If

            End If
        Catch ex As Exception
            MessageBox.Show("ERROR:CTRL_CLAVE>" & ex.Message, _
                            gc_AppName, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
