' Declares ncrypt.dll entry points that open a key storage provider, import a key from a byte blob
' and encrypt with that key, plus handle classes that free those objects. The provider handle from
' NCryptOpenStorageProvider is passed to NCryptImportKey. The key handle that comes back is then
' passed to NCryptEncrypt. Both handle types release through NCryptFreeObject when disposed or
' finalized. Each call returns a status code, and ThrowOnError turns a nonzero code into an
' exception.
Imports System.Runtime.InteropServices
Imports System.Security
Imports Microsoft.Win32.SafeHandles

' P/Invoke signatures for the imported NCrypt functions
Module NCryptNative
    <DllImport("ncrypt.dll", EntryPoint:="NCryptOpenStorageProvider", CharSet:=CharSet.Unicode)>
    Public Function NCryptOpenStorageProvider(<Out> ByRef hProvider As SafeNCryptProviderHandle,
                                              phProvider As String,
                                              dwFlags As UInt32
                                              ) As UInt32
    End Function

    <DllImport("ncrypt.dll", EntryPoint:="NCryptImportKey", CharSet:=CharSet.Unicode)>
    Public Function NCryptImportKey(hProv As SafeNCryptProviderHandle,
                                    hImportKey As IntPtr,
                                    pszBlobType As String,
                                    pParameterList As IntPtr,
                                    <Out> ByRef phKey As SafeNCryptKeyHandle,
                                    <MarshalAs(UnmanagedType.LPArray)> pbData As Byte(),
                                    cbData As Integer,
                                    dwFlags As UInt32
                                    ) As UInt32
    End Function

    ''' <summary>
    ''' The caller sizes pbOutput and passes its length in cbOutput; the number of bytes written
    ''' comes back through pcbResult.
    ''' </summary>
    <DllImport("ncrypt.dll", EntryPoint:="NCryptEncrypt")>
    Public Function NCryptEncrypt(
        hKey As SafeNCryptKeyHandle,
        <MarshalAs(UnmanagedType.LPArray)> pbInput As Byte(),
        cbInput As Integer,
        pPaddingInfo As IntPtr,
        <MarshalAs(UnmanagedType.LPArray)> pbOutput As Byte(),
        cbOutput As Integer,
        <Out> ByRef pcbResult As Integer,
        dwFlags As Integer
    ) As UInt32
    End Function

    <DllImport("ncrypt.dll", EntryPoint:="NCryptFreeObject")>
    Public Function NCryptFreeObject(
        hObject As IntPtr) As UInt32
    End Function

    ''' <summary>
    ''' Zero means success; any other status becomes an InvalidOperationException whose message is
    ''' the code written in decimal.
    ''' </summary>
    Public Sub ThrowOnError(ByVal err As UInt32)
        If err <> 0UI Then
            Throw New InvalidOperationException(err.ToString())
        End If
    End Sub

    ' BCrypt.h
    <StructLayout(LayoutKind.Sequential)>
    Public Structure KeyBlobHeader
        ''' <summary>
        ''' Sequential layout packs these six four-byte fields into a 24-byte header in this order,
        ''' so reordering or retyping any field changes the binary layout.
        ''' </summary>
        Public Magic As UInt32
        Public BitLength As Integer
        Public ExponentSize As Integer
        Public ModulusSize As Integer
        Public Prime1Size As Integer
        Public Prime2Size As Integer
    End Structure

    <SecurityCritical>
    Public NotInheritable Class SafeNCryptProviderHandle
        Inherits SafeHandleZeroOrMinusOneIsInvalid

        ''' <summary>
        ''' Passing True marks the handle as owned, so ReleaseHandle runs when the SafeHandle is
        ''' disposed or finalized.
        ''' </summary>
        Public Sub New()
            MyBase.New(True)
        End Sub

        Protected Overrides Function ReleaseHandle() As Boolean
            ' Release counts as successful only when NCryptFreeObject returns zero.
            Return NCryptFreeObject(handle) = 0
        End Function

        ''' <summary>
        ''' Narrows the base rule so that only a zero handle counts as invalid; a value of -1 is
        ''' treated as valid and would be freed.
        ''' </summary>
        Public Overrides ReadOnly Property IsInvalid() As Boolean
            Get
                Return handle = IntPtr.Zero
            End Get
        End Property
    End Class

    <SecurityCritical>
    Public NotInheritable Class SafeNCryptKeyHandle
        Inherits SafeHandleZeroOrMinusOneIsInvalid

        Public Sub New()
            MyBase.New(True)
        End Sub

        ''' <summary>
        ''' Follows the same ownership, release and validity rules as the provider handle above.
        ''' </summary>
        Protected Overrides Function ReleaseHandle() As Boolean
            Return NCryptFreeObject(handle) = 0
        End Function

        Public Overrides ReadOnly Property IsInvalid() As Boolean
            Get
                Return handle = IntPtr.Zero
            End Get
        End Property
    End Class
End Module
