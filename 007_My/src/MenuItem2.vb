' Extends MenuBase with the fields of a menu item, including optional image and thumbnail bytes,
' and saves them as a new row through a DataAdapter. Several accessors shadow the base ones and
' read or write this class's own fields instead, so which field a call reaches depends on the
' reference type used. The constructor's key ties the item to a menu through the base MenuKey, and
' SaveMenuItem and DeleteMenuItem both depend on it. Errors are shown in a MessageBox and not
' rethrown.
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL

Public NotInheritable Class MenuItem2
    Inherits MenuBase

    Private vTitle As String
    Private vDisplayOrder As Integer
    Private vRemarks As String
    Private vItemUrl As String
    Private vItemKey As Integer
    Private vCreatedAt As DateTime
    ''' <summary>
    ''' Both byte arrays are public and optional; SaveMenuItem writes each one only when it is not
    ''' Nothing.
    ''' </summary>
    Public Image As Byte()
    Public Thumbnail As Byte()
    Private vUniqueKey As String

    ''' <summary>
    ''' MyBase is needed here because this class's own SetMenuKey writes vItemKey, not the MenuKey
    ''' that is saved and deleted by.
    ''' </summary>
    Public Sub New(ByVal menuKey As Integer)
        MyBase.SetMenuKey(menuKey)
    End Sub

    Public Shadows Function GetId() As String
        Return vTitle
    End Function
    Public Shadows Sub SetLabel(ByVal Value As String)
        vTitle = Value
    End Sub
    Public Function GetDisplayOrder() As Integer
        Return vDisplayOrder
    End Function
    ''' <summary>
    ''' Writes the display order that GetDisplayOrder returns and SaveMenuItem stores. A call
    ''' through a MenuBase reference reaches the base SetId instead.
    ''' </summary>
    Public Shadows Sub SetId(ByVal Value As Integer)
        vDisplayOrder = Value
    End Sub
    Public Shadows Function GetMenuKey() As Integer
        Return vItemKey
    End Function
    Public Shadows Sub SetMenuKey(ByVal Value As Integer)
        vItemKey = Value
    End Sub
    Public Function GetRemarks() As String
        Return vRemarks
    End Function
    Public Shadows Sub SetDescription(ByVal Value As String)
        vRemarks = Value
    End Sub
    Public Shadows Function GetUrl() As String
        Return vItemUrl
    End Function
    Public Shadows Sub SetUrl(ByVal Value As String)
        vItemUrl = Value
    End Sub
    Public Function GetCreatedAt() As DateTime
        Return vCreatedAt
    End Function
    Public Sub SetCreatedAt(ByVal Value As DateTime)
        vCreatedAt = Value
    End Sub
    Public Shadows Function GetParentId() As String
        Return vUniqueKey
    End Function
    Public Sub SetUniqueKey(ByVal Value As String)
        vUniqueKey = Value
    End Sub

    ''' <summary>
    ''' Fills a table with the adapter's query so that the new row has that schema, then adds one
    ''' row and calls Update to send it to the database. Description is cut to its first 30
    ''' characters by Mid. The creation time is written only when it is not DateTime.MinValue, and
    ''' the item key only when it is non-zero. The last column takes GetParentId, which returns
    ''' vUniqueKey in this class.
    ''' </summary>
    Public Function SaveMenuItem() As Integer
        Dim tabla As New DataTable
        Try
            Dim data As New CLS_DATA(CONFIG.WelraviaConnectionString)
            data.SetDataAdapter_(ResourceStrings.GetString(-389333663))
            data.DataAdapter.Fill(tabla)
            Dim fila As DataRow = tabla.NewRow()
            fila(ResourceStrings.GetString(-389333706)) = MenuKey.ToString.Trim
            fila(ResourceStrings.GetString(-389338213)) = vDisplayOrder.ToString.Trim
            fila(ResourceStrings.GetString(-389340080)) = vTitle
            fila(ResourceStrings.GetString(-389333722)) = Mid(Description, 1, 30)
            fila(ResourceStrings.GetString(-389333545)) = Url
            fila(ResourceStrings.GetString(-389333544)) = vRemarks
            If Image IsNot Nothing Then
                fila(ResourceStrings.GetString(-389333558)) = Image
            End If
            fila(ResourceStrings.GetString(-389333508)) = Now
            fila(ResourceStrings.GetString(-389333524)) = vItemUrl
            If DateTime.Compare(vCreatedAt, DateTime.MinValue) <> 0 Then
                fila(ResourceStrings.GetString(-389333604)) = vCreatedAt
            End If
            If vItemKey <> 0 Then
                fila(ResourceStrings.GetString(-389333620)) = vItemKey
            End If
            If Thumbnail IsNot Nothing Then
                fila(ResourceStrings.GetString(-389333572)) = Thumbnail
            End If
            fila(ResourceStrings.GetString(-389333585)) = Me.GetParentId()
            tabla.Rows.Add(fila)
            data.DataAdapter.Update(tabla)
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389339513) & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Deletes by the base MenuKey given to the constructor, not by vItemKey.
    ''' </summary>
    Public Sub DeleteMenuItem()
        Try
            SqlHelper.ExecuteNonQuery(ResourceStrings.GetString(-389333928) & MenuKey.ToString & ResourceStrings.GetString(-389340730), CONFIG.WelraviaConnectionString)
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389339513) & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing if the query throws, so callers must check for Nothing before using the
    ''' result.
    ''' </summary>
    Public Shared Function LoadItemsByParent(ByVal parentId As Integer) As DataTable
        Dim tabla As DataTable = Nothing

        Try
            Dim dTabla As DataTable = SqlHelper.ExecuteDatatable(ResourceStrings.GetString(-389333910) & parentId.ToString & ResourceStrings.GetString(-389340730), CONFIG.WelraviaConnectionString)
            tabla = dTabla
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389333958) & ex.Message)
        End Try
        Return tabla
    End Function

End Class
