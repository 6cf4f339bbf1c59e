' Shows a small popup beside a given control with help text read from a "Help" table, and lets
' some users edit and save that text. On load the form places itself near the control, fills a
' DataSet through the adapter from CLS_DATA, and keys the table by form name plus control name so
' GetTxtHelp can look up one row. Only a user whose Nivel is 1 gets an editable text box. The
' button handler writes the text back through the same adapter, updating or inserting the row.
' OnPaint clips the form to a rounded callout shape.
Imports System.Drawing.Drawing2D

Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.Classes

Namespace Forms
Public Class AyudaF1

    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region

#Region "Variables"
    Private msg As String
    Private ctrl As Control
    Private Usr As CLS_USUARIO
    Private id As String = String.Empty
    Private Dat As CLS_DATA
    Private hlp As DataSet
#End Region

#Region " Costructores "

    ''' <summary>
    ''' Every constructor stores ctrl, which Load needs both to place the popup and to build the
    ''' lookup key.
    ''' </summary>
    Public Sub New(ByVal path As String, ByVal ctrl As Control)
        InitializeComponent()
        Me.ctrl = ctrl
        Me.ShowInTaskbar = False
    End Sub

    Public Sub New(ByVal path As String, ByVal ctrl As Control, ByVal xusr As CLS_USUARIO)
        InitializeComponent()
        Me.ctrl = ctrl
        Me.Usr = xusr
        Me.ShowInTaskbar = False
    End Sub
    ''' <summary>
    ''' idx is appended to the control name in the key, so one control can hold several help
    ''' entries.
    ''' </summary>
    Public Sub New(ByVal path As String, ByVal ctrl As Control, ByVal idx As String, ByVal xusr As CLS_USUARIO)
        InitializeComponent()
        Me.ctrl = ctrl
        id = idx
        Me.Usr = xusr
        Me.ShowInTaskbar = False
    End Sub

    ''' <summary>
    ''' The message shown here stays only if GetTxtHelp finds no stored row. With no user given, the
    ''' box is read-only.
    ''' </summary>
    Public Sub New(ByVal ctrl As Control, ByVal msg As String)

        InitializeComponent()
        Me.ctrl = ctrl
        Me.txtHelp.Text = msg
        Me.ShowInTaskbar = False
    End Sub

