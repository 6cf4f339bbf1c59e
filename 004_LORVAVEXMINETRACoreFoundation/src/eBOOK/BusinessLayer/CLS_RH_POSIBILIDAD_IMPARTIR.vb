' Names the book "RH_PosImp_Sist" as a CLS_InternalBook and describes its entry form as four
' mandatory fields. Three are 50-length CHAR keys: f_cve_puesto, f_cve_tipo_nom and
' f_clave_materia. The fourth is the BOOL field f_confirma. The key is exposed through the
' constant, the shared getBookName and the instance BookName. GetTemplateFieldStruct is shared and
' builds fresh field objects on every call, laid out in one column at x = 5 with Coord_Y stepping
' by 20 and TabIndex by 4.
Namespace eBook.BusinessLayer
Public Class CLS_RH_POSIBILIDAD_IMPARTIR
    Inherits CLS_InternalBook

    ''' <summary>
    ''' Both getBookName and BookName return this constant, so shared and instance callers get the
    ''' same key.
    ''' </summary>
    Public Const m_BookName As String = "RH_PosImp_Sist"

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
            ' A new collection is built on each call, so callers can change the returned fields
            ' without affecting other callers.
            Dim tColl As New CLS_Template_Field_Collection
            Dim _tSec As New CLS_Template_Fields
            f = _tSec

            With f
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Clave del puesto"
                .FieldName = "f_cve_puesto "
                .FieldType = "CHAR"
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
                .Description = "Clave tipo nombramiento"
                .FieldName = "f_cve_tipo_nom"
                .FieldType = "CHAR"
                .isMandatory = True
                .Length = 50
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
                .Description = "Clave materia"
                .FieldName = "f_clave_materia"
                .FieldType = "CHAR"
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 8
                tColl.Add(f)

            End With

            Dim z As New CLS_Template_Fields
            f = z
            With f
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Confirma"
                .FieldName = "f_confirma"
                ' Across the fields in these books, this is the only one with type BOOL; it still
                ' carries Length 50 like the CHAR fields.
                .FieldType = "BOOL"
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 12
                tColl.Add(f)
            End With

            ' Reached only after all four fields have been added; an exception skips it and leaves
            ' through the rethrow.
            retColl = tColl
        Catch ex As Exception
            ' Logs the message to the console, then rethrows, so a failure never produces a
            ' partial or Nothing result.
            Console.WriteLine("GetStruct" & ex.Message)
            Throw ex
        End Try
        Return retColl
    End Function

End Class
End Namespace
