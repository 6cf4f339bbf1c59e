' Holds the settings of a single field in a template: its binding to a table and field, its
' checks, its formula and calculation order, its help, and where it sits on a page. Code that
' works through the iField interface can read and set every value here except the function
' parameter strings. Many string properties start as empty strings, while the unset ones start as
' Nothing. Three properties change values as they are stored: the field type is trimmed and
' upper-cased, and the length and width are narrowed to Short. Two instances are equal through
' IEquatable when their field names match, ignoring case.
Namespace eBook.EntityObjects
Public Class CLS_TemplateFieldInfo
    Implements Interfaces.iField
    Implements IEquatable(Of CLS_TemplateFieldInfo)

    Public Property Id As Integer Implements Interfaces.iField.Id
    Public Property Description As String = String.Empty Implements Interfaces.iField.Description
    Public Property SectionType As Char Implements Interfaces.iField.SectionType
    Public Property IsMandatory As Boolean Implements Interfaces.iField.IsMandatory
    Public Property HelpId As Integer Implements Interfaces.iField.HelpId
    Public Property HelpName As String Implements Interfaces.iField.HelpName
    Public Property ParentField As String = String.Empty Implements Interfaces.iField.ParentField
    Public Property FilterField As String = String.Empty Implements Interfaces.iField.FilterField
    Public Property BindingTable As Integer Implements Interfaces.iField.BindingTable
    Public Property BindingBookName As String Implements Interfaces.iField.BindingBookName
    Public Property BindingField As String = String.Empty Implements Interfaces.iField.BindingField
    Public Property IsKeyField As Boolean Implements Interfaces.iField.IsKeyField
    Public Property TemplateId As Integer Implements Interfaces.iField.TemplateId
    ''' <summary>
    ''' Callers always see the type in one form. Setting " text " stores "TEXT", so type comparisons
    ''' elsewhere need not care about case or padding. Assigning Nothing throws when Trim is called
    ''' on it, and the field keeps its previous value.
    ''' </summary>
    Public Property FieldType As String Implements Interfaces.iField.FieldType
        Get
            Return _FieldType.Trim.ToUpper
        End Get
        Set(value As String)
            _FieldType = value.Trim.ToUpper
        End Set
    End Property
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so the getter's Trim and ToUpper calls
    ''' succeed before any value has been set.
    ''' </summary>
    Private _FieldType As String = String.Empty
    Public Property Hide As Boolean Implements Interfaces.iField.Hide
    Public Property ActualizaChecka As Boolean Implements Interfaces.iField.ActualizaChecka
    Public Property IsPassword As Boolean Implements Interfaces.iField.IsPassword
    Public Property PasswordTable As Integer Implements Interfaces.iField.PasswordTable
    ''' <summary>
    ''' The interface exposes an Integer, but the value is kept as a Short. CShort throws an
    ''' OverflowException for values outside -32768 to 32767: setting 40000 fails, while setting 255
    ''' stores and returns 255.
    ''' </summary>
    Public Property Length As Integer Implements Interfaces.iField.Length
        Get
            Return _Length
        End Get
        Set(value As Integer)
            _Length = CShort(value)
        End Set
    End Property
    ''' <summary>
    ''' A field that never gets a length reports 50.
    ''' </summary>
    Private _Length As Short = 50
    Public Property Validation As String = String.Empty Implements Interfaces.iField.Validation
    Public Property TabIndex As Integer Implements Interfaces.iField.TabIndex
    Public Property BaseField As Integer Implements Interfaces.iField.BaseField
    Public Property WebService As String = String.Empty Implements Interfaces.iField.WebService
    Public Property Unique As Boolean Implements Interfaces.iField.Unique
    Public Property Multiple As Boolean Implements Interfaces.iField.Multiple
    Public Property Formula As String = String.Empty Implements Interfaces.iField.Formula
    Public Property Letter As String = String.Empty Implements Interfaces.iField.Letter
    Public Property CalculationOrder As Integer Implements Interfaces.iField.CalculationOrder
    Public Property [ReadOnly] As Boolean Implements Interfaces.iField.[ReadOnly]
    Public Property Definitive As Boolean Implements Interfaces.iField.Definitive
    Public Property FieldName As String = String.Empty Implements Interfaces.iField.FieldName
    Public Property Documentation As String = String.Empty Implements Interfaces.iField.Documentation
    Public Property SpecialValidation As String = String.Empty Implements Interfaces.iField.SpecialValidation
    Public Property SpecialFunction As String = String.Empty Implements Interfaces.iField.SpecialFunction
    Public Property AutomaticSpecialFunction As Boolean Implements Interfaces.iField.AutomaticSpecialFunction
    Public Property LinkToBook As Integer Implements Interfaces.iField.LinkToBook
    Public Property UseColor As Boolean Implements Interfaces.iField.UseColor
    Public Property LinkToBookName As String Implements Interfaces.iField.LinkToBookName
    Public Property View As Integer Implements Interfaces.iField.View
    Public Property DefaultValue As String = String.Empty Implements Interfaces.iField.DefaultValue
    Public Property HourType As Boolean Implements Interfaces.iField.HourType
    Public Property PageIndex As Integer Implements Interfaces.iField.PageIndex
    Public Property Coord_X As Integer Implements Interfaces.iField.Coord_X
    Public Property Coord_Y As Integer Implements Interfaces.iField.Coord_Y
    ''' <summary>
    ''' Narrowed to Short in the same way as Length, so widths past the Short range throw instead of
    ''' being stored.
    ''' </summary>
    Public Property Width As Integer Implements Interfaces.iField.Width
        Get
            Return _Width
        End Get
        Set(value As Integer)
            _Width = CShort(value)
        End Set
    End Property
    ''' <summary>
    ''' A field that never gets a width reports 112.
    ''' </summary>
    Private _Width As Short = 112
    Public Property IsTotalizable As Boolean Implements Interfaces.iField.IsTotalizable
    Public Property MultiLine As Boolean Implements Interfaces.iField.MultiLine
    Public Property IsEmail As Boolean Implements Interfaces.iField.IsEmail
    Public Property EnvironmentVariable As Common.EntityObjects.CLS_EnvironmentVariables.eVariable Implements Interfaces.iField.EnvironmentVariable
    Public Property DisplayFormat As String = String.Empty Implements Interfaces.iField.DisplayFormat
    ''' <summary>
    ''' These two parameter strings are not part of iField, so they can only be reached through this
    ''' class directly.
    ''' </summary>
    Public Property FunctionInParameters As String = String.Empty
    Public Property FunctionOutParameters As String = String.Empty

    ''' <summary>
    ''' Equality depends on FieldName alone. Two fields with different ids, types or templates still
    ''' compare equal when their names match.
    ''' </summary>
    Public Overloads Function Equals(other As CLS_TemplateFieldInfo) As Boolean Implements IEquatable(Of CLS_TemplateFieldInfo).Equals
        ' A Nothing argument is never equal to an instance.
        If Me Is Nothing OrElse other Is Nothing Then Return False
        ' If both names are the same string reference, this shortcut returns True without
        ' comparing text. That includes the case where both names are Nothing.
        If Me.FieldName Is other.FieldName Then Return True
        ' The True argument makes the comparison ignore case, so "Total" and "TOTAL" give 0 and
        ' count as equal.
        Return String.Compare(Me.FieldName, other.FieldName, True) = 0
    End Function
End Class
End Namespace
