' The constructors that the callers use and that these classes leave out; each hands on to its base,
' which loads the record by its id.
Namespace eBOOK.DataLayer

    Partial Public Class CLS_Template
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal Cve_Doc As Integer)
            MyBase.New(Cve_Doc)
        End Sub

        Public Sub New(ByVal Cve_Doc As Integer, ByVal ConnectionString As String)
            MyBase.New(Cve_Doc, ConnectionString)
        End Sub
    End Class

    Partial Public Class CLS_VIEW
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal Cve_Doc As Integer)
            MyBase.New(Cve_Doc)
        End Sub
    End Class

    Partial Public Class CLS_Report
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal ReportId As Integer)
            MyBase.New(ReportId)
        End Sub
    End Class
End Namespace
