' Holds the data of one stored fiscal document record (identifiers, issuer and receiver tax
' identifiers and names, amounts, the XML text and links to a PDF and an XML group). Two nested
' helper classes travel with it. OrigenDatos holds the accepted origin labels and checks whether a
' given label is one of them. DataBaseFieldName maps each property to the column name used for it
' in the database.
Imports System.Windows.Forms

Namespace eBook.BusinessLayer.DefaultBooks
Public Class CLS_gMaestraInfo



    ''' <summary>
    ''' Assigning Nothing to an Integer gives 0, so ID, IdPDF and IdGrupoXMLs all start at zero
    ''' rather than being empty.
    ''' </summary>
    Public Property ID As Integer = Nothing
    Public Property Cancelado As Boolean
    Public Property Moneda As String
    Public Property Año As Integer
    Public Property Mes As String
    Public Property AgrupacionId As Integer
    Public Property TipoComprobante As String
    Public Property FechaTimbrado As String
    Public Property Origen As String
    Public Property uuid As String
    Public Property Serie As String
    Public Property Folio As String
    Public Property RFCEmisor As String
    Public Property RFCReceptor As String
    Public Property RazonSocialEmisor As String
    Public Property RazonSocialReceptor As String
    Public Property Subtotal As Double
    Public Property Iva As Double
    Public Property Total As Double
    Public Property XML As String

    Public Property IdPDF As Integer = Nothing
    Public Property IdGrupoXMLs As Integer = Nothing


    ''' <summary>
    ''' Facturak, ValidaNET and ReciboNET are the display labels stored in Origen, and Exist is the
    ''' check against them.
    ''' </summary>
    Public Class OrigenDatos

        Public Const Facturak As String = "Clientes"
        Public Const ValidaNET As String = "Proveedores"
        Public Const ReciboNET As String = "Recibos de Nómina"

        ''' <summary>
        ''' Compares the upper-cased input with each label, so "proveedores" and "PROVEEDORES" both
        ''' return True. A null Origen throws on ToUpper instead of returning False.
        ''' </summary>
        Public Shared Function Exist(ByVal Origen As String) As Boolean
            Select Case Origen.ToUpper
                Case "CLIENTES".ToUpper
                    Return True
                Case "PROVEEDORES".ToUpper
                    Return True
                ' Payroll receipts match both the unaccented spelling and the accented ReciboNET
                ' constant, so "Recibos de Nomina" and "Recibos de Nómina" are both accepted.
                Case "RECIBOS DE NOMINA".ToUpper, ReciboNET.ToUpper
                    Return True
            End Select
            Return False
        End Function

    End Class
    ''' <summary>
    ''' These column names do not always match the property names: ID is stored as "Num_Doc" and Año
    ''' as "Anio".
    ''' </summary>
    Public Class DataBaseFieldName
        Public Const Id As String = "Num_Doc"
        Public Const IdPDF As String = "IdPDF"
        Public Const AgrupacionId As String = "AgrupacionId"
        Public Const Año As String = "Anio"
        Public Const Mes As String = "Mes"
        Public Const Cancelado As String = "Cancelado"
        Public Const FechaTimbrado As String = "FechaTimbrado"
        Public Const Origen As String = "Origen"
        Public Const uuid As String = "UUID"
        Public Const Serie As String = "Serie"
        Public Const Folio As String = "Folio"
        Public Const RFCEmisor As String = "RFCEmisor"
        Public Const RFCReceptor As String = "RFCReceptor"
        Public Const RazonSocialEmisor As String = "RazonSocialEmisor"
        Public Const RazonSocialReceptor As String = "RazonSocialReceptor"
        Public Const Subtotal As String = "Subtotal"
        Public Const Iva As String = "Iva"
        Public Const Total As String = "Total"
        Public Const XML As String = "Xml"
        Public Const TipoComprobante As String = "TipoComprobante"
        Public Const Moneda As String = "Moneda"
    End Class
End Class
End Namespace
