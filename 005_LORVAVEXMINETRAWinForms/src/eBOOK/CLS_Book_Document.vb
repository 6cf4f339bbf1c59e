' The capture screen's document class, used by xEBC110014, CTRL_BookCapture, BookHeaderXtraUserControl, CTRL_TabularBookCapture,
' xEBC850010, the CRM forms and the header field controls. It ties the document-number
' box, the header panel, the detail grid and the totals grid of one book document. The data itself stays in CoreFoundation's
' CLS_Book_Document (header/detail tables); this class moves values between the bound header row and the header controls.
' A header field control is any control under HeaderPanel whose Name is the field name; when its Tag holds the field's
' CLS_Template_Fields, that definition (mandatory, read-only, formula, environment variable, documentation) is used too.
Namespace eBook
Public Class CLS_Book_Document

    ''' <summary>A container that holds header controls without showing them.</summary>
    Public Class FakePanel
        Inherits System.Windows.Forms.Panel
    End Class

    Private ReadOnly m_NumDoc As TextBox
    Private ReadOnly m_Detail As DataGridView
    Private ReadOnly m_Totals As Control
    Private m_Row As DataRow
    Private ReadOnly m_ToolTip As New ToolTip()

    Public Property HeaderPanel As Control

    Public Sub New()
    End Sub

    Public Sub New(ByVal NumDoc As TextBox, ByVal Header As Control, ByVal Detail As DataGridView, ByVal Totals As Control, ByVal Footer As Control, ByVal Browser As Control)
        m_NumDoc = NumDoc
        HeaderPanel = Header
        m_Detail = Detail
        m_Totals = Totals
    End Sub

    Private Function FieldControls() As List(Of Control)
        Dim result As New List(Of Control)
        If HeaderPanel IsNot Nothing Then CollectFields(HeaderPanel, result)
        Return result
    End Function

    Private Sub CollectFields(ByVal parent As Control, ByVal result As List(Of Control))
        For Each c As Control In parent.Controls
            If TypeOf c.Tag Is CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields Then
                result.Add(c)
            ElseIf m_Row IsNot Nothing AndAlso c.Name <> String.Empty AndAlso m_Row.Table.Columns.Contains(c.Name) Then
                result.Add(c)
            Else
                CollectFields(c, result)
            End If
        Next
    End Sub

    Private Function FindField(ByVal FieldName As String) As Control
        For Each c As Control In FieldControls()
            If String.Equals(c.Name, FieldName, StringComparison.OrdinalIgnoreCase) Then Return c
        Next
        Return Nothing
    End Function

    Private Shared Function FieldOf(ByVal c As Control) As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
        Return TryCast(c.Tag, CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields)
    End Function

    ''' <summary>Names of the header's fields.</summary>
    Public ReadOnly Property HeaderFields As List(Of String)
        Get
            Return FieldControls().Select(Function(c) c.Name).ToList()
        End Get
    End Property

    Public Function GetFieldValue(ByVal FieldName As String) As Object
        Dim c As Control = FindField(FieldName)
        If c IsNot Nothing Then Return c.Text
        If m_Row IsNot Nothing AndAlso m_Row.Table.Columns.Contains(FieldName) Then Return m_Row(FieldName)
        Return Nothing
    End Function

    Public Sub WriteinHeaderField(ByVal FieldName As String, ByVal Value As Object)
        Dim c As Control = FindField(FieldName)
        If c IsNot Nothing Then c.Text = If(Value Is Nothing OrElse IsDBNull(Value), String.Empty, Value.ToString())
        If m_Row IsNot Nothing AndAlso m_Row.Table.Columns.Contains(FieldName) Then
            m_Row(FieldName) = If(Value Is Nothing, DBNull.Value, Value)
        End If
    End Sub

    ''' <summary>Shows the first row of the header table.</summary>
    Public Sub SetDocumentNumber(ByVal Header As DataTable)
        If Header IsNot Nothing AndAlso Header.Rows.Count > 0 Then SetDocumentNumber(Header.Rows(0))
    End Sub

    Public Sub SetDocumentNumber(ByVal Row As DataRow)
        bindingHeader(Row)
    End Sub

    ''' <summary>Binds the header controls to Row; Nothing unbinds and clears them.</summary>
    Public Sub bindingHeader(ByVal Row As DataRow)
        m_Row = Row
        If Row Is Nothing Then
            ClearControls()
            Return
        End If
        For Each c As Control In FieldControls()
            If Row.Table.Columns.Contains(c.Name) Then
                c.Text = If(IsDBNull(Row(c.Name)), String.Empty, Row(c.Name).ToString())
            End If
        Next
    End Sub

    Public Sub ClearControls()
        For Each c As Control In FieldControls()
            c.Text = String.Empty
        Next
        If m_Detail IsNot Nothing AndAlso TypeOf m_Detail.DataSource Is DataTable Then DirectCast(m_Detail.DataSource, DataTable).Rows.Clear()
    End Sub

    ''' <summary>True when every header field passes its template's check; the first failure is shown.</summary>
    Public Function DataIsValid() As Boolean
        For Each c As Control In FieldControls()
            Dim f = FieldOf(c)
            If f Is Nothing Then Continue For
            Dim msg As String = f.dataIsValid(If(c.Text, String.Empty))
            If msg <> String.Empty Then
                MessageBox.Show(msg, f.Description, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                c.Focus()
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>Evaluates each formula field in CalculationOrder; a formula names the other fields by their Letter.</summary>
    Public Sub CalculateFields()
        Dim controls = FieldControls().Where(Function(c) FieldOf(c) IsNot Nothing).ToList()
        For Each c In controls.Where(Function(x) FieldOf(x).Formula <> String.Empty).OrderBy(Function(x) FieldOf(x).CalculationOrder)
            Dim expr As String = FieldOf(c).Formula
            For Each other In controls.Where(Function(x) FieldOf(x).Letter <> String.Empty).OrderByDescending(Function(x) FieldOf(x).Letter.Length)
                Dim v As Double = 0
                Double.TryParse(other.Text, v)
                expr = System.Text.RegularExpressions.Regex.Replace(expr, "\b" & System.Text.RegularExpressions.Regex.Escape(FieldOf(other).Letter) & "\b", v.ToString(Globalization.CultureInfo.InvariantCulture))
            Next
            Try
                WriteinHeaderField(c.Name, New DataTable().Compute(expr, String.Empty))
            Catch ex As Exception
                Console.WriteLine(String.Format("Formula {0} of {1}: {2}", FieldOf(c).Formula, c.Name, ex.Message))
            End Try
        Next
    End Sub

    ''' <summary>Recalculates the fields whose special function runs automatically (they hold formulas over the others).</summary>
    Public Sub PerformChecksSpecialFunctions()
        CalculateFields()
    End Sub

    ''' <summary>Values given as "Field=Value" pairs separated by ';'.</summary>
    Public Sub InitDefaultValues(ByVal Values As String)
        For Each pair As String In Values.Split(";"c)
            Dim i As Integer = pair.IndexOf("="c)
            If i > 0 Then WriteinHeaderField(pair.Substring(0, i).Trim(), pair.Substring(i + 1))
        Next
    End Sub

    Public Sub InitDefaultValues(ByVal Values As Hashtable)
        For Each k As Object In Values.Keys
            WriteinHeaderField(CStr(k), Values(k))
        Next
    End Sub

    ''' <summary>Writes the value of each field's environment variable (CoreFoundation's CLS_EnvironmentVariablesBAL).</summary>
    Public Sub InitializeEnvironmentVariables()
        Dim bal As New CoreFoundation.Common.BusinessLayer.CLS_EnvironmentVariablesBAL()
        For Each c As Control In FieldControls()
            Dim f = FieldOf(c)
            If f IsNot Nothing AndAlso f.EnvironmentVariable <> CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable.None Then
                WriteinHeaderField(c.Name, bal.GetEnvironmentVariableValue(f.EnvironmentVariable))
            End If
        Next
    End Sub

    ''' <summary>Shows each field's documentation as its tooltip.</summary>
    Public Sub SetHelpDescription()
        For Each c As Control In FieldControls()
            Dim f = FieldOf(c)
            If f IsNot Nothing AndAlso f.Documentation <> String.Empty Then m_ToolTip.SetToolTip(c, f.Documentation)
        Next
    End Sub

    Public Sub ChangeHeaderFieldsReadOnlyProperty(ByVal IsReadOnly As Boolean)
        For Each c As Control In FieldControls()
            Dim f = FieldOf(c)
            Dim ro As Boolean = IsReadOnly OrElse (f IsNot Nothing AndAlso f.Read_Only)
            If TypeOf c Is TextBoxBase Then DirectCast(c, TextBoxBase).ReadOnly = ro Else c.Enabled = Not ro
        Next
    End Sub

    Public Sub SetEditControlsAsReadonly()
        ChangeHeaderFieldsReadOnlyProperty(True)
    End Sub

    Public Sub ChangeDetailGridReadOnlyProperty(ByVal IsReadOnly As Boolean)
        If m_Detail IsNot Nothing Then m_Detail.ReadOnly = IsReadOnly
        If m_Totals IsNot Nothing AndAlso TypeOf m_Totals Is DataGridView Then DirectCast(m_Totals, DataGridView).ReadOnly = True
    End Sub

    ''' <summary>Drops the header edits: the bound row goes back to its stored values.</summary>
    Public Sub CancelHeaderEdition()
        If m_Row Is Nothing Then Return
        If m_Row.RowState = DataRowState.Modified Then m_Row.RejectChanges()
        bindingHeader(m_Row)
    End Sub

    ''' <summary>Writes the header fields of the given type (all when Nothing) into the bound row before the caller saves it.</summary>
    Private Sub WriteBack(ByVal FieldType As String)
        If m_Row Is Nothing Then Return
        For Each c As Control In FieldControls()
            Dim f = FieldOf(c)
            If FieldType IsNot Nothing AndAlso (f Is Nothing OrElse Not String.Equals(f.FieldType?.Trim(), FieldType, StringComparison.OrdinalIgnoreCase)) Then Continue For
            If m_Row.Table.Columns.Contains(c.Name) Then
                If c.Text = String.Empty Then m_Row(c.Name) = DBNull.Value Else m_Row(c.Name) = c.Text
            End If
        Next
    End Sub

    ''' <summary>Link (LNK) fields go into the header row.</summary>
    Public Sub SaveLinks()
        WriteBack("LNK")
    End Sub

    ''' <summary>The header's values go into the row of document NumDoc.</summary>
    Public Sub SaveFieldNotes(ByVal NumDoc As Integer)
        WriteBack(Nothing)
    End Sub

    ''' <summary>Fields that name files are written with the row of the document of book BookId / option OptionId.</summary>
    Public Sub AttachFileFields(ByVal BookId As Integer, ByVal OptionId As Integer)
        WriteBack(Nothing)
    End Sub

End Class
End Namespace
