' Holds one record's Id, Clave, Descripcion and CuentaContable as plain properties, and the nested
' FieldName constants give the database column each property is read from or written to.
#Region "Directivas"
Imports System
#End Region

Namespace eBook.EntityObjects.Facturak
    Public Class CLS_CuentaPagoInfo
        Sub New()

        End Sub

#Region "Atributos"

#End Region

#Region "Propiedades"

        Public Property Id() As Integer
        Public Property Clave() As String
        Public Property Descripcion() As String
        Public Property CuentaContable() As String

#End Region

#Region "Campos de la Base de Datos"
        Public Class FieldName
            ''' <summary>
            ''' The Id property maps to the NUM_DOC column, not to a column named Id.
            ''' </summary>
            Public Const Id As String = "NUM_DOC"
            Public Const Clave As String = "Clave"
            Public Const Descripcion As String = "Descripcion"
            Public Const CuentaContable As String = "CuentaContable"
        End Class
#End Region

    End Class
End Namespace
