' The delegate of xEBC850010's AfterEditFormSaved event, which stood in no part; written from its RaiseEvent (an
' EventArgs only, as xEBC850020's event of that name has).
Namespace eBook.Forms
Public Delegate Sub AfterEditFormSavedEventHandler(ByVal e As System.EventArgs)
End Namespace
