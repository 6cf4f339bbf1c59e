' Names the book "RH_Inst_Dom_Sist" as a CLS_InternalBook and describes its entry form as two
' mandatory CHAR fields of length 50, f_id_inst and f_id_domicilio. Callers read the key through
' the constant, the shared getBookName or the instance BookName. The shared GetTemplateFieldStruct
' builds a new collection with new field objects on every call, so callers never share field
' state.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer
Public Class CLS_RH_INST_DOMICILIO
    Inherits CLS_InternalBook

    ''' <summary>
    ''' getBookName and BookName both return this constant, so shared and instance callers always
    ''' see the same key and it changes in one place.
    ''' </summary>
    Public Const m_BookName As String = "RH_Inst_Dom_Sist"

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
            End With

                ' Fields stack down one column: each next field adds 20 to Coord_Y and 4 to
                ' TabIndex, which puts this second field at (5, 25) with tab 4.
                Dim x As New CLS_Template_Fields
                f = x
            With f
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Id. domicilio"
                .FieldName = "f_id_domicilio"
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
            ' Logs to the console and rethrows, so the caller gets either the filled collection or
            ' an exception, never Nothing.
            Console.WriteLine("GetStruct" & ex.Message)
            Throw ex
        End Try
        Return retColl
    End Function

End Class
End Namespace
