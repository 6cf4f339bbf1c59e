' Declares the contract every field definition must meet, as a flat set of read-write properties
' covering identity, labels, layout position, validation, bindings to other tables or books,
' formulas and display options. Implementers supply all storage and behaviour, and nothing here
' fixes defaults, ranges or the order in which properties are set.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects

Namespace eBook.Interfaces
Public Interface iField

	Property Id() As Integer
	Property Description() As String
	Property SectionType() As Char
	Property IsMandatory() As Boolean
	Property HelpId() As Integer
	Property HelpName() As String
	Property ParentField() As String
	Property FilterField() As String
	Property BindingTable() As Integer
	Property BindingBookName() As String
	Property BindingField() As String
	Property IsKeyField() As Boolean
	Property TemplateId() As Integer
	Property FieldType() As String
	Property Hide() As Boolean
	Property ActualizaChecka() As Boolean
	Property IsPassword() As Boolean
	Property PasswordTable() As Integer
	Property Length() As Integer
	Property Validation() As String
	Property TabIndex() As Integer
	Property BaseField() As Integer
	Property WebService() As String
	Property Unique() As Boolean
	Property Multiple() As Boolean
	Property Formula() As String
	Property Letter() As String
	Property CalculationOrder() As Integer
	Property [ReadOnly]() As Boolean
	Property Definitive() As Boolean
	Property FieldName() As String
	Property Documentation() As String
	Property SpecialValidation() As String
	Property SpecialFunction() As String
	Property AutomaticSpecialFunction() As Boolean
	Property LinkToBook() As Integer
	Property UseColor() As Boolean
	Property LinkToBookName() As String
	Property View() As Integer
	Property DefaultValue() As String
	Property HourType() As Boolean
	Property PageIndex() As Integer
	''' <summary>
	''' Coord_X, Coord_Y, Width and PageIndex are plain integers; no unit or origin is fixed here.
	''' </summary>
	Property Coord_X() As Integer
	Property Coord_Y() As Integer
	Property Width() As Integer
	Property IsTotalizable() As Boolean
	Property MultiLine() As Boolean
	Property IsEmail() As Boolean
	''' <summary>
	''' This is the only property typed from outside the interface's own namespace, taken from the
	''' imported CLS_EnvironmentVariables enum.
	''' </summary>
	Property EnvironmentVariable() As CLS_EnvironmentVariables.eVariable
	Property DisplayFormat() As String

End Interface
End Namespace
