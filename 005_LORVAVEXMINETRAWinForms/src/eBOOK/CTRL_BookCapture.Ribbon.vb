' The capture's ribbon actions, one member per button of the ribbon host xEBC110020.
' Delete, notes, task list, reports and the optional process follow the capture screen xEBC110014;
' signing is the control's own signing (XtraButton2_Click); the Excel exchanges use EVRERA's CLS_Excel. What each
' export and import holds is inferred from its name.
Namespace eBOOK
Partial Public Class CTRL_BookCapture

    Public Sub FirmarDocumento()
        XtraButton2_Click()
    End Sub

    ''' <summary>Deletes the open stored document after the user confirms, and clears the capture.</summary>
    Public Sub BorrarDocumento()
        If m_BookDoc Is Nothing OrElse txtNumDoc.Text.Trim = String.Empty OrElse Me.ReadOnly Then Return
        If MessageBox.Show(String.Format("¿Desea eliminar el documento {0}?", txtNumDoc.Text.Trim), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
        m_BookDoc.Delete()
        txtNumDoc.Text = String.Empty
        ClearCapture()
    End Sub

    ''' <summary>The notes of the open document.</summary>
    Public Sub Notas()
        If m_objBook Is Nothing OrElse Val(txtNumDoc.Text) <= 0 Then Return
        If frmNotes Is Nothing Then frmNotes = New Forms.xEBN180021(m_objBook.HeaderTableName, CInt(Val(txtNumDoc.Text)))
        frmNotes.ShowDialog()
    End Sub

    ''' <summary>The book's task list (TaskList1, else TaskList2) for the open document, stored first.</summary>
    Public Sub ListaDeTareas()
        If m_objBook Is Nothing Then Return
        Dim TaskListId As Integer = If(m_objBook.TaskList1 > 0, m_objBook.TaskList1, m_objBook.TaskList2)
        If TaskListId <= 0 Then Return
        If IsDocumentModified() Then GuardarDocumento()
        Using xgTask As New Welravia.SC240020(TaskListId)
            xgTask.ShowDialog()
        End Using
    End Sub

    ''' <summary>The book's optional process, started with its parameters (pre_numdoc is the open document's number).</summary>
    Public Sub ProcesoOpcional()
        If m_objBook Is Nothing OrElse String.IsNullOrWhiteSpace(m_objBook.OptionalProcess) Then Return
        If Not System.IO.File.Exists(m_objBook.OptionalProcess.Trim) Then
            MessageBox.Show(String.Format("No se encuentra el proceso {0}", m_objBook.OptionalProcess.Trim), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Dim Parameters As String = If(m_objBook.OptionalParameters, String.Empty).Replace("pre_numdoc", CInt(Val(txtNumDoc.Text)).ToString())
        System.Diagnostics.Process.Start(m_objBook.OptionalProcess.Trim, Parameters)
    End Sub

    ''' <summary>The formulas of the template's fields.</summary>
    Public Sub ConsultarFormulas()
        Dim Lines As New List(Of String)
        For Each Fields As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection In New CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection() {HeaderFields, FieldsDET}
            If Fields Is Nothing Then Continue For
            For Each fi As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields In Fields
                If fi IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(fi.Formula) Then Lines.Add(fi.FieldName & " = " & fi.Formula)
            Next
        Next
        MessageBox.Show(String.Join(vbCrLf, Lines), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>The list of the book's documents to move to another one.</summary>
    Public Sub NavegarRegistros()
        OnHelp(txtNumDoc, EventArgs.Empty)
    End Sub

    ''' <summary>The open document (header and detail) to an Excel file.</summary>
    Public Sub ExportarDocumento()
        If m_BookDoc Is Nothing OrElse m_BookDoc.dtEnc Is Nothing OrElse m_BookDoc.dtDet Is Nothing Then Return
        Using dlg As New SaveFileDialog With {.Filter = "Excel|*.xlsx", .FileName = String.Format("{0}_{1}.xlsx", m_objBook.Name, txtNumDoc.Text.Trim)}
            If dlg.ShowDialog() <> DialogResult.OK Then Return
            Dim ds As New DataSet
            ds.Tables.Add(m_BookDoc.dtEnc.Copy())
            ds.Tables.Add(m_BookDoc.dtDet.Copy())
            LORVAVEX.EVRERA.BusinessLayer.CLS_Excel.Save2ExcelFile(ds, System.IO.Path.GetDirectoryName(dlg.FileName), System.IO.Path.GetFileName(dlg.FileName))
        End Using
    End Sub

    ''' <summary>The detail rows to an Excel file.</summary>
    Public Sub ExportarDetallesAExcel()
        If m_BookDoc Is Nothing OrElse m_BookDoc.dtDet Is Nothing Then Return
        Using dlg As New SaveFileDialog With {.Filter = "Excel|*.xlsx"}
            If dlg.ShowDialog() = DialogResult.OK Then LORVAVEX.EVRERA.BusinessLayer.CLS_Excel.Save2ExcelFile(m_BookDoc.dtDet, dlg.FileName)
        End Using
    End Sub

    ''' <summary>Rows of an Excel file's first sheet added to the detail, column by column of the same name.</summary>
    Public Sub ImportarDetallesDesdeExcel()
        If m_BookDoc Is Nothing OrElse m_BookDoc.dtDet Is Nothing OrElse Me.ReadOnly Then Return
        Using dlg As New OpenFileDialog With {.Filter = "Excel|*.xlsx;*.xls"}
            If dlg.ShowDialog() <> DialogResult.OK Then Return
            Dim ds As DataSet = LORVAVEX.EVRERA.BusinessLayer.CLS_Excel.GetExcelData(dlg.FileName)
            If ds Is Nothing OrElse ds.Tables.Count = 0 Then Return
            For Each source As DataRow In ds.Tables(0).Rows
                Dim row As DataRow = m_BookDoc.dtDet.NewRow
                For Each dc As DataColumn In ds.Tables(0).Columns
                    If m_BookDoc.dtDet.Columns.Contains(dc.ColumnName) AndAlso Not IsDBNull(source(dc)) Then row(dc.ColumnName) = source(dc)
                Next
                m_BookDoc.dtDet.Rows.Add(row)
            Next
        End Using
        RefreshButtons()
    End Sub

End Class
End Namespace
