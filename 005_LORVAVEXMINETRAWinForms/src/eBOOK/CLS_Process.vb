' CLS_Process: runs a configured process button (CLS_ButtonInfo) and opens the process buttons kept
' for a program, section and configuration Id. Used by CLS_ProcessButtons, xEBC590011, xEBC820010,
' xEBC850010, xEBD460010, BookHeaderXtraUserControl and xCRC150011.
Namespace eBOOK
    Public Class CLS_Process

        ''' <summary>
        ''' Runs one process. Parameters is keyed as CLS_ProcessButtons fills it: ":NAME" for bind
        ''' values, plain names for columns, "Pn-x" for literal tokens.
        ''' </summary>
        Public Sub ExecuteProcess(ByVal ProcessInfo As CLS_ButtonInfo, ByVal Parameters As Hashtable)
            If ProcessInfo Is Nothing Then Throw New ArgumentNullException("ProcessInfo")
            If Parameters Is Nothing Then Parameters = New Hashtable
            Select Case ProcessInfo.ProcessType
                Case CLS_ButtonInfo.eType.Exe
                    Process.Start(ProcessInfo.ExeFullPath, BuildArguments(ProcessInfo.ExeParameters, Parameters))
                Case CLS_ButtonInfo.eType.StoredProcedure
                    Using cmd As New SqlClient.SqlCommand(ProcessInfo.StoredProcedure)
                        cmd.CommandType = CommandType.StoredProcedure
                        For Each key As Object In Parameters.Keys
                            Dim name As String = CStr(key).Trim()
                            If name.StartsWith("P") AndAlso name.Contains("-") Then Continue For
                            cmd.Parameters.AddWithValue("@" & name.TrimStart(":"c, "@"c), If(Parameters(key), DBNull.Value))
                        Next
                        SqlHelper.ExecuteNonQuery(cmd, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                    End Using
                Case Else
                    Throw New NotSupportedException(String.Format("{0}: {1}", ProcessInfo.ProcessType, ProcessInfo.Description))
            End Select
        End Sub

        ''' <summary>The Exe's parameter text, each token replaced by its value where Parameters holds one.</summary>
        Private Shared Function BuildArguments(ByVal ExeParameters As String, ByVal Parameters As Hashtable) As String
            Dim args As New List(Of String)
            For Each token As String In If(ExeParameters, String.Empty).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                Dim name As String = token.Replace("&", String.Empty)
                Dim value As Object = token
                If Parameters.ContainsKey(":" & name) Then
                    value = Parameters(":" & name)
                ElseIf Parameters.ContainsKey(name) Then
                    value = Parameters(name)
                End If
                args.Add(Convert.ToString(value))
            Next
            Return String.Join(" ", args)
        End Function

        ''' <summary>
        ''' Opens the enabled process buttons of a program and section for one configuration Id as a
        ''' window of buttons; each runs its process with the values of DataSource (may be Nothing).
        ''' </summary>
        Public Sub OpenOptionProcesses(ByVal ProgramName As String, ByVal ProgramSectionName As String, ByVal IdConfiguracion As Integer,
                                       ByVal Owner As Form, ByVal DataSource As DataRow, ByVal Modal As Boolean)
            Dim filter As New CLS_ButtonInfo With {.ProgramName = ProgramName, .ProgramSectionName = ProgramSectionName, .IdConfiguracion = IdConfiguracion}
            Dim processes As List(Of CLS_ButtonInfo) = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_Button().FindBy(filter)
            Dim frm As New Form With {.Text = ProgramName, .StartPosition = FormStartPosition.CenterParent, .AutoSize = True,
                                      .AutoSizeMode = AutoSizeMode.GrowAndShrink, .MinimizeBox = False, .MaximizeBox = False}
            Dim panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoSize = True, .FlowDirection = FlowDirection.TopDown}
            frm.Controls.Add(panel)
            If processes IsNot Nothing Then
                For Each item As CLS_ButtonInfo In processes.Where(Function(p) p.Enabled).OrderBy(Function(p) p.Order)
                    Dim info As CLS_ButtonInfo = item
                    Dim btn As New Button With {.Text = info.Description, .AutoSize = True, .Tag = info}
                    AddHandler btn.Click, Sub()
                                              Try
                                                  ExecuteProcess(info, RowParameters(DataSource))
                                              Catch ex As Exception
                                                  MessageBox.Show(ex.Message, info.Description, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                              End Try
                                          End Sub
                    panel.Controls.Add(btn)
                Next
            End If
            If Modal Then
                frm.ShowDialog(Owner)
                frm.Dispose()
            Else
                frm.Show(Owner)
            End If
        End Sub

        Private Shared Function RowParameters(ByVal DataSource As DataRow) As Hashtable
            Dim values As New Hashtable
            If DataSource IsNot Nothing Then
                For Each column As DataColumn In DataSource.Table.Columns
                    values(column.ColumnName) = DataSource(column)
                Next
            End If
            Return values
        End Function
    End Class
End Namespace
