' Stand-in for DevExpress (DevExpress.XtraReports): reports and their parameters keep what is set; the report
' designer's controllers and panels are plain containers. Nothing is rendered or printed.
Namespace DevExpress.XtraReports.Parameters

    Public Class Parameter
        Inherits Component
        Public Property Name As String
        Public Property Description As String
        Public Property Type As Type
        Public Property Value As Object
        Public Property Visible As Boolean = True
    End Class

    Public Class ParameterInfo
        Public Property Parameter As Parameter
        Public Property Editor As Control
    End Class

    Public Class ParametersRequestEventArgs
        Inherits EventArgs
        Public ReadOnly Property ParametersInformation As New List(Of ParameterInfo)
    End Class

    Public Delegate Sub ParametersRequestEventHandler(sender As Object, e As ParametersRequestEventArgs)

End Namespace

Namespace DevExpress.XtraReports.UI

    Public Class XtraReport
        Inherits Component
        Public Event ParametersRequestSubmit As DevExpress.XtraReports.Parameters.ParametersRequestEventHandler
        Public Property DataSource As Object
        Public Property DataMember As String
        Public Property Name As String
        Public Property DisplayName As String
        Public Property RequestParameters As Boolean = True
        Public ReadOnly Property Parameters As New List(Of DevExpress.XtraReports.Parameters.Parameter)
        Public ReadOnly Property PrintingSystem As New DevExpress.XtraPrinting.PrintingSystem
        Public Shared Function FromFile(path As String, loadState As Boolean) As XtraReport
            Return New XtraReport With {.Name = IO.Path.GetFileNameWithoutExtension(path)}
        End Function
        Public Sub SaveLayout(fileName As String)
        End Sub
        Public Sub SaveLayout(stream As IO.Stream)
        End Sub
        Public Sub CreateDocument()
        End Sub
        Public Sub ShowPreview()
        End Sub
        Public Sub Print()
        End Sub
        Public Sub ExportToPdf(path As String)
        End Sub
        Public Sub ExportToXlsx(path As String)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraReports.UserDesigner

    Public Class XRDesignPanel
        Inherits Panel
        Public Property FileName As String
        Public Property Report As DevExpress.XtraReports.UI.XtraReport
        Public Sub OpenReport(report As DevExpress.XtraReports.UI.XtraReport)
            Me.Report = report
        End Sub
    End Class

    ''' <summary>Keeps the report designer's panels and the report opened in it.</summary>
    Public Class XRDesignMdiController
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Property ContainerControl As Control
        Public Property Form As Form
        Public ReadOnly Property ActiveDesignPanel As New XRDesignPanel
        Public Function OpenReport(report As DevExpress.XtraReports.UI.XtraReport) As XRDesignPanel
            ActiveDesignPanel.OpenReport(report)
            Return ActiveDesignPanel
        End Function
        Public Function OpenReport(fileName As String) As XRDesignPanel
            ActiveDesignPanel.FileName = fileName
            ActiveDesignPanel.OpenReport(DevExpress.XtraReports.UI.XtraReport.FromFile(fileName, True))
            Return ActiveDesignPanel
        End Function
    End Class

    Public Class XRDesignRibbonController
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Property RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
        Public Property RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
        Public Property XRDesignDockManager As XRDesignDockManager
        Public Property XRDesignPanel As XRDesignPanel
        Public Property ImageCollection As Object
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class XRDesignDockManager
        Inherits DevExpress.XtraBars.Docking.DockManager
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
        Public Property XRDesignPanel As XRDesignPanel
    End Class

    Public Class XRTabbedMdiManager
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Property MdiParent As Form
        Public Property MenuManager As Object
        Public Property Controller As Object
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class DesignControlContainer
        Inherits DevExpress.XtraBars.Docking.ControlContainer
    End Class

    Public Class DesignDockPanel
        Inherits DevExpress.XtraBars.Docking.DockPanel
        Public Property XRDesignPanel As XRDesignPanel
    End Class

    Public Class ToolBoxDockPanel
        Inherits DesignDockPanel
    End Class

    Public Class FieldListDockPanel
        Inherits DesignDockPanel
    End Class

    Public Class PropertyGridDockPanel
        Inherits DesignDockPanel
    End Class

    Public Class ReportExplorerDockPanel
        Inherits DesignDockPanel
    End Class

    Public Class GroupAndSortDockPanel
        Inherits DesignDockPanel
    End Class

    Public Class ErrorListDockPanel
        Inherits DesignDockPanel
    End Class

    Public Class DesignRepositoryItemComboBox
        Inherits DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    End Class

    Public Class RecentlyUsedItemsComboBox
        Inherits DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    End Class

End Namespace

' ---- DevExpress.XtraReports.UserDesigner: item, page and group classes the callers name (plain bar items, ribbon pages and groups) ----
Namespace DevExpress.XtraReports.UserDesigner

    Public Class BarDockPanelsListItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class CommandBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class CommandColorBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ScriptsCommandBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class XRDesignBarButtonGroup
        Inherits DevExpress.XtraBars.BarButtonGroup
    End Class

    Public Class XRDesignRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class XRDesignRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class XRHtmlRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

End Namespace
' ---- end DevExpress.XtraReports.UserDesigner ----
