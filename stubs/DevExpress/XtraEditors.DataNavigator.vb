' Stand-in for DevExpress (DevExpress.XtraEditors.DataNavigator): a WinForms BindingNavigator over the list given as
' DataSource, with the one member 005's xEBC850010 uses (DataSource).
Namespace DevExpress.XtraEditors
    Public Class DataNavigator
        Inherits System.Windows.Forms.BindingNavigator

        Public Sub New()
            MyBase.New(True)
        End Sub

        Private _DataSource As Object
        Public Property DataSource As Object
            Get
                Return _DataSource
            End Get
            Set(value As Object)
                _DataSource = value
                BindingSource = If(value Is Nothing, Nothing, New System.Windows.Forms.BindingSource With {.DataSource = value})
            End Set
        End Property
    End Class
End Namespace
