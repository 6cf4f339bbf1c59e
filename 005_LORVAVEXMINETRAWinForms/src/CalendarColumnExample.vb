' Defines a grid column whose cells are cloned from a CalendarCell template; the template setter
' throws InvalidCastException for cell types that fail its type check.
Imports System.Windows.Forms

Public Class CalendarColumnExample
    Inherits DataGridViewColumn

    Public Sub New()
        MyBase.New(New CalendarCell())
    End Sub

    Public Overrides Property CellTemplate() As DataGridViewCell
        Get
            Return MyBase.CellTemplate
        End Get
        Set(ByVal value As DataGridViewCell)

            ' Ensure that the cell used for the template is a CalendarCell.
            If Not (value Is Nothing) AndAlso _
                Not value.GetType.IsAssignableFrom(GetType(CalendarCell)) _
            Then
                Throw New InvalidCastException("Must be a CalendarCell")
            End If
            ' Nothing passes the check and is stored as the template.
            MyBase.CellTemplate = value
        End Set
    End Property

End Class
