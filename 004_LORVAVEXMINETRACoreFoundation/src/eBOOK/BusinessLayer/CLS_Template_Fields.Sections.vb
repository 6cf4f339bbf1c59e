Namespace eBook.BusinessLayer
    Partial Public Class CLS_Template_Fields
        ''' <summary>
        ''' Codes of the section a template field belongs to, as SectionType holds them.
        ''' </summary>
        Public NotInheritable Class eSectionType
            Public Const Encabezado As Char = "E"c
        End Class
    End Class
End Namespace
