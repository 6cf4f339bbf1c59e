''' <summary>
''' ReportsDataSet: the rest of the typed data set of the report wizard xEBR120011, whose generated file
''' (ReportsDataSet.Designer.vb) holds only the filter table's columns, events' raising and rows. This file
''' holds the set with its two tables (the filters built in BuildFiltersXtraUserControl, the books whose
''' fields were chosen in BookFieldsXtraUserControl), the column fields and the row-change events.
''' </summary>
Partial Public Class ReportsDataSet

    Private ReadOnly tableBuildFilterXtraUserControl As BuildFilterXtraUserControlDataTable
    Private ReadOnly tableBookFieldsXtraUserControl As BookFieldsXtraUserControlDataTable

    Public Sub New()
        Me.DataSetName = "ReportsDataSet"
        tableBuildFilterXtraUserControl = New BuildFilterXtraUserControlDataTable()
        tableBookFieldsXtraUserControl = New BookFieldsXtraUserControlDataTable()
        Me.Tables.Add(tableBuildFilterXtraUserControl)
        Me.Tables.Add(tableBookFieldsXtraUserControl)
    End Sub

    Public ReadOnly Property BuildFilterXtraUserControl As BuildFilterXtraUserControlDataTable
        Get
            Return tableBuildFilterXtraUserControl
        End Get
    End Property

    Public ReadOnly Property BookFieldsXtraUserControl As BookFieldsXtraUserControlDataTable
        Get
            Return tableBookFieldsXtraUserControl
        End Get
    End Property

    Public Delegate Sub BuildFilterXtraUserControlRowChangeEventHandler(ByVal sender As Object, ByVal e As BuildFilterXtraUserControlRowChangeEvent)

    Partial Public Class BuildFilterXtraUserControlDataTable
        Private column_FilterUnionComboBoxEdit As Global.System.Data.DataColumn
        Private column_FieldNameTextEdit As Global.System.Data.DataColumn
        Private column_OperatorLookUpEdit As Global.System.Data.DataColumn
        Private column_FilterValueTextEdit As Global.System.Data.DataColumn
        Private column_AskFilterCheckEdit As Global.System.Data.DataColumn
        Private column_EnvironmentVariablesComboBoxEdit As Global.System.Data.DataColumn
        Private column_FilterValueDateEdit As Global.System.Data.DataColumn
        Private column_BookName As Global.System.Data.DataColumn
        Private column_FieldName As Global.System.Data.DataColumn
        Private column_FieldDescription As Global.System.Data.DataColumn
        Private column_SectionType As Global.System.Data.DataColumn
        Private column_FieldType As Global.System.Data.DataColumn
        Private column_HelpTableName As Global.System.Data.DataColumn
        Private column_FilterName As Global.System.Data.DataColumn
        Private column_FieldValue1TextBoxEditColumn As Global.System.Data.DataColumn
        Private column_FieldValue2TextBoxEditColumn As Global.System.Data.DataColumn
        Private column_FieldValue1Index As Global.System.Data.DataColumn
        Private column_FieldValue2Index As Global.System.Data.DataColumn

        Public Event BuildFilterXtraUserControlRowChanging As BuildFilterXtraUserControlRowChangeEventHandler
        Public Event BuildFilterXtraUserControlRowChanged As BuildFilterXtraUserControlRowChangeEventHandler
        Public Event BuildFilterXtraUserControlRowDeleting As BuildFilterXtraUserControlRowChangeEventHandler
        Public Event BuildFilterXtraUserControlRowDeleted As BuildFilterXtraUserControlRowChangeEventHandler

        Public Sub New()
            Me.TableName = "BuildFilterXtraUserControl"
            Me.InitClass()
        End Sub

        Public ReadOnly Property FilterUnionComboBoxEditColumn As Global.System.Data.DataColumn
            Get
                Return Me.column_FilterUnionComboBoxEdit
            End Get
        End Property

        Public ReadOnly Property FieldNameTextEditColumn As Global.System.Data.DataColumn
            Get
                Return Me.column_FieldNameTextEdit
            End Get
        End Property

        Public ReadOnly Property OperatorLookUpEditColumn As Global.System.Data.DataColumn
            Get
                Return Me.column_OperatorLookUpEdit
            End Get
        End Property

        Public ReadOnly Property FilterValueTextEditColumn As Global.System.Data.DataColumn
            Get
                Return Me.column_FilterValueTextEdit
            End Get
        End Property

        Public ReadOnly Property AskFilterCheckEditColumn As Global.System.Data.DataColumn
            Get
                Return Me.column_AskFilterCheckEdit
            End Get
        End Property

        Public ReadOnly Property EnvironmentVariablesComboBoxEditColumn As Global.System.Data.DataColumn
            Get
                Return Me.column_EnvironmentVariablesComboBoxEdit
            End Get
        End Property

        Public ReadOnly Property FilterValueDateEditColumn As Global.System.Data.DataColumn
            Get
                Return Me.column_FilterValueDateEdit
            End Get
        End Property

        Public ReadOnly Property BookNameColumn As Global.System.Data.DataColumn
            Get
                Return Me.column_BookName
            End Get
        End Property

        Public ReadOnly Property FieldNameColumn As Global.System.Data.DataColumn
            Get
                Return Me.column_FieldName
            End Get
        End Property

        Public ReadOnly Property FieldDescriptionColumn As Global.System.Data.DataColumn
            Get
                Return Me.column_FieldDescription
            End Get
        End Property

        Public ReadOnly Property SectionTypeColumn As Global.System.Data.DataColumn
            Get
                Return Me.column_SectionType
            End Get
        End Property

        Public ReadOnly Property FieldTypeColumn As Global.System.Data.DataColumn
            Get
                Return Me.column_FieldType
            End Get
        End Property

        Public ReadOnly Property HelpTableNameColumn As Global.System.Data.DataColumn
            Get
                Return Me.column_HelpTableName
            End Get
        End Property

        Public ReadOnly Property FilterNameColumn As Global.System.Data.DataColumn
            Get
                Return Me.column_FilterName
            End Get
        End Property

        Public ReadOnly Property FieldValue1TextBoxEditColumnColumn As Global.System.Data.DataColumn
            Get
                Return Me.column_FieldValue1TextBoxEditColumn
            End Get
        End Property

        Public ReadOnly Property FieldValue2TextBoxEditColumnColumn As Global.System.Data.DataColumn
            Get
                Return Me.column_FieldValue2TextBoxEditColumn
            End Get
        End Property

        Public ReadOnly Property FieldValue1IndexColumn As Global.System.Data.DataColumn
            Get
                Return Me.column_FieldValue1Index
            End Get
        End Property

        Public ReadOnly Property FieldValue2IndexColumn As Global.System.Data.DataColumn
            Get
                Return Me.column_FieldValue2Index
            End Get
        End Property
    End Class

    Public Class BuildFilterXtraUserControlRowChangeEvent
        Inherits Global.System.EventArgs

        Public Sub New(ByVal row As BuildFilterXtraUserControlRow, ByVal action As Global.System.Data.DataRowAction)
            Me.Row = row
            Me.Action = action
        End Sub

        Public ReadOnly Property Row As BuildFilterXtraUserControlRow
        Public ReadOnly Property Action As Global.System.Data.DataRowAction
    End Class

    ''' <summary>The books whose fields the wizard's field page lists, one row a book.</summary>
    Public Class BookFieldsXtraUserControlDataTable
        Inherits Global.System.Data.TypedTableBase(Of BookFieldsXtraUserControlRow)

        Public Sub New()
            Me.TableName = "BookFieldsXtraUserControl"
            Me.Columns.Add("BookId", GetType(Integer))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New BookFieldsXtraUserControlRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(BookFieldsXtraUserControlRow)
        End Function
    End Class

    Public Class BookFieldsXtraUserControlRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property BookId As Integer
            Get
                Return CInt(Me("BookId"))
            End Get
            Set(value As Integer)
                Me("BookId") = value
            End Set
        End Property
    End Class
End Class
