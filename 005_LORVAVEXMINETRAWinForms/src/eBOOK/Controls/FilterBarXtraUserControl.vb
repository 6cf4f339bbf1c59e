' Builds a bar of report filter editors from question definitions, checks what the user enters,
' and reads the answers back for a search. All LoadReportQuestions overloads end in the list-based
' overload. That overload creates one SelectFilterBarEditItem per question and inserts it into
' Bar. Clicking the search button runs ValidateData, and SearchButtonClick is raised only when it
' passes. GetReportAnswers and AllQuestionAnswered find the same editors by scanning Bar.ItemLinks
' for items whose exact type is SelectFilterBarEditItem.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects

Namespace eBook.Controls
    Public Class FilterBarXtraUserControl

        ''' <summary>
        ''' Handlers receive the sender of the original button click, not this control.
        ''' </summary>
        Public Event SearchButtonClick(ByVal sender As Object, ByVal e As EventArgs)

        Private lBAL As CLS_ReportBAL

        ''' <summary>
        ''' ValidateData ends without a Return when a check fails, which gives False, so the event
        ''' is not raised.
        ''' </summary>
        Private Sub btSearch_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btSearch.ItemClick
            If (ValidateData()) Then RaiseEvent SearchButtonClick(sender, New EventArgs())
        End Sub

        Public Property SearchCaption() As String
            Get
                Return btSearch.Caption
            End Get
            Set(ByVal Value As String)
                btSearch.Caption = Value
            End Set
        End Property


        Public Sub LoadReportQuestions(ByVal ReportId As Integer)
            LoadReportQuestions(ReportId, Nothing)
        End Sub

        ''' <summary>
        ''' Question definitions come from the report business layer. When it returns Nothing, the
        ''' bar is left as it is.
        ''' </summary>
        Public Sub LoadReportQuestions(ByVal ReportId As Integer, ByVal DefaultAnswers As ArrayList)

            lBAL = New CLS_ReportBAL()
            Dim ReportQuestions As List(Of CLS_ReportQuestionInfo) = lBAL.GetReportVariables(ReportId)

            If ReportQuestions IsNot Nothing Then LoadReportQuestions(ReportQuestions, DefaultAnswers)

        End Sub

        Public Sub LoadReportQuestions(ByVal ReportQuestions As List(Of CLS_ReportQuestionInfo))
            LoadReportQuestions(ReportQuestions, Nothing)
        End Sub

        ''' <summary>
        ''' Existing editors are not removed, so a second call adds another set. An editor's value
        ''' is set in this order, each step overriding the one before: the question's DefaultValue,
        ''' then the environment variable, then DefaultAnswers(i). For example, DefaultValue "5"
        ''' with DefaultAnswers(0) = "7" leaves the first editor holding "7".
        ''' </summary>
        Public Sub LoadReportQuestions(ByVal ReportQuestions As List(Of CLS_ReportQuestionInfo), ByVal DefaultAnswers As ArrayList)

            If ReportQuestions IsNot Nothing AndAlso ReportQuestions.Count > 0 Then
                Dim selectFilterEdit As SelectFilterBarEditItem
                Dim i As Integer = 0
                Dim oTempSubItemLinkItem As SelectFilterBarEditItem
                ' Bar must already have at least one link, or indexing 0 fails. Each new editor is
                ' inserted before this same link, so the editors keep the list's order. For
                ' example, A then B gives A, B, then the original link.
                Dim oTempSubItemLink As DevExpress.XtraBars.BarItemLink = Bar.ItemLinks(0)
                Dim oTempQuestion As CLS_ReportQuestionInfo

                For Each oTempQuestion In ReportQuestions
                    oTempSubItemLinkItem = New SelectFilterBarEditItem
                    selectFilterEdit = oTempSubItemLinkItem

                    selectFilterEdit.eBookFieldType = oTempQuestion.FieldType
                    selectFilterEdit.FieldTableName = oTempQuestion.FieldTable
                    selectFilterEdit.FieldName = oTempQuestion.FieldName
                    selectFilterEdit.FilterBarManager = BarManager
                    selectFilterEdit.FilterDescription = oTempQuestion.FilterPrompt
                    selectFilterEdit.CompareOperator = oTempQuestion.CompareOperator
                    selectFilterEdit.VariableName = oTempQuestion.FilterName
                    selectFilterEdit.HelpId = oTempQuestion.HelpId
                    selectFilterEdit.Obligatorio = oTempQuestion.Obligatorio
                    selectFilterEdit.SoloLectura = oTempQuestion.SoloLectura
                    selectFilterEdit.FiltroPadre = oTempQuestion.FiltroPadre
                    selectFilterEdit.AyudaMultiple = oTempQuestion.AyudaMultiple
                    ' Called after every question property has been copied and before any
                    ' EditValue is assigned.
                    selectFilterEdit.LoadControlConfiguration()

                    If Not String.IsNullOrEmpty(oTempQuestion.DefaultValue) Then selectFilterEdit.EditValue = oTempQuestion.DefaultValue
                    ' A positive number is cast to the eVariable enumeration, and its current
                    ' value replaces any DefaultValue.
                    If oTempQuestion.EnvironmentVariable > 0 Then
                        Dim value As Object = CLS_EnvironmentVariables.GetEnvironmentVariableValue(CType(oTempQuestion.EnvironmentVariable, CLS_EnvironmentVariables.eVariable))
                        selectFilterEdit.EditValue = value
                    End If
                    'Set DefaultAnswers if isn't Nothing
                    If DefaultAnswers IsNot Nothing AndAlso DefaultAnswers.Count > 0 Then
                        ' Default answers match questions by position. A shorter list leaves later
                        ' editors with their earlier values, and Nothing entries are skipped.
                        If DefaultAnswers.Count > i AndAlso DefaultAnswers(i) IsNot Nothing Then
                            selectFilterEdit.EditValue = DefaultAnswers(i)
                        End If
                    End If

                    ' Only this alias is cleared; the editor is still held by
                    ' oTempSubItemLinkItem, which is inserted next.
                    selectFilterEdit = Nothing
                    Bar.InsertItem(oTempSubItemLink, oTempSubItemLinkItem)
                    i = i + 1
                Next
            End If
        End Sub


        ''' <summary>
        ''' Returns True only when every editor passes. On the first failure the message is shown in
        ''' a MessageBox and False is returned. Errors thrown by the help lookups are handled the
        ''' same way.
        ''' </summary>
        Private Function ValidateData() As Boolean

            Try

                For Each subItem In Bar.ItemLinks
                    ' The exact type test skips items of any subclass. The other two scanning
                    ' methods use the same test.
                    If GetType(SelectFilterBarEditItem).Equals(subItem.Item.GetType()) Then
                        Dim Filter As SelectFilterBarEditItem = CType(subItem.Item, SelectFilterBarEditItem)
                        ' An empty required value is rejected only for these four field types. A
                        ' required editor of any other type goes on to the help check.
                        If (Filter.Obligatorio) AndAlso (Filter.eBookFieldType = "numeric") AndAlso (String.IsNullOrEmpty(Filter.EditValue)) Then
                            Throw New System.Exception(String.Format("El Filtro {0} es de obligatorio llenado.", Filter.Description))
                        ElseIf (Filter.Obligatorio) AndAlso (Filter.eBookFieldType) = "TextBox" AndAlso (String.IsNullOrEmpty(Filter.EditValue)) Then
                            Throw New System.Exception(String.Format("El Filtro {0} es de obligatorio llenado.", Filter.Description))
                        ElseIf (Filter.Obligatorio) AndAlso (Filter.eBookFieldType) = "SelectBox" AndAlso (String.IsNullOrEmpty(Filter.EditValue)) Then
                            Throw New System.Exception(String.Format("El Filtro {0} es de obligatorio llenado.", Filter.Description))
                        ElseIf (Filter.Obligatorio) AndAlso (Filter.eBookFieldType = "DatePicker") AndAlso (String.IsNullOrEmpty(Filter.EditValue)) Then
                            Throw New System.Exception(String.Format("El Filtro {0} es de obligatorio llenado.", Filter.Description))
                        Else
                            ' The lookup runs only for editors with a positive HelpId that do not
                            ' use multiple help. For these, an empty value passes. A non-empty
                            ' value must exist in the help table, checked with FilterId reset to
                            ' 0. For a field type outside the Select Case, res stays False, so the
                            ' value is reported as missing even when it is empty.
                            If (Filter.HelpId > 0) Then
                                If Not Filter.AyudaMultiple Then
                                    Dim BAL As New CLS_HELP
                                    Dim Entity As New CLS_TabEstInfo
                                    ' GetHelp's result replaces the newly created entity.
                                    Entity = BAL.GetHelp(Filter.HelpId)
                                    Dim res As Boolean = False
                                    Select Case Filter.eBookFieldType
                                        Case "numeric", "SelectBox"
                                            If String.IsNullOrEmpty(Filter.EditValue) Then
                                                res = True
                                            Else
                                                Entity.FilterId = 0
                                                res = BAL.ChkifExistsinHelp(Entity, Filter.EditValue)
                                            End If
                                        Case "TextBox"
                                            If String.IsNullOrEmpty(Filter.EditValue) Then
                                                res = True
                                            Else
                                                Entity.FilterId = 0
                                                res = BAL.ChkifExistsinHelp(Entity, Filter.EditValue)
                                            End If
                                        Case "DatePicker"
                                            If String.IsNullOrEmpty(Filter.EditValue) Then
                                                res = True
                                            Else
                                                Entity.FilterId = 0
                                                res = BAL.ChkifExistsinHelp(Entity, Filter.EditValue)
                                            End If
                                    End Select
                                    If res = False Then
                                        Throw New System.Exception(String.Format("El valor: {0} no existe en la tabla {1}", Filter.EditValue, Filter.Description))
                                    End If
                                End If
                            End If
                        End If
                        Filter = Nothing
                    End If
                Next
                Return True
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        End Function
        ''' <summary>
        ''' Keys are the variable names trimmed and upper-cased, so " fecha" and "FECHA" collide,
        ''' and Hashtable.Add throws on the duplicate. A Nothing value is stored as DBNull.Value.
        ''' </summary>
        Public Function GetReportAnswers() As Hashtable
            Dim oReportAnswers As New Hashtable()

            For Each subItem In Bar.ItemLinks
                If GetType(SelectFilterBarEditItem).Equals(subItem.Item.GetType()) Then
                    Dim Filter As SelectFilterBarEditItem = CType(subItem.Item, SelectFilterBarEditItem)
                    oReportAnswers.Add(Filter.VariableName.Trim().ToUpper(), IIf(Filter.EditValue IsNot Nothing, Filter.EditValue, DBNull.Value))
                    Filter = Nothing
                End If
            Next

            Return oReportAnswers
        End Function

        ''' <summary>
        ''' Stops at the first editor whose value is Nothing or DBNull. An empty string counts as
        ''' answered, and a bar with no editors returns True.
        ''' </summary>
        Public Function AllQuestionAnswered() As Boolean
            For Each subItem In Bar.ItemLinks
                If GetType(SelectFilterBarEditItem).Equals(subItem.Item.GetType()) Then
                    Dim Filter As SelectFilterBarEditItem = CType(subItem.Item, SelectFilterBarEditItem)
                    If Filter.EditValue Is Nothing OrElse IsDBNull(Filter.EditValue) Then
                        Return False
                    End If
                    Filter = Nothing
                End If
            Next

            Return True
        End Function
    End Class

End Namespace
