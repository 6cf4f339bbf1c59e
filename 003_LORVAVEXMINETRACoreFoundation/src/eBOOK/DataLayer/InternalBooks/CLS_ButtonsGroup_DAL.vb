
Namespace eBook.DataLayer.InternalBooks
    ''' <summary>
    ''' Data access of the book iButtonsGroup (the groups the command buttons are filed under), written
    ''' from CLS_ButtonsGroup_BAL's calls; columns are CLS_ButtonsGroup_Info.FieldName, the key the header
    ''' table's CVE_ENC (as UpdateinBook finds a row).
    ''' </summary>
    Public Class CLS_ButtonsGroup_DAL
        Public Const BookName As String = "iButtonsGroup"
        Private ReadOnly _Book As New CLS_BookTableAccess(BookName, HeaderTable.ID.Name)

        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_ButtonsGroup_Info
            If Row Is Nothing Then Return Nothing
            Return New CLS_ButtonsGroup_Info With {
                .Id = CInt(CLS_BookTableAccess.Number(Row, HeaderTable.ID.Name)),
                .Clave = CLS_BookTableAccess.Text(Row, CLS_ButtonsGroup_Info.FieldName.Clave),
                .Nombre = CLS_BookTableAccess.Text(Row, CLS_ButtonsGroup_Info.FieldName.Nombre),
                .Descripcion = CLS_BookTableAccess.Text(Row, CLS_ButtonsGroup_Info.FieldName.Descripcion)}
        End Function

        ''' <summary>All rows of the book, or those of one key.</summary>
        Public Function GetEntityObjects(Optional ByVal Clave As String = Nothing) As DataTable
            If Clave Is Nothing Then Return _Book.Rows()
            Return _Book.Rows(CLS_ButtonsGroup_Info.FieldName.Clave, Clave)
        End Function

        Private Shared Function Fields(ByVal Info As CLS_ButtonsGroup_Info) As List(Of CLS_FieldValues)
            Return New List(Of CLS_FieldValues) From {
                New CLS_FieldValues(CLS_ButtonsGroup_Info.FieldName.Clave, Info.Clave, FieldType.Clave),
                New CLS_FieldValues(CLS_ButtonsGroup_Info.FieldName.Nombre, Info.Nombre, FieldType.Texto),
                New CLS_FieldValues(CLS_ButtonsGroup_Info.FieldName.Descripcion, Info.Descripcion, FieldType.Texto)}
        End Function

        Public Function Insert(ByVal Info As CLS_ButtonsGroup_Info) As Integer
            Return _Book.Insert(Fields(Info))
        End Function

        Public Function Update(ByVal Info As CLS_ButtonsGroup_Info) As Integer
            Return _Book.Update(Fields(Info), Info.Id)
        End Function

        Public Function Delete(ByVal Id As Integer) As Integer
            Return _Book.Delete(Id)
        End Function
    End Class
End Namespace
