Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Namespace eBook.BusinessLayer.InternalBooks
    ''' <summary>
    ''' Used by 005 xEBD350010, xEBD370010 and xEBD380010: the visual menus, kept in
    ''' the header table of the book "MenuVisual" (columns of CLS_MenuVisualInfo.FieldName, the
    ''' background picture in Imagen), and their buttons, kept in the book "MenuVisualBoton".
    ''' Without a connection string the System database of GLOBAL.CONFIG is used.
    ''' </summary>
    Public Class CLS_MenuVisualBAL

        Public Const BookName As String = "MenuVisual"
        Public Property ConnectionString As String = LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString

        Friend Shared Function Query(ByVal Sql As String, ByVal ConnectionString As String, ByVal ParamArray Values() As Object) As DataTable
            Using cn As New SqlConnection(ConnectionString), cmd As New SqlCommand(Sql, cn)
                For i As Integer = 0 To Values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, If(Values(i), DBNull.Value))
                Next
                Dim dt As New DataTable
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(dt)
                End Using
                Return dt
            End Using
        End Function

        Private ReadOnly Property HeaderTable As String
            Get
                Return eBOOK.DataLayer.Functions.GetHeaderTableName(BookName, ConnectionString)
            End Get
        End Property

        ''' <summary>The menus whose set fields (Id, Clave, Nombre) match those of Filter; all when none is set.</summary>
        Public Function FindBy(ByVal Filter As CLS_MenuVisualInfo) As List(Of CLS_MenuVisualInfo)
            Dim dt As DataTable = Query(String.Format("SELECT {0}, {1}, {2}, {3}, {4} FROM {5} WHERE (@p0 = 0 OR {0} = @p0) AND (@p1 IS NULL OR {1} = @p1) AND (@p2 IS NULL OR {2} = @p2) ORDER BY {1}",
                                                      CLS_MenuVisualInfo.FieldName.Id, CLS_MenuVisualInfo.FieldName.Clave, CLS_MenuVisualInfo.FieldName.Nombre,
                                                      CLS_MenuVisualInfo.FieldName.Descripcion, CLS_MenuVisualInfo.FieldName.NombreImagen, HeaderTable),
                                        ConnectionString, Filter.Id, Filter.Clave, Filter.Nombre)
            Dim result As New List(Of CLS_MenuVisualInfo)
            For Each r As DataRow In dt.Rows
                result.Add(New CLS_MenuVisualInfo With {.Id = CInt(r(0)), .Clave = If(IsDBNull(r(1)), Nothing, CStr(r(1))),
                           .Nombre = If(IsDBNull(r(2)), Nothing, CStr(r(2))), .Descripcion = If(IsDBNull(r(3)), Nothing, CStr(r(3))),
                           .NombreImagen = If(IsDBNull(r(4)), Nothing, CStr(r(4)))})
            Next
            Return result
        End Function

        ''' <summary>Inserts the menu when its Id is 0 or less (and sets the new Id, written as its NUM_DOC), else updates it; the picture
        ''' is written only when Imagen is set. Returns the Id.</summary>
        Public Function Save(ByVal Menu As CLS_MenuVisualInfo) As Integer
            Dim F As String() = {CLS_MenuVisualInfo.FieldName.Clave, CLS_MenuVisualInfo.FieldName.Nombre, CLS_MenuVisualInfo.FieldName.Descripcion,
                                 CLS_MenuVisualInfo.FieldName.NombreImagen}
            If Menu.Id > 0 Then
                Query(String.Format("UPDATE {0} SET {1} = @p0, {2} = @p1, {3} = @p2, {4} = @p3 WHERE {5} = @p4", HeaderTable, F(0), F(1), F(2), F(3),
                                    CLS_MenuVisualInfo.FieldName.Id), ConnectionString, Menu.Clave, Menu.Nombre, Menu.Descripcion, Menu.NombreImagen, Menu.Id)
            Else
                Dim dt As DataTable = Query(String.Format("INSERT INTO {0} ({1}, {2}, {3}, {4}) VALUES (@p0, @p1, @p2, @p3); UPDATE {0} SET {5} = CVE_ENC WHERE CVE_ENC = SCOPE_IDENTITY(); SELECT CAST(SCOPE_IDENTITY() AS INT)",
                                                          HeaderTable, F(0), F(1), F(2), F(3), CLS_MenuVisualInfo.FieldName.Id), ConnectionString, Menu.Clave, Menu.Nombre, Menu.Descripcion, Menu.NombreImagen)
                If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then Menu.Id = CInt(dt.Rows(0)(0))
            End If
            If Menu.Imagen IsNot Nothing Then
                Query(String.Format("UPDATE {0} SET Imagen = @p0 WHERE {1} = @p1", HeaderTable, CLS_MenuVisualInfo.FieldName.Id), ConnectionString, Menu.Imagen, Menu.Id)
            End If
            Return Menu.Id
        End Function

        ''' <summary>Deletes the menu and its buttons.</summary>
        Public Sub Delete(ByVal Id As Integer)
            Query(String.Format("DELETE FROM {0} WHERE {1} = @p0", eBOOK.DataLayer.Functions.GetHeaderTableName(CLS_MenuVisualButtonBAL.BookName, ConnectionString),
                                CLS_MenuVisualBotonInfo.FieldName.IdMenuVisual), ConnectionString, Id)
            Query(String.Format("DELETE FROM {0} WHERE {1} = @p0", HeaderTable, CLS_MenuVisualInfo.FieldName.Id), ConnectionString, Id)
        End Sub

        ''' <summary>The menu's background picture (column Imagen), Nothing when it has none.</summary>
        Public Function GetImagenFondo(ByVal Id As Integer) As Byte()
            Dim dt As DataTable = Query(String.Format("SELECT Imagen FROM {0} WHERE {1} = @p0", HeaderTable, CLS_MenuVisualInfo.FieldName.Id), ConnectionString, Id)
            If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) Then Return Nothing
            Return CType(dt.Rows(0)(0), Byte())
        End Function

        ''' <summary>The buttons placed on the menu.</summary>
        Public Function GetBotones(ByVal Id As Integer) As List(Of CLS_MenuVisualBotonInfo)
            Return New CLS_MenuVisualButtonBAL With {.ConnectionString = ConnectionString}.FindByMenu(Id)
        End Function

    End Class

    ''' <summary>
    ''' Used by 005 xEBD380010: saves and deletes the buttons of a visual menu, kept in
    ''' the header table of the book "MenuVisualBoton" (columns of CLS_MenuVisualBotonInfo.FieldName).
    ''' </summary>
    Public Class CLS_MenuVisualButtonBAL

        Public Const BookName As String = "MenuVisualBoton"
        Public Property ConnectionString As String = LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString

        Private ReadOnly Property HeaderTable As String
            Get
                Return eBOOK.DataLayer.Functions.GetHeaderTableName(BookName, ConnectionString)
            End Get
        End Property

        Private Shared ReadOnly Columns() As String = {CLS_MenuVisualBotonInfo.FieldName.IdMenuVisual, CLS_MenuVisualBotonInfo.FieldName.Clave,
            CLS_MenuVisualBotonInfo.FieldName.Nombre, CLS_MenuVisualBotonInfo.FieldName.Descripcion, CLS_MenuVisualBotonInfo.FieldName.TipoBoton,
            CLS_MenuVisualBotonInfo.FieldName.ColorFoco, CLS_MenuVisualBotonInfo.FieldName.CoordenadaX, CLS_MenuVisualBotonInfo.FieldName.CoordenadaY,
            CLS_MenuVisualBotonInfo.FieldName.IdOpcion}

        Friend Function FindByMenu(ByVal IdMenuVisual As Integer) As List(Of CLS_MenuVisualBotonInfo)
            Dim dt As DataTable = CLS_MenuVisualBAL.Query(String.Format("SELECT {0}, {1} FROM {2} WHERE {3} = @p0", CLS_MenuVisualBotonInfo.FieldName.Id,
                                                          String.Join(", ", Columns), HeaderTable, CLS_MenuVisualBotonInfo.FieldName.IdMenuVisual), ConnectionString, IdMenuVisual)
            Dim result As New List(Of CLS_MenuVisualBotonInfo)
            For Each r As DataRow In dt.Rows
                result.Add(New CLS_MenuVisualBotonInfo With {.Id = CInt(r(0)), .IdMenuVisual = CInt(r(1)),
                           .Clave = If(IsDBNull(r(2)), Nothing, CStr(r(2))), .Nombre = If(IsDBNull(r(3)), Nothing, CStr(r(3))),
                           .Descripcion = If(IsDBNull(r(4)), Nothing, CStr(r(4))), .TipoBoton = CInt(r(5)), .ColorFoco = CInt(r(6)),
                           .CoordenadaX = CInt(r(7)), .CoordenadaY = CInt(r(8)), .IdOpcion = If(IsDBNull(r(9)), 0, CInt(r(9)))})
            Next
            Return result
        End Function

        ''' <summary>Inserts the button when its Id is 0 or less (and sets the new Id, written as its NUM_DOC), else updates it. Returns the Id.</summary>
        Public Function Save(ByVal Boton As CLS_MenuVisualBotonInfo) As Integer
            Dim values() As Object = {Boton.IdMenuVisual, Boton.Clave, Boton.Nombre, Boton.Descripcion, CInt(Boton.TipoBoton), CInt(Boton.ColorFoco),
                                      Boton.CoordenadaX, Boton.CoordenadaY, Boton.IdOpcion, Boton.Id}
            If Boton.Id > 0 Then
                Dim sets As New List(Of String)
                For i As Integer = 0 To Columns.Length - 1
                    sets.Add(String.Format("{0} = @p{1}", Columns(i), i))
                Next
                CLS_MenuVisualBAL.Query(String.Format("UPDATE {0} SET {1} WHERE {2} = @p9", HeaderTable, String.Join(", ", sets), CLS_MenuVisualBotonInfo.FieldName.Id), ConnectionString, values)
            Else
                Dim names As New List(Of String)
                For i As Integer = 0 To Columns.Length - 1
                    names.Add("@p" & i)
                Next
                Dim dt As DataTable = CLS_MenuVisualBAL.Query(String.Format("INSERT INTO {0} ({1}) VALUES ({2}); UPDATE {0} SET {3} = CVE_ENC WHERE CVE_ENC = SCOPE_IDENTITY(); SELECT CAST(SCOPE_IDENTITY() AS INT)", HeaderTable,
                                                              String.Join(", ", Columns), String.Join(", ", names), CLS_MenuVisualBotonInfo.FieldName.Id), ConnectionString, values)
                If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then Boton.Id = CInt(dt.Rows(0)(0))
            End If
            Return Boton.Id
        End Function

        Public Sub Delete(ByVal Id As Integer)
            CLS_MenuVisualBAL.Query(String.Format("DELETE FROM {0} WHERE {1} = @p0", HeaderTable, CLS_MenuVisualBotonInfo.FieldName.Id), ConnectionString, Id)
        End Sub

    End Class
End Namespace
