Namespace eBook.BusinessLayer.DefaultBooks
    ''' <summary>
    ''' The default-book members of the chart-of-accounts business object (its book is BookName).
    ''' </summary>
    Partial Public Class CLS_CuentaContableBAL

        Public Overrides ReadOnly Property Book_Name As String
            Get
                Return BookName
            End Get
        End Property

        ''' <summary>
        ''' The accounts book keeps no help lists of its own to verify.
        ''' </summary>
        Public Overrides Sub VerifyHelpinFields()
        End Sub
    End Class
End Namespace
