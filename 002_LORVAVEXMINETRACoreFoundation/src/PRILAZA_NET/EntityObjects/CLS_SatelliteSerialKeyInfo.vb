' Holds one serial key record: program code, creation and expiration dates, active flag, and the
' sale code and quantity.
Namespace Prilaza_Net.EntityObjects
Public Class CLS_SatelliteSerialKeyInfo
    Public Property ProgramCode As String
    Public Property SerialKey As String
    Public Property CreationDate As Date
    Public Property IsActive As Boolean
    Public Property ExpirationDate As Date
    Public Property SaleCode As String
    Public Property SaleQuantity As Double
End Class
End Namespace
