' Blocks use of an expired product by loading the satellite records and throwing when the
' configured product is more than ten days past expiration.
Imports LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects

Namespace Prilaza_Net.BusinessLayer
    Public Class CLS_License

        Public Shared Function VerifyProductExpiration() As Boolean
            Dim _sateliteBal As New CLS_SatelliteBAL With {.ConnectionString = Global.LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString}
            Dim daysToExpire As Integer
            For Each sat As CLS_SatelliteInfo In _sateliteBal.GetSatellites()
                ' The value is positive once expiration has passed; for example, expiring 15 days
                ' ago gives 15, which exceeds 10 and throws.
                daysToExpire = CInt(DateDiff(DateInterval.Day, sat.ExpirationDate, Now))
                If daysToExpire > 10 AndAlso sat.ProgramCode.ToUpper.Trim = Global.LORVAVEX.EVRERA.GLOBAL.SateliteProductName.ToUpper.Trim Then Throw New Exception(String.Format("El producto {0} está vencido", sat.ProgramCode.ToUpper))
            Next
            Return True
        End Function

    End Class
End Namespace
