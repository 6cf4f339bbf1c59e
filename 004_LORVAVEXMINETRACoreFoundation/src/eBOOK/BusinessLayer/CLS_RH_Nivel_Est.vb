' Names the book "RH_Nivel_Est_Sist" as a CLS_InternalBook and describes its entry form as four
' CHAR fields. Only f_id_nivel is mandatory. The name and description fields take length 250,
' while the key and f_siglas take length 50. Callers read the key through the constant, the shared
' getBookName or the instance BookName. The shared GetTemplateFieldStruct builds a new collection
' each time, adding fields top to bottom with tab order matching their position.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer
Public Class CLS_RH_Nivel_Est
    Inherits CLS_InternalBook

    ''' <summary>
    ''' getBookName and BookName both return this constant, so the key is edited only here.
    ''' </summary>
    Public Const m_BookName As String = "RH_Nivel_Est_Sist"

    Public Shared Function getBookName() As String
        Return m_BookName
    End Function

    Public ReadOnly Property BookName As String
        Get
            Return m_BookName
        End Get
    End Property


    Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        Dim retColl As CLS_Template_Field_Collection = Nothing
        Dim f As CLS_Template_Fields
        Try
            Dim tColl As New CLS_Template_Field_Collection
            Dim _tSec As New CLS_Template_Fields
            f = _tSec
            With f
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Id. del nivel estudio"
                .FieldName = "f_id_nivel"

                .FieldType = "CHAR"
                ' The only mandatory field in this book; the other three set isMandatory to False.
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 0
                tColl.Add(f)

            End With
            Dim x As New CLS_Template_Fields
            f = x
            With f
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Nombre del nivel de estudio"
                .FieldName = "f_nom_nivel"

                .FieldType = "CHAR"
                .isMandatory = False
                .Length = 250
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 4
                tColl.Add(f)

            End With
            Dim y As New CLS_Template_Fields
            f = y
            With f
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Descripcion"
                .FieldName = "f_descripcion"

                .FieldType = "CHAR"
                .isMandatory = False
                .Length = 250
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 8
                tColl.Add(f)

            End With
            ' Fourth field: Coord_Y = 5 + 20 × 3 = 65 and TabIndex = 4 × 3 = 12.
            Dim z As New CLS_Template_Fields
            f = z
            With f
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Siglas del nivel de estudio"
                .FieldName = "f_siglas"

                .FieldType = "CHAR"
                .isMandatory = False
                ' The siglas field keeps length 50, the same as the key, unlike the 250 used for
                ' the name and description.
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 12
                tColl.Add(f)


            End With

            retColl = tColl
        Catch ex As Exception
            ' Logs and rethrows, so the method either returns all four fields or throws.
            Console.WriteLine("GetStruct" & ex.Message)
            Throw ex
        End Try
        Return retColl
    End Function

End Class
End Namespace
