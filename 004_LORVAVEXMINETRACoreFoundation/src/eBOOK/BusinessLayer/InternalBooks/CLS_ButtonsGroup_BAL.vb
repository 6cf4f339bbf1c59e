Namespace eBook.BusinessLayer.InternalBooks
    ''' <summary>
    ''' The groups the command buttons are filed under (CLS_ButtonInfo.GroupKey), kept in their own
    ''' internal book through CLS_ButtonsGroup_DAL: one row per group, with the columns of
    ''' CLS_ButtonsGroup_Info.FieldName. A button whose key names no group falls under "Sin-Grupo"
    ''' (CLS_ProcessButtons).
    ''' </summary>
    Public Class CLS_ButtonsGroup_BAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        Public Const m_BookName As String = DataLayer.InternalBooks.CLS_ButtonsGroup_DAL.BookName
        Public Const m_BookDescription As String = "Configuracion de Grupos de botones."
        Public Const m_Version As String = "1.0.0.0"
        Private m_ButtonsGroupDAL As New DataLayer.InternalBooks.CLS_ButtonsGroup_DAL

        Public Function GetAllGroups() As List(Of EntityObjects.InternalBooks.CLS_ButtonsGroup_Info)
            Dim result As New List(Of EntityObjects.InternalBooks.CLS_ButtonsGroup_Info)
            For Each Row As DataRow In m_ButtonsGroupDAL.GetEntityObjects().Rows
                result.Add(m_ButtonsGroupDAL.GetEntityObject(Row))
            Next
            Return result
        End Function

        ''' <summary>
        ''' A group not stored yet (Id 0 or less) is inserted and its new Id returned; any other is
        ''' updated in place and its Id returned.
        ''' </summary>
        Public Function Save(ByVal GroupInfo As EntityObjects.InternalBooks.CLS_ButtonsGroup_Info) As Integer
            If GroupInfo Is Nothing Then Return 0
            If GroupInfo.Id <= 0 Then
                GroupInfo.Id = m_ButtonsGroupDAL.Insert(GroupInfo)
            Else
                m_ButtonsGroupDAL.Update(GroupInfo)
            End If
            Return GroupInfo.Id
        End Function

        ''' <summary>Whether a group is stored under this key.</summary>
        Public Function GroupExists(ByVal Clave As String) As Boolean
            Return m_ButtonsGroupDAL.GetEntityObjects(If(Clave, String.Empty)).Rows.Count > 0
        End Function

        Public Function Delete(ByVal Id As Integer) As Integer
            Return m_ButtonsGroupDAL.Delete(Id)
        End Function

#Region "Funciones Internal Book"

        Public ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property

        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property

        ''' <summary>The entry-form layout: Clave, Nombre and Descripcion, one under the other.</summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim TemplateFields As New CLS_Template_Field_Collection
            Dim Names() As String = {EntityObjects.InternalBooks.CLS_ButtonsGroup_Info.FieldName.Clave, EntityObjects.InternalBooks.CLS_ButtonsGroup_Info.FieldName.Nombre, EntityObjects.InternalBooks.CLS_ButtonsGroup_Info.FieldName.Descripcion}
            For i As Integer = 0 To Names.Length - 1
                TemplateFields.Add(New CLS_Template_Fields With {
                    .BaseField = i + 1, .Coord_X = 5, .Coord_Y = 5 + 20 * i, .Description = Names(i), .FieldName = Names(i),
                    .FieldType = CLS_Template_Fields.Tipo_Texto, .isMandatory = i < 2, .Letter = String.Empty,
                    .Length = If(i < 2, 50, 500), .Read_Only = False, .SectionType = "E", .TabIndex = 5 * i})
            Next
            Return TemplateFields
        End Function

#End Region

    End Class
End Namespace
