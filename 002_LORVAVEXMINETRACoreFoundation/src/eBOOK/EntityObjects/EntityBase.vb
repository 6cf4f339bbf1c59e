Namespace eBook.EntityObjects
    ''' <summary>
    ''' Common base of the eBook entity objects that a help look-up hands back (CLS_TabEstInfo);
    ''' 005's SelectFilterBarEditItem holds the help it reads under this type.
    ''' </summary>
    Public MustInherit Class EntityBase
    End Class
End Namespace
