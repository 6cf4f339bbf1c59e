' Names the book "RH_Inst_Sist" as a CLS_InternalBook and describes its entry form as three CHAR
' fields: mandatory f_id_inst of length 50, then optional f_nom_inst and f_descripcion of length
' 250. The key is exposed through the constant, the shared getBookName and the instance BookName.
' GetTemplateFieldStruct is shared and returns a newly built collection per call; each With block
' creates the next field object before it closes, and the following With fills it.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer
Public Class CLS_RH_Inst
    Inherits CLS_InternalBook

    ''' <summary>
    ''' The same constant backs getBookName and BookName, so the key is edited only here.
    ''' </summary>
    Public Const m_BookName As String = "RH_Inst_Sist"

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
                .Description = "Id. Institucion"
                .FieldName = "f_id_inst"
                .FieldType = "CHAR"
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 0
                tColl.Add(f)

                ' A With block keeps the object it was opened on, so pointing f at a new object
                ' here leaves the rest of this block on the first field; the next With f then
                ' works on x.
                Dim x As New CLS_Template_Fields
                f = x
            End With
            ' Second field sits one step below the first: Coord_Y 25, TabIndex 4.
            With f
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Nombre de la institución"
                .FieldName = "f_nom_inst"
                .FieldType = "CHAR"
                .isMandatory = False
                .Length = 250
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 4
                tColl.Add(f)

                ' Same hand-off as above: the first field is already added, and y becomes the
                ' target of the next With.
                Dim y As New CLS_Template_Fields
                f = y
            End With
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

            retColl = tColl
        Catch ex As Exception
            ' Logs and rethrows, so the method returns the full collection or throws.
            Console.WriteLine("GetStruct" & ex.Message)
            Throw ex
        End Try
        Return retColl
    End Function

End Class
End Namespace
