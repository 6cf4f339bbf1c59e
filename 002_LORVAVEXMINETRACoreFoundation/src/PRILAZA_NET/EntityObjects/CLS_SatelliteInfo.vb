' Holds one program's serial, activation, expiry and version data as plain properties, with
' FieldName giving the key string for each one except Descripcion.
Namespace PRILAZA_NET.EntityObjects
    Public Class CLS_SatelliteInfo
        ''' <summary>
        ''' Six keys repeat their property names, while VerificationDate and LicenseEnabled use the
        ''' coded FIELD06 and FIELD07 instead.
        ''' </summary>
        Public Class FieldName
            Public Const ProgramCode As String = "ProgramCode"
            Public Const SerialKey As String = "SerialKey"
            Public Const CreationDate As String = "CreationDate"
            Public Const IsActive As String = "IsActive"
            Public Const ExpirationDate As String = "ExpirationDate"
            Public Const Version As String = "Version"
            Public Const VerificationDate As String = "FIELD06"
            Public Const LicenseEnabled As String = "FIELD07"
        End Class

        Public Property ProgramCode As String
        Public Property SerialKey As String
        Public Property CreationDate As Date
        Public Property IsActive As Boolean
        Public Property ExpirationDate As Date
        Public Property Version As String
        ''' <summary>
        ''' The Date and Boolean properties start at Date.MinValue and False until they are set.
        ''' </summary>
        Public Property VerificationDate As Date
        Public Property LicenseEnabled As Boolean
        ''' <summary>The product's description, named in CLS_LicenseVerification's messages; no column holds it.</summary>
        Public Property Descripcion As String
    End Class
End Namespace
