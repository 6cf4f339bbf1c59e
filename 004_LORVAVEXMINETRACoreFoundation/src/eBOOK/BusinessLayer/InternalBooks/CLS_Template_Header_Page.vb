
Namespace eBook.BusinessLayer.InternalBooks
    ''' <summary>
    ''' Business layer of a template's header pages, over the data layer's CLS_Template_HDR_Page
    ''' (used by CLS_Template.Pages and Save).
    ''' </summary>
    Public Class CLS_Template_Header_Page
        Public Shared Function FindBy(ByVal Page As CLS_TemplateHeaderPageInfo) As List(Of CLS_TemplateHeaderPageInfo)
            Return DataLayer.InternalBooks.CLS_Template_HDR_Page.FindBy(Page)
        End Function

        ''' <summary>A page without an id is inserted; one with an id is updated.</summary>
        Public Shared Function Save(ByVal Page As CLS_TemplateHeaderPageInfo) As Integer
            If Page.Id = 0 Then
                Return DataLayer.InternalBooks.CLS_Template_HDR_Page.Insert(Page)
            End If
            Return DataLayer.InternalBooks.CLS_Template_HDR_Page.Update(Page)
        End Function
    End Class
End Namespace
