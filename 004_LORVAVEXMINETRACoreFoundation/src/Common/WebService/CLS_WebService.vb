
''' <summary>
''' Calls a method of an ASMX web service by hand-built SOAP 1.1 messages. The address of the service
''' named in the constructor is read from the application settings (appSettings key = that name);
''' without one, or when the server cannot be reached, Invoke reports the failure in
''' ResponseExceptionInfo and no response text.
''' </summary>
Public Class CLS_WebService

    Public Class SOAP
        Private Const ServiceNamespace As String = "http://tempuri.org/"
        Private ReadOnly m_ServiceName As String

        Public Sub New(ByVal ServiceName As String)
            m_ServiceName = ServiceName
        End Sub

        Public Class WsRequestInfo
            Public Property SoapAction As String
            Public Property MethodName As String
            Public Property Params As Dictionary(Of String, String)
            Public Property HeaderName As String
            Public Property HeaderParams As Dictionary(Of String, String)
        End Class

        Public Class WsExceptionInfo
            Public Property Status As String
            Public Property Message As String
        End Class

        Public Class WsResponseInfo
            Public Property StatusCode As Integer
            Public Property ResponseString As String
            Public Property ResponseExceptionInfo As WsExceptionInfo
        End Class

        Public Function Invoke(ByVal Request As WsRequestInfo) As WsResponseInfo
            Dim result As New WsResponseInfo
            Dim url As String = System.Configuration.ConfigurationManager.AppSettings(m_ServiceName)
            If String.IsNullOrWhiteSpace(url) Then
                result.ResponseExceptionInfo = New WsExceptionInfo With {.Status = "NoEndpoint", .Message = String.Format("No address is configured for the service {0}.", m_ServiceName)}
                Return result
            End If
            Try
                Dim http As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
                http.Method = "POST"
                http.ContentType = "text/xml; charset=utf-8"
                http.Headers.Add("SOAPAction", """" & Request.SoapAction & """")
                Dim body As Byte() = Encoding.UTF8.GetBytes(BuildEnvelope(Request))
                Using stream = http.GetRequestStream()
                    stream.Write(body, 0, body.Length)
                End Using
                Using response As HttpWebResponse = CType(http.GetResponse(), HttpWebResponse)
                    result.StatusCode = CInt(response.StatusCode)
                    Using reader As New IO.StreamReader(response.GetResponseStream())
                        result.ResponseString = ReadResult(reader.ReadToEnd(), Request.MethodName)
                    End Using
                End Using
            Catch ex As WebException
                Dim failed = TryCast(ex.Response, HttpWebResponse)
                If failed IsNot Nothing Then result.StatusCode = CInt(failed.StatusCode)
                result.ResponseExceptionInfo = New WsExceptionInfo With {.Status = ex.Status.ToString(), .Message = ex.Message}
            End Try
            Return result
        End Function

        Private Shared Function BuildEnvelope(ByVal Request As WsRequestInfo) As String
            Dim doc As New XmlDocument
            Const soapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
            Dim envelope = doc.AppendChild(doc.CreateElement("soap", "Envelope", soapNs))
            If Not String.IsNullOrEmpty(Request.HeaderName) Then
                Dim header = envelope.AppendChild(doc.CreateElement("soap", "Header", soapNs))
                AddElement(doc, header, Request.HeaderName, Request.HeaderParams)
            End If
            Dim body = envelope.AppendChild(doc.CreateElement("soap", "Body", soapNs))
            AddElement(doc, body, Request.MethodName, Request.Params)
            Return doc.OuterXml
        End Function

        Private Shared Sub AddElement(ByVal doc As XmlDocument, ByVal parent As XmlNode, ByVal name As String, ByVal values As Dictionary(Of String, String))
            Dim element = parent.AppendChild(doc.CreateElement(name, ServiceNamespace))
            If values Is Nothing Then Return
            For Each pair In values
                element.AppendChild(doc.CreateElement(pair.Key, ServiceNamespace)).InnerText = pair.Value
            Next
        End Sub

        ''' <summary>
        ''' The text of the method's Result element (for a DataSet result, its XML).
        ''' </summary>
        Private Shared Function ReadResult(ByVal responseXml As String, ByVal methodName As String) As String
            Dim doc As New XmlDocument
            doc.LoadXml(responseXml)
            Dim nodes = doc.GetElementsByTagName(methodName & "Result", ServiceNamespace)
            If nodes.Count = 0 Then Return String.Empty
            Return If(nodes(0).HasChildNodes AndAlso nodes(0).FirstChild.NodeType = XmlNodeType.Element, nodes(0).InnerXml, nodes(0).InnerText)
        End Function
    End Class
End Class
