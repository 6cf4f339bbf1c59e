Namespace eBook.BusinessLayer
    Partial Public Class CLS_View
        ''' <summary>An empty view, the baseline FindBy compares against.</summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>The view with that id, read from the data layer.</summary>
        Public Sub New(ByVal View_Id As Integer)
            SetValues(New DataLayer.CLS_VIEW(View_Id))
        End Sub
    End Class
End Namespace
