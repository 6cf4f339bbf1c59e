' Loads a template chosen by the number in the ID box, keeps the columns grid in tab-index order,
' and handles the ribbon commands of this form. A template change enters through
' ApplyTemplateChange, which uses Fa to block re-entry, and continues in LoadTemplate.
' LoadTemplate fills the shared DataSet bnf from four adapters, keyed by the template row's key
' value, then derives La, Da and bne and enables ribbon buttons from them. Every ribbon handler
' here runs only while bEnableEvents is True and clears it during its work, so events raised
' meanwhile are ignored. Each handler also shows a wait cursor, reports exceptions in a message
' box and restores cursor and flag in Finally.
#Region " Imports "

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraScheduler
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Logic
Imports LORVAVEX.MINETRA.WinForms.eBook.ProgramThread
Imports LORVAVEX.EVRERA.DataAccess
Imports SpreadsheetGear

Imports LORVAVEX.MINETRA.WinForms.eBook.Forms.ModalForms


#End Region

Namespace eBook.Forms

    Partial Public Class xEBC100013
        Inherits eBookGeneralRibbonForm

        Private y As System.Windows.Forms.ToolBarButton
        ''' <summary>
        ''' Replaced by a new CLS_Template when a non-empty ID is loaded, and set to Nothing by
        ''' NewTemplate.
        ''' </summary>
        Private ba As CLS_Template
        Private sa As CLS_DATA
        Private ta As CLS_DATA
        Private ua As CLS_DATA
        Private bnc As CLS_DATA
        Private bne As Boolean
        ''' <summary>
        ''' Receives all four fills in LoadTemplate; its rows are cleared at the start of each load.
        ''' </summary>
        Private bnf As DataSet
        Private bni As DataTable
        ''' <summary>
        ''' Reset to 0 when a new template is started.
        ''' </summary>
        Private Ca As Integer
        ''' <summary>
        ''' Holds the positive column value of the loaded template row, or 0 when that value is
        ''' DBNull or not positive.
        ''' </summary>
        Private Da As Integer
        ''' <summary>
        ''' Re-entry guard for ApplyTemplateChange. A Boolean field starts False, so that handler
        ''' does nothing until Fa is set True.
        ''' </summary>
        Private Fa As Boolean
        Private Ia As DataTable
        Private Ja As DataTable
        ''' <summary>
        ''' Once LoadTemplate sets this True, it is only recomputed while False, so it stays True
        ''' across later loads in this code.
        ''' </summary>
        Private La As Boolean
        Private Ma As Boolean
        Private Na As Boolean

        ''' <summary>
        ''' Rebuilds TableStyle1 so its columns follow their TabIndex order. For example, A(TabIndex
        ''' 2), B(0), C(1) gives rows (A,0,2), (B,1,0), (C,2,1). Sorting by OldTabIndex picks
        ''' positions 1, 2, 0, so the grid becomes B, C, A.
        ''' </summary>
        Private Sub ReorderColumns()
            Dim dr As DataRow
            Dim dt As DataTable
            Dim TS As New DataGridTableStyle
            Dim col As DataGridTextBoxColumn
            Dim i As Integer
            dt = New DataTable
            dt.Columns.Add("ColumnName", GetType(System.String))
            dt.Columns.Add("NewTabIndex", GetType(System.Int32))
            dt.Columns.Add("OldTabIndex", GetType(System.Int32))
            i = 0
            For Each col In Me.TableStyle1.GridColumnStyles
                dr = dt.NewRow
                dr("ColumnName") = col.MappingName
                dr("NewTabIndex") = i
                ' Stores the column's TabIndex here, while NewTabIndex holds its current position
                ' in the collection.
                dr("OldTabIndex") = CType(col, CLS_TextBoxColumn).TabIndex
                dt.Rows.Add(dr)
                i = i + 1
            Next

            ' An empty filter returns every row, sorted by TabIndex ascending. With no columns the
            ' array is empty and the style ends up empty.
            Dim drArr As DataRow() = dt.Select(String.Empty, "OldTabIndex")
            If drArr.Length > 0 Then
                For i = 0 To drArr.Length - 1
                    With drArr(i)
                        ' Looks up the column by its current position, so the temporary style
                        ' receives the columns in TabIndex order.
                        TS.GridColumnStyles.Add(CType(Me.TableStyle1.GridColumnStyles(.Item("NewTabIndex")), CLS_TextBoxColumn))
                    End With
                Next
            End If
            ' Copying back into TableStyle1 after clearing it makes the sorted order the real one.
            Me.TableStyle1.GridColumnStyles.Clear()
            For Each col In TS.GridColumnStyles
                Me.TableStyle1.GridColumnStyles.Add(CType(col, CLS_TextBoxColumn))
            Next
            ' Re-adding the table style makes the grid rebuild its columns from the new order.
            Me.ColumnsDataGrid.TableStyles.Clear()
            Me.ColumnsDataGrid.TableStyles.Add(Me.TableStyle1)
            Me.ColumnsDataGrid.Refresh()
            ' Hiding and showing the panel forces it to repaint before the message pump runs.
            Me.ColumnsPanel.Hide()
            Me.ColumnsPanel.Refresh()
            Me.ColumnsPanel.Show()

            Application.DoEvents()
        End Sub

        Private Sub ApplyTemplateChange(ByVal a As Object, ByVal b As System.EventArgs)
            ' Uses Fa as a re-entry guard. The flag is cleared while loading and restored in
            ' Finally even if the load fails.
            If Fa = False Then Exit Sub
            Try
                If Fa = True Then
                    Me.Fa = False
                    Me.Cursor = Cursors.WaitCursor

                    Me.SetProgramMessage(String.Empty)
                    LoadTemplate()
                End If
            Catch ex As Exception
                LoadingLabel.Visible = False
                MessageBox.Show(String.Format(Global.y.a(183051974), ex.TargetSite.Name, ex.Message), Global.y.a(183282555), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                Fa = True
            End Try
        End Sub

        Private Sub LoadTemplate()
            LoadingLabel.Text = Global.y.a(183052091)
            LoadingLabel.Visible = True
            Application.DoEvents()

            ' Clearing rows first keeps rows of the previous template out of the tables that the
            ' fills below append into.
            bni.Clear()
            bnf.Clear()
            ' An empty ID selects one fixed query. Otherwise the numeric ID is appended to another
            ' query, and CInt throws if the text is not a number.
            If TemplateIdTextEdit.Text.Trim = String.Empty Then
                CType(bnc, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = Global.y.a(183052055)
            Else
                CType(bnc, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = Global.y.a(183052117) & CInt(TemplateIdTextEdit.Text).ToString()
                ba = New CLS_Template(CInt(TemplateIdTextEdit.Text))
            End If
            Try
                CType(bnc, CLS_SQL_DATA).DataAdapter.Fill(bnf, Global.y.a(183052186))
                ' The row count is converted to Boolean, so any nonzero count counts as a found
                ' template.
                If bnf.Tables(Global.y.a(183052186)).Rows.Count Then
                    bne = True
                    ' Reads a property of the cell value through late binding; the property is
                    ' chosen by name.
                    TemplateNameTextEdit.Text = CStr(CallByName(bnf.Tables(Global.y.a(183052186)).Rows(0).Item(Global.y.a(183052260)), Global.y.a(182991578), CallType.Get))
                    DetailPanel.Height = bnf.Tables(Global.y.a(183052186)).Rows(0).Item(Global.y.a(183052279))
                    ' La is only recomputed while False: a positive value sets it True, and DBNull
                    ' or a value of zero or less leaves it False.
                    If Not (La) Then
                        If Not IsDBNull(bnf.Tables(Global.y.a(183052186)).Rows(0).Item(Global.y.a(183052229))) AndAlso bnf.Tables(Global.y.a(183052186)).Rows(0).Item(Global.y.a(183052229)) > 0 Then
                            La = True
                        Else
                            La = False
                        End If
                    End If
                    ' Both checks are needed because comparing DBNull with 0 would throw. For
                    ' example, a value of 5 gives Da = 5, while DBNull or 0 gives Da = 0.
                    If Not IsDBNull(bnf.Tables(Global.y.a(183052186)).Rows(0).Item(Global.y.a(183052229))) AndAlso bnf.Tables(Global.y.a(183052186)).Rows(0).Item(Global.y.a(183052229)) > 0 Then
                        Me.Da = bnf.Tables(Global.y.a(183052186)).Rows(0).Item(Global.y.a(183052229))
                    Else
                        Me.Da = 0
                    End If
                    Me.f(bnf.Tables(Global.y.a(183052186)).Rows(0).Item(Global.y.a(183056490)))

                    ' Each of the three fills below builds its query by appending the template
                    ' row's key value to a fixed prefix. Each fills its own named table in bnf.
                    CType(sa, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = Global.y.a(183052254) & bnf.Tables(Global.y.a(183052186)).Rows(0).Item(Global.y.a(183056490))
                    CType(sa, CLS_SQL_DATA).DataAdapter.Fill(bnf, Global.y.a(183053644))
                    CType(ta, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = Global.y.a(183051279) & bnf.Tables(Global.y.a(183052186)).Rows(0).Item(Global.y.a(183056490))
                    CType(ta, CLS_SQL_DATA).DataAdapter.Fill(bnf, Global.y.a(183421528))
                    CType(ua, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = Global.y.a(183051388) & bnf.Tables(Global.y.a(183052186)).Rows(0).Item(Global.y.a(183056490))
                    CType(ua, CLS_SQL_DATA).DataAdapter.Fill(bnf, Global.y.a(183053657))

                    Me.j()
                    If Not La Then
                        Me.u()
                    End If

                    ' c runs unless both La and Ma are True.
                    If Not La OrElse Not Ma Then
                        Me.c(CInt(TemplateIdTextEdit.Text))
                    End If
                    ' When Ma is True, bne is set to False, overriding the True set when the row
                    ' was found.
                    If Ma Then
                        bne = Not Ma
                    End If
                    za()
                    Me.i()
                    Me.b(CInt(TemplateIdTextEdit.Text.Trim))

                    ' Without La, the full command set is enabled. With La, o runs and only button
                    ' 2 is turned on, leaving the other buttons as they were.
                    If La = False Then
                        ' The import button and the items control are shown only when Na is True.
                        If Na Then
                            ImportButton.Text = Global.y.a(183051437)
                            ImportButton.Visible = True
                            Me.e(CInt(TemplateIdTextEdit.Text.Trim))

                            ItemsControl.Visible = True
                            ChecaItemsyaExistan(ItemsControl)
                        End If
                        Me.n()
                        TemplateBarButtonItem1.Enabled = True
                        TemplateBarButtonItem2.Enabled = True
                        TemplateBarButtonItem3.Enabled = True
                        TemplateBarButtonItem4.Enabled = True
                        TemplateBarButtonItem5.Enabled = True
                        TemplateBarButtonItem6.Enabled = True
                        TemplateBarButtonItem7.Enabled = True

                        ' Or evaluates both i and wa even when the first is True. Either result
                        ' disables button 2, and button 5 then copies button 2's state.
                        If Me.i(CInt(bnf.Tables(Global.y.a(183052186)).Rows(0).Item(Global.y.a(183056490)))) Or wa() Then
                            TemplateBarButtonItem2.Enabled = False
                        Else
                            TemplateBarButtonItem2.Enabled = True
                        End If

                        TemplateBarButtonItem5.Enabled = TemplateBarButtonItem2.Enabled
                    Else
                        Me.o()
                        TemplateBarButtonItem2.Enabled = True
                    End If

                    ' The import configuration tables are refreshed only without La; with La, Ia
                    ' and Ja keep their earlier contents.
                    If La = False Then
                        Ia = CLS_CONFIGIMPORTEXCEL.getConfigTable2(CInt(TemplateIdTextEdit.Text))
                        Ja = CLS_EXCEL_IMPORT_CNF.getConfigInfo(CInt(TemplateIdTextEdit.Text))
                    End If
                Else
                    TemplateNameTextEdit.Text = String.Empty
                    bne = False
                    Me.m()
                End If
                LoadingLabel.Visible = False
                Application.DoEvents()
            Catch ex As Exception
                LoadingLabel.Visible = False
                MessageBox.Show(String.Format(Global.y.a(183282503), ex.TargetSite.Name, ex.Message), Global.y.a(183282555), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Starts a blank template: clears the ID, name, ba and Ca, then calls k and n.
        ''' </summary>
        Private Sub NewTemplate_ItemClick(ByVal a As Object, ByVal b As DevExpress.XtraBars.ItemClickEventArgs)
            If Me.bEnableEvents = True Then
                Me.bEnableEvents = False

                Me.Cursor = Cursors.WaitCursor
                Try
                    Me.TemplateIdTextEdit.Enabled = True
                    TemplateIdTextEdit.Text = String.Empty
                    TemplateNameTextEdit.Text = String.Empty

                    Me.ba = Nothing
                    Me.Ca = 0

                    Me.k()

                    Me.TemplateIdTextEdit.Focus()
                    ' Focus moves to the next control in tab order before the ID box is disabled,
                    ' so focus does not stay on a disabled control.
                    Me.ProcessTabKey(True)
                    Me.TemplateIdTextEdit.Enabled = False
                    Me.n()
                Catch ex As Exception
                    MessageBox.Show(String.Format(Global.y.a(183051454), ex.Message))
                Finally
                    Me.SetProgramMessage(String.Empty)
                    Me.bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End Sub

        Private Sub OptionE_ItemClick(ByVal a As Object, ByVal b As DevExpress.XtraBars.ItemClickEventArgs)
            If Me.bEnableEvents Then
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                Try
                    ' Runs e under the same event guard and error reporting as the other ribbon
                    ' commands.
                    Me.e()
                Catch ex As Exception
                    MessageBox.Show(String.Format(Global.y.a(183244273), ex.Message))
                Finally
                    Me.SetProgramMessage(String.Empty)
                    Me.bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End Sub

        Private Sub SearchTemplate_ItemClick(ByVal a As Object, ByVal b As DevExpress.XtraBars.ItemClickEventArgs)
            Dim strSeleccion As System.Data.DataRow
            Dim Plantillas As DataTable

            If Me.bEnableEvents = True Then
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Try

                    Me.TemplateIdTextEdit.Enabled = True

                    ' An empty list or Nothing shows an information message instead of the lookup.
                    Plantillas = CLS_PLANTILLA.GetAllDescPlantillas
                    If Plantillas IsNot Nothing AndAlso Plantillas.Rows.Count > 0 Then
                        ' Opens a lookup over the template list. It returns the chosen row, or
                        ' Nothing when nothing was picked, and the ID box is only changed on a
                        ' selection.
                        strSeleccion = LORVAVEX.EVRERA.Funciones.ayudaF4x_(Plantillas, String.Empty, Global.y.a(183051488), Global.y.a(183052260), _
                                            Global.y.a(183283887), Global.y.a(183056490), Global.y.a(183051518), String.Empty, String.Empty, String.Empty, String.Empty)
                        If strSeleccion IsNot Nothing Then
                            Me.TemplateIdTextEdit.Text = CStr(strSeleccion.Item(Global.y.a(183056490)))
                        End If
                        ' Moving focus from the ID box to the name box raises the ID box's Leave
                        ' and Validating events.
                        Me.TemplateIdTextEdit.Focus()
                        Me.TemplateNameTextEdit.Focus()
                    Else
                        MessageBox.Show(Global.y.a(183409255), Global.y.a(183250218), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                Catch ex As Exception
                    MessageBox.Show(String.Format(Global.y.a(183444582), ex.Message))
                Finally
                    Me.SetProgramMessage(String.Empty)
                    Me.bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End Sub

        Private Sub OptionQ_ItemClick(ByVal a As Object, ByVal b As DevExpress.XtraBars.ItemClickEventArgs)
            If Me.bEnableEvents Then
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Try
                    ' Runs q under the shared guard; any exception is shown with its message.
                    Me.q()
                Catch ex As Exception
                    MessageBox.Show(String.Format(Global.y.a(183241405), ex.Message))
                Finally
                    Me.SetProgramMessage(String.Empty)
                    Me.bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End Sub

        Private Sub OptionXa_ItemClick(ByVal a As Object, ByVal b As DevExpress.XtraBars.ItemClickEventArgs)
            ' Declared up front so the Catch clause below reuses this local instead of declaring
            ' its own.
            Dim ex As Exception
            If Me.bEnableEvents = True Then
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Try
                    xa()
                Catch ex
                    MessageBox.Show(String.Format(Global.y.a(183051465), ex.Message))
                Finally
                    Me.SetProgramMessage(String.Empty)
                    Me.bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End Sub

        Private Sub ShowConfiguration_ItemClick(ByVal a As Object, ByVal b As DevExpress.XtraBars.ItemClickEventArgs)
            If Me.bEnableEvents Then
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Try
                    ' The configuration form is shown modally and disposed by Using when it
                    ' closes.
                    Using ft As New xEBC120013
                        ft.ShowDialog()
                    End Using
                Catch ex As Exception
                    MessageBox.Show(String.Format(Global.y.a(183051568), ex.Message))
                Finally
                    Me.SetProgramMessage(String.Empty)
                    Me.bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End Sub

        Private Sub OptionP_ItemClick(ByVal a As Object, ByVal b As DevExpress.XtraBars.ItemClickEventArgs)
            If Me.bEnableEvents = True Then
                Me.bEnableEvents = False

                Me.Cursor = Cursors.WaitCursor
                Try
                    ' Runs p under the shared guard; any exception is shown with its message.
                    Me.p()
                Catch ex As Exception
                    MessageBox.Show(String.Format(Global.y.a(183051568), ex.Message))
                Finally
                    Me.SetProgramMessage(String.Empty)
                    Me.bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End Sub

    End Class

End Namespace
