' The name-search reply of the citizen-lookup service: the list of citizens it found.
' Its one use is BusquedaPorNombreResponse.return.
Namespace WSConsultaCiudadano

    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.registrocivil.gob.ec")>
    Public Class ciudadanos

        <System.Xml.Serialization.XmlElementAttribute("ciudadano", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property ciudadano As ciudadano()
    End Class
End Namespace
