Partial Public NotInheritable Class DataLoadingForm
    Inherits System.Windows.Forms.Form

    Private _ShowProgress As Boolean
    Private _sql_cmd As String
    Private _table As DataTable

    Public Sub New(ByVal sqlCMD As String)
        MyBase.New()
        Me.InitializeComponent()
        Me._ShowProgress = True
        Me._sql_cmd = sqlCMD
    End Sub

    ''' <summary>
    ''' Returns Nothing when loading failed before the columns were built.
    ''' </summary>
    Public Function GetDataTable() As DataTable
        Return Me._table
    End Function

    Private Sub DataLoadingForm_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        Try
            ' The flag is cleared before loading so that later activations, such as when a message
            ' box closes, do not run the query again.
            If Me._ShowProgress Then
                Me._ShowProgress = False
                Me.LoadData()
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show("Ocurrió el siguiente error al intentar ejecutar " & ex.TargetSite.Name & vbCrLf & ex.Message, "Atención : Verifique", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Stop)
        End Try
    End Sub

    Private Sub LoadData()

        Dim c As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Dim dt As DataTable
        Dim dc As DataRow

        Try
            Me.Cursor = Cursors.WaitCursor
            c = New SqlClient.SqlConnection(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            ' The count reuses the query text from the first FROM onward: "select a
            ' from t where x = 1" becomes "SELECT COUNT(*) from t where x = 1 ".
            cmd = New SqlClient.SqlCommand("SELECT COUNT(*) " & Mid(_sql_cmd.Trim, Math.Max(1, InStr(1, _sql_cmd.Trim, "FROM", CompareMethod.Text))) & " ", c)
            c.Open()
            Me.ProgressBar1.Visible = True
            ' The maximum is the row count, so each row read below advances the bar by one step.
            ' When the count cannot be derived from the query the bar is hidden instead.
            Try
                Me.ProgressBar1.Maximum = cmd.ExecuteScalar
            Catch ex As SqlClient.SqlException
                Me.ProgressBar1.Visible = False
            End Try
            Me.ProgressBar1.Step = 1
            Me.ProgressBar1.Minimum = 0
            Application.DoEvents()

            cmd.CommandText = Me._sql_cmd
            ' This long timeout applies to the main query only; the count above ran with the
            ' default timeout.
            cmd.CommandTimeout = 9999
            dr = cmd.ExecuteReader()
            dt = dr.GetSchemaTable

            ''iteramos sobre la lista para generar las columnas de la tabla'  
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                Me._table = New DataTable
                For Each row As DataRow In dt.Rows
                    ' A repeated column name gets a generated name so the values stay in order.
                    If Not Me._table.Columns.Contains(row("ColumnName").ToString) Then
                        Me._table.Columns.Add(row("ColumnName").ToString, CType(row("DataType"), Type))
                    Else
                        Me._table.Columns.Add(String.Empty, CType(row("DataType"), Type))
                    End If
                Next
            Else
                ' The catch below shows this message, and the table stays Nothing.
                Throw New Exception("No se encontró información a tratar. Verifique los parametros de entrada podría no haber datos según las especificaciones del usuario.")
            End If

            ''iteramos sobre el dataReader para obtener los datos'
            While dr.Read
                Me.ProgressBar1.PerformStep()
                Application.DoEvents()
                dc = Me._table.NewRow
                Dim oc(Me._table.Columns.Count - 1) As Object
                dr.GetValues(oc)
                dc.ItemArray = oc
                Me._table.Rows.Add(dc)
            End While
            If Me._table Is Nothing Then Me._table = New DataTable("Empty Table")


        Catch ex As Exception
            MessageBox.Show("Ocurrió el siguiente error al ejecutar " & ex.TargetSite.Name.Trim() & vbCrLf & ex.Message, "Atención : Verifique", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Stop)
        Finally
            If dr IsNot Nothing Then dr.Close()
            If c IsNot Nothing Then c.Dispose()
            Me.ProgressBar1.Visible = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
