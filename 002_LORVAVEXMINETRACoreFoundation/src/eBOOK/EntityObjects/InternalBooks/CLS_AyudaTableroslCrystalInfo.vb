' Exposes the key, description and filter column names of an internal book through FieldNames.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_AyudaTableroslCrystalInfo

	Public Class FieldNames
		Public Const Clave As String = "Clave"
		Public Const Descripcion As String = "Descripcion"
		Public Const IdFiltro As String = "IdFiltro"
	End Class

End Class
End Namespace
