' A user control that shows one report prompt from a data row and takes a value that is checked
' against a CLS_TAB_EST help table. The constructor only stores the prompt row, the work panel and
' an id; addControl must be called afterwards to set the caption, position the control and add it
' to that panel. Load builds the help object from the row's NUEVA_OPC column, and every later
' handler relies on it: F4 or a double-click fills the text box from the help, Validating rejects
' values the help does not contain, and focus changes update a status bar panel on
' frmInputReportQuestions. Accepted or empty input raises My_AffectSonsEvent.
Imports System.ComponentModel

Namespace eBook
Public Class CTRL_SELPROMPT
    Dim My_IdCtrl As Integer = 0
    Public Sub New(ByVal pnlAreaTrabajo As Panel, ByVal RowPrompt As DataRow, ByVal idCtrl As Integer)
        MyBase.New()
        'Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
        'Agregar cualquier inicialización después de la llamada a InitializeComponent()
        Me.My_Prompt = RowPrompt
        ' The panel is kept because addControl uses it twice: to measure the prompts already
        ' placed and to add this control after them.
        My_pnlAreaTrabajo = pnlAreaTrabajo
        My_IdCtrl = idCtrl

    End Sub
    ''' <summary>
    ''' When the row is Nothing, PROMPT returns an empty string and addControl, Load and ShowHelp do
    ''' nothing with the row.
    ''' </summary>
    Dim My_Prompt As DataRow
    Public ReadOnly Property PROMPT() As String
        Get
            If Me.My_Prompt IsNot Nothing Then
                Return Me.My_Prompt("DESCRIP").ToString.Trim
            Else
                Return String.Empty
            End If
        End Get
    End Property

    Public ReadOnly Property idCtrl As Integer
        Get
            Return Me.My_IdCtrl
        End Get
    End Property


    ''' <summary>
    ''' Stays Nothing until Load finds a NUEVA_OPC value; while it is Nothing, Validating accepts
    ''' any text without raising the event and F4 does nothing.
    ''' </summary>
    Dim My_Help As CLS_TAB_EST
    Public ReadOnly Property HELP() As CLS_TAB_EST
        Get
            Return My_Help
        End Get
    End Property

    Public Sub addControl()
        Try
            If Me.My_Prompt IsNot Nothing Then
                Me.dd.Text = My_Prompt("DESCRIP").ToString.Trim
                ' Me is not yet in the panel, so only earlier prompts count: with two prompts 120
                ' and 150 wide, this one goes to x = 270, y = 5, giving one row in the order of
                ' the addControl calls.
                Me.Location = New Point(Me.setXlocation(), 5)
                Me.My_pnlAreaTrabajo.Controls.Add(Me)
            End If
        Catch ex As Exception
            MessageBox.Show(MESSAGE_02 & ex.TargetSite.Name & MESSAGE_03 & ex.Message, MESSAGE_01, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub CTRL_SELPROMPT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The DBNull check keeps CInt from failing; a missing value only shows a notice and
            ' leaves the help empty.
            If Me.My_Prompt IsNot Nothing AndAlso Not IsDBNull(Me.My_Prompt("NUEVA_OPC")) Then
                Me.My_Help = New CLS_TAB_EST(CInt(Me.My_Prompt("NUEVA_OPC")))
            Else
                MessageBox.Show(MESSAGE_66, "Mensaje", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(MESSAGE_67 & ex.TargetSite.Name & MESSAGE_03 & ex.Message, MESSAGE_01, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub _de_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles de.DoubleClick
        ShowHelp(sender)
    End Sub

    Private Sub _de_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles de.KeyDown
        If e.KeyCode = Windows.Forms.Keys.F4 Then
            ShowHelp(sender)
        End If
    End Sub

    Private Sub _de_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles de.Leave
        Try
            Dim ParentForm As Form = Me.FindForm()
            If GetType(frmInputReportQuestions).Equals(ParentForm.GetType) Then
                DirectCast(ParentForm, frmInputReportQuestions).StaBar.Panels(1).Text = String.Empty
            End If
        Catch ex As Exception
            MessageBox.Show(MESSAGE_68 & ex.TargetSite.Name & MESSAGE_03 & ex.Message, MESSAGE_01, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Raised with this control as sender once a value passes validation or is left blank, so
    ''' listeners see only accepted input.
    ''' </summary>
    Public Event My_AffectSonsEvent As My_AffectSonsEventEventHandler
    Public Delegate Sub My_AffectSonsEventEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)

    Private Sub _de_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles de.Validating
        Try
            If My_Help IsNot Nothing Then
                ' sender is used late-bound; an empty entry skips the lookup but still raises the
                ' event.
                If sender.text.trim <> String.Empty Then
                    If Not My_Help.ExisteenAyuda(sender.Text.Trim) Then
                        MessageBox.Show(MESSAGE_69, "Mensaje", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        sender.SelectAll()
                        ' Cancelling keeps focus in the box, and SelectAll lets the user type over
                        ' the rejected value.
                        e.Cancel = True
                        Exit Sub
                    Else
                        RaiseEvent My_AffectSonsEvent(Me, e)
                    End If
                Else
                    RaiseEvent My_AffectSonsEvent(Me, e)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(MESSAGE_70 & ex.TargetSite.Name & MESSAGE_03 & ex.Message, MESSAGE_01, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub _de_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles de.GotFocus
        Try
            Dim ParentForm As Form = Me.FindForm()
            If Me.My_Help IsNot Nothing AndAlso GetType(frmInputReportQuestions).Equals(ParentForm.GetType) Then
                DirectCast(ParentForm, frmInputReportQuestions).StaBar.Panels(1).Text = MESSAGE_71 & Me.My_Help.DESCRIP
            End If
        Catch ex As Exception
            MessageBox.Show(MESSAGE_68 & ex.TargetSite.Name & MESSAGE_03 & ex.Message, MESSAGE_01, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ShowHelp(ByVal sender As Object)
        Dim OBJ As DataRow = Nothing
        Try
            If Me.My_Prompt IsNot Nothing Then
                If Me.My_Help IsNot Nothing Then
                    OBJ = Me.My_Help.showSimpleHelp()
                    ' When the help returns no row the text stays as it was; otherwise the column
                    ' named by CAMPO1 is copied in, trimmed.
                    If OBJ IsNot Nothing Then
                        sender.text = OBJ(Me.My_Help.CAMPO1).ToString.Trim
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(MESSAGE_72 & ex.TargetSite.Name & MESSAGE_03 & ex.Message, MESSAGE_01, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Dim My_pnlAreaTrabajo As Panel
    Private Function setXlocation() As Integer
        Dim AcumX As Int32 = 0
        Try
            For Each ctrls As CTRL_SELPROMPT In My_pnlAreaTrabajo.Controls
                AcumX += ctrls.Width
            Next
            ' If the loop throws, this assignment is skipped, so after the message the function
            ' returns 0 and the control is placed at the left edge.
            setXlocation = AcumX
        Catch ex As Exception
            MessageBox.Show(MESSAGE_73 & ex.TargetSite.Name & MESSAGE_03 & ex.Message, MESSAGE_01, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function


End Class
End Namespace
