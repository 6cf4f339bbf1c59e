' Computes two process-wide flags once, when each module is first used, and exposes them through
' parameterless functions. AssemblyTrustChecker scans the custom attributes of the assembly that
' defines Invoker and caches whether that assembly allows partially trusted callers.
' PlatformChecks reads Environment.OSVersion in its shared constructor and records whether the OS
' is Win32NT 6.0 or later. Only in that case does it also run a session and version test. Any
' exception while computing either flag is caught and leaves that flag False.
Imports System.Reflection
Imports System.Security

Module AssemblyTrustChecker
    ''' <summary>
    ''' Set once, when the module is first used, so IsPartiallyTrusted never repeats the reflection
    ''' scan.
    ''' </summary>
    Private ReadOnly s_isLegacyAPTCA As Boolean = IsLegacyAPTCA()

    Private Function IsLegacyAPTCA() As Boolean
        Try
            If Environment.Version.Major < 4 Then
                Return False
            End If

            Dim presentationFramework As Assembly = GetType(Invoker).Assembly
            Dim securityCore As Assembly = GetType(SecurityCriticalAttribute).Assembly
            Dim allowPartiallyTrustedCallers As Boolean = False

            Dim attributes As Object() =
                presentationFramework.GetCustomAttributes(inherit:=False)
            Dim i As Int32
            ' A partial-trust attribute sets the flag without ending the loop, because a later
            ' matching attribute whose Byte property is not 2 still returns False.
            For i = 0 To attributes.Length - 1
                Dim attribute As Object
                attribute = attributes(i)
                If TypeOf attribute Is AllowPartiallyTrustedCallersAttribute Then
                    allowPartiallyTrustedCallers = True
                    Continue For
                End If

                Dim attributeType As Type
                attributeType = attribute.GetType()
                If attributeType.Assembly Is securityCore _
                    AndAlso ResourceStrings2.Lookup(889373538).Equals(attributeType.FullName, StringComparison.Ordinal) Then

                    Dim pcl As Byte = DirectCast(attributeType.GetProperty(ResourceStrings2.Lookup(889373453)).GetValue(attribute, Nothing), Byte)
                    If pcl <> 2 Then
                        Return False
                    End If
                End If
            Next

            Return allowPartiallyTrustedCallers

        Catch
        End Try

        Return False
    End Function

    Public Function IsPartiallyTrusted() As Boolean
        Return s_isLegacyAPTCA
    End Function

End Module

Module PlatformChecks

    Private ReadOnly s_runningOnVistaOrGreater As Boolean
    Private ReadOnly s_useShimInterDomainSecurity As Boolean

    Sub New()
        Dim osInfo As System.OperatingSystem = Environment.OSVersion
        ' This field is assigned before IsVistaOrLater is called below, because that function only
        ' reads it.
        s_runningOnVistaOrGreater = osInfo.Platform = PlatformID.Win32NT AndAlso osInfo.Version >= New Version(6, 0)
        If IsVistaOrLater() Then

            Try
                s_useShimInterDomainSecurity = IsServerSKU(osInfo)
            Catch
                s_useShimInterDomainSecurity = False
            End Try
        End If
    End Sub

    Function IsVistaOrLater() As Boolean
        Return s_runningOnVistaOrGreater
    End Function

    Function IsWin8InteractiveSession() As Boolean
        Return s_useShimInterDomainSecurity
    End Function

    ''' <summary>
    ''' Kept out of line so that loading Process and compiling this body happen in a real call
    ''' inside the caller's Try.
    ''' </summary>
    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Private Function IsServerSKU(osInfo As System.OperatingSystem) As Boolean
        If osInfo.Platform = PlatformID.Win32NT Then
            ' Returns False only for NT versions below 6.2.9200 running in session 0. For example,
            ' version 6.1 in session 0 gives False, while 6.1 in session 1, or 10.0 in any
            ' session, gives True.
            If osInfo.Version < New Version(6, 2, 9200) _
                AndAlso Process.GetCurrentProcess().SessionId = 0 Then
                Return False
            End If
        End If

        Return True
    End Function
End Module
