' The suite's basic look-ups, used by the book creation form xEBC130010, the button and catalog configuration
' screens and the template and field forms. Each lists the rows of one catalog (books,
' views, reports, templates, subsets, task lists, dashboards, signature cycles, a template's fields) in the help
' list and writes the chosen row into the target control: its id in Tag and its name in Text (EditValue for an
' editor). The first column of a catalog's help table is its id, the next ones its name and description.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks

Namespace eBook
Public Class CLS_BasicHelps

    ''' <summary>Shows Table in the help list and returns the chosen row (Nothing when nothing was chosen).</summary>
    Private Shared Function Pick(ByVal Table As DataTable, ByVal Title As String) As DataRow
        If Table Is Nothing OrElse Table.Columns.Count = 0 Then Return Nothing
        Dim cols = Table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToList()
        While cols.Count < 3
            cols.Add(String.Empty)
        End While
        Return ayudaF4x_(Table, String.Empty, Title, cols(0), cols(0), cols(1), cols(1), cols(2), cols(2))
    End Function

    ''' <summary>Writes the chosen row into Target: id in Tag, name (the second column) in Text.</summary>
    Private Shared Function Apply(ByVal Target As Object, ByVal Row As DataRow) As Boolean
        If Row Is Nothing OrElse Target Is Nothing Then Return False
        Dim name As String = If(Row.Table.Columns.Count > 1, Row(1).ToString.Trim, Row(0).ToString.Trim)
        If TypeOf Target Is Control Then
            DirectCast(Target, Control).Tag = Row(0).ToString.Trim
            DirectCast(Target, Control).Text = name
        End If
        Return True
    End Function

    Public Shared Sub BookHelp(ByVal Target As Object)
        Apply(Target, Pick(New CLS_Book().GetSimpleHelpTable(), "Libros"))
    End Sub

    ''' <summary>The books of another database; Description receives the chosen book's description.</summary>
    Public Shared Sub BookHelp(ByVal Target As Object, ByVal ConnectionString As String, ByRef Description As String)
        Dim row As DataRow = Pick(New CLS_Book().GetSimpleHelpTable(ConnectionString), "Libros")
        If Apply(Target, row) AndAlso row.Table.Columns.Count > 2 Then Description = row(2).ToString.Trim
    End Sub

    Public Shared Sub ViewHelp(ByVal Target As Object)
        Apply(Target, Pick(CLS_View.GetSimpleHelpTable(), "Vistas"))
    End Sub

    Public Shared Sub ReportHelp(ByVal Target As Object)
        Apply(Target, Pick(New CLS_ReportBAL().GetSimpleHelpTable(), "Reportes"))
    End Sub

    Public Shared Sub SubSetHelp(ByVal Target As Object)
        Apply(Target, Pick(New CLS_SubSet().GetSimpleHelpTable(), "Subconjuntos"))
    End Sub

    Public Shared Sub TaskListHelp(ByVal Target As Object)
        Apply(Target, Pick(New CoreFoundation.Welravia.DataLayer.CLS_TASKLIST_HDR().GetSimpleHelpTable(), "Listas de tareas"))
    End Sub

    Public Shared Sub Dashboard_Help(ByVal Target As Object)
        Apply(Target, Pick(New CLS_DashBoard().GetSimpleHelpTable(), "Tableros"))
    End Sub

    ''' <summary>No file holds a catalog of OLAP cubes to list, so this help has nothing to show and leaves Target as it is.</summary>
    Public Shared Sub OLAPCubeHelp(ByVal Target As Object)
    End Sub

    Public Shared Sub Integrador_Help(ByVal Target As Object)
        Apply(Target, Pick(New CLS_IntegradorConfigBAL().GetSimpleReport(), "Integradores"))
    End Sub

    Public Shared Sub IntegradorV2_Help(ByVal Target As Object)
        Apply(Target, Pick(New CLS_IntegratorConfig_BAL().GetSimpleReport(), "Integradores"))
    End Sub

    Public Shared Sub Procedures_Help(ByVal Target As Object)
        Apply(Target, Pick(New CLS_ProceduresDbBAL().GetSimpleHelpTable(), "Procedimientos"))
    End Sub

    Public Shared Sub ControlCalendario_Help(ByVal Target As Object)
        Apply(Target, Pick(New CLS_ScheduleConfigBAL().GetSimpleHelpTable(), "Calendarios"))
    End Sub

    ''' <summary>The signature cycles; Target is the control that asked (the sender of its event).</summary>
    Public Shared Sub GetCicloDeFirmasHelp(ByVal Target As Object)
        Apply(Target, Pick(New CoreFoundation.eBook.DataLayer.InternalBooks.CLS_CicloDeFirmasDAL().GetSimpleHelpTable(), "Ciclos de firmas"))
    End Sub

    ''' <summary>The id of the chosen template, 0 when none was chosen.</summary>
    Public Shared Function TemplateHelp() As Integer
        Dim row As DataRow = Pick(CLS_Template.GetSimpleHelpTable(), "Plantillas")
        If row Is Nothing OrElse Not IsNumeric(row(0)) Then Return 0
        Return CInt(row(0))
    End Function

    ''' <summary>
    ''' The fields of a template's section (Section names the table type, e.g. the child book's); the chosen field's
    ''' name goes to the editor's EditValue. With WriteName the control's Text shows it as well.
    ''' </summary>
    Public Shared Sub FieldHelp(ByVal Editor As Object, ByVal TemplateId As Integer, ByVal Section As String, ByVal WriteName As Boolean)
        FieldHelp(Editor, TemplateId, Section, Nothing, WriteName)
    End Sub
    ''' <summary>The same help limited to the section's fields of one type (FieldType, as the field sheet passes its field's; Nothing: every type).</summary>
    Public Shared Sub FieldHelp(ByVal Editor As Object, ByVal TemplateId As Integer, ByVal Section As String, ByVal FieldType As String, ByVal WriteName As Boolean)
        Dim table As New DataTable("Campos")
        table.Columns.Add("Campo", GetType(String))
        table.Columns.Add("Descripción", GetType(String))
        Dim fields As CLS_Template_Field_Collection = CLS_Template_Field_Collection.getTemplateFields(TemplateId)
        If fields IsNot Nothing Then
            For Each fi As CLS_Template_Fields In fields
                If fi IsNot Nothing AndAlso (FieldType Is Nothing OrElse String.Compare(Trim(fi.FieldType), FieldType, True) = 0) Then table.Rows.Add(fi.FieldName, fi.Description)
            Next
        End If
        Dim row As DataRow = Pick(table, String.Format("Campos ({0})", Section))
        If row Is Nothing OrElse Editor Is Nothing Then Return
        Editor.EditValue = row(0).ToString
        If WriteName AndAlso TypeOf Editor Is Control Then DirectCast(Editor, Control).Tag = row(0).ToString
    End Sub
End Class
End Namespace
