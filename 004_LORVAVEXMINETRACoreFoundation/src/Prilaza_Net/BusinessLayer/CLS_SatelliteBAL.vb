' Gives the business side access to installed satellite (product) records and their licensing.
' Most methods forward directly to a CLS_SatelliteDAL instance, whose connection string is exposed
' through the ConnectionString property; serial-key lookup goes through CLS_LicenseServiceProxy
' instead. VerifyProductExpiration scans the satellite list for trial installs more than ten days
' past expiration. It records each hit in the Welravia bitacora through PushBitacora and counts
' earlier entries to decide when to stop allowing the product.
Imports LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.DataLayer


Namespace Prilaza_Net.BusinessLayer

    ''' <summary>
    ''' Proporciona las funciones de negocios necesarias para el control de satélites LORVAVEX instalados
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CLS_SatelliteBAL

        Private cp As New CLS_SatelliteDAL

        ''' <summary>
        ''' Reads and writes the connection string held by cp, so it must be set before calling the
        ''' methods that forward to cp.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return cp.ConnectionString
            End Get
            Set(ByVal value As String)
                cp.ConnectionString = value
            End Set
        End Property

        Public Function GetSatellite(ProgramCode As String) As EntityObjects.CLS_SatelliteInfo
            Return cp.GetSatellite(ProgramCode)
        End Function

        Public Function GetSatellites() As List(Of EntityObjects.CLS_SatelliteInfo)
            Return cp.GetSatellites()
        End Function

        Public Function GetSatellites(ConnectionString As String) As List(Of EntityObjects.CLS_SatelliteInfo)
            Return cp.GetSatellites(ConnectionString)
        End Function

        Public Function RegisterSatellite(ProgramCode As String, Version As String) As Boolean
            Return cp.RegisterSatellite(ProgramCode, Version)
        End Function

        Public Function RegisterSatelliteSerialKey(ProgramCode As String, SerialKey As String) As Boolean
            Return cp.RegisterSatelliteSerialKey(ProgramCode, SerialKey)
        End Function

        Public Function RegisterSatelliteSerialKey(ProgramCode As String, SerialKey As String, ExpirationDate As Date) As Boolean
            Return cp.RegisterSatelliteSerialKey(ProgramCode, SerialKey, ExpirationDate)
        End Function

        Public Function UnregisterSatellite(ProgramCode As String) As Boolean
            Return cp.UnRegisterSatellite(ProgramCode)
        End Function

        ''' <summary>
        ''' Obtiene información de una key para un programa especifico
        ''' </summary>
        ''' <param name="ProgramCode"></param>
        ''' <param name="SerialKey"></param>
        ''' <returns></returns>
        ''' <remarks>Usar este método para obtener una key registrada en el sistema</remarks>
        Public Function GetSatelliteSerialKey(ProgramCode As String, SerialKey As String) As EntityObjects.CLS_SatelliteSerialKeyInfo
            ' LicenseServiceActive is called on the same proxy before the lookup; the arguments
            ' are passed through unchanged.
            With New CLS_LicenseServiceProxy
                .LicenseServiceActive()
                Return .GetSatelliteSerialKey(ProgramCode, SerialKey)
            End With
        End Function

        ''' <summary>
        ''' Determina si un satelite (producto) fue instalado y ya expiró
        ''' </summary>
        ''' <param name="ProgramCode"></param>
        ''' <returns></returns>
        ''' <remarks>
        ''' </remarks>
        Public Function VerifyProductExpiration(ProgramCode As String) As Boolean


            ' This value never changes below, so the method returns True unless the expiry branch
            ' returns False early.
            Dim LicenseEnabled As Boolean = True
            Dim ResultadoLicenciamiento As EntityObjects.CLS_SatelliteInfo


            '****************************************
            'SE AGREGA A POLÍTICA DE ENVÍO DE BITACORA
            '****************************************
            Dim ListaSatelites As List(Of EntityObjects.CLS_SatelliteInfo)
            Dim Mensaje As String
            Dim Bitacoras As List(Of Welravia.EntityObjects.CLS_BitacoraInfo)
            With New CLS_SatelliteBAL

                '*****************************************************************
                'Verifica licenciamiento de módulo de acuerdo a tabla Corf_Satellite
                '*****************************************************************

                ListaSatelites = .GetSatellites()
                ' A Nothing or empty list skips the scan, and the product is treated as enabled.
                If Not ListaSatelites Is Nothing AndAlso ListaSatelites.Count > 0 Then
                    For Each Satelite As CoreFoundation.PRILAZA_NET.EntityObjects.CLS_SatelliteInfo In ListaSatelites
                        ' Codes match after both sides are trimmed and upper-cased; every matching
                        ' entry in the list is checked, not just the first.
                        If Satelite.ProgramCode.Trim.ToUpper = ProgramCode.Trim.ToUpper Then

                            ' Counts whole days from ExpirationDate to now, which gives a ten-day
                            ' grace period: expiring on the 1st and checking on the 12th gives 11
                            ' and enters the branch, while checking on the 11th gives 10 and does
                            ' not.
                            If CInt(DateDiff(DateInterval.Day, Satelite.ExpirationDate, Now)) > 10 Then
                                ' Only entries without a serial key (trial installs) are
                                ' penalized; licensed satellites past their date are passed over.
                                If Satelite.SerialKey = String.Empty Then
                                    Mensaje = String.Format("El periodo de prueba del satélite {0}, ha expirado.", ProgramCode)

                                    '****************************************
                                    'SE AGREGA A POLÍTICA DE ENVÍO DE BITACORA
                                    '****************************************
                                    With New Welravia.BusinessLayer.CLS_Bitacora
                                        ' Fetches LicensingExpiration entries for the period from
                                        ' expiration to now, passing the message text; the number
                                        ' of entries returned serves as the count of earlier
                                        ' reports.
                                        Bitacoras = .GetBitacora(Satelite.ExpirationDate, Now, Welravia.EntityObjects.CLS_BitacoraInfo.eType.LicensingExpiration, Mensaje)

                                        If Not Bitacoras Is Nothing Then
                                            PushBitacora(ProgramCode, Mensaje, (Bitacoras.Count + 1))
                                            ' With 0, 1 or 2 earlier entries, the attempt is 1 to
                                            ' 3, a message box is shown and the scan goes on. With
                                            ' 3 or more, the attempt is at least 4, no box appears
                                            ' and the method returns False.
                                            If Bitacoras.Count < 3 Then
                                                Continue For
                                            Else
                                                Return False
                                            End If

                                        Else
                                            ' A Nothing result counts as no earlier reports, so
                                            ' this is attempt 1 and the scan continues.
                                            PushBitacora(ProgramCode, Mensaje, 1)
                                        End If
                                    End With
                                End If
                            End If
                        End If

                    Next

                End If
            End With


            Return LicenseEnabled
        End Function

        ''' <summary>
        ''' Always writes a bitacora entry under the current global user, whatever the attempt
        ''' number; Attempt only controls the box the user sees.
        ''' </summary>
        Private Function PushBitacora(ProgramCode As String, Message As String, Attempt As Integer) As Boolean
            With New CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora
                .PushBitacora(LORVAVEX.EVRERA.GLOBAL.gUsuario, CoreFoundation.Welravia.EntityObjects.CLS_BitacoraInfo.eType.LicensingExpiration, Message)
            End With

            ' MessageBox.Show is modal, so this call blocks until the user dismisses the box.
            If Attempt <= 3 Then
                System.Windows.Forms.MessageBox.Show(String.Format("Satélite {0} expirado. Intento {1}.", ProgramCode, Attempt))
            End If

            Return True
        End Function

        Public Function UpdateSatellite(ProgramCode As String, ExpirationDate As Date, VerificationDate As Date, LicenseEnabled As Boolean) As Integer
            Return cp.UpdateSatellite(ProgramCode, ExpirationDate, VerificationDate, LicenseEnabled)
        End Function


    End Class

End Namespace
