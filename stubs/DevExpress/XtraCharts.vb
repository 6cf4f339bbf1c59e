' Stand-in for DevExpress (DevExpress.XtraCharts): a chart keeps its series and diagram and draws an empty panel.
Namespace DevExpress.XtraCharts

    Public Class Axis
        Public Property Title As New AxisTitle
        Public Property Visible As Boolean = True
        Public ReadOnly Property VisualRange As New Range
    End Class

    Public Class Range
        Public Property MinValue As Object = 0.0
        Public Property MaxValue As Object = 0.0
    End Class

    Public Class AxisTitle
        Public Property Text As String
        Public Property Visible As Boolean
    End Class

    Public Class Diagram
    End Class

    Public Class XYDiagram
        Inherits Diagram
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Public Class Series
        Public Sub New()
        End Sub
        Public Sub New(name As String, viewType As Integer)
            Me.Name = name
        End Sub
        Public Property Name As String
        Public Property DataSource As Object
    End Class

    Public Class ChartControl
        Inherits Control
        Implements ISupportInitialize
        Public Property Diagram As Diagram = New XYDiagram
        Public Property DataSource As Object
        Public ReadOnly Property Series As New List(Of Series)
        Public ReadOnly Property Titles As New ArrayList
        Public ReadOnly Property Legend As New Object
        Public Sub RefreshData()
        End Sub
        Public Sub ShowPrintPreview()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
