' Lets the user rename and add FAQ subjects in an in-memory table, then save them. LoadSubjects
' fills the shared table dt from TB_FAQ_SUBJECTS through objData's adapter and binds it to
' lstSubject. Choosing an item copies its name into txtNewSubject and its ID into that box's Tag.
' The btnOk_ handler writes the edited name back to the row with that ID, and the btnCancel_
' handler adds a row named from txtConceptName. The database changes only when the btnYes_ handler
' calls the same adapter's Update; btnNo_ and Escape close without saving.
Imports LORVAVEX.EVRERA.DataAccess

Namespace Forms
Public Class frmFAQSubjects
    Private objData As New CLS_DATA([GLOBAL].CONFIG.CONN_STRING_PASS)
    Private dt As New DataTable()

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmFaqSubjects_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadSubjects()
    End Sub

    Private Sub LoadSubjects()
        objData.SetDataAdapter_("SELECT ID_SUBJECT, NM_SUBJECT FROM TB_FAQ_SUBJECTS")
        objData.DataAdapter.Fill(dt)

        If dt.Rows.Count = 0 Then
            ' With no subjects there is nothing to rename; adding a row turns the button back on.
            btnOk_.Enabled = False
        End If

        ' The list binds through DefaultView, so its items appear ordered by name.
        dt.DefaultView.Sort = "NM_SUBJECT"

        lstSubject.DataSource = dt
        lstSubject.DisplayMember = "NM_SUBJECT"
        lstSubject.ValueMember = "ID_SUBJECT"
    End Sub

    Private Sub lstSubject_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSubject.SelectedValueChanged
        UpdateConceptTag()
    End Sub


    Private Sub UpdateConceptTag()
        If Not dt Is Nothing And Not lstSubject.SelectedValue Is Nothing Then
            txtNewSubject.Tag = lstSubject.SelectedValue
            txtNewSubject.Text = lstSubject.GetItemText(lstSubject.SelectedItem).Trim
            txtNewSubject.Focus()
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk_.Click
        If txtNewSubject.Text.Trim.Length = 0 Then
            MessageBox.Show("Materia vacía o inválida.")
            txtNewSubject.Focus()
            Exit Sub
        End If

        If Not dt Is Nothing And Not lstSubject.SelectedValue Is Nothing And Not txtNewSubject.Tag Is Nothing Then
            Dim Fila() As DataRow
            ' The Tag holds the ID of the item last loaded, so the filter reads like "ID_SUBJECT =
            ' 1234" and targets that row.
            Fila = dt.[Select]("ID_SUBJECT = " & txtNewSubject.Tag, "", DataViewRowState.CurrentRows)

            Fila(0)("NM_SUBJECT") = txtNewSubject.Text.Trim
            UpdateConceptTag()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel_.Click
        If Len(txtConceptName.Text.Trim()) <= 0 Then
            MessageBox.Show("Registro vacio o inválido!!")
            txtConceptName.Focus()
            Exit Sub
        End If

        Dim Fila_ As DataRow
        Dim ObjRandom_ As New System.Random(Now.Millisecond)

        Fila_ = dt.NewRow
        Fila_("NM_SUBJECT") = txtConceptName.Text.Trim()
        Dim NewId_ As Integer
        ' Draws IDs from 1000 to 9999 and draws again while dt already has a row with that ID.
        Do
            NewId_ = ObjRandom_.Next(1000, 10000)
        Loop While dt.[Select]("ID_SUBJECT = " & NewId_).Length > 0
        Fila_("ID_SUBJECT") = NewId_

        dt.Rows.Add(Fila_)
        ' Selecting the new row makes UpdateConceptTag load its name and ID into txtNewSubject.
        lstSubject.SelectedValue = Fila_("ID_SUBJECT")
        btnOk_.Enabled = True

        UpdateConceptTag()
        txtConceptName.Text = String.Empty
    End Sub

    Private Sub txtNewSubject_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNewSubject.GotFocus
        txtNewSubject.SelectionStart = 0
        ' Selecting the trimmed text means typing replaces the whole name.
        txtNewSubject.SelectionLength = Len(txtNewSubject.Text.Trim())
    End Sub

    Private Sub btnNo__Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes_.Click
        ' Sends dt's pending added and edited rows through the adapter set up in LoadSubjects.
        objData.DataAdapter.Update(dt)

        MessageBox.Show("Registros Actualizados")
        Me.Dispose()
    End Sub

    Private Sub btnCancel__Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo_.Click
        Me.Dispose()
    End Sub

    Private Sub frmFAQSubjects_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Dispose()
        End If
    End Sub
End Class
End Namespace
