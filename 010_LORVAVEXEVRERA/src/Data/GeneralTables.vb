Namespace Data
    ''' <summary>
    ''' The rest of the typed data set GeneralTables: the tables its designer file names (row-change
    ''' events) and its callers use, each with the columns they read and write.
    ''' </summary>
    Partial Public Class GeneralTables

        Partial Public Class ValueDescriptionDataTableDataTable

            Public Sub New()
                Me.TableName = "ValueDescriptionDataTable"
                Me.Columns.Add("Value", GetType(String))
                Me.Columns.Add("Description", GetType(String))
            End Sub
            Public ReadOnly Property ValueColumn As Global.System.Data.DataColumn
                Get
                    Return Me.Columns("Value")
                End Get
            End Property
            Public ReadOnly Property DescriptionColumn As Global.System.Data.DataColumn
                Get
                    Return Me.Columns("Description")
                End Get
            End Property
            Public Function NewValueDescriptionDataTableRow() As ValueDescriptionDataTableRow
                Return CType(Me.NewRow(), ValueDescriptionDataTableRow)
            End Function
            Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
                Return New ValueDescriptionDataTableRow(builder)
            End Function
            Protected Overrides Function GetRowType() As Global.System.Type
                Return GetType(ValueDescriptionDataTableRow)
            End Function
        End Class

        Partial Public Class StepProgressTableDataTable
            Inherits Global.System.Data.TypedTableBase(Of StepProgressTableRow)

            Public Sub New()
                Me.TableName = "StepProgressTable"
                Me.Columns.Add("_Step", GetType(Integer))
                Me.Columns.Add("StepDescription", GetType(String))
                Me.Columns.Add("StepMessage", GetType(String))
                Me.Columns.Add("StepResult", GetType(Boolean))
            End Sub
            Public ReadOnly Property _StepColumn As Global.System.Data.DataColumn
                Get
                    Return Me.Columns("_Step")
                End Get
            End Property
            Public ReadOnly Property StepDescriptionColumn As Global.System.Data.DataColumn
                Get
                    Return Me.Columns("StepDescription")
                End Get
            End Property
            Public ReadOnly Property StepMessageColumn As Global.System.Data.DataColumn
                Get
                    Return Me.Columns("StepMessage")
                End Get
            End Property
            Public ReadOnly Property StepResultColumn As Global.System.Data.DataColumn
                Get
                    Return Me.Columns("StepResult")
                End Get
            End Property
            Public Function NewStepProgressTableRow() As StepProgressTableRow
                Return CType(Me.NewRow(), StepProgressTableRow)
            End Function
            Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
                Return New StepProgressTableRow(builder)
            End Function
            Protected Overrides Function GetRowType() As Global.System.Type
                Return GetType(StepProgressTableRow)
            End Function
        End Class

        Partial Public Class StepProgressTableRow
            Inherits Global.System.Data.DataRow
            Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
                MyBase.New(rb)
            End Sub
            Public Property _Step() As Integer
                Get
                    Return CType(Me("_Step"), Integer)
                End Get
                Set(value As Integer)
                    Me("_Step") = value
                End Set
            End Property
            Public Property StepDescription() As String
                Get
                    Return CType(Me("StepDescription"), String)
                End Get
                Set(value As String)
                    Me("StepDescription") = value
                End Set
            End Property
            Public Property StepMessage() As String
                Get
                    Return CType(Me("StepMessage"), String)
                End Get
                Set(value As String)
                    Me("StepMessage") = value
                End Set
            End Property
            Public Property StepResult() As Boolean
                Get
                    Return CType(Me("StepResult"), Boolean)
                End Get
                Set(value As Boolean)
                    Me("StepResult") = value
                End Set
            End Property
        End Class

        Public Class StepProgressTableRowChangeEvent
            Inherits Global.System.EventArgs
            Public Sub New(ByVal row As StepProgressTableRow, ByVal action As Global.System.Data.DataRowAction)
                Me.Row = row
                Me.Action = action
            End Sub
            Public ReadOnly Property Row As StepProgressTableRow
            Public ReadOnly Property Action As Global.System.Data.DataRowAction
        End Class

        Partial Public Class ProgressTableDataTable
            Inherits Global.System.Data.TypedTableBase(Of ProgressTableRow)

            Public Sub New()
                Me.TableName = "ProgressTable"
                Me.Columns.Add("Value", GetType(Integer))
                Me.Columns.Add("Minimum", GetType(Integer))
                Me.Columns.Add("Maximum", GetType(Integer))
                Me.Columns.Add("Message", GetType(String))
            End Sub
            Public ReadOnly Property ValueColumn As Global.System.Data.DataColumn
                Get
                    Return Me.Columns("Value")
                End Get
            End Property
            Public ReadOnly Property MinimumColumn As Global.System.Data.DataColumn
                Get
                    Return Me.Columns("Minimum")
                End Get
            End Property
            Public ReadOnly Property MaximumColumn As Global.System.Data.DataColumn
                Get
                    Return Me.Columns("Maximum")
                End Get
            End Property
            Public ReadOnly Property MessageColumn As Global.System.Data.DataColumn
                Get
                    Return Me.Columns("Message")
                End Get
            End Property
            Public Function NewProgressTableRow() As ProgressTableRow
                Return CType(Me.NewRow(), ProgressTableRow)
            End Function
            Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
                Return New ProgressTableRow(builder)
            End Function
            Protected Overrides Function GetRowType() As Global.System.Type
                Return GetType(ProgressTableRow)
            End Function
        End Class

        Partial Public Class ProgressTableRow
            Inherits Global.System.Data.DataRow
            Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
                MyBase.New(rb)
            End Sub
            Public Property Value() As Integer
                Get
                    Return CType(Me("Value"), Integer)
                End Get
                Set(value As Integer)
                    Me("Value") = value
                End Set
            End Property
            Public Property Minimum() As Integer
                Get
                    Return CType(Me("Minimum"), Integer)
                End Get
                Set(value As Integer)
                    Me("Minimum") = value
                End Set
            End Property
            Public Property Maximum() As Integer
                Get
                    Return CType(Me("Maximum"), Integer)
                End Get
                Set(value As Integer)
                    Me("Maximum") = value
                End Set
            End Property
            Public Property Message() As String
                Get
                    Return CType(Me("Message"), String)
                End Get
                Set(value As String)
                    Me("Message") = value
                End Set
            End Property
        End Class

        Public Class ProgressTableRowChangeEvent
            Inherits Global.System.EventArgs
            Public Sub New(ByVal row As ProgressTableRow, ByVal action As Global.System.Data.DataRowAction)
                Me.Row = row
                Me.Action = action
            End Sub
            Public ReadOnly Property Row As ProgressTableRow
            Public ReadOnly Property Action As Global.System.Data.DataRowAction
        End Class

        Partial Public Class DatabaseSchemaDataTable
            Inherits Global.System.Data.TypedTableBase(Of DatabaseSchemaRow)

            Public Sub New()
                Me.TableName = "DatabaseSchema"
                Me.Columns.Add("FieldName", GetType(String))
                Me.Columns.Add("SQLTypeName", GetType(String))
                Me.Columns.Add("DefaultValue", GetType(String))
                Me.Columns.Add("AllowNull", GetType(Boolean))
                Me.Columns.Add("IsIdentity", GetType(Boolean))
                Me.Columns.Add("InitializeQuery", GetType(String))
                ' Set by name (row("ISVISIBLE")) by the table definitions that hide a column.
                Me.Columns.Add("ISVISIBLE", GetType(Boolean))
            End Sub
            Public ReadOnly Property FieldNameColumn As Global.System.Data.DataColumn
                Get
                    Return Me.Columns("FieldName")
                End Get
            End Property
            Public ReadOnly Property SQLTypeNameColumn As Global.System.Data.DataColumn
                Get
                    Return Me.Columns("SQLTypeName")
                End Get
            End Property
            Public ReadOnly Property DefaultValueColumn As Global.System.Data.DataColumn
                Get
                    Return Me.Columns("DefaultValue")
                End Get
            End Property
            Public ReadOnly Property AllowNullColumn As Global.System.Data.DataColumn
                Get
                    Return Me.Columns("AllowNull")
                End Get
            End Property
            Public ReadOnly Property IsIdentityColumn As Global.System.Data.DataColumn
                Get
                    Return Me.Columns("IsIdentity")
                End Get
            End Property
            Public ReadOnly Property InitializeQueryColumn As Global.System.Data.DataColumn
                Get
                    Return Me.Columns("InitializeQuery")
                End Get
            End Property
            Public Function NewDatabaseSchemaRow() As DatabaseSchemaRow
                Return CType(Me.NewRow(), DatabaseSchemaRow)
            End Function
            Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
                Return New DatabaseSchemaRow(builder)
            End Function
            Protected Overrides Function GetRowType() As Global.System.Type
                Return GetType(DatabaseSchemaRow)
            End Function
        End Class

        Partial Public Class DatabaseSchemaRow
            Inherits Global.System.Data.DataRow
            Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
                MyBase.New(rb)
            End Sub
            Public Property FieldName() As String
                Get
                    Return CType(Me("FieldName"), String)
                End Get
                Set(value As String)
                    Me("FieldName") = value
                End Set
            End Property
            Public Property SQLTypeName() As String
                Get
                    Return CType(Me("SQLTypeName"), String)
                End Get
                Set(value As String)
                    Me("SQLTypeName") = value
                End Set
            End Property
            Public Property DefaultValue() As String
                Get
                    Return CType(Me("DefaultValue"), String)
                End Get
                Set(value As String)
                    Me("DefaultValue") = value
                End Set
            End Property
            Public Property AllowNull() As Boolean
                Get
                    Return CType(Me("AllowNull"), Boolean)
                End Get
                Set(value As Boolean)
                    Me("AllowNull") = value
                End Set
            End Property
            Public Property IsIdentity() As Boolean
                Get
                    Return CType(Me("IsIdentity"), Boolean)
                End Get
                Set(value As Boolean)
                    Me("IsIdentity") = value
                End Set
            End Property
            Public Property InitializeQuery() As String
                Get
                    Return CType(Me("InitializeQuery"), String)
                End Get
                Set(value As String)
                    Me("InitializeQuery") = value
                End Set
            End Property
        End Class

        Public Class DatabaseSchemaRowChangeEvent
            Inherits Global.System.EventArgs
            Public Sub New(ByVal row As DatabaseSchemaRow, ByVal action As Global.System.Data.DataRowAction)
                Me.Row = row
                Me.Action = action
            End Sub
            Public ReadOnly Property Row As DatabaseSchemaRow
            Public ReadOnly Property Action As Global.System.Data.DataRowAction
        End Class

        Partial Public Class FieldDescriptionTableDataTable
            Inherits Global.System.Data.TypedTableBase(Of FieldDescriptionTableRow)

            Public Sub New()
                Me.TableName = "FieldDescriptionTable"
                Me.Columns.Add("Id", GetType(Integer))
                Me.Columns.Add("FieldName", GetType(String))
            End Sub
            Public ReadOnly Property IdColumn As Global.System.Data.DataColumn
                Get
                    Return Me.Columns("Id")
                End Get
            End Property
            Public ReadOnly Property FieldNameColumn As Global.System.Data.DataColumn
                Get
                    Return Me.Columns("FieldName")
                End Get
            End Property
            Public Function NewFieldDescriptionTableRow() As FieldDescriptionTableRow
                Return CType(Me.NewRow(), FieldDescriptionTableRow)
            End Function
            Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
                Return New FieldDescriptionTableRow(builder)
            End Function
            Protected Overrides Function GetRowType() As Global.System.Type
                Return GetType(FieldDescriptionTableRow)
            End Function
        End Class

        Partial Public Class FieldDescriptionTableRow
            Inherits Global.System.Data.DataRow
            Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
                MyBase.New(rb)
            End Sub
            Public Property Id() As Integer
                Get
                    Return CType(Me("Id"), Integer)
                End Get
                Set(value As Integer)
                    Me("Id") = value
                End Set
            End Property
            Public Property FieldName() As String
                Get
                    Return CType(Me("FieldName"), String)
                End Get
                Set(value As String)
                    Me("FieldName") = value
                End Set
            End Property
        End Class

        Public Class FieldDescriptionTableRowChangeEvent
            Inherits Global.System.EventArgs
            Public Sub New(ByVal row As FieldDescriptionTableRow, ByVal action As Global.System.Data.DataRowAction)
                Me.Row = row
                Me.Action = action
            End Sub
            Public ReadOnly Property Row As FieldDescriptionTableRow
            Public ReadOnly Property Action As Global.System.Data.DataRowAction
        End Class

    End Class
End Namespace
