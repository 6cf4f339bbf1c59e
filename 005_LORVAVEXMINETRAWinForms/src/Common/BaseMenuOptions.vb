' Abstract base for menu actions: each instance carries an option-key string, a parameter list and
' the MDI parent form, and subclasses supply the action in PerformOption. FormIsAlreadyOpen lets a
' subclass avoid opening a second copy of a child form, matching book windows by BookId and other
' forms by exact type.
Imports LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.eBook

Namespace Common
Public MustInherit Class BaseMenuOptions

#Region " Propiedades "
    Protected m_OptionKeys As String = String.Empty

    Protected m_ParameterList As List(Of String)
#End Region

#Region " Métodos "
    Public MustOverride Sub PerformOption()
#End Region

    Public Sub New(ByVal MenuOptionKeys As String)
        ' The license expiration check runs on every construction, before the keys are stored.
        CLS_License.VerifyProductExpiration()
        Me.m_OptionKeys = MenuOptionKeys
    End Sub

    Public Property OptionKeys() As String
        Get
            Return m_OptionKeys
        End Get
        Set(ByVal Value As String)
            m_OptionKeys = Value
        End Set
    End Property

    Public Property ParameterList() As List(Of String)
        Get
            ' The list is created on first read, so the getter never returns Nothing.
            If (m_ParameterList Is Nothing) Then
                m_ParameterList = New List(Of String)
            End If

            Return m_ParameterList
        End Get
        Set(ByVal Value As List(Of String))
            If (m_ParameterList Is Nothing) Then
                m_ParameterList = New List(Of String)
            End If

            ' Value replaces the list even when it is Nothing; the next read then creates a fresh
            ' empty list.
            m_ParameterList = Value
        End Set
    End Property

    Public Property ParentForm() As System.Windows.Forms.Form
        Get
            Return m_ParentForm
        End Get
        Set(ByVal Value As System.Windows.Forms.Form)
            m_ParentForm = Value
        End Set
    End Property
    Protected m_ParentForm As System.Windows.Forms.Form
    Protected Overridable Function FormIsAlreadyOpen(ByVal ParentForm As System.Windows.Forms.Form, ByVal Form As Object) As Boolean
        Try
            Dim ActiveWindows() As System.Windows.Forms.Form

            Dim ActiveControl As Object

            ActiveWindows = ParentForm.MdiChildren
            For Each ActiveControl In ActiveWindows

                ' Two xEBC110014 windows match only on equal BookId, so different books can be
                ' open at once; with BookId 3 open and BookId 5 requested, that child is not a
                ' match.
                If (GetType(xEBC110014).Equals((Form.GetType()))) AndAlso (GetType(xEBC110014).Equals(ActiveControl.GetType())) Then

                    If (DirectCast(Form, xEBC110014).BookId = DirectCast(ActiveControl, xEBC110014).BookId) Then Return True
                ElseIf (ActiveControl.GetType().Equals(Form.GetType())) Then
                    Return True

                End If
            Next

        Catch ex As Exception
            ' After an error, as after a loop with no match, the function returns False.
            MessageBox.Show(String.Format("Ocurrió un error al intentar ejecutar la acción seleccionada: " & vbNewLine & "{0}", ex.Message))
        End Try
    End Function

End Class
End Namespace
