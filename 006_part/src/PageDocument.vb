''' <summary>
''' Holds a stored document's path, file name, title and raw bytes, either empty or loaded by id
''' from the shared SQL data source. The id constructor fills a table from the data adapter and
''' copies the first row into the fields, which the Get/Set pairs expose without checks.
''' </summary>
Public NotInheritable Class PageDocument
    Private fileName As String
    Private title As String
    Private fullPath As String
    Private content() As Byte

    Public Sub New()
        Me.fileName = String.Empty
        Me.title = String.Empty
        Me.fullPath = String.Empty
        ' New Byte(0) has upper bound zero, so a fresh object holds a one-element array rather
        ' than Nothing.
        Me.content = New Byte(0) {}

    End Sub

    Public Sub New(ByVal id As Integer)
        ' Chaining here leaves every field at its empty value when the query fails or returns no
        ' rows.
        Me.New()
        Try
            Dim dtb As System.Data.DataTable
            Dim dre As System.Data.DataRow

            dtb = New System.Data.DataTable(StringResources.a(-439614963))
            ' The id is appended to the command text as its decimal text.
            CType(AppGlobals.PrimaryData, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = StringResources.a(-439614949) & id
            Dim dts As New System.Data.DataTable(StringResources.a(-439614809))
            dtb = dts
            CType(AppGlobals.PrimaryData, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.Fill(dtb)
            If dtb.Rows.Count > 0 Then
                dre = dtb.Rows(0)
                Me.fullPath = dre(StringResources.a(-439614789)).ToString
                ' The file name is the last segment of the stored path, so a path ending in
                ' \docs\a.pdf gives a.pdf.
                Me.fileName = System.IO.Path.GetFileName(Me.fullPath)
                Me.title = dre(StringResources.a(-439614836)).ToString
                Me.SetContent(New Byte(CType(dre(StringResources.a(-439614822)).ToString, Integer)) {})
                Me.SetContent(CType(dre(StringResources.a(-439614741)), System.Byte()))
            End If
        Catch exc As Exception
            ' Any failure is shown in a message box and swallowed, so the caller still gets an
            ' object, possibly partly filled.
            System.Windows.Forms.MessageBox.Show(StringResources.a(-439614724) & exc.Message, StringResources.a(-439610224))
        End Try
    End Sub

    Public Function GetFileName() As String
        Return Me.fileName
    End Function

    Public Sub SetFileName(ByVal value As String)
        Me.fileName = value
    End Sub

    Public Function GetTitle() As String
        Return Me.title
    End Function

    Public Sub SetTitle(ByVal value As String)
        Me.title = value
    End Sub

    Public Function GetFullPath() As String
        Return Me.fullPath
    End Function

    Public Sub SetFullPath(ByVal value As String)
        Me.fullPath = value
    End Sub

    Public Function GetContent() As Byte()
        Return Me.content
    End Function

    Public Sub SetContent(ByVal value() As Byte)
        Me.content = value
    End Sub

End Class
