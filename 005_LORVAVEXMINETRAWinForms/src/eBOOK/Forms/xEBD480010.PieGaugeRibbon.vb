#Region " Libraries "

Imports DevExpress.DashboardCommon
Imports DevExpress.DashboardWin
Imports DevExpress.DashboardWin.Bars
#End Region

Namespace eBOOK.Forms
    Partial Public Class xEBD480010
        Inherits eBookGeneralRibbonForm

#Region " Ribbon Members "

        ''' <summary>
        ''' Coloring Options Ribbon Page Group.
        ''' </summary>
        Friend WithEvents ColoringOptionsRibbonPageGroup As ColoringOptionsRibbonPageGroup

        ''' <summary>
        ''' Scatter Chart Tools Ribbon Page Category.
        ''' </summary>
        Friend WithEvents ScatterChartToolsRibbonPageCategory As ScatterChartToolsRibbonPageCategory

        ''' <summary>
        ''' Master Filter Ribbon Page Group.
        ''' </summary>
        Friend WithEvents MasterFilterRibbonPageGroup As MasterFilterRibbonPageGroup

        ''' <summary>
        ''' Scatter Chart Layout Ribbon Page Group.
        ''' </summary>
        Friend WithEvents ScatterChartLayoutPageGroup As ScatterChartLayoutPageGroup

        ''' <summary>
        ''' Scatter Chart Point Labels Ribbon Page Groups.
        ''' </summary>
        Friend WithEvents ScatterChartPointLabelPageGroup As ScatterChartPointLabelPageGroup

        ''' <summary>
        ''' Scatter Chart Legend Position Ribbon Page Group.
        ''' </summary>
        Friend WithEvents ScatterChartLegendPositionPageGroup As ScatterChartLegendPositionPageGroup

        ''' <summary>
        ''' Pies Tools Ribbon Page Category.
        ''' </summary>
        Friend WithEvents PiesToolsRibbonPageCategory As PiesToolsRibbonPageCategory

        ''' <summary>
        ''' Data Ribbon Page.
        ''' </summary>
        Friend WithEvents DataRibbonPag1 As DataRibbonPage

        ''' <summary>
        ''' Dashboard Item Design Ribbon Page.
        ''' </summary>
        Friend WithEvents DashboardItemDesignRibbonPag As DashboardItemDesignRibbonPage

        ''' <summary>
        ''' Common Item Design Ribbon Page Group.
        ''' </summary>
        Friend WithEvents CommonItemDesignRibbonPageGrou As CommonItemDesignRibbonPageGroup

        ''' <summary>
        ''' Content Arrangement Ribbon Page Group.
        ''' </summary>
        Friend WithEvents ContentArrangementRibbonPageGroup As ContentArrangementRibbonPageGroup

        ''' <summary>
        ''' Pie Labels Ribbon Page Group.
        ''' </summary>
        Friend WithEvents PieLabelsRibbonPageGroup As PieLabelsRibbonPageGroup

        ''' <summary>
        ''' Pie Style Ribbon Page Group.
        ''' </summary>
        Friend WithEvents PieStyleRibbonPageGroup As PieStyleRibbonPageGroup

        ''' <summary>
        ''' Coloring Options Ribbon Page Group.
        ''' </summary>
        Friend WithEvents ColoringOptionsRibbonPageGroup2 As ColoringOptionsRibbonPageGroup

        ''' <summary>
        ''' Gauges Tools Ribbon Page Category.
        ''' </summary>
        Friend WithEvents GaugesToolsRibbonPageCategory As GaugesToolsRibbonPageCategory

        ''' <summary>
        ''' Content Arrangement Ribbon Page Group.
        ''' </summary>
        Friend WithEvents ContentArrangementRibbonPageGroup2 As ContentArrangementRibbonPageGroup

        ''' <summary>
        ''' Gauge Style Ribbon Page Group.
        ''' </summary>
        Friend WithEvents GaugeStyleRibbonPageGroup As GaugeStyleRibbonPageGroup

        ''' <summary>
        ''' Gauges Labels Ribbon Page Group.
        ''' </summary>
        Friend WithEvents GaugesLabelsRibbonPageGroup As GaugesLabelsRibbonPageGroup

        ''' <summary>
        ''' Cards Tools Ribbon Page Category.
        ''' </summary>
        Friend WithEvents CardsToolsRibbonPageCategory As CardsToolsRibbonPageCategory

        ''' <summary>
        ''' Master Filter Ribbon Page Group.
        ''' </summary>
        Friend WithEvents MasterFilterRibbonPageGroup3 As MasterFilterRibbonPageGroup

        ''' <summary>
        ''' Content Arrangement Ribbon Page Group.
        ''' </summary>
        Friend WithEvents ContentArrangementRibbonPageGroup3 As ContentArrangementRibbonPageGroup

#End Region

    End Class

End Namespace
