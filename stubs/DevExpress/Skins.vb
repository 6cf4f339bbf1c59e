' Stand-in for DevExpress (DevExpress.Skins, DevExpress.Images): the skin list holds the one look the stand-in has,
' and the image cache holds no images.
Namespace DevExpress.Skins

    Public Class SkinContainer
        Public Sub New(name As String)
            SkinName = name
        End Sub
        Public ReadOnly Property SkinName As String
    End Class

    Public Class SkinManager
        Public Shared ReadOnly Property [Default] As New SkinManager
        Public Function GetRuntimeSkins() As List(Of SkinContainer)
            Return New List(Of SkinContainer) From {New SkinContainer(DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName)}
        End Function
    End Class

End Namespace

Namespace DevExpress.Images

    Public Class ImageResourceCache
        Public Shared ReadOnly Property [Default] As New ImageResourceCache
        Public Function GetImage(path As String) As Image
            Return Nothing
        End Function
    End Class

End Namespace
