' Holds one currency record, with its name, currency text and exchange rate, plus the database
' column names those fields map to.
Namespace eBook.EntityObjects.DefaultBooks
    Public Class CLS_CurrencyInfo
        ''' <summary>
        ''' Strings start empty rather than Nothing, and the rate starts at zero.
        ''' </summary>
        Public Sub New()
            Name = String.Empty
            Currency = String.Empty
            ExchangeRate = 0
        End Sub

        Public Class FieldName
            Public Const Id As String = "num_doc"
            Public Const Name As String = "Name05"
            Public Const Currency As String = "Currency05"
            Public Const ExchangeRate As String = "ExchangeRate05"
        End Class

        Public Property Id As Integer
        Public Property Name As String
        Public Property Currency As String
        Public Property ExchangeRate As Double
    End Class
End Namespace
