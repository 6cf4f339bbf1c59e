Imports System.Data.Sql
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic

Public NotInheritable Class BookLoadForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Stays Nothing until the first row is read, so an empty result, a declined prompt or a caught
    ''' error all leave GetResultTable returning Nothing.
    ''' </summary>
    Private mDT As DataTable
    ''' <summary>
    ''' Activated fires each time the form gains focus, and this flag limits the load to the first
    ''' activation.
    ''' </summary>
    Private mPuedeEjecutar As Boolean = True
    Private mSQL As String

    ''' <summary>
    ''' The query is only stored here and runs when the form is first activated.
    ''' </summary>
    Public Sub New(ByVal SQL As String)
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregue cualquier inicialización después de la llamada a InitializeComponent()
        Me.mSQL = SQL
    End Sub

    Public Function GetResultTable() As DataTable
        Return Me.mDT
    End Function

    Private Sub BookLoadForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            ' The flag is cleared before loading, so when a message box returns focus and
            ' Activated fires again, the load is not started a second time.
            If mPuedeEjecutar Then
                mPuedeEjecutar = False
                Call getDataSet()
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show("Error en el método [" & ex.TargetSite.Name & "]." & vbCrLf & vbCrLf & ex.Message, "Evrera", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub getDataSet()
        Dim oConnection As SqlClient.SqlConnection = Nothing
        Dim oCommand As SqlCommand
        Try
            Me.Cursor = Cursors.WaitCursor
            Try
                Dim oProceso As Process
                oProceso = Process.GetCurrentProcess()
                AppActivate(oProceso.Id)
            Catch exCK As Exception
            End Try

            oConnection = New SqlClient.SqlConnection(LaunchModule.Config.CONN_STRING_BOOK)
            Dim sCount As String = Me.mSQL.Trim
            ' A trailing ORDER BY is cut off before the query is wrapped as a derived table for
            ' counting. For example, in "SELECT a FROM t ORDER BY a" the 1-based InStrRev gives
            ' 17, and Left keeps the first 16 characters.
            Dim iOrder As Integer = InStrRev(sCount.ToUpper, "ORDER BY")
            If iOrder > 0 Then sCount = Strings.Left(sCount, iOrder - 1)
            oCommand = New SqlClient.SqlCommand("select COUNT(*) from (" & sCount & ") AS T", oConnection)

            oConnection.Open()
            Me.LoadProgress.Visible = True
            ' The row count becomes the bar maximum, so one PerformStep per row read fills it.
            Me.LoadProgress.Maximum = DirectCast(oCommand.ExecuteScalar, Integer)

            Dim myPregunta As DialogResult = DialogResult.Yes
            ' Above 2000 rows the user is asked first; answering No reaches Exit Sub, and Finally
            ' still hides the bar and disposes the connection.
            If Me.LoadProgress.Maximum > 2000 Then
                myPregunta = MessageBox.Show("Se va a procesar una consulta que involucra " & Me.LoadProgress.Maximum & " registros, esto podria demorar varios segundos." & vbCrLf & vbCrLf & "¿Desea continuar?", "Evrera", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            End If

            If myPregunta = DialogResult.Yes Then
                Me.LoadProgress.Step = 1
                Me.LoadProgress.Minimum = 0

                Application.DoEvents()

                ' The same command is reused with the full query, ORDER BY included.
                oCommand.CommandText = Me.mSQL
                oCommand.CommandTimeout = 9999
                Dim oDataReader As SqlClient.SqlDataReader = oCommand.ExecuteReader()
                While oDataReader.Read
                    ' Columns are built from the reader schema on the first row, with each type
                    ' resolved from its type name.
                    If Me.mDT Is Nothing Then
                        Me.mDT = New DataTable("DataTable")
                        Dim tblSchema As DataTable = oDataReader.GetSchemaTable()
                        For Each rColumn As DataRow In tblSchema.Rows
                            Me.mDT.Columns.Add(rColumn("ColumnName").ToString(), System.Type.GetType(rColumn("DataType").ToString()))
                        Next
                    End If
                    Me.LoadProgress.PerformStep()

                    Application.DoEvents()

                    Dim dr As DataRow = Me.mDT.NewRow
                    ' The array is sized to the column count so GetValues copies one whole row
                    ' into it.
                    Dim dv(Me.mDT.Columns.Count - 1) As Object
                    oDataReader.GetValues(dv)
                    dr.ItemArray = dv
                    Me.mDT.Rows.Add(dr)
                End While

                oDataReader.Close()

                oConnection.Dispose()
            Else
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show("Error en el método [" & ex.TargetSite.Name.Trim & "]." & vbCrLf & vbCrLf & ex.Message, _
                            "Evrera", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.LoadProgress.Visible = False
            Me.Cursor = Cursors.Default
            If oConnection IsNot Nothing Then oConnection.Dispose()
        End Try
    End Sub
End Class
