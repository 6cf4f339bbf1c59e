' Declares a WCF SOAP client for three lookup operations: by NUI, by NUI together with
' IndividualDactilar, and by names, ages and sex. Each operation has a request message class and a
' response message class, and ConsultaCiudadanoClient sends them over a ClientBase channel.
' Callers either fill a request object and call the overload that takes it, or call the flat
' overload with one argument per field. The flat overload builds the request, sends it through the
' same path and returns only the response's single return member. Every request carries
' institution, agency, user and password fields ahead of its search fields.
Namespace WSConsultaCiudadano

    ''' <summary>
    ''' This is the service contract the channel is built from. Renaming an operation, or changing
    ''' its Action or ReplyAction strings, changes the SOAP action headers, which must match what
    ''' the service expects or calls fail.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute()>  _
    Public Interface ConsultaCiudadano

        ''' <summary>
        ''' Lookup by NUI with the extra IndividualDactilar field; its response carries one
        ''' ciudadano.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute([Action]:="http://tempuri.org/ConsultaCiudadano/BusquedaPorNuiIndividual", ReplyAction:="http://tempuri.org/ConsultaCiudadano/BusquedaPorNuiIndividualResponse")>  _
        Function BusquedaPorNuiIndividual(ByVal request As BusquedaPorNuiIndividual) As BusquedaPorNuiIndividualResponse

        ''' <summary>
        ''' Lookup by NUI alone; its response carries one ciudadano, the same type as the call
        ''' above.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute([Action]:="http://tempuri.org/ConsultaCiudadano/BusquedaPorNui", ReplyAction:="http://tempuri.org/ConsultaCiudadano/BusquedaPorNuiResponse")>  _
        Function BusquedaPorNui(ByVal request As BusquedaPorNui) As BusquedaPorNuiResponse

        ''' <summary>
        ''' Search by names, ages and sex; its response carries a ciudadanos value rather than a
        ''' single ciudadano.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute([Action]:="http://tempuri.org/ConsultaCiudadano/BusquedaPorNombre", ReplyAction:="http://tempuri.org/ConsultaCiudadano/BusquedaPorNombreResponse")>  _
        Function BusquedaPorNombre(ByVal request As BusquedaPorNombre) As BusquedaPorNombreResponse
    End Interface

    ''' <summary>
    ''' Request body for BusquedaPorNuiIndividual. IsWrapped makes the members travel inside one
    ''' wrapper element named by WrapperName. The Order values fix their sequence, so reordering or
    ''' renumbering members changes the message the service receives.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="BusquedaPorNuiIndividual", WrapperNamespace:="http://www.registrocivil.gob.ec", IsWrapped:=true)>  _
    Public Class BusquedaPorNuiIndividual

        ''' <summary>
        ''' The four leading members, institution, agency, user and password, sit at orders 0 to 3
        ''' in every request class of this file, so the service finds them in the same position for
        ''' each operation.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://www.registrocivil.gob.ec", [Order]:=0)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public CodigoInstitucion As String

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://www.registrocivil.gob.ec", [Order]:=1)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public CodigoAgencia As String

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://www.registrocivil.gob.ec", [Order]:=2)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Usuario As String

        ''' <summary>
        ''' Usuario and Contrasenia are body members, not WCF client credentials, so they are set on
        ''' each request rather than once on the client.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://www.registrocivil.gob.ec", [Order]:=3)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Contrasenia As String

        ''' <summary>
        ''' NUI and IndividualDactilar are plain strings. No format or length is checked on the
        ''' client, so a bad value only shows in whatever the service returns.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://www.registrocivil.gob.ec", [Order]:=4)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public NUI As String

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://www.registrocivil.gob.ec", [Order]:=5)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public IndividualDactilar As String

        ''' <summary>
        ''' The parameterless constructor lets the serializer and callers create an instance and
        ''' fill members one by one, as the client's flat overloads do.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Assigns every member from the parameter of the same name. Me. is needed because each
        ''' parameter shadows its field.
        ''' </summary>
        Public Sub New(ByVal CodigoInstitucion As String, ByVal CodigoAgencia As String, ByVal Usuario As String, ByVal Contrasenia As String, ByVal NUI As String, ByVal IndividualDactilar As String)
            MyBase.New
            Me.CodigoInstitucion = CodigoInstitucion
            Me.CodigoAgencia = CodigoAgencia
            Me.Usuario = Usuario
            Me.Contrasenia = Contrasenia
            Me.NUI = NUI
            Me.IndividualDactilar = IndividualDactilar
        End Sub
    End Class

    ''' <summary>
    ''' Response wrapper for BusquedaPorNuiIndividual; the single member at order 0 holds the
    ''' result.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="BusquedaPorNuiIndividualResponse", WrapperNamespace:="http://www.registrocivil.gob.ec", IsWrapped:=true)>  _
    Public Class BusquedaPorNuiIndividualResponse

        ''' <summary>
        ''' [return] is bracketed because Return is a Visual Basic keyword. The member name is what
        ''' maps to the result element in the reply.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://www.registrocivil.gob.ec", [Order]:=0)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As ciudadano

        ''' <summary>
        ''' If the reply carries no result element, [return] stays Nothing, and the flat client
        ''' overloads pass that straight to their callers.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal [return] As ciudadano)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class

    ''' <summary>
    ''' Same as BusquedaPorNuiIndividual without IndividualDactilar, so it has five members at
    ''' orders 0 to 4 and a five-argument constructor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="BusquedaPorNui", WrapperNamespace:="http://www.registrocivil.gob.ec", IsWrapped:=true)>  _
    Public Class BusquedaPorNui

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://www.registrocivil.gob.ec", [Order]:=0)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public CodigoInstitucion As String

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://www.registrocivil.gob.ec", [Order]:=1)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public CodigoAgencia As String

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://www.registrocivil.gob.ec", [Order]:=2)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Usuario As String

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://www.registrocivil.gob.ec", [Order]:=3)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Contrasenia As String

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://www.registrocivil.gob.ec", [Order]:=4)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public NUI As String

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal CodigoInstitucion As String, ByVal CodigoAgencia As String, ByVal Usuario As String, ByVal Contrasenia As String, ByVal NUI As String)
            MyBase.New
            Me.CodigoInstitucion = CodigoInstitucion
            Me.CodigoAgencia = CodigoAgencia
            Me.Usuario = Usuario
            Me.Contrasenia = Contrasenia
            Me.NUI = NUI
        End Sub
    End Class

    ''' <summary>
    ''' Response wrapper for BusquedaPorNui, shaped exactly like BusquedaPorNuiIndividualResponse.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="BusquedaPorNuiResponse", WrapperNamespace:="http://www.registrocivil.gob.ec", IsWrapped:=true)>  _
    Public Class BusquedaPorNuiResponse

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://www.registrocivil.gob.ec", [Order]:=0)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As ciudadano

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal [return] As ciudadano)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class

    ''' <summary>
    ''' Request body for the name search: the shared four leading members at orders 0 to 3, followed
    ''' by seven search members at orders 4 to 10.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="BusquedaPorNombre", WrapperNamespace:="http://www.registrocivil.gob.ec", IsWrapped:=true)>  _
    Public Class BusquedaPorNombre

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://www.registrocivil.gob.ec", [Order]:=0)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public CodigoInstitucion As String

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://www.registrocivil.gob.ec", [Order]:=1)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public CodigoAgencia As String

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://www.registrocivil.gob.ec", [Order]:=2)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Usuario As String

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://www.registrocivil.gob.ec", [Order]:=3)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Contrasenia As String

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://www.registrocivil.gob.ec", [Order]:=4)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Apellido1 As String

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://www.registrocivil.gob.ec", [Order]:=5)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Apellido2 As String

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://www.registrocivil.gob.ec", [Order]:=6)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Nombre1 As String

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://www.registrocivil.gob.ec", [Order]:=7)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Nombre2 As String

        ''' <summary>
        ''' EdadInicio and EdadFinal travel as strings, so any range between them is neither parsed
        ''' nor checked here; the service sees exactly the text supplied.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://www.registrocivil.gob.ec", [Order]:=8)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public EdadInicio As String

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://www.registrocivil.gob.ec", [Order]:=9)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public EdadFinal As String

        ''' <summary>
        ''' Sexo is also a free string, with no client-side check of allowed values.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://www.registrocivil.gob.ec", [Order]:=10)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Sexo As String

        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Eleven parameters are assigned in declaration order. Since all are strings, swapping two
        ''' arguments at a call site still compiles and sends them in the wrong elements.
        ''' </summary>
        Public Sub New(ByVal CodigoInstitucion As String, ByVal CodigoAgencia As String, ByVal Usuario As String, ByVal Contrasenia As String, ByVal Apellido1 As String, ByVal Apellido2 As String, ByVal Nombre1 As String, ByVal Nombre2 As String, ByVal EdadInicio As String, ByVal EdadFinal As String, ByVal Sexo As String)
            MyBase.New
            Me.CodigoInstitucion = CodigoInstitucion
            Me.CodigoAgencia = CodigoAgencia
            Me.Usuario = Usuario
            Me.Contrasenia = Contrasenia
            Me.Apellido1 = Apellido1
            Me.Apellido2 = Apellido2
            Me.Nombre1 = Nombre1
            Me.Nombre2 = Nombre2
            Me.EdadInicio = EdadInicio
            Me.EdadFinal = EdadFinal
            Me.Sexo = Sexo
        End Sub
    End Class

    ''' <summary>
    ''' Response wrapper for the name search; unlike the other two, its [return] is typed
    ''' ciudadanos.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="BusquedaPorNombreResponse", WrapperNamespace:="http://www.registrocivil.gob.ec", IsWrapped:=true)>  _
    Public Class BusquedaPorNombreResponse

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://www.registrocivil.gob.ec", [Order]:=0)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As ciudadanos

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal [return] As ciudadanos)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class

    ''' <summary>
    ''' Sends the three operations over a channel that ClientBase builds for the ConsultaCiudadano
    ''' contract. No constructor is declared, so only the default one exists, and ClientBase reads
    ''' the endpoint for this contract from the application configuration. The caller owns the
    ''' instance: Close releases the channel, and after a fault the channel cannot be reused and
    ''' must be aborted.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class ConsultaCiudadanoClient
        Inherits System.ServiceModel.ClientBase(Of LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.ConsultaCiudadano)
        Implements LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.ConsultaCiudadano

        ''' <summary>
        ''' Explicit contract implementation. It hands the request to the channel, which serializes
        ''' it, sends it and blocks until the reply is deserialized. Service faults and
        ''' communication errors surface as exceptions from this call.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BusquedaPorNuiIndividual(ByVal request As LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNuiIndividual) As LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNuiIndividualResponse Implements LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.ConsultaCiudadano.BusquedaPorNuiIndividual
            Return MyBase.Channel.BusquedaPorNuiIndividual(request)
        End Function

        ''' <summary>
        ''' Flat overload: copies each argument into a new request, calls through the interface cast
        ''' so the send takes the same path as the overload above, and returns only the [return]
        ''' member. Example: BusquedaPorNuiIndividual(i, a, u, p, n, d) sends a request whose
        ''' members at orders 0 to 5 are i, a, u, p, n, d.
        ''' </summary>
        Public Function BusquedaPorNuiIndividual(ByVal CodigoInstitucion As String, ByVal CodigoAgencia As String, ByVal Usuario As String, ByVal Contrasenia As String, ByVal NUI As String, ByVal IndividualDactilar As String) As ciudadano
            Dim inValue As LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNuiIndividual = New LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNuiIndividual()
            inValue.CodigoInstitucion = CodigoInstitucion
            inValue.CodigoAgencia = CodigoAgencia
            inValue.Usuario = Usuario
            inValue.Contrasenia = Contrasenia
            inValue.NUI = NUI
            inValue.IndividualDactilar = IndividualDactilar
            ' Exceptions from the send propagate unchanged; nothing here catches or retries.
            Dim retVal As LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNuiIndividualResponse = CType(Me, LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.ConsultaCiudadano).BusquedaPorNuiIndividual(inValue)
            Return retVal.[return]
        End Function

        ''' <summary>
        ''' Forwards the five-member request to the channel, with the same blocking and exception
        ''' behaviour as BusquedaPorNuiIndividual above.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BusquedaPorNui(ByVal request As LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNui) As LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNuiResponse Implements LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.ConsultaCiudadano.BusquedaPorNui
            Return MyBase.Channel.BusquedaPorNui(request)
        End Function

        ''' <summary>
        ''' Flat overload for the NUI-only lookup: builds the request from five arguments and
        ''' returns the response's ciudadano.
        ''' </summary>
        Public Function BusquedaPorNui(ByVal CodigoInstitucion As String, ByVal CodigoAgencia As String, ByVal Usuario As String, ByVal Contrasenia As String, ByVal NUI As String) As ciudadano
            Dim inValue As LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNui = New LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNui()
            inValue.CodigoInstitucion = CodigoInstitucion
            inValue.CodigoAgencia = CodigoAgencia
            inValue.Usuario = Usuario
            inValue.Contrasenia = Contrasenia
            inValue.NUI = NUI
            Dim retVal As LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNuiResponse = CType(Me, LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.ConsultaCiudadano).BusquedaPorNui(inValue)
            Return retVal.[return]
        End Function

        ''' <summary>
        ''' Forwards the name-search request to the channel and returns the whole response wrapper.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BusquedaPorNombre(ByVal request As LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNombre) As LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNombreResponse Implements LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.ConsultaCiudadano.BusquedaPorNombre
            Return MyBase.Channel.BusquedaPorNombre(request)
        End Function

        ''' <summary>
        ''' Flat overload for the name search. It takes eleven string arguments in the same order as
        ''' the request's Order values and returns the ciudadanos from the response.
        ''' </summary>
        Public Function BusquedaPorNombre(ByVal CodigoInstitucion As String, ByVal CodigoAgencia As String, ByVal Usuario As String, ByVal Contrasenia As String, ByVal Apellido1 As String, ByVal Apellido2 As String, ByVal Nombre1 As String, ByVal Nombre2 As String, ByVal EdadInicio As String, ByVal EdadFinal As String, ByVal Sexo As String) As ciudadanos
            Dim inValue As LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNombre = New LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNombre()
            inValue.CodigoInstitucion = CodigoInstitucion
            inValue.CodigoAgencia = CodigoAgencia
            inValue.Usuario = Usuario
            inValue.Contrasenia = Contrasenia
            inValue.Apellido1 = Apellido1
            inValue.Apellido2 = Apellido2
            inValue.Nombre1 = Nombre1
            inValue.Nombre2 = Nombre2
            inValue.EdadInicio = EdadInicio
            inValue.EdadFinal = EdadFinal
            inValue.Sexo = Sexo
            ' As with the other flat overloads, the cast routes the call through the contract
            ' method, so any change to how requests are sent belongs there rather than here.
            Dim retVal As LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNombreResponse = CType(Me, LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.ConsultaCiudadano).BusquedaPorNombre(inValue)
            Return retVal.[return]
        End Function
    End Class
End Namespace
