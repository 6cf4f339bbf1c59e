' Holds the two column names of an internal book in FieldNames.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_MesesInfo

	Public Class FieldNames
		Public Const NumeroMes As String = "NumeroMes"
		Public Const NombreMes As String = "NombreMes"
	End Class

End Class
End Namespace
