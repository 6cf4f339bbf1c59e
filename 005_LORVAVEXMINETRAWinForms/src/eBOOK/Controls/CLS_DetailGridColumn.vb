' Lets a DevExpress grid column also act as a field definition through iField, so one object can
' both be shown in a grid and describe a field. Every member is an auto-implemented property with
' no logic: values are only stored and returned, with no validation and no copying into the
' underlying column.
Imports DevExpress.XtraGrid.Columns
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Interfaces
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects

Namespace eBook.Controls

    ''' <summary>
    ''' The Shadows members below hide same-named GridColumn members by name. Which value a caller
    ''' gets depends on the type of its reference: iField or CLS_DetailGridColumn gives these
    ''' properties, while GridColumn gives the base ones.
    ''' </summary>
    Public Class CLS_DetailGridColumn
        Inherits GridColumn
        Implements iField

        Property AutomaticSpecialFunction As Boolean Implements iField.AutomaticSpecialFunction

        Property BaseField As Integer Implements iField.BaseField

        Property BindingBookName As String Implements iField.BindingBookName

        Property BindingField As String Implements iField.BindingField

        Property BindingTable As Integer Implements iField.BindingTable

        Property CalculationOrder As Integer Implements iField.CalculationOrder

        Property Coord_X As Integer Implements iField.Coord_X

        Property Coord_Y As Integer Implements iField.Coord_Y

        Property DefaultValue As String Implements iField.DefaultValue

        Property Definitive As Boolean Implements iField.Definitive

        Property Description As String Implements iField.Description

        ''' <summary>
        ''' This format string is stored on its own field. Setting it leaves the base column's
        ''' display formatting unchanged, so the grid will not format cells from it unless other
        ''' code copies it across.
        ''' </summary>
        Shadows Property DisplayFormat As String Implements iField.DisplayFormat

        Property Documentation As String Implements iField.Documentation

        Property EnvironmentVariable As CLS_EnvironmentVariables.eVariable Implements iField.EnvironmentVariable

        ''' <summary>
        ''' This is kept apart from the base FieldName that the grid uses for binding. Setting one
        ''' does not update the other, and nothing here keeps them in sync.
        ''' </summary>
        Shadows Property FieldName As String Implements iField.FieldName

        Property FieldType As String Implements iField.FieldType

        Property FilterField As String Implements iField.FilterField

        Property Formula As String Implements iField.Formula

        Property HelpId As Integer Implements iField.HelpId

        Property HelpName As String Implements iField.HelpName

        Property Hide As Boolean Implements iField.Hide

        Property ActualizaChecka As Boolean Implements iField.ActualizaChecka

        Property HourType As Boolean Implements iField.HourType

        Property Id As Integer Implements iField.Id

        Property IsEmail As Boolean Implements iField.IsEmail

        Property IsKeyField As Boolean Implements iField.IsKeyField

        Property IsMandatory As Boolean Implements iField.IsMandatory

        Property IsPassword As Boolean Implements iField.IsPassword

        Property IsTotalizable As Boolean Implements iField.IsTotalizable

        Property Length As Integer Implements iField.Length

        Property Letter As String Implements iField.Letter

        Property LinkToBook As Integer Implements iField.LinkToBook

        Property UseColor As Boolean Implements iField.UseColor

        Property LinkToBookName As String Implements iField.LinkToBookName

        Property MultiLine As Boolean Implements iField.MultiLine

        Property Multiple As Boolean Implements iField.Multiple

        Property PageIndex As Integer Implements iField.PageIndex

        Property [ParentField] As String Implements iField.ParentField

        Property PasswordTable As Integer Implements iField.PasswordTable

        ''' <summary>
        ''' Marking the field read-only here does not make the base column read-only, so grid
        ''' editing is unaffected by this value alone.
        ''' </summary>
        Shadows Property [ReadOnly] As Boolean Implements iField.ReadOnly

        Property SectionType As Char Implements iField.SectionType

        Property SpecialFunction As String Implements iField.SpecialFunction

        Property SpecialValidation As String Implements iField.SpecialValidation

        Property TabIndex As Integer Implements iField.TabIndex

        Property TemplateId As Integer Implements iField.TemplateId

        Property Unique As Boolean Implements iField.Unique

        Property Validation As String Implements iField.Validation

        ''' <summary>
        ''' This is an Integer with its own storage, separate from whatever the base View member
        ''' holds.
        ''' </summary>
        Shadows Property View As Integer Implements iField.View

        Property WebService As String Implements iField.WebService

        ''' <summary>
        ''' Storing a width here does not resize the column on screen; the base Width is a separate
        ''' value.
        ''' </summary>
        Shadows Property Width As Integer Implements iField.Width
    End Class

End Namespace
