' The delegate of xEBC850010's AfterEditFormSaved event; its RaiseEvent passes an
' EventArgs only, as xEBC850020's event of that name has.
Namespace eBook.Forms
Public Delegate Sub AfterEditFormSavedEventHandler(ByVal e As System.EventArgs)
End Namespace
