' Runs a caller-supplied SQL query and loads its result into a DataTable while the form shows a
' progress bar. The work starts on the form's first activation, which loads the data and then
' closes the form, so the caller reads Tabla afterwards. The query runs once to count rows, which
' sets the progress bar maximum and triggers a confirmation above 2000 rows. It then runs again to
' copy each row into the table.
Namespace Forms
Public Class frmLlenaTabla

    ''' <summary>
    ''' Makes the load run only on the first Activated event, since showing message boxes can
    ''' activate the form again.
    ''' </summary>
    Dim primeravez As Boolean = True
    Private _query, conectionString As String

    Public Sub New(ByVal Query As String, ByVal ConnString As String)

        ' Llamada necesaria para diseñador.
        InitializeComponent()

        'parametros
        Me._query = Query
        Me.conectionString = ConnString

    End Sub


    Private _table As DataTable

    ''' <summary>
    ''' Returns Nothing when the query returned no rows, the user declined, or loading failed.
    ''' </summary>
    Public ReadOnly Property Tabla() As DataTable
        Get
            Return Me._table
        End Get
    End Property

    Private Sub frmLlenaTabla_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If primeravez Then
                primeravez = False

                ' The form is shown before the blocking load so the progress bar is visible, and
                ' it is closed afterwards to hand control back to the caller.
                Me.Show()

                Me.Llenatablas()

                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show("OCURRIO UN ERROR INESPERADO" & vbCrLf & ex.TargetSite.Name & vbCrLf & ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Llenatablas()
        Dim cn As SqlClient.SqlConnection = Nothing
        Try

            Me.Cursor = Cursors.WaitCursor
            Try

                Dim ProcessId As Integer
                ProcessId = Process.GetCurrentProcess.Id
                ' Any failure to bring this process to the front is swallowed so the load still
                ' proceeds.
                AppActivate(ProcessId)
            Catch ex As Exception

            End Try
            cn = New SqlClient.SqlConnection(Me.conectionString)
            ' The count command runs the query under read-uncommitted isolation and counts the
            ' rows it returns.
            Dim cm As New SqlClient.SqlCommand(" SET TRANSACTION ISOLATION LEVEL READ UNCOMMITTED " + Me._query, cn)
            cn.Open()
            Me.MB01.Visible = True
            ' The rows are counted on a reader that is closed before the table is loaded.
            Me.MB01.Maximum = ContarFilas(cm)
            Dim resp As DialogResult = DialogResult.Yes
            ' For example, 2500 counted rows triggers the prompt, but exactly 2000 does not.
            If MB01.Maximum > 2000 Then
                resp = MessageBox.Show("La Consulta a ejecutar tiene " & MB01.Maximum & " registros." & vbCrLf & "¿Desea Continuar?", "Preguntas", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            End If

            Dim dr As SqlClient.SqlDataReader
            If resp = DialogResult.Yes Then
                MB01.Step = 1
                MB01.Minimum = 0
                Application.DoEvents()
                ' The same command and open connection are reused, now with only the query text.
                cm.CommandText = _query
                cm.CommandTimeout = 99
                dr = cm.ExecuteReader
                While dr.Read
                    ' The table is built from the reader schema on the first row, so a query
                    ' returning zero rows leaves it Nothing.
                    If Me._table Is Nothing Then
                        Me._table = New DataTable("Table1")
                        Dim schema As DataTable = dr.GetSchemaTable()
                        ' define the columns based on the reader schema 
                        For Each row As DataRow In schema.Rows
                            Me._table.Columns.Add(row("ColumnName").ToString(), Type.GetType(row("DataType").ToString))
                        Next
                    End If
                    Me.MB01.PerformStep()
                    Application.DoEvents()
                    Dim r As DataRow = Me._table.NewRow
                    ' The buffer is sized to the column count so GetValues fills one slot per
                    ' column in reader order.
                    Dim v(Me._table.Columns.Count - 1) As Object
                    dr.GetValues(v)
                    r.ItemArray = v
                    Me._table.Rows.Add(r)
                End While
                dr.Close()
                cn.Dispose()
            End If

        Catch ex As Exception
            ' Any partial table is discarded so the caller never receives incomplete results.
            Me._table = Nothing
            MessageBox.Show("OCURRIO UN ERROR INESPERADO En la Consulta." & vbCrLf & ex.TargetSite.Name.Trim & vbCrLf & ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If cn IsNot Nothing Then cn.Dispose()
            MB01.Visible = False
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' The query is read through to the end just to count rows, so an empty result gives 0.
    ''' </summary>
    Private Function ContarFilas(ByVal cm As SqlClient.SqlCommand) As Integer
        Dim cuenta As Integer = 0
        Using drc As SqlClient.SqlDataReader = cm.ExecuteReader
            While drc.Read
                cuenta += 1
            End While
        End Using
        Return cuenta
    End Function


End Class
End Namespace
