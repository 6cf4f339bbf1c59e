' Carries a user account's attributes as plain auto-implemented properties with no logic of their
' own, so other code both fills and reads every value.
Option Strict On
Option Explicit On
Option Compare Binary
Imports System.DirectoryServices.AccountManagement
Namespace EntityObjects
Public Class CLS_ADUser_Info
    Public Property Enabled() As Boolean
    Public Property Guid() As Guid
    Public Property SamAccountName() As String
    Public Property UserPrincipalName() As String
    Public Property Name() As String
    Public Property GivenName() As String
    Public Property Surname() As String
    Public Property DisplayName() As String
    Public Property Description() As String
    ''' <summary>
    ''' A Date property that is never assigned keeps Date.MinValue, so an unset timestamp reads as
    ''' that minimum, not as Nothing.
    ''' </summary>
    Public Property WhenCreated() As Date
    Public Property WhenChanged() As Date
    Public Property LastLogon() As Date
End Class
End Namespace
