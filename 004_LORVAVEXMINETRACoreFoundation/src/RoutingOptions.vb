''' <summary>
''' Stores a category byte, an integer priority and a ByteSource handler as plain fields with paired
''' getters and setters, applying no validation.
''' </summary>
Friend NotInheritable Class RoutingOptions
	' Fields
	Private category As Byte
	Private priority As Integer
	Private handler As ByteSource

	Public Function GetCategory() As Byte
		Return Me.category
	End Function

	Public Sub SetCategory(ByVal value As Byte)
		Me.category = value
	End Sub

	Public Function GetPriority() As Integer
		Return Me.priority
	End Function

	Public Sub SetPriority(ByVal value As Integer)
		Me.priority = value
	End Sub

	Public Function GetHandler() As ByteSource
		Return Me.handler
	End Function

	Public Sub SetHandler(ByVal attr As ByteSource)
		Me.handler = attr
	End Sub
End Class
