' Stand-in for DevExpress (DevExpress.LookAndFeel): skins and styles are kept as set and change nothing.
Namespace DevExpress.LookAndFeel

    Public Enum LookAndFeelStyle
        Flat = 0
        UltraFlat = 1
        Style3D = 2
        Office2003 = 3
        Skin = 4
    End Enum

    Public Class UserLookAndFeel
        Public Sub New()
        End Sub
        Public Sub New(owner As Object)
        End Sub
        Public Shared ReadOnly Property [Default] As New UserLookAndFeel
        Public Property SkinName As String = "DevExpress Style"
        Public Property Style As LookAndFeelStyle = LookAndFeelStyle.Skin
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Property UseWindowsXPTheme As Boolean
        Public ReadOnly Property ActiveSkinName As String
            Get
                Return SkinName
            End Get
        End Property
        Public ReadOnly Property ActiveStyle As LookAndFeelStyle
            Get
                Return Style
            End Get
        End Property
        Public Event StyleChanged As EventHandler
        Public Sub SetSkinStyle(skinName As String)
            Me.SkinName = skinName
            Me.Style = LookAndFeelStyle.Skin
            Me.UseDefaultLookAndFeel = False
            RaiseEvent StyleChanged(Me, EventArgs.Empty)
        End Sub
        Public Sub SetSkinStyle(skinName As String, paletteName As String)
            SetSkinStyle(skinName)
        End Sub
        Public Sub Assign(source As UserLookAndFeel)
            If source Is Nothing Then Return
            SkinName = source.SkinName
            Style = source.Style
            UseDefaultLookAndFeel = source.UseDefaultLookAndFeel
        End Sub
    End Class

    Public Class DefaultLookAndFeel
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return UserLookAndFeel.Default
            End Get
        End Property
    End Class

End Namespace
