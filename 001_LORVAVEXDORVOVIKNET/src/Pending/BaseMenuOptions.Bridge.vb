' Bridge, not part of the program: 005's Common/BaseMenuOptions (the base of MenuOptionRouter) does not build yet in
' this branch (it waits on 005's capture screen xEBC110014). Until it does, this holds the members of it that
' MenuOptionRouter, MainMenuForm and StartupModule use, as 005's file writes them (its constructor runs the same
' product-expiry check). The project drops this file by itself once 005's project builds its own BaseMenuOptions;
' then it is to be deleted.
Namespace Global.LORVAVEX.MINETRA.WinForms.Common
    Public MustInherit Class BaseMenuOptions
        Protected m_OptionKeys As String = String.Empty
        Protected m_ParameterList As List(Of String)
        Protected m_ParentForm As System.Windows.Forms.Form

        Public MustOverride Sub PerformOption()

        Public Sub New(ByVal MenuOptionKeys As String)
            Global.LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer.CLS_License.VerifyProductExpiration()
            Me.m_OptionKeys = MenuOptionKeys
        End Sub

        Public ReadOnly Property ParameterList() As List(Of String)
            Get
                If (m_ParameterList Is Nothing) Then m_ParameterList = New List(Of String)
                Return m_ParameterList
            End Get
        End Property

        Public Property ParentForm() As System.Windows.Forms.Form
            Get
                Return m_ParentForm
            End Get
            Set(ByVal Value As System.Windows.Forms.Form)
                m_ParentForm = Value
            End Set
        End Property
    End Class
End Namespace
