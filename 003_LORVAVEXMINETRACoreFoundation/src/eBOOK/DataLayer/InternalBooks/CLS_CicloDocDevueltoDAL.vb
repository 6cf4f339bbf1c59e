
Namespace eBook.DataLayer.InternalBooks
    ''' <summary>
    ''' Data access of the book iCicloDocDevuelto (documents sent back in a signature cycle), written
    ''' from CLS_CicloDocDevueltoBAL's calls: its rows (columns CLS_CicloDocDevueltoInfo.FieldNames,
    ''' lines CLS_CicloDocDevueltoDETInfo.FieldNames), its tables, and the insert trigger that the
    ''' book keeps registered in the iTriggersSQL book and installed in the database.
    ''' </summary>
    Public Class CLS_CicloDocDevueltoDAL
        Public Const BookName As String = "iCicloDocDevuelto"
        Private Const TriggersBookName As String = CLS_TriggersSQL_DAL.BookName
        ''' <summary>Fields of the book's lines (section D) that older versions kept in the header table.</summary>
        Private Shared ReadOnly DetailOnlyFields As String() = {"TD_Comentarios", "TD_Observaciones", "TD_Valor", "TD_Referencia"}
        Private ReadOnly _Book As New CLS_BookTableAccess(BookName, CLS_CicloDocDevueltoInfo.FieldNames.Id)

        Public Property ConnectionString As String
            Get
                Return _Book.ConnectionString
            End Get
            Set(ByVal value As String)
                _Book.ConnectionString = value
            End Set
        End Property

        Public ReadOnly Property HeaderTableName As String
            Get
                Return _Book.HeaderTableName
            End Get
        End Property

        Public ReadOnly Property DetailTableName As String
            Get
                Return If(New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.GetDetailTableName(BookName), String.Empty).Trim()
            End Get
        End Property

        Public Function GetEntityObject(ByVal Id As Integer) As CLS_CicloDocDevueltoInfo
            Dim Row As DataRow = _Book.FirstRow(CLS_CicloDocDevueltoInfo.FieldNames.Id, Id)
            If Row Is Nothing Then Return Nothing
            Dim Info As New CLS_CicloDocDevueltoInfo With {
                .Id = CInt(CLS_BookTableAccess.Number(Row, CLS_CicloDocDevueltoInfo.FieldNames.Id)),
                .CicloId = CLS_BookTableAccess.Number(Row, CLS_CicloDocDevueltoInfo.FieldNames.CicloId),
                .GrupoFirmanteId = CLS_BookTableAccess.Number(Row, CLS_CicloDocDevueltoInfo.FieldNames.GrupoFirmanteId),
                .FechaDevolucion = CLS_BookTableAccess.DateOf(Row, CLS_CicloDocDevueltoInfo.FieldNames.FechaDevolucion),
                .Iniciales = CLS_BookTableAccess.Text(Row, CLS_CicloDocDevueltoInfo.FieldNames.Iniciales),
                .MotivoDevolucion = CLS_BookTableAccess.Text(Row, CLS_CicloDocDevueltoInfo.FieldNames.MotivoDevolucion),
                .OrdenPasoDestino = CInt(CLS_BookTableAccess.Number(Row, CLS_CicloDocDevueltoInfo.FieldNames.OrdenPasoDestino)),
                .OrdenPasoOrigen = CInt(CLS_BookTableAccess.Number(Row, CLS_CicloDocDevueltoInfo.FieldNames.OrdenPasoOrigen)),
                .ClaveSerie = CLS_BookTableAccess.Text(Row, CLS_CicloDocDevueltoInfo.FieldNames.ClaveSerie),
                .FolioSerie = CInt(CLS_BookTableAccess.Number(Row, CLS_CicloDocDevueltoInfo.FieldNames.FolioSerie)),
                .DescripcionDevuelto = CLS_BookTableAccess.Text(Row, CLS_CicloDocDevueltoInfo.FieldNames.DescripcionDevolucion),
                .Detalle = New List(Of CLS_CicloDocDevueltoDETInfo)}
            For Each Line As DataRow In _Book.DetailRows(Row).Rows
                Info.Detalle.Add(New CLS_CicloDocDevueltoDETInfo With {
                    .Id = CInt(CLS_BookTableAccess.Number(Line, CLS_CicloDocDevueltoDETInfo.FieldNames.Id)),
                    .IdDocto = CLS_BookTableAccess.Number(Line, CLS_CicloDocDevueltoDETInfo.FieldNames.IdDocto),
                    .BookNumId = CLS_BookTableAccess.Number(Line, CLS_CicloDocDevueltoDETInfo.FieldNames.BookNumId),
                    .Cancelado = CInt(CLS_BookTableAccess.Number(Line, CLS_CicloDocDevueltoDETInfo.FieldNames.Cancelado)),
                    .FolioSerieDevuelto = CLS_BookTableAccess.Number(Line, CLS_CicloDocDevueltoDETInfo.FieldNames.FolioSerieDevuelto)})
            Next
            Return Info
        End Function

        Private Shared Function Fields(ByVal Info As CLS_CicloDocDevueltoInfo) As List(Of CLS_FieldValues)
            Return New List(Of CLS_FieldValues) From {
                New CLS_FieldValues(CLS_CicloDocDevueltoInfo.FieldNames.CicloId, Info.CicloId, FieldType.Numero),
                New CLS_FieldValues(CLS_CicloDocDevueltoInfo.FieldNames.GrupoFirmanteId, Info.GrupoFirmanteId, FieldType.Numero),
                New CLS_FieldValues(CLS_CicloDocDevueltoInfo.FieldNames.FechaDevolucion, Info.FechaDevolucion, FieldType.Fecha),
                New CLS_FieldValues(CLS_CicloDocDevueltoInfo.FieldNames.Iniciales, Info.Iniciales, FieldType.Texto),
                New CLS_FieldValues(CLS_CicloDocDevueltoInfo.FieldNames.MotivoDevolucion, Info.MotivoDevolucion, FieldType.Texto),
                New CLS_FieldValues(CLS_CicloDocDevueltoInfo.FieldNames.OrdenPasoDestino, Info.OrdenPasoDestino, FieldType.Numero),
                New CLS_FieldValues(CLS_CicloDocDevueltoInfo.FieldNames.OrdenPasoOrigen, Info.OrdenPasoOrigen, FieldType.Numero),
                New CLS_FieldValues(CLS_CicloDocDevueltoInfo.FieldNames.ClaveSerie, Info.ClaveSerie, FieldType.Texto),
                New CLS_FieldValues(CLS_CicloDocDevueltoInfo.FieldNames.FolioSerie, Info.FolioSerie, FieldType.Numero),
                New CLS_FieldValues(CLS_CicloDocDevueltoInfo.FieldNames.DescripcionDevolucion, Info.DescripcionDevuelto, FieldType.Texto)}
        End Function

        Private Shared Function Lines(ByVal Info As CLS_CicloDocDevueltoInfo) As List(Of List(Of CLS_FieldValues))
            If Info.Detalle Is Nothing Then Return Nothing
            Return Info.Detalle.Select(Function(d) New List(Of CLS_FieldValues) From {
                New CLS_FieldValues(CLS_CicloDocDevueltoDETInfo.FieldNames.IdDocto, d.IdDocto, FieldType.Numero),
                New CLS_FieldValues(CLS_CicloDocDevueltoDETInfo.FieldNames.BookNumId, d.BookNumId, FieldType.Numero),
                New CLS_FieldValues(CLS_CicloDocDevueltoDETInfo.FieldNames.Cancelado, d.Cancelado, FieldType.Numero),
                New CLS_FieldValues(CLS_CicloDocDevueltoDETInfo.FieldNames.FolioSerieDevuelto, d.FolioSerieDevuelto, FieldType.Numero)}).ToList()
        End Function

        Public Function Insert(ByVal Info As CLS_CicloDocDevueltoInfo) As Integer
            If Info Is Nothing Then Return 0
            Return _Book.Insert(Fields(Info), Lines(Info))
        End Function

        Public Function Update(ByVal Info As CLS_CicloDocDevueltoInfo) As Integer
            If Info Is Nothing Then Return 0
            Return _Book.Update(Fields(Info), Info.Id, Lines(Info))
        End Function

        Public Function Delete(ByVal Id As Integer) As Integer
            Return _Book.Delete(Id)
        End Function

        ''' <summary>Drops from the header table the line fields that it still holds from older versions.</summary>
        Public Sub DeleteFieldIfExists()
            Dim Table As String = HeaderTableName
            For Each Field As String In DetailOnlyFields
                Dim Sql As String = String.Format("IF COL_LENGTH('{0}', '{1}') IS NOT NULL ALTER TABLE {0} DROP COLUMN [{1}]", Table, Field)
                SqlHelper.ExecuteNonQuery(Sql, ConnectionString)
            Next
        End Sub

        Private Function TriggerRow() As DataRow
            Dim Triggers As New CLS_BookTableAccess(TriggersBookName, CLS_TriggersSQL_Info.FieldNames.Id) With {.ConnectionString = ConnectionString}
            Return Triggers.FirstRow(CLS_TriggersSQL_Info.FieldNames.Name, BookName)
        End Function

        ''' <summary>True when the book's trigger is registered in the iTriggersSQL book.</summary>
        Public Function ExistsDefaultTrigger_Config() As Boolean
            Return TriggerRow() IsNot Nothing
        End Function

        ''' <summary>True when a trigger of the book is installed in the database.</summary>
        Public Function ExistsBookTrigger() As Boolean
            Dim Count As Object = SqlHelper.ExecuteDatatable("SELECT COUNT(*) FROM sys.triggers WHERE name LIKE @name",
                                                             New Hashtable From {{"@name", "%" & BookName & "%"}}, ConnectionString, 30).Rows(0)(0)
            Return CInt(Count) > 0
        End Function

        ''' <summary>The script of the installed trigger whose name holds Name.</summary>
        Public Function getTriggerData(ByVal Name As String) As String
            Dim t As DataTable = SqlHelper.ExecuteDatatable("SELECT TOP 1 OBJECT_DEFINITION(object_id) FROM sys.triggers WHERE name LIKE @name",
                                                            New Hashtable From {{"@name", "%" & Name & "%"}}, ConnectionString, 30)
            If t Is Nothing OrElse t.Rows.Count = 0 OrElse IsDBNull(t.Rows(0)(0)) Then Return String.Empty
            Return t.Rows(0)(0).ToString()
        End Function

        ''' <summary>Copies the installed trigger's script into its iTriggersSQL row.</summary>
        Public Sub ActualizaCampoTriggerScript()
            Dim Row As DataRow = TriggerRow()
            If Row Is Nothing Then Return
            Dim Triggers As New CLS_BookTableAccess(TriggersBookName, CLS_TriggersSQL_Info.FieldNames.Id) With {.ConnectionString = ConnectionString}
            Triggers.SetColumn(CLS_TriggersSQL_Info.FieldNames.TriggerScript, getTriggerData(BookName), CInt(CLS_BookTableAccess.Number(Row, CLS_TriggersSQL_Info.FieldNames.Id)))
        End Sub
    End Class
End Namespace
