' CheckTableType: the system books that frmGrabaCampo looks up through CLS_Book.GetBook (by id).
' No part of the tree holds this enum; frmGrabaCampo names only SistemPreFacturas, and nothing
' says which book id it stands for, so it keeps the enum's default value.
Public Enum CheckTableType
    SistemPreFacturas
End Enum
