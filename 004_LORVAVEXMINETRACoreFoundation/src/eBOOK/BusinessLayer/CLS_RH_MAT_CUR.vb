' Names the book "RH_RelMatCur_Sist" as a CLS_InternalBook and describes its entry form as three
' CHAR fields of length 50: mandatory f_clave_materia and f_clave_curso_forma_titulacion, then
' optional f_cve_principal. The key is available through the constant, the shared getBookName and
' the instance BookName. GetTemplateFieldStruct is shared and builds new field objects on every
' call, in top-to-bottom and tab order.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer
Public Class CLS_RH_MAT_CUR
    Inherits CLS_InternalBook

    ''' <summary>
    ''' The single definition of the key returned by both getBookName and BookName.
    ''' </summary>
    Public Const m_BookName As String = "RH_RelMatCur_Sist"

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
                .Description = "Cve curso forma titulacion"
                .FieldName = "f_clave_curso_forma_titulacion"
                .FieldType = "CHAR"
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 4
                tColl.Add(f)

            End With

                ' Third field: Coord_Y = 5 + 20 × 2 = 45 and TabIndex = 4 × 2 = 8, continuing the
                ' column step.
                Dim y As New CLS_Template_Fields
                f = y
            With f
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Principal"
                .FieldName = "f_cve_principal"
                .FieldType = "CHAR"
                .isMandatory = False
                .Length = 50
                ' Among the fields in these books, this is the only one that sets a non-empty
                ' Letter; the rest use String.Empty.
                .Letter = "S"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 8
                tColl.Add(f)
            End With

            retColl = tColl
        Catch ex As Exception
            ' Logs to the console and rethrows, so any failure ends the call instead of returning
            ' a partial collection.
            Console.WriteLine("GetStruct" & ex.Message)
            Throw ex
        End Try
        Return retColl
    End Function

End Class
End Namespace
