' Reads Active Directory user accounts into CLS_ADUser_Info objects and tests directory
' connections and credentials. Each public lookup opens a domain PrincipalContext or
' DirectoryEntry inside Using blocks, either with an explicit server and credentials or with the
' default domain of the running process. Every user result passes through ConverToADUserInfo,
' which returns Nothing for anything whose structural class is not "user". Contexts and principals
' are disposed when each call ends, so no directory state is shared between calls.
Imports System.Security.Principal
Imports System.DirectoryServices
Imports System.DirectoryServices.AccountManagement
Imports LORVAVEX.EVRERA.EntityObjects

Namespace BusinessLayer

    Public Class CLS_ActiveDirectory

#Region "Connections"

        ''' <summary>
        ''' Exceptions thrown by the credential check become False, so callers cannot tell a bad
        ''' password from a failed lookup.
        ''' </summary>
        Public Shared Function ValidateCredentials(ByVal ServerName As String, ByVal UserName As String, ByVal Password As String) As Boolean
            Using ctx As New PrincipalContext(ContextType.Domain, ServerName)
                Try
                    Return ctx.ValidateCredentials(UserName, Password)
                Catch ex As Exception
                    Return False
                End Try
            End Using
        End Function

        Public Shared Function CheckConnection(ByVal ServerName As String, ByVal UserName As String, ByVal Password As String) As String

            ' With no user name, the bind uses the identity of the running process, and Password
            ' is ignored.
            If String.IsNullOrEmpty(UserName) Then
                Using de As New DirectoryEntry(String.Format("LDAP://{0}", ServerName))
                    Return CheckConnectionPrivate(de)
                End Using
            End If

            Using de As New DirectoryEntry(String.Format("LDAP://{0}", ServerName), UserName, Password)
                Return CheckConnectionPrivate(de)
            End Using

        End Function

        ''' <summary>
        ''' Returns either the success text or the exception message as a plain string, so callers
        ''' must compare the text to detect success.
        ''' </summary>
        Private Shared Function CheckConnectionPrivate(de As DirectoryEntry) As String

            Try
                Using ds As New DirectorySearcher(de)
                    ' FindOne forces the actual bind and search; constructing the DirectoryEntry
                    ' alone does not contact the server.
                    ds.FindOne()
                    Return "Connection Successful!"
                End Using

            Catch ex As Exception
                Return ex.Message
            End Try

        End Function

#End Region

