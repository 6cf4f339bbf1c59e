' Holds one record of settings as plain auto-implemented properties, with no logic, validation or
' behaviour of its own.
Namespace eBOOK.DataLayer

    Public Class CLS_DashBoardOperationConfig
        Public Property Id() As Integer
        ''' <summary>
        ''' Each String property starts as String.Empty rather than Nothing, so a freshly
        ''' constructed instance reads as empty text unless a caller explicitly assigns Nothing.
        ''' </summary>
        Public Property Encabezado() As String = String.Empty
        Public Property CNivelD() As String = String.Empty
        Public Property Departamento() As String = String.Empty
        Public Property Oper1() As String = String.Empty
        Public Property Oper2() As String = String.Empty
        Public Property Oper3() As String = String.Empty
        ''' <summary>
        ''' Unset Boolean and Integer properties keep the language defaults of False and 0.
        ''' </summary>
        Public Property Print_Row() As Boolean
        Public Property C100() As String = String.Empty
        Public Property D100() As String = String.Empty
        Public Property nVar() As Integer
        Public Property Renglon() As Integer
        Public Property Anexo() As String = String.Empty
        Public Property CampoCrystal1() As String = String.Empty
        Public Property CampoCrystal2() As String = String.Empty
        Public Property CampoCrystal3() As String = String.Empty
        Public Property CuentaContable() As String = String.Empty

    End Class

End Namespace
