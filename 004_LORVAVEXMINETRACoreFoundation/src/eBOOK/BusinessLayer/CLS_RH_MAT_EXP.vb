' Names the book "RH_RelMatExp_Sist" as a CLS_InternalBook and describes its entry form as two
' mandatory 50-length CHAR fields, f_clave_materia and f_cve_experiencia_educativa. The key comes
' from the constant, the shared getBookName or the instance BookName. The shared
' GetTemplateFieldStruct builds a new collection on each call, so nothing is shared between
' callers.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer
Public Class CLS_RH_MAT_EXP
    Inherits CLS_InternalBook

    ''' <summary>
    ''' getBookName and BookName both return this constant unchanged.
    ''' </summary>
    Public Const m_BookName As String = "RH_RelMatExp_Sist"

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

                ' Second field placed one step down: Coord_Y 25 and TabIndex 4.
                Dim x As New CLS_Template_Fields
                f = x
            With f
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Cve experiencia educativa"
                .FieldName = "f_cve_experiencia_educativa"
                .FieldType = "CHAR"
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 4
                tColl.Add(f)
            End With

            retColl = tColl
        Catch ex As Exception
            ' Logs and rethrows; the caller receives the filled collection or an exception.
            Console.WriteLine("GetStruct" & ex.Message)
            Throw ex
        End Try
        Return retColl
    End Function

End Class
End Namespace
