' Names the book "RH_Idiomas_Sist" as a CLS_InternalBook and describes its entry form as three
' CHAR fields: a mandatory f_siglas of length 50, then two optional fields of length 250. The key
' comes from the constant, the shared getBookName or the instance BookName. GetTemplateFieldStruct
' is shared and builds a fresh collection on each call, so nothing persists between calls.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer
Public Class CLS_RH_Idiomas
    Inherits CLS_InternalBook

    ''' <summary>
    ''' Returned unchanged by getBookName and BookName, so every way of asking for the key gives
    ''' this value.
    ''' </summary>
    Public Const m_BookName As String = "RH_Idiomas_Sist"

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
                .Description = "Siglas del idioma"
                .FieldName = "f_siglas"
                .FieldType = "CHAR"
                ' Only this first field is mandatory; the two fields after it set isMandatory to
                ' False.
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
                .Description = "Nombre"
                .FieldName = "f_nom_idioma"
                .FieldType = "CHAR"
                .isMandatory = False
                .Length = 250
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 4
                tColl.Add(f)
            End With

                ' Third field follows the column step: Coord_Y = 5 + 20 × 2 = 45 and TabIndex = 4
                ' × 2 = 8.
                Dim y As New CLS_Template_Fields
                f = y
            With f
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Nombre Idioma"
                .FieldName = "f_nom_idioma"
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
            ' Writes the message to the console, then rethrows, so no partly built collection
            ' reaches the caller.
            Console.WriteLine("GetStruct" & ex.Message)
            Throw ex
        End Try
        Return retColl
    End Function

End Class
End Namespace
