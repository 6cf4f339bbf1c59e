' Builds the two text frames that describe a hotel company, est and cia, which
' CLS_HotelBAL.ReplicateCompany sends to a hotel. Each builder appends one fixed-pattern record
' per field in a set order and ends the body with ChrW(20). It then computes a checksum over that
' body and wraps the body in the form "!" header "%*U" checksum body "%*V%*W%*X" body. The two
' frames share the same layout and differ only in their header text and in which fields they
' carry. GetLocalHotelCompanies hands its request straight to CLS_HotelCompanyDAL.
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects

Namespace CRM.BusinessLayer

    Public Class CLS_HotelCompanyBAL

        ''' <summary>
        ''' Obtiene la cadena que corresponde al tab Est
        ''' </summary>
        Public Shared Function GetTabEstChain(ByVal Company As CLS_HotelCompanyInfo) As String
            Dim CiaTabChain As String = Nothing
            Try
                Dim TabEstBuilder As New StringBuilder
                'Tablas est
                With Company
                    ' The first record starts with "%*T" and carries CveCia with no ChrW(17);
                    ' every later record starts with "%*R", ChrW(17) and the field value, so the
                    ' order of the appends is the order of fields in the frame.
                    TabEstBuilder.Append(String.Format("%*T{0}%*R{1}%*X%*X%*X%*X%*X", "", .CveCia))
                    TabEstBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .NomCia))
                    TabEstBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .TypTab))

                    TabEstBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .OriEmp))

                    ' Otro19 and Otro20 are added only when not empty, so the est frame holds four
                    ' to six records; all other fields are always sent, even when empty.
                    If Not String.IsNullOrEmpty(.Otro19) Then
                        TabEstBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .Otro19))
                    End If

                    If Not String.IsNullOrEmpty(.Otro20) Then
                        TabEstBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .Otro20))
                    End If

                    ' The ChrW(20) terminator is part of the body, so it is counted in the
                    ' checksum and appears at the end of both copies of the body in the frame.
                    TabEstBuilder.Append(ChrW(20))
                End With
                ' The body text is inserted twice, once after the checksum and once after
                ' "%*V%*W%*X". The header text differs from the cia frame's only in its last
                ' number.
                CiaTabChain = String.Format("!{0}%*U{1}{2}%*V%*W%*X{2}", "r  1 FLEXXUS r 1000", CalculateChecksum(TabEstBuilder.ToString), TabEstBuilder.ToString)
            Catch ex As Exception
                Dim ErrorMessage As String = String.Format("Error al obtener la cadena de tabla est hacia destino remoto --> {0}", ex.Message)
                Console.WriteLine(ErrorMessage)
                Throw New Exception(ErrorMessage)
            End Try
            ' Nothing is never returned here, because the Catch rethrows; a Nothing Company fails
            ' at the first field access and surfaces as the wrapped message.
            Return CiaTabChain
        End Function

        ''' <summary>
        ''' Obtiene la cadena de que corresponde al tab Cia
        ''' </summary>
        Public Shared Function GetTabCiaChain(ByVal Company As CLS_HotelCompanyInfo) As String
            Dim CiaTabChain As String = Nothing
            Try
                Dim CiaTabBuilder As New StringBuilder
                'Tablas cia
                With Company
                    ' The first three records match the est frame; the address, tax and contact
                    ' fields follow in a fixed order, and none of them is optional.
                    CiaTabBuilder.Append(String.Format("%*T{0}%*R{1}%*X%*X%*X%*X%*X", "", .CveCia))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .NomCia))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .TypTab))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .Ciudad))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .CodPos))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .Coloni))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .Direcc))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .Email))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .Estado))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .Fax))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .Pais))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .RazonS))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .RFC))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .Telefo))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .FolCed))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .Conta1))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .Conta2))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .Conta3))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .PuesC1))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .PuesC2))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .PuesC3))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .Email1))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .Email2))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .Email3))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .ExtC1))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .ExtC2))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .ExtC3))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .TelC1))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .TelC2))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .TelC3))
                    CiaTabBuilder.Append(String.Format("%*R{0}%*R{1}{2}%*X%*X%*X%*X%*X", ChrW(17), "", .CvSeme))

                    CiaTabBuilder.Append(ChrW(20))
                End With
                ' Same wrapping as the est frame, with a checksum over this body, which includes
                ' its ChrW(20).
                CiaTabChain = String.Format("!{0}%*U{1}{2}%*V%*W%*X{2}", "r  1 FLEXXUS r 1001", CalculateChecksum(CiaTabBuilder.ToString), CiaTabBuilder.ToString)
            Catch ex As Exception
                Dim ErrorMessage As String = String.Format("Error al obtener la cadena de tabla cia hacia destino remoto --> {0}", ex.Message)
                Console.WriteLine(ErrorMessage)
                Throw New Exception(ErrorMessage)
            End Try
            Return CiaTabChain
        End Function

        ''' <summary>
        ''' Calcula la suma de verificación de una cadena
        ''' </summary>
        Private Shared Function CalculateChecksum(ByVal Chain As String) As String
            Chain = Replace(Chain, "", String.Empty)
            Dim Total As Integer
            ' Trim is applied before summing, so leading and trailing spaces do not count. The sum
            ' adds the Asc code of each character; for example "AB" gives 65 + 66 = 131.
            For Index As Integer = 1 To Len(Trim(Chain))
                Total += Asc(Mid(Trim(Chain), Index, 1))
            Next
            ' The total is returned as its decimal digits, at most ten characters; 131 becomes
            ' "131".
            Return Right("" & CStr(Total), 10)
        End Function

        ''' <summary>
        ''' Obtiene tablas locales de una empresa de hotel
        ''' </summary>
        Public Shared Function GetLocalHotelCompanies(HotelId As Integer) As DataTable
            Return CLS_HotelCompanyDAL.GetLocalHotelCompanies(HotelId)
        End Function

    End Class

End Namespace
