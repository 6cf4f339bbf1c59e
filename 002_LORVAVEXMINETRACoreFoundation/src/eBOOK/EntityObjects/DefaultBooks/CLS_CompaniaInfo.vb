' Company record whose RFC is normalized on read: the setter keeps the raw text in _rfc and the
' getter passes it through ParseRfcString each time. Besides the RFC it holds names, a phone and a
' nested CLS_DomicilioInfo that is created along with the object. FieldName lists more keys than
' the class has properties; address parts such as Calle and Pais have no property here.
Namespace eBook.EntityObjects.DefaultBooks
    ' CLASE BASADA EN LA TABLA COMPANIA DE SISTEMA 207

    Public Class CLS_CompaniaInfo

        Public Class FieldName
            Public Const Id As String = "NUM_DOC"
            Public Const Calle As String = "Calle"
            Public Const Colonia As String = "Colonia"
            Public Const CodigoPostal As String = "CodigoPostal"
            Public Const Fax As String = "Fax"
            Public Const Localidad As String = "Localidad"
            Public Const Municipio As String = "Municipio"
            Public Const NoExterior As String = "NoExterior"
            Public Const NoInterior As String = "NoInterior"
            Public Const NombreComercial As String = "NombreComercial"
            Public Const RazonSocial As String = "RazonSocial"
            Public Const Referencia As String = "Referencia"
            Public Const RFC As String = "RFC"
            Public Const Estado As String = "Estado"
            Public Const Telefono1 As String = "Telefono"
            Public Const Telefono2 As String = "Telefono2"
            Public Const Web As String = "Web"
            Public Const Correo As String = "Correo"
            Public Const Pais As String = "Pais"
        End Class

        Public Property Id As Integer = 0

        ''' <summary>
        ''' Starts as String.Empty, so Rfc reads empty rather than Nothing unless it is set to
        ''' Nothing.
        ''' </summary>
        Private _rfc As String = String.Empty

        ''' <summary>
        ''' Registro Federal de Causantes de la compañía
        ''' </summary>
        ''' <returns></returns>
        Public Property Rfc As String
            Get
                ' Example: a stored " abc-12 3 " is trimmed to "abc-12 3", loses the hyphen to
                ' give "abc12 3", then loses the space and reads back as "abc123"; letter case is
                ' left as is.
                Return ParseRfcString(_rfc)
            End Get
            Set(value As String)
                _rfc = value
            End Set
        End Property

        Public Property NombreComercial As String = String.Empty

        Public Property RazonSocial As String = String.Empty

        Public Property DomicilioFical As New CLS_DomicilioInfo

        Public Property Telefono As String = String.Empty

        ''' <summary>
        ''' Devuelve un RFC limpio sin guiones ni espacios
        ''' </summary>
        ''' <param name="Rfc"></param>
        ''' <returns></returns>
        Public Function ParseRfcString(ByVal Rfc As String) As String
            ' Returning the input first means Nothing or an empty string comes back unchanged;
            ' only hyphens and plain spaces are removed, so other characters inside the text, such
            ' as tabs, stay.
            ParseRfcString = Rfc
            If Not String.IsNullOrEmpty(Rfc) Then
                ParseRfcString = Rfc.Trim
                ParseRfcString = Replace(ParseRfcString, "-", String.Empty)
                ParseRfcString = Replace(ParseRfcString, " ", String.Empty)
            End If
        End Function

    End Class


End Namespace
