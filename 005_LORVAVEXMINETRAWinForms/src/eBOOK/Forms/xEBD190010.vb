
Namespace eBook.Forms
''' <summary>
''' Parameters of a stored procedure, opened by its callers (the back office's entry generator and
''' the procedure runner xEBD140010): one row per ProgramParameters entry, captioned with its
''' description; "Ejecutar" runs ProcedureInfo's procedure on the system database with each typed
''' value under the parameter's name (an empty value is sent as NULL).
''' </summary>
Public Class xEBD190010
    Inherits DevExpress.XtraEditors.XtraForm

    Public Property ProcedureInfo As CLS_ProceduresDbInfo
    Public Property ProgramParameters As List(Of CLS_ProgramParametersInfo)

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub xEBD190010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If ProcedureInfo IsNot Nothing Then Me.Text = If(String.IsNullOrEmpty(ProcedureInfo.Description), ProcedureInfo.Name, ProcedureInfo.Description)
        ParametersGrid.Rows.Clear()
        If ProgramParameters Is Nothing Then Exit Sub
        For Each p As CLS_ProgramParametersInfo In ProgramParameters
            ParametersGrid.Rows.Add(If(String.IsNullOrEmpty(p.Description), p.Name, p.Description), String.Empty)
        Next
    End Sub

    ''' <summary>The values typed, keyed by parameter name ("@" added where the name lacks it).</summary>
    Public Function GetParameterValues() As Hashtable
        Dim values As New Hashtable
        For i As Integer = 0 To ProgramParameters.Count - 1
            Dim name As String = ProgramParameters(i).Name.Trim()
            If Not name.StartsWith("@") Then name = "@" & name
            Dim typed As Object = ParametersGrid.Rows(i).Cells(1).Value
            values(name) = If(typed Is Nothing OrElse CStr(typed).Trim() = String.Empty, DBNull.Value, typed)
        Next
        Return values
    End Function

    Private Sub ExecuteButton_Click(sender As Object, e As EventArgs) Handles ExecuteButton.Click
        If ProcedureInfo Is Nothing OrElse ProgramParameters Is Nothing Then Exit Sub
        ParametersGrid.EndEdit()
        Me.Cursor = Cursors.WaitCursor
        Try
            SqlHelper.ExecuteStoredProcedure(ProcedureInfo.Name, GetParameterValues(), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString, 0)
            MessageBox.Show("Process complete.", "Application Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(String.Format("The operation could not be completed. {0}", ex.Message))
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub InitializeComponent()
        Me.ParametersGrid = New System.Windows.Forms.DataGridView()
        Me.ExecuteButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        Me.ParametersGrid.AllowUserToAddRows = False
        Me.ParametersGrid.AllowUserToDeleteRows = False
        Me.ParametersGrid.Columns.Add("Parameter", "Parámetro")
        Me.ParametersGrid.Columns.Add("Value", "Valor")
        Me.ParametersGrid.Columns(0).ReadOnly = True
        Me.ParametersGrid.Location = New System.Drawing.Point(12, 12)
        Me.ParametersGrid.Name = "ParametersGrid"
        Me.ParametersGrid.Size = New System.Drawing.Size(400, 200)
        Me.ExecuteButton.Location = New System.Drawing.Point(256, 220)
        Me.ExecuteButton.Name = "ExecuteButton"
        Me.ExecuteButton.Text = "Ejecutar"
        Me.CancelButton1.DialogResult = DialogResult.Cancel
        Me.CancelButton1.Location = New System.Drawing.Point(337, 220)
        Me.CancelButton1.Name = "CancelButton1"
        Me.CancelButton1.Text = "Cancelar"
        Me.CancelButton = Me.CancelButton1
        Me.ClientSize = New System.Drawing.Size(424, 255)
        Me.Controls.AddRange(New Control() {Me.ParametersGrid, Me.ExecuteButton, Me.CancelButton1})
        Me.Name = "xEBD190010"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents ParametersGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ExecuteButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelButton1 As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
