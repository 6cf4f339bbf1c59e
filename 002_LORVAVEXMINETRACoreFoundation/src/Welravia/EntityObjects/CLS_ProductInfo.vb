' Holds a product record's Id and stored WelraviaVersion, with column-name constants for mapping;
' ProductVersion is a fixed compile-time constant beside them.
Namespace Welravia.EntityObjects
    Public Class CLS_ProductInfo
        Property Id As Long
        Property WelraviaVersion As String = String.Empty

        Public Const ProductVersion As String = "5.2.3.3"

        Public Const Field_Id As String = "Id"
        Public Const Field_WelraviaVersion As String = "WelraviaVersion"

        Public Sub New()
            _WelraviaVersion = ""
        End Sub

    End Class
End Namespace
