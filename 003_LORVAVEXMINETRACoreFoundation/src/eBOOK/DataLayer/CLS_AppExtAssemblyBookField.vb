Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK

Namespace eBOOK.DataLayer
''' <summary>
''' Pairs a project field with the book field it fills, together with the section type involved and
''' its documentation.
''' </summary>
Public Class CLS_AppExtAssemblyBookField
    ''' <summary>
    ''' Campo del proyecto
    ''' </summary>
    Public Property AssemblyField As String = String.Empty

    ''' <summary>
    ''' Campo del Libro
    ''' </summary>
    Public Property BookField As String = String.Empty

    ''' <summary>
    ''' Tipo de la sección involucrada
    ''' </summary>
    Public Property SectionType As ModEnums.eSectionType

    ''' <summary>
    ''' Documentación del campo
    ''' </summary>
    Public Property FieldDocumentation As String = String.Empty
End Class
End Namespace
