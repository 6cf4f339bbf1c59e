' Edits dashboard question rows shown in GridControl1 through a detail panel whose editors are
' bound to the grid's data source. LoadData fills the variable and help lookups, DataBindControls
' ties each editor to a grid column, and AddNewRow and ControlGridView switch between editing in
' the panel and browsing the grid. EndUpdateDetail and CancelUpdateDetail commit or discard the
' pending edit of the bound row. GetHelpNameById resolves a help description from simpleHelp, so
' it returns text only after LoadData or ShowQuestionHelp has filled that table.
' ShowDialogImportXML loads a file's content into txtData.Tag and can then click BarButtonItem9.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.Xml

Namespace eBOOK.Forms
    Partial Public Class xEBD470010
        Inherits eBookGeneralRibbonForm

        Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents BarButtonItem8 As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
        Private WithEvents pnlData As DevExpress.XtraEditors.PanelControl
        Friend WithEvents BarButtonItem9 As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents CheckEdit1 As DevExpress.XtraEditors.CheckEdit
        Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
        Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
        Friend WithEvents TimeSpanEdit1 As DevExpress.XtraEditors.TimeSpanEdit

        Private _DashboardInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DashboardInfo
        Private _DashboardQuestionInfo As List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DashboardQuestionInfo)

        ''' <summary>
        ''' When False, LoadData fetches the help table and binds cmbHelp1 to it; when True, that
        ''' step is skipped.
        ''' </summary>
        Private bHelpEventsEnabled As Boolean
        ''' <summary>
        ''' Help lookup table: column 0 is the value and column 1 the display text for cmbHelp1, and
        ''' GetHelpNameById searches its Id and Description columns. It is replaced in LoadData and
        ''' after a help is picked in ShowQuestionHelp.
        ''' </summary>
        Private simpleHelp As System.Data.DataTable

        ''' <summary>
        ''' Gets and sets the dashboard entity through oDashboardModel.
        ''' </summary>
        Public Property DashboardInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DashboardInfo
            Get
                Return Me.oDashboardModel
            End Get
            Set(value As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DashboardInfo)
                Me.oDashboardModel = value
            End Set
        End Property

        ''' <summary>
        ''' Gets and sets the question list through oDashboardQuestions; ControlRowVisibility reads
        ''' it and does nothing while it is Nothing.
        ''' </summary>
        Public Property DashboardQuestionInfo As List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DashboardQuestionInfo)
            Get
                Return Me.oDashboardQuestions
            End Get
            Set(value As List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DashboardQuestionInfo))
                Me.oDashboardQuestions = value
            End Set
        End Property

        ''' <summary>
        ''' Binds each detail editor's EditValue to a column of the grid's data source, so the
        ''' editors follow that source's current row and typing in them edits that row. Calling this
        ''' twice adds a second binding for the same property, which WinForms rejects with an
        ''' exception.
        ''' </summary>
        Private Sub DataBindControls()
            Me.txtCode.DataBindings.Add("EditValue", Me.GridControl1.DataSource, Me.colFieldName.FieldName)
            Me.txtName.DataBindings.Add("EditValue", Me.GridControl1.DataSource, Me.colDescription.FieldName)
            Me.txtDescription.DataBindings.Add("EditValue", Me.GridControl1.DataSource, Me.colState.FieldName)
            Me.txtTitlePage.DataBindings.Add("EditValue", Me.GridControl1.DataSource, Me.colFilterColumnName.FieldName)
            Me.cmbHelp1Id.DataBindings.Add("EditValue", Me.GridControl1.DataSource, Me.colHelp1Id.FieldName)
            Me.txtHelp1Description.DataBindings.Add("EditValue", Me.GridControl1.DataSource, Me.colSTCustomFlag1.FieldName)
            ' Replaces the shown text with the description looked up from Tag; the result is empty
            ' while simpleHelp is not loaded or Tag is Nothing.
            Me.txtHelp1Description.Text = GetHelpNameById
            Me.txtEnviromentFilter.DataBindings.Add("EditValue", Me.GridControl1.DataSource, Me.colFieldType.FieldName)
            ' These columns are named only by string, so they must match the data source's column
            ' names exactly or the binding fails.
            Me.txtEnvironmentVariable.DataBindings.Add("EditValue", Me.GridControl1.DataSource, "EnvironmentVariable")
            Me.txtDefaultValue.DataBindings.Add("EditValue", Me.GridControl1.DataSource, "DefaultValue")
            Me.cmbTitlePage.DataBindings.Add("EditValue", Me.GridControl1.DataSource, "Signatura")
            Me.txtCarta.DataBindings.Add("EditValue", Me.GridControl1.DataSource, "EnvironmentVariableFilter")
        End Sub

        ''' <summary>
        ''' Fills the variable lookups from the eVariable enum names and, unless bHelpEventsEnabled
        ''' is set, fills the help combo from the business layer.
        ''' </summary>
        Private Sub LoadData()

            Dim oHEL As New LORVAVEX.EVRERA.Data.GeneralTables.FieldDescriptionTableDataTable
            Me.cmbVariable.DataSource = oHEL
            Me.cmbVariable.DisplayMember = "FieldName"
            Me.cmbVariable.ValueMember = "Id"
            Dim iCount As Integer = 0
            For Each sEnumValue As String In System.Enum.GetNames(GetType(LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable))
                Me.cmbTypeVariable.Items.Add(sEnumValue)
                Me.txtEnviromentFilter.Properties.Items.Add(sEnumValue)
                Dim oDR As LORVAVEX.EVRERA.Data.GeneralTables.FieldDescriptionTableRow = oHEL.NewFieldDescriptionTableRow
                ' Id is the name's position in Enum.GetNames, which is ordered by underlying
                ' value, and not the value itself; for example, the third name gets Id 2.
                oDR.Id = iCount
                oDR.FieldName = sEnumValue
                oHEL.Rows.Add(oDR)
                iCount += 1
            Next

            If Not bHelpEventsEnabled Then
                Dim helpBO As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_HELP
                simpleHelp = helpBO.GetSimpleHelpTable
                Me.cmbHelp1.DataSource = simpleHelp
                ' Display and value columns are chosen by position, so the help table must have
                ' the id first and the text second.
                Me.cmbHelp1.DisplayMember = simpleHelp.Columns.Item(1).ColumnName
                Me.cmbHelp1.ValueMember = simpleHelp.Columns.Item(0).ColumnName
            End If

        End Sub

        Private Sub AddNewRow()

            ' Runs first so that cmbTitlePage lists the other questions' filter names before the
            ' panel appears.
            Me.ControlRowVisibility()

            Me.LayoutControlItemData.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Me.pnlData.Enabled = True
            Me.pnlData.Visible = True
            ' The grid and BarButtonItem3 stay disabled until ControlGridView runs, so the current
            ' row cannot change during an edit.
            Me.GridControl1.Enabled = False
            Me.BarButtonItem3.Enabled = False

            Me.txtHelp1Description.Text = GetHelpNameById()

            Me.txtCode.Focus()

        End Sub

        ''' <summary>
        ''' Reverses AddNewRow: hides the panel, enables the grid and BarButtonItem3 again, and
        ''' redraws the grid so that committed edits show.
        ''' </summary>
        Private Sub ControlGridView()

            Me.LayoutControlItemData.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Me.pnlData.Enabled = False
            Me.pnlData.Visible = False
            Me.GridControl1.Enabled = True
            Me.BarButtonItem3.Enabled = True
            Me.GridControl1.RefreshDataSource()
            ' Processes pending window messages so the layout change and refresh are painted
            ' before the caller goes on.
            Application.DoEvents()

        End Sub

        Private Sub ControlRowVisibility()

            If Not Me.DashboardQuestionInfo Is Nothing Then
                Me.cmbTitlePage.Properties.Items.Clear()
                For Each oInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DashboardQuestionInfo In Me.DashboardQuestionInfo
                    ' Skips the question whose filter name equals the current code, ignoring case,
                    ' so a question is not offered as its own title page; for example, code "ABC"
                    ' skips "abc".
                    If String.Compare(oInfo.FilterName, Me.txtCode.Text, True) = 0 Then Continue For
                    ' Items are cleared on each call, so names from earlier calls do not remain.
                    ' Empty names and exact duplicates are skipped.
                    If Not cmbTitlePage.Properties.Items.Contains(oInfo.FilterName) AndAlso Not String.IsNullOrEmpty(oInfo.FilterName) Then Me.cmbTitlePage.Properties.Items.Add(oInfo.FilterName)
                Next
                ' Shows the focused grid row's filter name, read as display text, as the current
                ' choice.
                Me.cmbTitlePage.EditValue = Me.GridView1.GetFocusedRowCellDisplayText(Me.colFilterName)
            End If

        End Sub

        ''' <summary>
        ''' Pushes the pending edit of the bound current item into the data source; sField is the
        ''' bound property name, such as "EditValue". A control with no bindings is left alone, and
        ''' any exception is reported in a message box and not rethrown.
        ''' </summary>
        Private Sub EndUpdateDetail(ByVal control As Control, ByVal sField As String)

            Try
                If control.DataBindings.Count > 0 Then
                    If Not control.DataBindings.Item(sField).BindingManagerBase Is Nothing Then
                        control.DataBindings.Item(sField).BindingManagerBase.EndCurrentEdit()
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("No fue posible actualizar la información. [ {0} ]", ex.Message))
            End Try

        End Sub

        ''' <summary>
        ''' Discards the pending edit of the bound current item and restores its values from the
        ''' data source. A control with no bindings is left alone, and errors are reported and not
        ''' rethrown.
        ''' </summary>
        Private Sub CancelUpdateDetail(control As Control, sField As String)

            Try
                If control.DataBindings.Count > 0 Then
                    If Not control.DataBindings.Item(sField).BindingManagerBase Is Nothing Then
                        control.DataBindings.Item(sField).BindingManagerBase.CancelCurrentEdit()
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("No fue posible cancelar la acción realizada. [ {0} ]", ex.Message))
            End Try

        End Sub

        ''' <summary>
        ''' ob is late-bound and must expose Help1Id, EditValue and Help1Description at run time; a
        ''' missing member raises an error that ends in the message box. Cancelling the dialog or
        ''' choosing nothing leaves ob unchanged.
        ''' </summary>
        Private Sub ShowQuestionHelp(ob As Object)

            Try
                Using frm As New xEBC140012
                    If ob.Help1Id IsNot Nothing Then
                        frm.CurrentHelp = ob.Help1Id
                    End If

                    If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                        If Not frm.SelectedHelp Is Nothing Then
                            ob.Help1Id = frm.SelectedHelp.Id
                            ' The chosen id goes both to Help1Id and to the editor's EditValue.
                            ob.EditValue = frm.SelectedHelp.Id
                            ob.Help1Description = frm.SelectedHelp.Description

                            Dim helpBO As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_HELP
                            ' Reloads the lookup table so that GetHelpNameById searches current
                            ' data; cmbHelp1 is not rebound here.
                            Me.simpleHelp = helpBO.GetSimpleHelpTable
                        End If
                    End If
                End Using

            Catch ex As Exception
                MessageBox.Show(String.Format("No fue posible cargar el Formulario de Ayudas. [{0}]", ex.Message))
            End Try

        End Sub

        Private Sub ShowDialogImportXML()

            Dim odlg As New OpenFileDialog

            With odlg
                .Title = "Selección Archivo a Cargar"
                .Filter = "Documento XML (.XML)|*.xml"
                .CheckFileExists = True
                .ShowDialog()
            End With

            ' The ShowDialog result is ignored; a cancelled dialog leaves FileName empty, and the
            ' method then ends here.
            If Not String.IsNullOrEmpty(odlg.FileName) Then

                Me.txtData.Text = odlg.SafeFileName

                Dim sCadena As String = LORVAVEX.EVRERA.BusinessLayer.CLS_FileAccess.ReadTextFile(odlg.FileName)
                ' A file whose whole text is Base64 is treated as encrypted and decrypted; any
                ' other file is parsed as XML, and a parse failure is not caught in this method.
                If LORVAVEX.EVRERA.Funciones.IsBase64String(sCadena) Then
                    Me.txtData.Tag = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.AES256_Decrypt(sCadena)
                Else
                    Dim doc As New System.Xml.XmlDocument
                    Using oReader As XmlReader = XmlReader.Create(odlg.FileName, New XmlReaderSettings With {.ValidationType = System.Xml.ValidationType.Schema})
                        doc.Load(oReader)
                    End Using
                    ' Tag keeps the content, while Text shows only the file name without its path.
                    Me.txtData.Tag = doc.OuterXml.ToString
                End If

                If MessageBox.Show("Los datos fueron cargados en el formulario. ¿desea resumir la nueva carga?", "eBooks", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    ' Sets bEnableEvents and then raises BarButtonItem9's click, as if the user
                    ' had pressed it.
                    bEnableEvents = True
                    Me.BarButtonItem9.PerformClick()
                End If
            End If

        End Sub

        Private Function GetHelpNameById() As String

            Dim result As String = String.Empty
            Dim rowsResults() As DataRow

            Try
                If Not Me.simpleHelp Is Nothing AndAlso Not Me.txtHelp1Description.Tag Is Nothing Then
                    ' Builds a DataTable filter such as Id = '15' when Tag is 15; only current
                    ' rows match, and the first match wins. No match leaves the result empty.
                    rowsResults = Me.simpleHelp.Select(String.Format("Id = '{0}'", Me.txtHelp1Description.Tag), String.Empty, DataViewRowState.CurrentRows)
                    If rowsResults.Length > 0 Then
                        result = rowsResults(0).Item("Description").ToString.Trim
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("No fue posible cargar la Descripción de la Ayuda. [ {0} ]", ex.Message))
            End Try

            Return result

        End Function

        Private Function RemoveInvalidCharacters(s As String) As String

            Dim sResult As String = String.Empty
            Dim validSequence As String = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ01234567890ÁáÉéÍíÓóÚúÑñ"

            For i As Integer = 0 To s.Length - 1
                ' Keeps only ASCII letters, digits and the listed accented vowels and Ñ/ñ; for
                ' example, "Año 12-B!" becomes "Año12B".
                If validSequence.Contains(s(i)) Then
                    sResult = sResult & s(i)
                End If
            Next

            Return sResult

        End Function

    End Class
End Namespace
