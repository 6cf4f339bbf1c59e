Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization

Namespace BusinessLayer
''' <summary>
''' Clase para administrar diferentes funcionalidades y accesos a documentos XML
''' </summary>
Public Class CLS_Xml


    ''' <summary>
    ''' Obtiene el documento XML en formato string para guardarse en la Base de Datos
    ''' </summary>
    ''' <param name="XMLPath">Ruta del documento XML</param>
    ''' <returns>XML Plain Text, si no Nothing</returns>
    Public Shared Function GetXMLString(XMLPath As String, Optional ByRef ErrorMessage As String = "") As String
        ' Never throws. Any failure, including a missing file, returns Nothing and puts the reason
        ' in ErrorMessage.
        Try
            'Verificar que el archivo XML exista
            If (Not String.IsNullOrEmpty(XMLPath) AndAlso IO.File.Exists(XMLPath)) Then
                'Crear el objeto de XML
                Dim xmlDocument As XmlDocument
                'Create an XML document object
                xmlDocument = New XmlDocument

                'Load the file into your XML document
                xmlDocument.Load(XMLPath)
                ' Initialize a StringWriter.
                Dim stringWriter As New StringWriter()
                ' Initialize an XmlTextWriter using a StringWriter.
                Dim xmlTextWriter As New XmlTextWriter(stringWriter)

                ' The xmlTextWriter now takes care of writing the xmlDocument to the StringWriter.
                xmlDocument.WriteTo(xmlTextWriter)
                'Return the StringWriter
                Return stringWriter.ToString

            Else
                ' Thrown only to reach the catch below, so an empty path or missing file ends up
                ' in ErrorMessage.
                Throw New Exception("No se pudo leer el documento XML.")
            End If
        Catch ex As Exception
            ErrorMessage = ex.Message
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Decodes as UTF-8 regardless of the XML declaration. A byte-order mark is kept as a leading
    ''' character, and Nothing throws.
    ''' </summary>
    Public Shared Function GetXMLString(XMLBytes() As Byte) As String
        Dim EncodeTo As New System.Text.UTF8Encoding
        Return EncodeTo.GetString(XMLBytes)
    End Function

    ''' <summary>
    ''' Guarda un texto en formato XML en un archivo
    ''' </summary>
    Public Shared Function WriteXMLString(FullFileName As String, XMLString As String) As Boolean
        Try
            Dim document = New XmlDocument()
            ' Leading whitespace is trimmed because LoadXml rejects anything before the XML
            ' declaration. A Nothing XMLString fails here and is rethrown as the message below.
            document.LoadXml(XMLString.Trim)
            document.Save(FullFileName)
            Return True
        Catch ex As Exception
            Dim errMsg As String = String.Format("Ocurrió un error al guardar el documento XML. Err: {0}", ex.Message)
            Console.WriteLine(errMsg)
            Throw New Exception(errMsg)
        End Try

    End Function

    ''' <summary>
    ''' Obtiene la propiedad del XMLAttribute
    ''' </summary>
    ''' <param name="Document">Document de XmlDocument</param>
    ''' <param name="AttributeName">Nombre de la propiedad</param>
    ''' <returns>New XmlAttribute</returns>
    Function GetDocumentAttribute(Document As XmlDocument, AttributeName As String) As XmlAttribute
        ' Throws ArgumentException only when Document is Nothing or AttributeName is empty. When
        ' the root has no matching attribute, the result is Nothing. Names are compared
        ' case-insensitively.
        GetDocumentAttribute = Nothing
        If Not (Document Is Nothing) Then
            If Not (String.IsNullOrEmpty(AttributeName)) Then
                ' Count is converted to Boolean, so any nonzero count passes.
                If Not (Document.DocumentElement Is Nothing) AndAlso
                   Not (Document.DocumentElement.Attributes Is Nothing) AndAlso
                    Document.DocumentElement.Attributes.Count Then

                    For Each attr As XmlAttribute In Document.DocumentElement.Attributes
                        If String.Compare(AttributeName, attr.Name, True) = 0 Then
                            Return attr
                        End If
                    Next

                End If
                Exit Function
            End If
        End If

        Throw New ArgumentException("Error al buscar la propiedad del XML. Err:Argumentos mal informados")

    End Function

    ''' <summary>
    ''' Reads only the first element named NodeName anywhere in the document; the tag match is
    ''' case-sensitive, the attribute match is not. Returns an empty string when absent, and throws
    ''' when Document is Nothing or either name is empty.
    ''' </summary>
    Function GetAttributeFromNode(Document As XmlDocument, NodeName As String, AttributeName As String) As String
        Dim Attribute As String = String.Empty
        If Not (Document Is Nothing) Then
            If Not (String.IsNullOrEmpty(NodeName)) AndAlso Not (String.IsNullOrEmpty(AttributeName)) Then
                Dim nodes As XmlNodeList

                nodes = Document.GetElementsByTagName(NodeName)
                If (Not nodes Is Nothing) AndAlso
                   (nodes.Count > 0) AndAlso
                   Not (nodes.Item(0).Attributes Is Nothing) AndAlso
                    nodes.Item(0).Attributes.Count Then

                    For Each attr As XmlAttribute In nodes.Item(0).Attributes
                        If String.Compare(AttributeName, attr.Name, True) = 0 Then
                            Return attr.Value
                        End If
                    Next

                End If
                Return Attribute
            End If
        End If
        Throw New Exception("Error al buscar la propiedad del XML. Err:Argumentos mal informados")
    End Function

    ''' <summary>
    ''' Escapa un código XML
    ''' </summary>
    ''' <param name="XMLString">String en formato XML</param>
    ''' <returns>String escapado</returns>
    ''' <remarks>Substitutes the Ampersand, less than, and greater than signs for 
    ''' their XML/XHTML equivalents
    ''' </remarks>
    Public Shared Function XMLScape(ByVal XMLString As String) As String

        'Function variables
        Dim retVal As String = String.Empty
        ' Only <, > and & are replaced; quotes pass through, so the result fits element text
        ' rather than a quoted attribute. Existing entities are escaped again, e.g. a<b&lt;
        ' becomes a&lt;b&amp;lt;. A Nothing input throws.
        Dim curChar As String
        Dim teststr As String = String.Empty

        'The following statement substitutes the Ampersand, less than, 
        'and greater than signs for their XML/XHTML equivalents,
        'Which avoids breaking XML applications such as feeds reads
        For i As Integer = 0 To XMLString.Length() - 1
            curChar = XMLString.Chars(i)
            Select Case curChar
                Case "<" : retVal = "&lt;"
                Case ">" : retVal = "&gt;"
                Case "&" : retVal = "&amp;"
                Case Else : retVal = curChar
            End Select
            teststr = teststr & retVal
        Next i

        ' Return the modified string.
        XMLScape = teststr

    End Function

    ''' <summary>
    ''' Deserializar un código en formato XML a un objeto
    ''' </summary>
    ''' <param name="XmlString">String con el objeto serializado</param>
    ''' <param name="Obj">Tipo de Genérico que se va a generar, ej: GetType(FileStream)</param>
    ''' <returns>FileStream u Object (Depende del valor que se haya Wrapped, ej: FileStream)</returns>
    Public Shared Function DeserializeXmlIntoObject(ByVal XmlString As String, ByVal Obj As Type) As Object
        ' Returns Nothing for blank text or a missing type. The text is turned into UTF-8 bytes
        ' before parsing, and parse errors are rethrown with only their message.
        Try
            If Not (String.IsNullOrWhiteSpace(XmlString)) AndAlso Not (Obj Is Nothing) Then
                Dim serializer As XmlSerializer, result As Object
                Using stream As New MemoryStream(Text.Encoding.UTF8.GetBytes(XmlString))
                    serializer = New XmlSerializer(Obj)
                    result = serializer.Deserialize(stream)
                End Using
                Return result
            End If
            Return Nothing
        Catch ex As Exception
            Throw New Exception(String.Format("No se pudo deserializar el archivo XML. Err: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Serializar un Objeto a formato XML para guardarlo en un archivo XML u otro medio disponible de entrada, salida de información
    ''' </summary>
    ''' <param name="Obj">Objeto a serializar</param>
    ''' <returns>Un string en formato XML con las propiedades del objeto serializado</returns>
    Public Shared Function SerializeObjectIntoXml(Obj As Object) As String
        ' Returns Nothing for a Nothing object. StreamWriter with Encoding.UTF8 writes a
        ' byte-order mark and GetString keeps it, so the returned text starts with that character.
        Try
            If Not (Obj Is Nothing) Then
                Using Strm As MemoryStream = New MemoryStream()
                    Using stream As StreamWriter = New StreamWriter(Strm, Text.Encoding.UTF8)
                        Dim xmlQuery = New XmlSerializer(Obj.GetType())
                        xmlQuery.Serialize(stream, Obj)
                        Return Text.Encoding.UTF8.GetString(Strm.ToArray())
                    End Using
                End Using
            End If
            Return Nothing
        Catch ex As Exception
            Throw New Exception(String.Format("No se pudo serializar el archivo XML. Err: {0}", ex.Message))
        End Try
    End Function

End Class
End Namespace
