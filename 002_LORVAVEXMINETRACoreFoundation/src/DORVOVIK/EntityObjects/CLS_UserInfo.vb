' Holds one user's data as plain mutable properties, with strings starting empty and the day and
' hour ranges defaulting to their widest span. The nested FieldName class pairs each scalar
' property with a constant string name.
Namespace DORVOVIK.EntityObjects

Public Class CLS_UserInfo

    Public Property Id As Integer
    Public Property Initials As String = String.Empty
    Public Property Name As String = String.Empty
    Public Property Login As String = String.Empty
    Public Property Password As String = String.Empty
    Public Property PositionId As Integer
    Public Property Level As Integer
    ''' <summary>
    ''' Defaults 1 and 31 span every day number a month can have.
    ''' </summary>
    Public Property InitialDay As Short = 1
    Public Property FinalDay As Short = 31
    ''' <summary>
    ''' Both hour defaults share one calendar date and differ only in time of day, 00:00:00 to
    ''' 23:59:59, which covers a whole day.
    ''' </summary>
    Public Property InitialHour As DateTime = New Date(2010, 1, 1, 0, 0, 0)
    Public Property FinalHour As DateTime = New Date(2010, 1, 1, 23, 59, 59)
    Public Property Days As String = String.Empty
    Public Property Email As String = String.Empty
    Public Property Code As String = String.Empty
    Public Property ChiefId As Integer
    Public Property UseMail As Boolean
    ''' <summary>
    ''' This property has no initializer, so it stays Nothing until assigned, and FieldName has no
    ''' entry for it.
    ''' </summary>
    Public Property MemberOf As List(Of CLS_RelGroupUserInfo)

    Public Class FieldName
        Public Const Id As String = "Id"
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
        ''' This constant is named UseEmail, while the matching property is UseMail.
        ''' </summary>
        Public Const UseEmail As String = "USAR_EMAIL"
    End Class

End Class

End Namespace
