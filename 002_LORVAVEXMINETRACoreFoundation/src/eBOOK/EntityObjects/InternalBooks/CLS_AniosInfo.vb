' Gives the three column names of an internal book as constants nested in FieldNames.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_AniosInfo

	Public Class FieldNames
		Public Const NumeroAnio As String = "NumeroAnio"
		Public Const ClaveAnio As String = "ClaveAnio"
		Public Const DescripcionAnio As String = "DescripcionAnio"
	End Class
End Class
End Namespace
