' A WinForms user control that shows one report row inside a vertically stacked panel, with up to
' five prompt selectors that CTRL_SELPROMPT builds from template configuration. The constructor
' only stores its inputs. addControl must then be called to position the control, fill its labels,
' build the prompt children and add it to the panel. When a child prompt raises
' My_AffectSonsEvent, its custom label text is copied to matching prompts in sibling controls
' whose CtrlPadre equals this control's Id.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Namespace eBook
Public Class CTRL_REPPROMPT
    Private dsrow As DataRow
    Private pnlPrincipal As Panel
    Private dtLibros As DataTable
    Private _CtrlPadre As Integer
    Private _Id As Integer = 0

#Region "Creador"
    Sub New(ByVal pnlAreatrabajo As Panel, ByVal Row As DataRow, ByVal dtBooks As DataTable, ByVal Id As Integer, ByVal IdPadre As Integer)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        pnlPrincipal = pnlAreatrabajo
        dsrow = Row
        dtLibros = dtBooks
        _Id = Id
        _CtrlPadre = IdPadre
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().


    End Sub
#End Region
#Region "Propiedades"

    ''' <summary>
    ''' Returns idLibro from the row. When the row is missing or the value is DBNull, the getter
    ''' ends without a Return and yields the Integer default of 0.
    ''' </summary>
    Public ReadOnly Property idBook() As Integer
        Get
            If Not dsrow Is Nothing Then
                If Not IsDBNull(dsrow("idLibro")) Then
                    Return dsrow("idLibro")
                End If
            End If
        End Get
    End Property

    Public Property CtrlPadre() As Integer
        Get
            Return _CtrlPadre
        End Get
        Set(ByVal Value As Integer)
            _CtrlPadre = Value
        End Set
    End Property
    Public Property Id() As Integer
        Get
            Return _Id
        End Get
        Set(ByVal Value As Integer)
            _Id = Value
        End Set
    End Property

#End Region


