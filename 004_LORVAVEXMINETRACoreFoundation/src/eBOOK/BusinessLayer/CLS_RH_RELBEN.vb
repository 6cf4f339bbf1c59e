' Defines the RH_RelBen_Sist book as an entry form of three fields: a mandatory benefit name, a
' legal norm and an institution. The name constant is shared by the static getBookName and the
' BookName property. GetTemplateFieldStruct builds its rows in a new collection per call, so each
' caller gets its own list.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataAccessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BoldVision

Namespace eBook.BusinessLayer

Public Class CLS_RH_RELBEN
    Inherits CLS_InternalBook

    ''' <summary>
    ''' Implicitly Shared as a Const; referencing assemblies embed the value at compile time, so
    ''' they must be rebuilt if it changes.
    ''' </summary>
    Public Const m_BookName As String = "RH_RelBen_Sist"

    'Vision: Devuelve el nombre del Libro
    Public Shared Function getBookName() As String
        Return m_BookName
    End Function

    'Vision: Devuelve el nombre del Libro
    Public ReadOnly Property BookName() As String
        Get
            Return m_BookName
        End Get
    End Property

    ''' <summary>
    ''' Layout is one column at Coord_X 5. Coord_Y steps 5, 25, 45 and TabIndex steps 0, 4, 8, so a
    ''' further row would follow at Y 65 and index 12.
    ''' </summary>
    Public Overloads Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        Dim mobj_Row As CLS_Template_Fields
        Dim mobj_Coll As CLS_Template_Field_Collection = Nothing
        Try
            Dim _returnColl As New CLS_Template_Field_Collection
            Dim mobj_Row_0 As New CLS_Template_Fields

            'Vision: Cabeceras

            'Nombre del Beneficio
            mobj_Row = mobj_Row_0
            mobj_Row.Coord_X = 5
            mobj_Row.Coord_Y = 5
            mobj_Row.Description = "Nombre del Beneficio"
            mobj_Row.FieldName = "Nombre_Beneficio"
            mobj_Row.FieldType = "TX"
            mobj_Row.isMandatory = True
            mobj_Row.Length = 50
            mobj_Row.Letter = String.Empty
            mobj_Row.Read_Only = False
            mobj_Row.SectionType = "E"
            mobj_Row.TabIndex = 0
            _returnColl.Add(mobj_Row)

            'Norma Legal
            Dim row_row_1 As New CLS_Template_Fields
            ' A fresh instance per row keeps these settings from touching the row added before it.
            mobj_Row = row_row_1
            mobj_Row.Coord_X = 5
            mobj_Row.Coord_Y = 25
            mobj_Row.Description = "Norma Legal"
            mobj_Row.FieldName = "Norma_Legal"
            mobj_Row.FieldType = "TX"
            mobj_Row.isMandatory = False
            ' The first row is mandatory with length 50; the optional rows that follow allow 250.
            mobj_Row.Length = 250
            mobj_Row.Letter = String.Empty
            mobj_Row.Read_Only = False
            mobj_Row.SectionType = "E"
            mobj_Row.TabIndex = 4
            _returnColl.Add(mobj_Row)

            'Institución
            Dim row_row_3 As New CLS_Template_Fields
            mobj_Row = row_row_3
            mobj_Row.Coord_X = 5
            mobj_Row.Coord_Y = 45
            mobj_Row.Description = "Institución"
            mobj_Row.FieldName = "Institución"
            mobj_Row.FieldType = "TX"
            mobj_Row.isMandatory = False
            mobj_Row.Length = 250
            mobj_Row.Letter = String.Empty
            mobj_Row.Read_Only = False
            mobj_Row.SectionType = "E"
            mobj_Row.TabIndex = 8
            _returnColl.Add(mobj_Row)

            mobj_Coll = _returnColl

        Catch ex As Exception
            ' Writes the error to the console and rethrows it, so reaching the Return below means
            ' all three rows were added.
            Console.WriteLine("Error en su configuraciones. " & ex.Message)
            Throw ex
        End Try
        Return mobj_Coll
    End Function

End Class

End Namespace
