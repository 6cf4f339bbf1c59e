' Defines a DataGridView column whose cell template is restricted to HourCell. Reading the
' template passes straight through to the base class.
Option Explicit On
Option Strict On
Imports System.Windows.Forms
Imports System.Windows.Forms.DataGridViewColumn
Imports DevExpress.XtraEditors

Namespace eBook
    Public Class CLS_HourColumn
        Inherits DataGridViewColumn

#Region "Public Properties"
        Public Overrides Property CellTemplate() As System.Windows.Forms.DataGridViewCell
            Get
                Return MyBase.CellTemplate
            End Get
            Set(ByVal value As System.Windows.Forms.DataGridViewCell)
                'Se asegura que la columna horario, solo utiliza celdas del tipo HourCell
                If Not value Is Nothing AndAlso Not value.[GetType]().IsAssignableFrom(GetType(HourCell)) Then
                    Throw New InvalidCastException("Debe utilizar el tipo de celda HourCell para una columna de tipo Hora.")
                End If
                ' Nothing is stored as is. Any other value passes only when HourCell is assignable
                ' to its runtime type, so an HourCell is accepted and an unrelated cell type
                ' throws before the template changes.
                MyBase.CellTemplate = value
            End Set
        End Property
#End Region

    End Class
End Namespace
