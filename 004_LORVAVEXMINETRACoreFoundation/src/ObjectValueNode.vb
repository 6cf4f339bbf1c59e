''' <summary>
''' Holds a single untyped value behind the overridable Value property of its base class. CopyFrom
''' and Clone both transfer the base state exchanged through a and d as well as the stored value.
''' </summary>
Friend NotInheritable Class ObjectValueNode
	Inherits ValueBase

	Private storedValue As Object

	Public Function ReadValue() As Object
		Return Me.storedValue
	End Function

	Public Sub WriteValue(ByVal value As Object)
		Me.storedValue = value
	End Sub

	Public Overrides Property Value() As Object
		Get
			Return Me.ReadValue()
		End Get
		Set(ByVal value As Object)
			Me.WriteValue(value)
		End Set
	End Property

	Public Overrides Function CopyFrom(ByVal source As ValueBase) As ValueBase
		MyBase.a(source.d())
		' Reads through the source's Value property, so any value node type can be copied in.
		Me.WriteValue(source.Value)
		Return Me
	End Function

	Public Overrides Function Clone() As ValueBase
		Dim TypeInfo As New ObjectValueNode
		TypeInfo.WriteValue(Me.storedValue)
		TypeInfo.a(Me.d())
		Return TypeInfo
	End Function

End Class