#Region "Metodos"

    Public Sub addControl()
        Try
            If Not pnlPrincipal Is Nothing AndAlso Not dsrow Is Nothing Then
                ' The top edge is the summed height of the CTRL_REPPROMPT controls already in the
                ' panel, which stacks this one below them. Because it is added only at the end of
                ' this method, it does not count itself. For example, earlier controls of height
                ' 40 and 0 give y = 40, and hidden controls take no space.
                Me.Location = New Point(0, getAllControlHeight())
                If Not dtLibros Is Nothing Then
                    If dtLibros.Rows.Count > 0 Then
                        ' The form name comes from the first book row whose Plantilla equals this
                        ' row's idLibro. The id is concatenated into the filter expression.
                        Dim dva() As DataRow = dtLibros.Select("Plantilla=" & dsrow("idLibro"), "", DataViewRowState.CurrentRows)
                        If dva.Length > 0 Then Lblprompt.Text = dva(0)("NombreFormulario").ToString.Trim
                    End If
                End If
                lblName.Text = dsrow("PROMPT").ToString.Trim
                ' A child row (isChild = 1) is collapsed and hidden, but its prompts are still
                ' built so that a parent's events can update them.
                If Not IsDBNull(dsrow("isChild")) AndAlso dsrow("isChild") = 1 Then Me.Height = 0 : Me.Visible = False
                addPromptsControls()
                ' This must run after addPromptsControls, because it counts the prompt children
                ' that step placed in pnlPrompt.
                hidectrl_prompt()
                Me.Width = pnlPrincipal.Width
                pnlPrincipal.Controls.Add(Me)
            End If
        Catch ex As Exception
            ' Errors do not propagate: each method reports the failing method's name and message
            ' in a dialog, then returns normally.
            MessageBox.Show("Error en el Metodo " & ex.TargetSite.Name & " : " & ex.Message, MSG_TITLE, MessageBoxButtons.OK, MessageBoxIcon.ERROR)
        End Try
    End Sub

    Private Sub hidectrl_prompt()
        Try
            If getVisibleControlHeight() <= 0 Then
                Me.Height = 0
                Me.Visible = False
            End If
        Catch ex As Exception
            MessageBox.Show("Error en el Metodo " & ex.TargetSite.Name & " : " & ex.Message, MSG_TITLE, MessageBoxButtons.OK, MessageBoxIcon.ERROR)
        End Try
    End Sub
    Private Sub addPromptsControls()
        Try

            Dim dt As DataTable = CLS_CONFIGIMPORTEXCEL.getConfigTable2(CLS_BLOQUE.getTemplateFromBook(dsrow("idLibro")))
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    For i As Integer = 1 To 5
                        ' Slot i uses only the first configuration row with cOr = i. The slot is
                        ' skipped if there is no such row or if the book row has no PROMPTi
                        ' column.
                        Dim dvar() As DataRow = dt.Select("cOr=" & i, "", DataViewRowState.CurrentRows)
                        If dvar.Length > 0 Then
                            If dsrow.Table.Columns.Contains("PROMPT" & i) Then
                                Dim ctrl As New CTRL_SELPROMPT(Me.pnlPrompt, dvar(0), i)
                                ctrl.addControl()
                                If Not IsDBNull(dsrow("PROMPT" & i)) Then
                                    ' A PROMPTi value of 0 hides that selector. A DBNull value
                                    ' leaves it shown.
                                    If dsrow("PROMPT" & i) = 0 Then
                                        ctrl.Width = 0 : ctrl.Visible = False
                                    End If
                                End If
                                AddHandler ctrl.My_AffectSonsEvent, AddressOf Me_AffectSonsEvent
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en el Metodo " & ex.TargetSite.Name & " : " & ex.Message, MSG_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Me_AffectSonsEvent(sender As Object, e As System.EventArgs)
        Try
            If GetType(CTRL_SELPROMPT).Equals(sender.GetType) Then
                For Each item As Control In pnlPrincipal.Controls
                    If GetType(CTRL_REPPROMPT).Equals(item.GetType()) Then
                        Dim pview As CTRL_REPPROMPT = item
                        ' Only controls registered with this control's Id as their parent receive
                        ' the label.
                        If pview.CtrlPadre = _Id Then
                            ' The typed loop variable casts every control in pnlPrompt to
                            ' CTRL_SELPROMPT.
                            For Each item1 As CTRL_SELPROMPT In pview.pnlPrompt.Controls
                                ' Prompts are matched by name, ignoring surrounding spaces and
                                ' letter case.
                                If item1.PROMPT.Trim.ToUpper = DirectCast(sender, CTRL_SELPROMPT).PROMPT.Trim.ToUpper Then
                                    item1.lblCustomName.Text = DirectCast(sender, CTRL_SELPROMPT).lblCustomName.Text.Trim
                                End If
                            Next
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show("Error en el Metodo " & ex.TargetSite.Name & " : " & ex.Message, MSG_TITLE, MessageBoxButtons.OK, MessageBoxIcon.ERROR)
        End Try
    End Sub

    ''' <summary>
    ''' Despite its name, this returns the number of CTRL_REPPROMPT controls in the panel, not a
    ''' height.
    ''' </summary>
    Private Function getControlsHeight() As Integer
        Dim itemCount As Integer = 0
        For Each item As Control In pnlPrincipal.Controls
            If GetType(CTRL_REPPROMPT).Equals(item.GetType()) Then
                itemCount += 1
            End If
        Next
        Return itemCount
    End Function
    ''' <summary>
    ''' This counts prompt children that are visible and have a positive height. A result of 0 makes
    ''' hidectrl_prompt collapse this control.
    ''' </summary>
    Private Function getVisibleControlHeight() As Integer
        Dim itemCount As Integer = 0
        For Each Item As CTRL_SELPROMPT In pnlPrompt.Controls
            If Item.Height > 0 Then
                If Item.Visible Then itemCount += 1
            End If
        Next
        Return itemCount
    End Function
    ''' <summary>
    ''' This sums the heights of every CTRL_REPPROMPT in the main panel. If an exception occurs, the
    ''' message is shown and the function returns 0.
    ''' </summary>
    Private Function getAllControlHeight() As Integer
        Dim itemTotalHeight As Integer = 0
        Try
            For Each item As Control In pnlPrincipal.Controls
                If GetType(CTRL_REPPROMPT).Equals(item.GetType()) Then
                    itemTotalHeight += item.Height
                End If
            Next
            Return itemTotalHeight
        Catch ex As Exception
            MessageBox.Show("Error en el Metodo " & ex.TargetSite.Name & " : " & ex.Message, MSG_TITLE, MessageBoxButtons.OK, MessageBoxIcon.ERROR)
        End Try
    End Function
#End Region
End Class
End Namespace
