' Stand-in for DevExpress (DevExpress.XtraPivotGrid): a pivot grid that keeps its data source, fields and options
' and draws an empty panel; nothing is aggregated.
Namespace DevExpress.XtraPivotGrid

    Public Enum PivotArea
        RowArea = 0
        ColumnArea = 1
        FilterArea = 2
        DataArea = 3
    End Enum

    Public Enum PivotGridHitTest
        None = 0
        Value = 1
        Cell = 2
        HeadersArea = 3
    End Enum

    Public Class PivotGridField
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(fieldName As String, area As PivotArea)
            Me.FieldName = fieldName
            Me.Area = area
        End Sub
        Public Property FieldName As String
        Public Property Caption As String
        Public Property Area As PivotArea
        Public Property Name As String
        Public Property Visible As Boolean = True
        Public Property Width As Integer
        Public ReadOnly Property Options As New PivotGridFieldOptions
        Public Sub BestFit()
        End Sub
    End Class

    Public Class PivotGridFieldCollection
        Inherits List(Of PivotGridField)
        Public Overloads Function Add(fieldName As String, area As PivotArea) As PivotGridField
            Dim f As New PivotGridField(fieldName, area)
            MyBase.Add(f)
            Return f
        End Function
        Public Overloads Sub AddRange(fields As PivotGridField())
            MyBase.AddRange(fields)
        End Sub
    End Class

    Public Class PivotGridFieldOptions
        Public Property AllowFilter As DevExpress.Utils.DefaultBoolean
        Public Property AllowSort As DevExpress.Utils.DefaultBoolean
    End Class

    Public Class PivotGridHeadersAreaInfo
        Public Property Field As PivotGridField
    End Class

    Public Class PivotGridHitInfo
        Public Property HeadersAreaInfo As New PivotGridHeadersAreaInfo
        Public Property HitTest As PivotGridHitTest
    End Class

    Public Class PivotGridOptionsCustomization
        Public Property AllowFilter As Boolean = True
        Public Property AllowSort As Boolean = True
    End Class

    Public Class PivotGridOptionsBehavior
        Public Property BestFitMode As PivotGridBestFitMode
    End Class

    Public Class PivotGridControl
        Inherits Control
        Implements ISupportInitialize
        Public Property DataSource As Object
        Public Property DataMember As String
        Public Property MenuManager As Object
        Public ReadOnly Property Fields As New PivotGridFieldCollection
        Public ReadOnly Property OptionsCustomization As New PivotGridOptionsCustomization
        Public ReadOnly Property OptionsBehavior As New PivotGridOptionsBehavior
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Sub RestoreLayoutFromXml(fileName As String)
        End Sub
        Public Sub SaveLayoutToXml(fileName As String)
        End Sub
        Public Sub BestFitColumnArea()
        End Sub
        Public Sub BestFit()
        End Sub
        Public Sub ExpandAll()
        End Sub
        Public Sub CollapseAll()
        End Sub
        Public Sub ShowPrintPreview()
        End Sub
        Public Sub ExportToXls(path As String)
        End Sub
        Public Sub ExportToXls(path As String, options As Object)
        End Sub
        Public Sub ExportToXlsx(path As String)
        End Sub
        Public Sub ExportToXlsx(path As String, options As Object)
        End Sub
        Public Sub RefreshData()
        End Sub
        Public Function CalcHitInfo(pt As Point) As PivotGridHitInfo
            Return New PivotGridHitInfo
        End Function
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraPivotGrid

    Public Enum PivotGridBestFitMode
        [Default] = 0
        None = 1
        FieldValue = 2
        FieldHeader = 3
        Cell = 4
    End Enum

End Namespace