#End Region

    Private Sub AyudaF1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim pk(1) As DataColumn
        ' Converts the control's top-left corner to screen coordinates. A control at (200,300)
        ' puts the popup at (195,217).
        Dim pt As Point = ctrl.PointToScreen(Point.Empty)

        pt.X -= 5
        pt.Y -= 83
        ' Manual is required, or Windows ignores the Location set next.
        StartPosition = FormStartPosition.Manual
        Me.Location = pt

        Dat = New CLS_DATA([GLOBAL].CONFIG.CONN_STRING_PASS)
        hlp = New DataSet("Help")
        Dat.SetDataAdapter_("Help")

        Dat.DataAdapter.Fill(hlp, "Tbl_Help")

        ' Rows.Find with a two-element key needs this composite primary key on Frm_Name and
        ' Ctl_Name.
        If hlp.Tables.Count > 0 Then
            pk(0) = hlp.Tables("Tbl_Help").Columns("Frm_Name")
            pk(1) = hlp.Tables("Tbl_Help").Columns("Ctl_Name")
            hlp.Tables("Tbl_Help").PrimaryKey = pk
        End If

        GetTxtHelp()
        If Usr IsNot Nothing Then
            If Usr.Nivel = 1 Then
                txtHelp.Focus()
            Else
                txtHelp.ReadOnly = True
                txtHelp.TabStop = False
                Me.btnCancel.Focus()
            End If
        Else
            txtHelp.ReadOnly = True
            txtHelp.TabStop = False
            Me.btnCancel.Focus()
        End If

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim row As DataRow
        Dim key(1) As String

        Try
            If Usr IsNot Nothing Then
                If Usr.Nivel = 1 Then
                    ' Built the same way as in GetTxtHelp, so the row that was shown is the row
                    ' that is saved.
                    key(0) = ctrl.FindForm.Name.Trim
                    key(1) = ctrl.Name.Trim & Me.id
                    Dim fila As DataRow = hlp.Tables("Tbl_Help").Rows.Find(key)
                    If fila IsNot Nothing Then
                        row = fila
                        row("Ctl_Ayuda") = txtHelp.Text.Trim
                    Else
                        Dim f As DataRow = hlp.Tables("Tbl_Help").NewRow
                        row = f
                        row("Frm_Name") = ctrl.FindForm.Name.Trim
                        row("Ctl_Name") = ctrl.Name.Trim & Me.id
                        row("Ctl_Ayuda") = txtHelp.Text.Trim
                        hlp.Tables("Tbl_Help").Rows.Add(row)
                    End If
                    ' AcceptChanges after Update marks the rows Unchanged, so a later save does
                    ' not send them again.
                    Dat.DataAdapter.Update(hlp.Tables("Tbl_Help"))
                    hlp.Tables("Tbl_Help").AcceptChanges()
                End If
            End If

            ' Reached for every user; for users who cannot edit, the button just closes the
            ' dialog. On an exception the form stays open and shows the message.
            Me.DialogResult = DialogResult.OK
            Me.Dispose(True)
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose(True)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Try

            ' Outlines a 300x50 box at (2,2) with 20x20 corner arcs and a tail below it. From
            ' pt3=(2,52): pt4=(42,72), pt5=(22,92), pt7=(22,72), pt9=(12,72).
            Dim gr As Graphics = e.Graphics
            Dim path As New GraphicsPath
            Dim pen As New Pen(Color.Black, 4)
            Dim sz As New Size(20, 20)
            Dim pt As New Point(2, 2)
            Dim pt1 As New Point(pt.X + 300, pt.Y)
            Dim pt2 As New Point(pt1.X, pt.Y + 50)
            Dim pt3 As New Point(pt.X, pt2.Y)
            Dim pt4 As New Point(pt3.X + sz.Width * 2, pt3.Y + sz.Height)
            Dim pt5 As New Point(pt3.X + sz.Width, pt3.Y + sz.Height * 2)
            Dim pt6 As New Point(pt5.X, pt5.Y)
            Dim pt7 As New Point(pt6.X, pt6.Y - sz.Height)
            Dim pt8 As New Point(pt7.X, pt7.Y)
            Dim pt9 As New Point(pt7.X - sz.Height / 2, pt7.Y)

            Dim r As New Rectangle(pt, sz)
            Dim r1 As New Rectangle(pt1, sz)
            Dim r2 As New Rectangle(pt2, sz)
            Dim r3 As New Rectangle(pt3, sz)

            path.AddArc(r3, 90, 90)
            path.AddArc(r, 180, 90)
            path.AddArc(r1, 270, 90)
            path.AddArc(r2, 0, 90)
            path.AddLine(pt4, pt5)
            path.AddLine(pt6, pt7)
            path.AddLine(pt8, pt9)
            gr.DrawPath(pen, path)
            ' The previous Region is disposed only after the new one is assigned. Outside the
            ' path, the form is neither drawn nor clickable.
            Dim oldRegion As Region = Region
            Region = New Region(path)
            If oldRegion IsNot Nothing Then oldRegion.Dispose()
            path.Dispose()
            pen.Dispose()
            Me.BackColor = Color.LightGoldenrodYellow
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub DrawString(ByVal g As Graphics)


        Dim str As String = String.Empty
        Dim ftr As New Font("Microsoft Sans Serif", 8.25)
        Dim x As Int32 = 0
        Dim pts(1) As PointF


        Try

            g.MeasureString(str, ftr)

            ' Assigning a Double to Int32 rounds it. A 100-character msg gives 2.44, so ln is 2
            ' and the loop runs three times.
            Dim ln As Int32 = Me.msg.Length / 41

            For i As Int32 = 1 To ln + 1
                Dim Mx As Int32 = IIf(Me.msg.Length > 41, 41, Me.msg.Length)
                str = Mid(Me.msg, 1, Mx)
                pts(i - 1) = New PointF(10, i * 10)
                g.DrawString(Me.msg.Substring(x, Mx), ftr, New SolidBrush(Color.Black), pts(i - 1))
            Next
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Adds each control's Location up the parent chain until the parent's name matches the form's
    ''' name. A button at (10,5) inside a panel at (100,40) gives (110,45).
    ''' </summary>
    Private Function GetLocation(ByVal ctl As Control) As Point

        Dim p2 As Point
        Dim p1 As New Point

        Try
            If ctl.Parent.Name = ctl.FindForm.Name Then
                p2 = ctl.Location
                p1.X = p2.X
                p1.Y = p2.Y
                Return p1
            End If

            p1 = GetLocation(ctl.Parent)
            p1.X += ctl.Location.X
            p1.Y += ctl.Location.Y
            Return p1

        Catch

        End Try

    End Function

#Region "Funciones"

    ''' <summary>
    ''' Fills the text box from the row matching form name and control name plus id, and stores
    ''' Ctl_Ind in its Tag. Any failure returns and leaves the text unchanged.
    ''' </summary>
    Private Sub GetTxtHelp()

        Dim row As DataRow
        Dim key(1) As String

        Try

            key(0) = ctrl.FindForm.Name.Trim
            key(1) = ctrl.Name.Trim & Me.id
            Dim fila As DataRow = hlp.Tables("Tbl_Help").Rows.Find(key)

            If fila IsNot Nothing Then
                row = fila

                Me.txtHelp.Tag = row("Ctl_Ind")
                Me.txtHelp.Text = row("Ctl_Ayuda")
            End If
        Catch ex As Exception
            Return
        End Try


    End Sub
#End Region
End Class
End Namespace
