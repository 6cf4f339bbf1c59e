' Stand-in for DevExpress (DevExpress.XtraEditors.DXErrorProvider): error marks through the WinForms ErrorProvider,
' and validation rules checked on Validate().
Namespace DevExpress.XtraEditors.DXErrorProvider

    Public Enum ErrorType
        None = 0
        [Default] = 1
        Information = 2
        Warning = 3
        Critical = 4
        User1 = 5
    End Enum

    Public Class DXErrorProvider
        Inherits Component
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Private ReadOnly fInner As New ErrorProvider
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Property ContainerControl As ContainerControl
        Public Property DataSource As Object
        Public Property DataMember As String
        Public ReadOnly Property HasErrors As Boolean
            Get
                Return fErrors.Values.Any(Function(v) Not String.IsNullOrEmpty(v))
            End Get
        End Property
        Private ReadOnly fErrors As New Dictionary(Of Control, String)
        Public Sub SetError(control As Control, errorText As String)
            SetError(control, errorText, ErrorType.Default)
        End Sub
        Public Sub SetError(control As Control, errorText As String, errorType As ErrorType)
            If control Is Nothing Then Return
            fErrors(control) = errorText
            fInner.SetError(control, If(errorText, String.Empty))
            If TypeOf control Is BaseEdit Then DirectCast(control, BaseEdit).ErrorText = If(errorText, String.Empty)
        End Sub
        Public Sub ClearErrors()
            For Each c As Control In fErrors.Keys.ToList()
                SetError(c, String.Empty)
            Next
        End Sub
    End Class

    Public MustInherit Class ValidationRuleBase
        Public Property ErrorText As String = String.Empty
        Public Property ErrorType As ErrorType = ErrorType.Default
        Public MustOverride Function Validate(control As Control, value As Object) As Boolean
    End Class

    ''' <summary>Checks the rules set on controls; Validate() marks the controls that fail.</summary>
    Public Class DXValidationProvider
        Inherits Component
        Private ReadOnly fRules As New Dictionary(Of Control, ValidationRuleBase)
        Private ReadOnly fInner As New ErrorProvider
        Public Event ValidationFailed As EventHandler
        Public Event ValidationSucceeded As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Function GetValidationRule(control As Control) As ValidationRuleBase
            Dim r As ValidationRuleBase = Nothing
            If control IsNot Nothing Then fRules.TryGetValue(control, r)
            Return r
        End Function
        Public Function Validate() As Boolean
            Dim ok As Boolean = True
            For Each c As Control In fRules.Keys
                If Not Validate(c) Then ok = False
            Next
            Return ok
        End Function
        Public Function Validate(control As Control) As Boolean
            Dim r As ValidationRuleBase = GetValidationRule(control)
            If r Is Nothing Then Return True
            Dim v As Object = If(TypeOf control Is BaseEdit, DirectCast(control, BaseEdit).EditValue, control.Text)
            Dim ok As Boolean = r.Validate(control, v)
            fInner.SetError(control, If(ok, String.Empty, r.ErrorText))
            If ok Then RaiseEvent ValidationSucceeded(Me, EventArgs.Empty) Else RaiseEvent ValidationFailed(Me, EventArgs.Empty)
            Return ok
        End Function
    End Class

End Namespace
