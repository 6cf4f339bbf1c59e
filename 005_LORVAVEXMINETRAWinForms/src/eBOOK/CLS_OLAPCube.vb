' Opens the OLAP cube form and fills a DevExpress pivot grid from report data. PerformOlapCube
' passes OlapCubeId and UrlDocumentation to an xEBC720012 form and uses MdiParent to choose
' modeless or modal display. The report-id overload of LoadPivotSource fetches the report and its
' answers, then hands them to the second overload, which queries the data and rebuilds the pivot
' fields.
Option Explicit On
Option Strict On
Imports DevExpress.XtraPivotGrid
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Imports System.Collections.Generic

Namespace eBook
''' <summary>
''' Class OlapCube
''' </summary>
''' <remarks>
''' Clase que gestiona las funcionalidades relacionadas con objetos de tipo OLAPCube
''' </remarks>
    Public Class CLS_OLAPCube
        Inherits LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_OLAPCube

#Region "Private Properties"
        ''' <summary>
        ''' These are read when PerformOlapCube runs, so set them before calling it.
        ''' </summary>
        Public Property OlapCubeId As Integer
        Public Property MdiParent As Form
        Public Property UrlDocumentation As String
#End Region

#Region "Public Methods"

        ''' <summary>
        ''' Performs the olap cube.
        ''' </summary>
        Public Sub PerformOlapCube()
            Try
                Dim fOlapCube As New xEBC720012
                fOlapCube.OLAPCubeId = OlapCubeId


                fOlapCube.UrlDocumentation = UrlDocumentation

                ' Inside an MDI container the form opens as a modeless child and is not disposed
                ' here. Otherwise it is shown modally and disposed after it closes.
                If MdiParent IsNot Nothing AndAlso MdiParent.IsMdiContainer Then
                    fOlapCube.MdiParent = MdiParent
                    fOlapCube.Show()
                Else
                    fOlapCube.ShowDialog()
                    fOlapCube.Dispose()
                End If

                fOlapCube = Nothing

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Sub

        Public Shared Sub LoadPivotSource(ByVal PivotGrid As PivotGridControl, ByVal ReportId As Integer)
            Try

                Dim dwReportsBAL As New CLS_ReportBAL
                Dim dwReportConfiguration As CLS_ReportInfo = dwReportsBAL.GetReport(ReportId)
                Dim ReportQuestions As List(Of CLS_ReportQuestionInfo)

                ' An Id above 0 means the report was found. Otherwise a message is shown and the
                ' grid is left as it was.
                If dwReportConfiguration.Id > 0 Then
                    ReportQuestions = dwReportsBAL.GetReportVariables(ReportId)
                    Dim ReportAnswers As Hashtable
                    Dim isQueryCorrect As Boolean = True
                    ReportAnswers = CLS_Report.LoadReportAnswers(Nothing, ReportQuestions, New ArrayList, isQueryCorrect)
                    ' When isQueryCorrect comes back False, the method ends without touching the
                    ' grid.
                    If Not isQueryCorrect Then Exit Sub
                    LoadPivotSource(PivotGrid, dwReportConfiguration, ReportAnswers)
                Else
                    MessageBox.Show("No se encontro ningun informe para la configuracion.")
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("No se pudo cargar la variable origen de datos: {0}", ex.Message))
            End Try
        End Sub

        Public Shared Sub LoadPivotSource(ByVal PivotGrid As PivotGridControl, _
            ByVal ReportConfiguration As CLS_ReportInfo, ByVal ReportAnswers As Hashtable)

            Dim dwReportsBAL As New CLS_ReportBAL
            ' This overload has no handler of its own, so its errors reach the caller. Through the
            ' report-id overload they end in that overload's message box.
            Dim dsReportData As DataTable = dwReportsBAL.GetReportTableFromStoredProcedure(ReportConfiguration, ReportAnswers)

            'Changing PivotTable data source
            PivotGrid.DataSource = dsReportData
            'Clear current fields and populate PivotTable with data fields
            PivotGrid.Fields.Clear()

            'Add column fields
            For Each column As DataColumn In dsReportData.Columns
                ' Each column becomes a filterable field in the filter area, named after the
                ' column: a column Amount yields the field FieldAmount.
                Dim colField As New PivotGridField(column.ColumnName, PivotArea.FilterArea)
                With colField
                    .Name = String.Format("Field{0}", column.ColumnName)
                    .Options.AllowFilter = DevExpress.Utils.DefaultBoolean.True
                End With
                PivotGrid.Fields.Add(colField)
            Next

        End Sub
#End Region
    End Class
End Namespace
