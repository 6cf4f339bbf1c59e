' eRibbonIconGroups: the ribbon icon groups that 005 xEBC850010 uses (the e-mail template buttons take
' the e-mail icon of the ribbon's large images); only the member that caller names.
Public Enum eRibbonIconGroups
    email
End Enum
