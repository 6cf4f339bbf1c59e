' Stand-in for System.DirectoryServices.AccountManagement (Active Directory sign-in and user look-up): Mono has no
' run-time assembly for it and no domain is reached here. Every context refuses: credentials never validate, no
' principal is found (FindByIdentity and Current give Nothing, a search finds none), so the callers' own refusal
' paths run. No network call is made.
Namespace System.DirectoryServices.AccountManagement

    Public Enum ContextType
        Domain = 1
    End Enum

    Public Enum IdentityType
        SamAccountName = 0
        Sid = 4
        Guid = 5
    End Enum

    Public Class PrincipalContext
        Implements IDisposable

        Public Sub New(contextType As ContextType)
            Me.New(contextType, Nothing, Nothing, Nothing)
        End Sub

        Public Sub New(contextType As ContextType, name As String)
            Me.New(contextType, name, Nothing, Nothing)
        End Sub

        Public Sub New(contextType As ContextType, name As String, userName As String, password As String)
        End Sub

        ''' <summary>Always False: no directory is reached to check the password against.</summary>
        Public Function ValidateCredentials(userName As String, password As String) As Boolean
            Return False
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>An account in the directory; none is ever found, so these hold only what a new query example holds.</summary>
    Public MustInherit Class Principal
        Implements IDisposable

        Public ReadOnly Property StructuralObjectClass As String
        Public ReadOnly Property Guid As Guid?
        Public Property SamAccountName As String
        Public Property UserPrincipalName As String
        Public Property Name As String
        Public Property DisplayName As String
        Public Property Description As String

        Protected Sub New(context As PrincipalContext)
        End Sub

        ''' <summary>The directory entry behind the principal: Nothing, as the principal was never read from a directory.</summary>
        Public Function GetUnderlyingObject() As Object
            Return Nothing
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class UserPrincipal
        Inherits Principal

        Public Sub New(context As PrincipalContext)
            MyBase.New(context)
        End Sub

        Public Property Enabled As Boolean?
        Public Property GivenName As String
        Public Property Surname As String
        Public ReadOnly Property LastLogon As Date?

        ''' <summary>The user the process runs as, in the directory: Nothing, none is found.</summary>
        Public Shared ReadOnly Property Current As UserPrincipal
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>Nothing: no user is found under any identity.</summary>
        Public Shared Function FindByIdentity(context As PrincipalContext, identityType As IdentityType, identityValue As String) As UserPrincipal
            If context Is Nothing Then Throw New ArgumentNullException(NameOf(context))
            Return Nothing
        End Function
    End Class

    Public Class PrincipalSearcher
        Implements IDisposable

        Public Sub New(queryFilter As Principal)
        End Sub

        ''' <summary>The principals matching the filter: none.</summary>
        Public Function FindAll() As PrincipalSearchResult(Of Principal)
            Return New PrincipalSearchResult(Of Principal)(New List(Of Principal))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>The principals a search found, released together.</summary>
    Public Class PrincipalSearchResult(Of T As Principal)
        Implements IEnumerable(Of T), IDisposable

        Private ReadOnly _found As List(Of T)

        Friend Sub New(found As List(Of T))
            _found = found
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return _found.GetEnumerator()
        End Function

        Private Function GetEnumeratorUntyped() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            For Each found As T In _found
                found.Dispose()
            Next
        End Sub
    End Class

End Namespace
