Namespace Components
Public Class customGrid_ : Inherits DataGrid

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

    Public Event GridEnterPressed_(ByVal sender As Object, ByVal e As EventArgs)

    Public RowSelected As DataRow

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean

        ' &H100 is WM_KEYDOWN, so only key-down messages are handled here.
        If msg.Msg = &H100 Then
            Select Case keyData

                ' If DataSource is not a DataTable, there is no table style or there is no current
                ' row, the exception is swallowed and no event is raised.
                Case Keys.Enter
                    Try
                        Dim mTabla As DataTable = DataSource
                        Dim MM = TableStyles(0).GridColumnStyles(0).MappingName
                        ' RowSelected is set before the event, so handlers can read it.
                        RowSelected = mTabla.DefaultView(CurrentRowIndex).Row
                        RaiseEvent GridEnterPressed_(Me, New EventArgs())
                    Catch
                    End Try

            End Select
        End If

        ' Enter still gets the grid's default handling.
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function


    Public ReadOnly Property VerticalScrollBarVisible() As Boolean
        Get
            Return Me.VertScrollBar.Visible
        End Get
    End Property


    ''' <summary>
    ''' Expand and NavigateTo as the .NET Framework's DataGrid takes them, which the look-up dialogs call on loading: -1 expands
    ''' every row, and a name that is no relation of the table leaves the grid on the table. Mono's DataGrid throws on both.
    ''' </summary>
    Public Shadows Sub Expand(ByVal row As Integer)
        If row <> -1 Then MyBase.Expand(row) : Return
        For i As Integer = 0 To BindingContext(DataSource, DataMember).Count - 1
            MyBase.Expand(i)
        Next
    End Sub

    Public Shadows Sub NavigateTo(ByVal rowNumber As Integer, ByVal relationName As String)
        If TypeOf DataSource Is DataTable AndAlso Not DirectCast(DataSource, DataTable).ChildRelations.Contains(relationName) Then Return
        MyBase.NavigateTo(rowNumber, relationName)
    End Sub

    ''' <summary>
    ''' Select as the .NET Framework's DataGrid takes it when a filter has left the read-only grid with no rows and then
    ''' brought some back (the look-up dialogs' search box): Mono's DataGrid, holding none of them, throws; its list is read
    ''' again and the row selected.
    ''' </summary>
    Public Overloads Sub [Select](ByVal row As Integer)
        Try
            MyBase.Select(row)
        Catch ex As IndexOutOfRangeException
            DirectCast(BindingContext(DataSource, DataMember), CurrencyManager).Refresh()
            MyBase.Select(row)
        End Try
    End Sub

End Class
End Namespace
