Namespace Welravia.EntityObjects
    Public Class CLS_MenuOptionInfo
        ''' <summary>
        ''' Identifuica el ID primario de la entidad
        ''' </summary>
        Property Id As Integer

        ''' <summary>
        ''' Identifica el ID del opcion padre
        ''' </summary>
        Property MenuId As Integer

        ''' <summary>
        ''' Identifica el tipo de item minetra
        ''' </summary>

        Property ItemType As Integer

        ''' <summary>
        ''' Identifica la ruta del archivo
        ''' </summary>
        Property FileFullPath As String = String.Empty


        ''' <summary>
        ''' Identifica el texto corto del menu option
        ''' </summary>
        Property ShortDescription As String = String.Empty

        ''' <summary>
        ''' Identifica el texto largo del menu option 
        ''' </summary>

        Property LongDescription As String = String.Empty

        ''' <summary>
        ''' Identifica los parametros de ejecucion del archuvo
        ''' </summary>

        Property Parameters As String = String.Empty

        Property Icon As Byte()
        ''' <summary>
        ''' Now.Date is read when the object is built, so this holds that day at midnight with no
        ''' time part, not the real creation time.
        ''' </summary>
        Property CreationDate As Date = Now.Date
        Property ModificationDate As Date = Now.Date

        Property CreationUser As String = String.Empty

        Property ModificationUser As String = String.Empty

        Property FileDate As Date = Now.Date

        Property FileSize As Integer

        Property FileData As Byte()

        Property UrlDocumentation As String = String.Empty

        ''' <summary>
        ''' Unlike the other strings this has no initializer, so it is Nothing until assigned.
        ''' </summary>
        Property ProgramCode As String


        Property Clave As String = String.Empty

        ''' <summary>
        ''' Column names for loading and saving. ItemType uses the constant TypeId ("Tipo01"). Icon,
        ''' the dates, the users, FileSize and FileData have no column constant here.
        ''' </summary>
        Class FieldName : Public Const Id As String = "Id" : Public Const MenuId As String = "IdPadre01" : Public Const TypeId As String = "Tipo01" : Public Const ShortDescription As String = "DescCt01" : Public Const LongDescription As String = "DescLg01" : Public Const Parameters As String = "Param01" : Public Const UrlDocumentation As String = "UrlDocumentation" : Public Const FileFullPath As String = "archivo01" : Public Const ProgramCode As String = "ProgramCode" : Public Const Clave As String = "Clave01" : End Class
    End Class
End Namespace
