' Describes one user account, with a FieldName class of field name strings. Its defaults give a
' new user an open schedule covering every day of the month and the whole day. MemberOf carries
' the user's group links as CLS_RelGroupUserInfo items.
Namespace DORVOVIK.EntityObjects
    Public Class CLS_SuperUserInfo
        Public Class FieldName
            Public Const Id As String = "CVE_ENC"
            Public Const Initials As String = "INICPW"
            Public Const Name As String = "NOMBREPW"
            Public Const Login As String = "LOGIN"
            Public Const Password As String = "PASET"
            Public Const PositionId As String = "PUESTO"
            Public Const Level As String = "NIVEL"
            Public Const InitialDay As String = "DIAINI"
            Public Const FinalDay As String = "DIAFIN"
            Public Const InitialHour As String = "HORAINI"
            Public Const FinalHour As String = "HORAFIN"
            Public Const Days As String = "DIAS"
            Public Const Email As String = "EMAIL"
            Public Const Code As String = "CODIGO"
            Public Const ChiefId As String = "IDJEFE"
            ''' <summary>
            ''' This constant pairs with the UseMail property despite the different name.
            ''' </summary>
            Public Const UseEmail As String = "USAR_EMAIL"
            Public Const Telefono As String = "TELEFONO"
        End Class

        Sub New()
        End Sub
        Public Property Id As Integer
        Public Property Initials As String = String.Empty
        Public Property Name As String = String.Empty
        Public Property Login As String = String.Empty
        Public Property Password As String = String.Empty
        Public Property PositionId As Integer
        Public Property Level As Integer
        ''' <summary>
        ''' Days 1 through 31 cover any month, so the default places no day limit.
        ''' </summary>
        Public Property InitialDay As Short = 1
        Public Property FinalDay As Short = 31
        ''' <summary>
        ''' Both hour defaults fall on the same calendar day and span 00:00:00 to 23:59:59.
        ''' </summary>
        Public Property InitialHour As DateTime = New DateTime(2010, 1, 1, 0, 0, 0)
        Public Property FinalHour As DateTime = New DateTime(2010, 1, 1, 23, 59, 59)
        Public Property Days As String = String.Empty
        Public Property Email As String = String.Empty
        Public Property Code As String = String.Empty
        Public Property ChiefId As Integer
        Public Property UseMail As Boolean
        ''' <summary>
        ''' With no initializer, MemberOf is Nothing until assigned, so adding to it before creating
        ''' a list throws a NullReferenceException.
        ''' </summary>
        Public Property MemberOf As List(Of CLS_RelGroupUserInfo)
        Public Property Telefono As String
    End Class
End Namespace
