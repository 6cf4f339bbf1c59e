' Defines a contract for documentation metadata: a link, a description, the author and creation
' date, and the last modifier and modification date.
Namespace Interfaces

    Public Interface iDocumentable
        Property UrlDocumentation As String
        Property ProgramadorAutor As String
        Property FechaCreacionFormulario As DateTime
        Property DescripcionFormulario As String
        Property ProgramadorUltimaModificacion As String
        Property FechaModificacionFormulario As DateTime

    End Interface


End Namespace
