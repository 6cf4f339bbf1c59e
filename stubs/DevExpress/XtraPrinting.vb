' Stand-in for DevExpress (DevExpress.XtraPrinting, DevExpress.Export): export and printing options. They keep
' what is set; the stand-in prints and exports nothing.
Namespace DevExpress.Export

    Public Enum ExportType
        [Default] = 0
        DataAware = 1
        WYSIWYG = 2
    End Enum

End Namespace

Namespace DevExpress.XtraPrinting

    Public Enum TextExportMode
        Value = 0
        Text = 1
    End Enum

    Public Enum XlsxExportMode
        SingleFile = 0
        SingleFilePageByPage = 1
        DifferentFiles = 2
    End Enum

    Public Enum XlsExportMode
        SingleFile = 0
        SingleFilePageByPage = 1
        DifferentFiles = 2
    End Enum

    Public Class XlExportOptionsBase
        Public Property TextExportMode As TextExportMode
        Public Property ExportType As DevExpress.Export.ExportType
        Public Property SheetName As String
        Public Property SuppressMaxRowsWarning As Boolean
        Public Property FitToPrintedPageWidth As Boolean
    End Class

    Public Class XlsxExportOptions
        Inherits XlExportOptionsBase
        Public Sub New()
        End Sub
        Public Sub New(mode As TextExportMode)
            TextExportMode = mode
        End Sub
        Public Property ExportMode As XlsxExportMode
    End Class

    Public Class XlsxExportOptionsEx
        Inherits XlsxExportOptions
        Public Sub New()
        End Sub
        Public Sub New(mode As TextExportMode)
            MyBase.New(mode)
        End Sub
    End Class

    Public Class XlsExportOptions
        Inherits XlExportOptionsBase
        Public Sub New()
        End Sub
        Public Sub New(mode As TextExportMode)
            TextExportMode = mode
        End Sub
        Public Property ExportMode As XlsExportMode
    End Class

    Public Class XlsExportOptionsEx
        Inherits XlsExportOptions
        Public Sub New()
        End Sub
        Public Sub New(mode As TextExportMode)
            MyBase.New(mode)
        End Sub
    End Class

    ''' <summary>Holds page settings; prints nothing.</summary>
    Public Class PrintingSystem
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Property Document As Object
        Public Property Links As New ArrayList
        Public Sub ExportToXlsx(path As String)
        End Sub
        Public Sub ExportToPdf(path As String)
        End Sub
    End Class

End Namespace

Namespace DevExpress.Export

    Public Enum ClipboardMode
        [Default] = 0
        PlainText = 1
        Formatted = 2
    End Enum

    Public Enum PasteMode
        [Default] = 0
        None = 1
        Append = 2
        Update = 3
    End Enum

End Namespace

Namespace DevExpress.XtraPrinting

    Public Enum PrintingSystemCommand
        None = 0
        ClosePreview
        Customize
        DocumentMap
        EditPageHF
        ExportCsv
        ExportFile
        ExportGraphic
        ExportHtm
        ExportMht
        ExportPdf
        ExportRtf
        ExportTxt
        ExportXls
        ExportXlsx
        FillBackground
        Find
        HandTool
        Magnifier
        MultiplePages
        Open
        PageMargins
        PageOrientation
        PageSetup
        PaperSize
        Parameters
        Pointer
        Print
        PrintDirect
        Save
        Scale
        SendCsv
        SendFile
        SendGraphic
        SendMht
        SendPdf
        SendRtf
        SendTxt
        SendXls
        SendXlsx
        ShowFirstPage
        ShowLastPage
        ShowNextPage
        ShowPrevPage
        StopPageBuilding
        Watermark
        Zoom
        ZoomIn
        ZoomOut
    End Enum

End Namespace

Namespace DevExpress.XtraPrinting.Preview

    Public Enum PrintPreviewRibbonPageGroupKind
        Print = 0
        PageSetup
        Navigation
        Zoom
        Background
        Export
        Document
        Close
    End Enum

    ''' <summary>Keeps the print preview's ribbon, status bar and print control.</summary>
    Public Class PrintRibbonController
        Inherits DevExpress.XtraBars.BarItemsController
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
        Public Property RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
        Public Property RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    End Class

End Namespace

Namespace DevExpress.XtraPrinting.Control

    ''' <summary>The document area of a print preview; shows no pages.</summary>
    Public Class PrintControl
        Inherits Panel
        Public Property PrintingSystem As DevExpress.XtraPrinting.PrintingSystem
        Public Property IsMetric As Boolean
        Public Property TooltipFont As Font
    End Class

End Namespace

Namespace DevExpress.XtraPrinting.Preview

    Public Class PrintPreviewStaticItem
        Inherits DevExpress.XtraBars.BarStaticItem
        Public Property Type As String
    End Class

End Namespace

Namespace DevExpress.XtraPrinting.Preview

    Public Class PrintPreviewBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
        Public Property Command As DevExpress.XtraPrinting.PrintingSystemCommand
        Public Property ContextSpecifier As Object
    End Class

    Public Class PrintPreviewRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
        Public Property ContextSpecifier As Object
    End Class

    Public Class PrintPreviewRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Public Property ContextSpecifier As Object
        Public Property Kind As PrintPreviewRibbonPageGroupKind
    End Class

    Public Class ProgressBarEditItem
        Inherits DevExpress.XtraBars.BarEditItem
        Public Property ContextSpecifier As Object
    End Class

    Public Class ZoomTrackBarEditItem
        Inherits DevExpress.XtraBars.BarEditItem
        Public Property ContextSpecifier As Object
        Public Property Range As Integer()
    End Class

End Namespace
