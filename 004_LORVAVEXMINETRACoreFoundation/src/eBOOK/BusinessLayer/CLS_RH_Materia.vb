' Names the book "RH_Materia_Sist" as a CLS_InternalBook and describes its entry form as five CHAR
' fields stacked in one column. The first two, f_clave_materia and f_nom_materia, are mandatory
' with length 50. The next two are optional with length 250, and the last,
' f_clave_unidad_academica, is optional with length 50. The key is read through the constant, the
' shared getBookName or the instance BookName. GetTemplateFieldStruct is shared and builds a fresh
' collection on each call, adding the fields in display and tab order.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer
Public Class CLS_RH_Materia
    Inherits CLS_InternalBook

    ''' <summary>
    ''' Backing value for both getBookName and BookName, so both always report the same key.
    ''' </summary>
    Public Const m_BookName As String = "RH_Materia_Sist"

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
                .Description = "Clave de la materia "
                .FieldName = "f_clave_materia"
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
                .Description = "Nombre de la materia"
                .FieldName = "f_nom_materia"
                .FieldType = "CHAR"
                ' The name is mandatory like the key, but its length is 50 rather than the 250
                ' given to the optional descriptive fields after it.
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
                .Description = "Descripcion"
                .FieldName = "f_descipcion"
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
                .Description = "Siglas"
                .FieldName = "f_siglas"
                .FieldType = "CHAR"
                .isMandatory = False
                .Length = 250
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 12
                tColl.Add(f)

            End With

                ' Fifth and last field: Coord_Y = 5 + 20 × 4 = 85 and TabIndex = 4 × 4 = 16, so it
                ' sits at the bottom of the column and is reached last by tab.
                Dim zz As New CLS_Template_Fields
                f = zz
            With f
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Clave de la unidad academica"
                .FieldName = "f_clave_unidad_academica"
                .FieldType = "CHAR"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 16
                tColl.Add(f)
            End With

            ' Returned only after all five fields are added; any exception skips this assignment
            ' and leaves the method through the rethrow.
            retColl = tColl
        Catch ex As Exception
            ' Writes the message to the console, then rethrows, so callers see the original
            ' exception rather than Nothing.
            Console.WriteLine("GetStruct" & ex.Message)
            Throw ex
        End Try
        Return retColl
    End Function

End Class
End Namespace
