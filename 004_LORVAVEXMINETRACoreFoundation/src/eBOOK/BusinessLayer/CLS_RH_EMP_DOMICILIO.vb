' Names a second internal book through a constant, a shared function and an instance property that
' each repeat the same literal. GetTemplateFieldStruct builds a new collection on each call
' holding two required free-text fields, Nro_Emp and Tip_Domicilio, in one column at X = 5. They
' sit at Y = 5 and 25 with TabIndex 0 and 4, following the layout steps of the other books. A
' build failure is written to the console and rethrown.
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.Data_Layer
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace eBook.BusinessLayer
Public Class CLS_RH_EMP_DOMICILIO
    Inherits CLS_InternalBook

    ''' <summary>
    ''' Must match the literals in getBookName and BookName, which repeat it instead of reading it.
    ''' </summary>
    Public Const m_BookName As String = "RH_EmpDom_Sist"

    Public Shared Function getBookName() As String
        Return "RH_EmpDom_Sist"
    End Function

    Public ReadOnly Property BookName As String
        Get
            Return "RH_EmpDom_Sist"
        End Get
    End Property

    ''' <summary>
    ''' Returns a new two-entry collection each time, so changes made by one caller do not reach
    ''' another.
    ''' </summary>
    Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        Dim template_work As CLS_Template_Fields
        Dim template As CLS_Template_Field_Collection = Nothing

        Try
            Dim listTemplates = New CLS_Template_Field_Collection
            Dim julio As New CLS_Template_Fields
            template_work = julio

            template_work.Coord_X = 5
            template_work.Coord_Y = 5
            template_work.Description = "Nro_Emp"
            template_work.FieldName = "Nro_Emp"
            template_work.FieldType = "var"
            template_work.isMandatory = True
            template_work.Length = 50
            template_work.Letter = String.Empty
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 0
            listTemplates.Add(template_work)

            Dim julio2 As New CLS_Template_Fields
            template_work = julio2
            template_work.Coord_X = 5
            template_work.Coord_Y = 25
            template_work.Description = "Tip_Domicilio"
            template_work.FieldName = "Tip_Domicilio"
            template_work.FieldType = "var"
            template_work.isMandatory = True
            template_work.Length = 50
            template_work.Letter = String.Empty
            template_work.Read_Only = False
            template_work.SectionType = "E"c
            template_work.TabIndex = 4
            listTemplates.Add(template_work)

            ' Assigned only after both Adds succeed. On failure the rethrow means Nothing is never
            ' returned.
            template = listTemplates
        Catch ex As Exception
            Console.WriteLine("Error inesperado, " + ex.Message)
            Throw ex
        End Try

        Return template
    End Function

End Class
End Namespace
