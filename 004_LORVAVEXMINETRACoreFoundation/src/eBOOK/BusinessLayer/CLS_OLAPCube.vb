' CLS_OLAPCube, data part: reads and saves the analysis cubes of the book eOLAPCube_Sist (the book
' beside eOLAPCubeField_Sist, which holds their fields). It stands here so that CoreFoundation's own
' callers (CLS_PrilazaLibrary_BAL copies cubes between databases) reach it without a reference to
' the WinForms part; 005's eBook.CLS_OLAPCube inherits it and adds the pivot-grid and window work.

Namespace eBook.BusinessLayer
    Public Class CLS_OLAPCube
        Public Const BookName As String = "eOLAPCube_Sist"
        ' Short names of the cube book's columns and of the field kinds that the book writes.
        Private Class F
            Public Const Id As String = eBook.EntityObjects.InternalBooks.CLS_OLAPCubeInfo.FieldName.Id
            Public Const Name As String = eBook.EntityObjects.InternalBooks.CLS_OLAPCubeInfo.FieldName.Name
            Public Const Description As String = eBook.EntityObjects.InternalBooks.CLS_OLAPCubeInfo.FieldName.Description
            Public Const ReportSourceId As String = eBook.EntityObjects.InternalBooks.CLS_OLAPCubeInfo.FieldName.ReportSourceId
            Public Const AllowPrintPreview As String = eBook.EntityObjects.InternalBooks.CLS_OLAPCubeInfo.FieldName.AllowPrintPreview
            Public Const AllowExportExcel As String = eBook.EntityObjects.InternalBooks.CLS_OLAPCubeInfo.FieldName.AllowExportExcel
        End Class
        Private mConnectionString As String

        ''' <summary>The database of the cube book; the System database when not set.</summary>
        Public Property ConnectionString As String
            Get
                If String.IsNullOrEmpty(mConnectionString) Then Return LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString
                Return mConnectionString
            End Get
            Set(ByVal value As String)
                mConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' The cube whose key is Id, or Nothing. With LoadLayout the saved pivot layout file is read
        ''' too, where the book holds one.
        ''' </summary>
        Public Function GetEntityObject(ByVal Id As Integer, ByVal LoadLayout As Boolean) As eBook.EntityObjects.InternalBooks.CLS_OLAPCubeInfo
            Dim dt As DataTable = SelectRows(F.Id, Id)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return Nothing
            Dim row As DataRow = dt.Rows(0)
            Dim info As New eBook.EntityObjects.InternalBooks.CLS_OLAPCubeInfo
            info.Id = CInt(row(F.Id))
            info.Name = Convert.ToString(row(F.Name)).Trim
            info.Description = Convert.ToString(row(F.Description)).Trim
            If Not IsDBNull(row(F.ReportSourceId)) Then info.ReportSourceId = CInt(row(F.ReportSourceId))
            If Not IsDBNull(row(F.AllowPrintPreview)) Then info.AllowPrintPreview = CBool(row(F.AllowPrintPreview))
            If Not IsDBNull(row(F.AllowExportExcel)) Then info.AllowExportExcel = CBool(row(F.AllowExportExcel))
            If LoadLayout AndAlso dt.Columns.Contains("LayoutFileName") Then info.LayoutFileName = Convert.ToString(row("LayoutFileName")).Trim
            Return info
        End Function

        ''' <summary>The key of the cube named Name, or 0 when there is none.</summary>
        Public Function GetId(ByVal Name As String) As Integer
            Dim dt As DataTable = SelectRows(F.Name, Name)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return 0
            Return CInt(dt.Rows(0)(F.Id))
        End Function

        ''' <summary>Inserts the cube when its Id is 0 or less, else updates it; returns its key.</summary>
        Public Function Save(ByVal Cube As eBook.EntityObjects.InternalBooks.CLS_OLAPCubeInfo) As Integer
            Dim fields As New List(Of Common.DataLayer.CLS_FieldValues) From {
                New Common.DataLayer.CLS_FieldValues(F.Name, Cube.Name, eBOOK.DataLayer.ModEnums.FieldType.Texto),
                New Common.DataLayer.CLS_FieldValues(F.Description, Cube.Description, eBOOK.DataLayer.ModEnums.FieldType.Texto),
                New Common.DataLayer.CLS_FieldValues(F.ReportSourceId, Cube.ReportSourceId, eBOOK.DataLayer.ModEnums.FieldType.Numero),
                New Common.DataLayer.CLS_FieldValues(F.AllowPrintPreview, Cube.AllowPrintPreview, eBOOK.DataLayer.ModEnums.FieldType.SiNo),
                New Common.DataLayer.CLS_FieldValues(F.AllowExportExcel, Cube.AllowExportExcel, eBOOK.DataLayer.ModEnums.FieldType.SiNo)}
            If Cube.Id > 0 Then
                eBOOK.DataLayer.Functions.UpdateinBook(BookName, fields, Nothing, Cube.Id, ConnectionString)
            Else
                Cube.Id = eBOOK.DataLayer.Functions.InsertinBook(BookName, fields, Nothing, ConnectionString)
            End If
            Return Cube.Id
        End Function

        Private Function SelectRows(ByVal Column As String, ByVal Value As Object) As DataTable
            Dim table As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName, ConnectionString)
            If String.IsNullOrEmpty(table) Then Return Nothing
            Dim parameters As New Hashtable From {{"@value", Value}}
            Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE {1} = @value", table.Trim, Column), parameters, ConnectionString, 30)
        End Function
    End Class
End Namespace