#Region "GetUserInfo"

        Public Shared Function GetCurrentUser() As CLS_ADUser_Info

            Using user As New PrincipalContext(ContextType.Domain)
                Using wi As WindowsIdentity = WindowsIdentity.GetCurrent()
                    ' The current Windows user is looked up by SID in the default domain, which
                    ' works whatever the account name format is.
                    Using cur As UserPrincipal = UserPrincipal.FindByIdentity(user, IdentityType.Sid, wi.User.Value)

                        Return ConverToADUserInfo(cur)

                    End Using
                End Using
            End Using

        End Function

        Public Shared Function GetUserInfo(ByVal ServerName As String, ByVal UserName As String, ByVal Password As String, ByVal UserToSearch As String) As CLS_ADUser_Info

            Using ctx As New PrincipalContext(ContextType.Domain, ServerName, UserName, Password)
                ' If no account matches, FindByIdentity yields Nothing and ConverToADUserInfo
                ' turns that into a Nothing result.
                Using user As UserPrincipal = UserPrincipal.FindByIdentity(ctx, IdentityType.SamAccountName, UserToSearch)
                    Return ConverToADUserInfo(user)
                End Using
            End Using

        End Function

        Public Shared Function GetUserInfo(ByVal ServerName As String, ByVal UserName As String, ByVal Password As String, ByVal GuidToSearch As Guid) As CLS_ADUser_Info

            Using ctx As New PrincipalContext(ContextType.Domain, ServerName, UserName, Password)
                Using user As UserPrincipal = UserPrincipal.FindByIdentity(ctx, IdentityType.Guid, GuidToSearch.ToString)
                    Return ConverToADUserInfo(user)
                End Using
            End Using

        End Function

        Public Shared Function GetUserInfo(ByVal UserToSearch As String) As CLS_ADUser_Info

            Using ctx As New PrincipalContext(ContextType.Domain)
                Using user As UserPrincipal = UserPrincipal.FindByIdentity(ctx, IdentityType.SamAccountName, UserToSearch)
                    Return ConverToADUserInfo(user)
                End Using
            End Using

        End Function

        Public Shared Function GetUserInfo(ByVal GuidToSearch As Guid) As CLS_ADUser_Info

            Using ctx As New PrincipalContext(ContextType.Domain)
                Using user As UserPrincipal = UserPrincipal.FindByIdentity(ctx, IdentityType.Guid, GuidToSearch.ToString)
                    Return ConverToADUserInfo(user)
                End Using
            End Using

        End Function

        Private Shared Function ConverToADUserInfo(ByVal up As UserPrincipal) As CLS_ADUser_Info

            ' The class name is compared case-insensitively after trimming, so "User" passes but
            ' any other structural class returns Nothing.
            If up Is Nothing OrElse up.StructuralObjectClass Is Nothing OrElse Not up.StructuralObjectClass.Trim.ToUpper = "user".ToUpper Then Return Nothing

            Dim user As New CLS_ADUser_Info

            ' A nullable Enabled that is unknown is stored as False.
            user.Enabled = If(up.Enabled, False)

            user.Guid = up.Guid.Value
            user.SamAccountName = up.SamAccountName
            user.Name = up.Name
            user.GivenName = up.GivenName
            user.Surname = up.Surname
            user.DisplayName = up.DisplayName
            user.Description = up.Description
            ' A user who never logged on gets the default Date value.
            user.LastLogon = If(up.LastLogon, Nothing)
            user.UserPrincipalName = up.UserPrincipalName

            'Look into windows active directory schema, where could find other properties, and use this method to obtain them
            Dim de As DirectoryEntry = TryCast(up.GetUnderlyingObject(), DirectoryEntry)

            Using de
                Dim val As Object

                'whencreated
                val = Nothing
                val = de.Properties("whencreated").Value
                ' A missing or DBNull attribute leaves the field at its default instead of
                ' throwing on the cast.
                If val IsNot Nothing AndAlso Not IsDBNull(val) Then user.WhenCreated = CType(val, Date)

                'whenchanged
                val = de.Properties("whenchanged").Value
                If val IsNot Nothing AndAlso Not IsDBNull(val) Then user.WhenChanged = CType(val, Date)
            End Using

            Return user

        End Function

        Private Shared Function GetUserList(ByVal ctx As PrincipalContext) As List(Of CLS_ADUser_Info)

            ' An empty UserPrincipal used as a query-by-example filter matches every user
            ' principal in the context.
            Using qbe As New UserPrincipal(ctx)
            Using srch As New PrincipalSearcher(qbe)
                Dim adUsersList As New List(Of CLS_ADUser_Info)

                Using results As PrincipalSearchResult(Of Principal) = srch.FindAll
                    For Each up As UserPrincipal In results
                        Using up
                            ' Each principal is disposed after conversion. A Nothing result from
                            ' the class check is still added, so the list can contain Nothing
                            ' entries.
                            adUsersList.Add(ConverToADUserInfo(up))
                        End Using
                    Next
                End Using

                Return adUsersList
            End Using
            End Using

        End Function


#End Region

#Region "Helpers"

        Public Shared Function GetAllUsers(ByVal ServerName As String, ByVal UserName As String, ByVal Password As String) As List(Of CLS_ADUser_Info)

            ' Same rule as CheckConnection: an empty user name means the process identity is used
            ' and Password is ignored.
            If String.IsNullOrEmpty(UserName) Then
                Using ctx As New PrincipalContext(ContextType.Domain, ServerName)
                    Return GetUserList(ctx)
                End Using
            End If

            Using ctx As New PrincipalContext(ContextType.Domain, ServerName, UserName, Password)
                Return GetUserList(ctx)
            End Using

        End Function

        Public Shared Function GetAllUsers() As List(Of CLS_ADUser_Info)

            Using ctx As New PrincipalContext(ContextType.Domain)
                Return GetUserList(ctx)
            End Using

        End Function

#End Region

    End Class

End Namespace
