' CLS_Subset: the subset business object as the WinForms part names it (eBOOK.CLS_Subset, held by
' xEBC580013 and xEBD420010). It stood in no part of 005; it is the business layer's CLS_SubSet,
' joined here by inheritance so that both names reach one class.
Namespace eBOOK
    Public Class CLS_Subset
        Inherits Global.LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet
    End Class
End Namespace
