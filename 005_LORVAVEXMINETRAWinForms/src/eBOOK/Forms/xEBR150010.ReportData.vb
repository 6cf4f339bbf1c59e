' Binds a stored-procedure result to the form's XtraReport, but only when the report has no data
' source yet and report info is present. The user's question answers are loaded first. The
' procedure's table is then wrapped in a named DataSet, and each question is turned into a new
' report parameter or used to refresh an existing one. Finally the report is set not to prompt for
' parameters, and DataMember is assigned before DataSource. The function returns True on every
' path, including when nothing is bound.
Imports System.Collections
Imports DevExpress.XtraBars
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.AppConstants
Imports LORVAVEX.MINETRA.WinForms.MEF
Imports LORVAVEX.MINETRA.WinForms.PrintController
Imports LORVAVEX.MINETRA.WinForms.Utils
Imports LORVAVEX.MINETRA.CoreFoundation.SubSystems
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports DevExpress.XtraReports.UserDesigner

Namespace eBook.Forms
Partial Public Class xEBR150010
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private y As DevExpress.XtraReports.UserDesigner.CommandBarItem

    ''' <summary>
    ''' Builds the report's data and parameters from ReportInfo and ReportQuestions; a report that
    ''' already has a DataSource is left untouched.
    ''' </summary>
    Private Function nc() As Boolean

        Dim oReportQuestionInfo As CLS_ReportQuestionInfo
        Dim oFilterValueHashTable As Hashtable
        Dim oDataTable As DataTable
        Dim oDataSet As DataSet
        Dim oParameter As DevExpress.XtraReports.Parameters.Parameter
        Dim lvLoadFilterValues As Boolean

        '///Determine If XtraReport's DataSource is Set So As Not To Reset It Again
        If Me.XtraReport.DataSource Is Nothing Then
            '///Determine If ReportInfo Object Has Been Set
            '///This Will Indicate To Us If Report Is A StoredProcedure-Backed Report
            If Me.ReportInfo Is Nothing Then
            Else
                '///Verify Question (Parameter) Answers
                lvLoadFilterValues = True
                ' The flag goes in as True and is tested straight after this call, so binding
                ' continues only while it is still True.
                oFilterValueHashTable = CLS_Report.LoadReportAnswers(Me, Me.ReportQuestions, New ArrayList, lvLoadFilterValues)

                '///Proceed With DataSet Creation
                If lvLoadFilterValues = True Then
                    '///Get Data For Report's DataTable
                    oDataTable = New CLS_ReportBAL().GetReportTableFromStoredProcedure(Me.ReportInfo, oFilterValueHashTable)
                    ' Naming the table after the stored procedure lets DataMember point at exactly
                    ' this table below.
                    oDataTable.TableName = Me.ReportInfo.StoredProcedure

                    '///Add DataTable To DataSet
                    oDataSet = New DataSet(Constants_eBook.StoredProcedureDataSet)
                    oDataSet.Tables.Add(oDataTable)

                    '///Set Report Parameters
                    If Me.ReportQuestions Is Nothing Then
                    Else
                        For Each oReportQuestionInfo In Me.ReportQuestions
                            ' Report parameter names are the filter names with DBLookUpEdit_Prefix
                            ' removed, while the answer hashtable is keyed by the full filter
                            ' name.
                            oParameter = Me.XtraReport.Parameters.Item(oReportQuestionInfo.FilterName.Replace(DBLookUpEdit_Prefix, String.Empty))

                            If oParameter Is Nothing Then
                                ' A newly added parameter takes its Type from the runtime type of
                                ' the loaded answer.
                                Me.XtraReport.Parameters.Add(New DevExpress.XtraReports.Parameters.Parameter With _
                                    {.Description = oReportQuestionInfo.FilterPrompt, _
                                    .Name = oReportQuestionInfo.FilterName.Replace(DBLookUpEdit_Prefix, String.Empty), _
                                    .Value = oFilterValueHashTable.Item(oReportQuestionInfo.FilterName), _
                                    .Type = oFilterValueHashTable.Item(oReportQuestionInfo.FilterName).GetType})
                            Else
                                ' An existing parameter keeps its declared type; only its value is
                                ' replaced.
                                oParameter.Value = oFilterValueHashTable.Item(oReportQuestionInfo.FilterName)
                            End If
                        Next
                    End If

                    '///Set XtraReport.RequestParameters = False
                    Me.XtraReport.RequestParameters = False

                    '///Set XtraReport.DataSource and XtraReport.DataMember 
                    Me.XtraReport.DataMember = oDataTable.TableName
                    ' Assigning DataSource last means later calls see it set and skip the whole
                    ' rebuild.
                    Me.XtraReport.DataSource = oDataSet

                End If
            End If
        End If

        ' Callers cannot tell a bound report from a skipped one by this result.
        Return True

    End Function

End Class
End Namespace
