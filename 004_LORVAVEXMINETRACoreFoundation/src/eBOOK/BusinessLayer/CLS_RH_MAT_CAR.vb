' Names the book "RH_RelMatCar_Sist" as a CLS_InternalBook and describes its entry form as two
' mandatory 50-length CHAR fields, f_clave_materia and f_clave_carrera. Callers get the key from
' the constant, the shared getBookName or the instance BookName. The shared GetTemplateFieldStruct
' builds a fresh collection each time it is called, and no state is kept.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer
Public Class CLS_RH_MAT_CAR
    Inherits CLS_InternalBook

    ''' <summary>
    ''' getBookName and BookName both read this constant, so the key has a single definition.
    ''' </summary>
    Public Const m_BookName As String = "RH_RelMatCar_Sist"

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

            ' Second field: one step of 20 in Coord_Y and 4 in TabIndex below the first, giving
            ' (5, 25) and tab 4.
            Dim x As New CLS_Template_Fields
            f = x
            With f
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Clave carrera"
                .FieldName = "f_clave_carrera"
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
            ' Rethrows after logging, so callers never receive a Nothing collection from this
            ' method.
            Console.WriteLine("GetStruct" & ex.Message)
            Throw ex
        End Try
        Return retColl
    End Function

End Class
End Namespace
