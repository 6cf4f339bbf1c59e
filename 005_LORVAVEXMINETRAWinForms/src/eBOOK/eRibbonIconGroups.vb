' eRibbonIconGroups: written for the build from its one caller, 005 xEBC850010 (the e-mail template buttons take
' the e-mail icon of the ribbon's large images); in no part of the first commit. Only the member it names.
Public Enum eRibbonIconGroups
    email
End Enum
