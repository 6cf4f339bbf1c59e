' Names the columns of an internal book; the Id constant maps to the column Num_Doc, not to Id.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_TiposDeCuentaInfo

	Public Class FieldNames
		Public Const Tipo As String = "Tipo"
		Public Const Descripcion As String = "Descripcion"
		Public Const Id As String = "Num_Doc"
	End Class

End Class
End Namespace
