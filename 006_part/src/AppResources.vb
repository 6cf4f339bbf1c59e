'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0"), _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
Friend Module AppResources

    Private resourceMan As Global.System.Resources.ResourceManager

    Private resourceCulture As Global.System.Globalization.CultureInfo

    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    Friend Function GetResourceManager() As Global.System.Resources.ResourceManager
        ' Created on the first call and reused afterwards, with no locking. "BO_EBOOK.Resources"
        ' must match the embedded resource name, or later lookups throw
        ' MissingManifestResourceException.
        If Object.ReferenceEquals(resourceMan, Nothing) Then
            resourceMan = New Global.System.Resources.ResourceManager("BO_EBOOK.Resources", GetType(AppResources).Assembly)
        End If
        Return resourceMan
    End Function

    '''<summary>
    '''  Returns the culture used for all resource lookups of this class.
    '''</summary>
    Friend Function GetResourceCulture() As Global.System.Globalization.CultureInfo
        ' Stays Nothing until SetResourceCulture is called. While it is Nothing, ResourceManager
        ' falls back to the thread's CurrentUICulture.
        Return resourceCulture
    End Function

    '''<summary>
    '''  Overrides the current thread's CurrentUICulture property for all
    '''  resource lookups using this strongly typed resource class.
    '''</summary>
    Friend Sub SetResourceCulture(ByVal value As Global.System.Globalization.CultureInfo)
        ' The value is module-wide, so it affects every later lookup on all threads.
        resourceCulture = value
    End Sub

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetFirstBitmap() As System.Drawing.Bitmap
        ' GetObject returns Nothing for a missing key, so this method then returns Nothing. A
        ' resource that is not a Bitmap makes CType throw InvalidCastException.
        Return CType(GetResourceManager().GetObject("arvore_colapsada", resourceCulture), System.Drawing.Bitmap)
    End Function

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetSecondBitmap() As System.Drawing.Bitmap
        Return CType(GetResourceManager().GetObject("arvore_expandida", resourceCulture), System.Drawing.Bitmap)
    End Function

    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Function GetProductName() As String
        ' Reads the resource key BO_EBOOK_Help_URL and returns Nothing when that key is absent.
        Return GetResourceManager().GetString("BO_EBOOK_Help_URL", resourceCulture)
    End Function

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetThirdBitmap() As System.Drawing.Bitmap
        Return CType(GetResourceManager().GetObject("minetra", resourceCulture), System.Drawing.Bitmap)
    End Function

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetFourthBitmap() As System.Drawing.Bitmap
        Return CType(GetResourceManager().GetObject("minetra_icone_p", resourceCulture), System.Drawing.Bitmap)
    End Function

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetFifthBitmap() As System.Drawing.Bitmap
        Return CType(GetResourceManager().GetObject("copiaBinaria", resourceCulture), System.Drawing.Bitmap)
    End Function

End Module
