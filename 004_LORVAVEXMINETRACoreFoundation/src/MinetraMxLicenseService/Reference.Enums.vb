' Enumerations of the MinetraMxLicenseService web reference (the service's own enums, as the entity classes of
' PRILAZA_NET and DORVOVIK define them: license status and type, client type, membership state).
Namespace MinetraMxLicenseService

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>
    Public Enum eClientType
        Normal
        Reseller
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>
    Public Enum eStatus
        Active
        Expired
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>
    Public Enum eType
        Demo
        Definitive
    End Enum

End Namespace
