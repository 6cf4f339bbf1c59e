' Presents a checkbox field for the eBook document form on top of CTRL_BASE, using the
' prilazaSelect check editor in place of the hidden txtField. Editor always resolves to
' prilazaSelect, so EditValue reads and writes the check state. The load handler runs the base
' load first. Then, for a definition with a positive Id, it shows the check editor, hides txtField
' and fills the help description when a help id exists. Toggling the check calls
' PerformSpecialFunction, while ClearControl and InitDefaultValue reset and preset the check.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Namespace eBook
Partial Public Class CTRL_CheckBox
    Inherits CTRL_BASE
    ''' <summary>
    ''' Stores the supplied field definition once the designer controls exist.
    ''' </summary>
    Public Sub New(ByVal Field As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields, _
                   ByVal DocumentUI As CLS_Book_Document)
        MyBase.New(DocumentUI)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        m_objField = Field
    End Sub

#Region "NEW CODE"
    Private myCheck As Integer
    Public Property Id() As Integer
        Get
            Return myCheck
        End Get
        Set(ByVal value As Integer)
            myCheck = value
        End Set
    End Property
    ''' <summary>
    ''' Reads always return prilazaSelect. A value given to the setter is replaced on the next read.
    ''' </summary>
    Public Overrides Property Editor() As Object
        Get
            m_Editor = prilazaSelect
            Return m_Editor
        End Get
        Set(ByVal value As Object)
            m_Editor = value
        End Set
    End Property
#End Region
    'nombre de campo(field)
    Public Overrides Property EditValue() As Object
        Get
            ' Goes through Editor, so the value is prilazaSelect's EditValue, not txtField's.
            Return Me.Editor.EditValue
        End Get
        Set(ByVal value As Object)
            Editor.EditValue = value
        End Set
    End Property

    Public Overrides Sub CtrlBaseLoad()
        CTRL_BASE_Load(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Handles Me.Load and is also reached through CtrlBaseLoad. bContinua blocks a second entry
    ''' while a configuration is running, and Finally restores it even after the early Exit Sub.
    ''' </summary>
    Private Sub CTRL_BASE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        MyBase.CTRL_BASE_Load(sender, e)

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
                        ' A display format is applied only when one is defined, and it is always
                        ' applied to txtField as numeric formatting.
                        If Not String.IsNullOrEmpty(.DisplayFormat) Then
                            Me.txtField.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                            Me.txtField.Properties.DisplayFormat.FormatString = .DisplayFormat
                        End If

                        prilazaSelect.Visible = True
                        ' Clears the caption so only the check box itself shows.
                        prilazaSelect.Text = String.Empty

                        txtField.Visible = False


                        ' The help description is filled only when the definition has a positive
                        ' help id.
                        If .HelpId > 0 Then
                            SetHelpDescription()
                        End If


                    End With
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("ERROR:CTRL_CheckBox>CTRL_BASE_Load>{0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Every change to Checked runs the special function, including changes made by ClearControl
    ''' and InitDefaultValue.
    ''' </summary>
    Private Sub CheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles prilazaSelect.CheckedChanged
        PerformSpecialFunction()
    End Sub

    ''' <summary>
    ''' Base clearing runs first. Then txtField is emptied with a Tag of 0, and the check is
    ''' cleared, which raises CheckedChanged if it was set.
    ''' </summary>
    Public Overrides Sub ClearControl()
        MyBase.ClearControl()
        Try
            Me.txtField.Text = String.Empty
            Me.txtField.Tag = 0
            prilazaSelect.Checked = False
        Catch ex As Exception
            MessageBox.Show(String.Format("ERROR:CTRL_CheckBox>ClearControl>{0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' ParameterValues is not read here. The check is only ever set to True: a DefaultValue equal
    ''' to "True" in any letter case checks it, and any other value leaves the current state.
    ''' </summary>
    Public Overrides Sub InitDefaultValue(ByVal ParameterValues As System.Collections.Hashtable)
        Try

            txtField.Tag = Nothing

            If Not m_objField Is Nothing Then

                If String.Compare(m_objField.DefaultValue, "True", True) = 0 OrElse _
                      String.Compare(m_objField.DefaultValue, System.Boolean.TrueString, True) = 0 Then

                    prilazaSelect.Checked = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ERROR:CTRL_CheckBox>{0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' The function name is trimmed before matching. Only EVENTO_SELECCION leads to
    ''' ExecuteSpecialFunction, and an empty, whitespace or other name does nothing.
    ''' </summary>
    Public Sub PerformSpecialFunction()
        Try
            If Not m_objField Is Nothing Then
                If Not String.IsNullOrWhiteSpace(m_objField.SpecialFunction) Then
                    Select Case m_objField.SpecialFunction.Trim()
                        Case "EVENTO_SELECCION"
                            ExecuteSpecialFunction()
                    End Select
                End If
            End If
        Catch ex As Exception
            ' Errors are shown with an Information icon and are not rethrown, so the
            ' CheckedChanged handler does not fail.
            MessageBox.Show(String.Format("ERROR:CTRL_CheckBox>PerformSpecialFunction>{0}", ex.Message),
                            gc_AppName,
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
        End Try
    End Sub
End Class
End Namespace
