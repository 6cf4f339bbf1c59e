' Enumerates template kinds numbered 0 to 10 in declaration order; inserting a member renumbers
' the later ones.
Namespace eBook.EntityObjects
Public Class CLS_TemplateInfo
	Public Enum eType
		Usuario = 0
		ImportacionExcel
		DeModulo
		Mensual
		Virtual
		Workspace
		Interna
		DefaultBooks
		EXTERNALTABLE
		EndUser
		Directory
	End Enum
End Class
End Namespace
