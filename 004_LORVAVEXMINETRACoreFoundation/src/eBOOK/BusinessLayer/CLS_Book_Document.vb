' Manages one book document made of a header table and an optional detail table, each handled by a
' data-layer object built from the book's table names. Callers construct it with a book, pick the
' document through SetNumDocto, which passes the number and optional filters to both objects, then
' work with dtEnc and dtDet and call Save, Update or Delete. Save writes the header first and
' reads back its key. It then stamps detail rows with that key before writing them, and records
' relational ids and a log entry. Delete negates document numbers and persists them through
' Update. ImportDocument, CopyDocumentTo and MoveDocumentTo move rows between books by column
' name, and the shared Binding builds a field-name/value table from a help table.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_GENERAL_FILTER
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.common.DataLayer
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DefaultValues
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.BusinessLayer
Public Class CLS_Book_Document

    ''' <summary>
    ''' Exposes the header data-layer object's table directly. Unlike dtDet there is no Nothing
    ''' check, so the book must have a non-blank header table name before this is used.
    ''' </summary>
    Property dtEnc() As DataTable
        Get
            Return Doc.dtDocument
        End Get
        Set(ByVal value As DataTable)
            Doc.dtDocument = value
        End Set
    End Property
    ''' <summary>
    ''' Returns Nothing when the book has no detail table name, and ImportDocument and
    ''' CopyDocumentTo test for that to skip detail rows; the setter has no such check.
    ''' </summary>
    Property dtDet() As DataTable
        Get
            If Doc_Det Is Nothing Then
                Return Nothing
            End If
            Return Doc_Det.dtDocument
        End Get
        Set(ByVal value As DataTable)
            Doc_Det.dtDocument = value
        End Set
    End Property

    ''' <summary>
    ''' Doc and Doc_Det are the same data-layer type bound to different table names; either may stay
    ''' Nothing, so the methods below test them before use.
    ''' </summary>
    Private Doc As DataLayer.CLS_Book_Document
    Private Doc_Det As DataLayer.CLS_Book_Document

    Private Book_ As EntityObjects.CLS_BookInfo
    Private Usuario As CLS_USUARIO
    ''' <summary>
    ''' Set through ParentBook and written into the gc_PADRE column of the header row on each Save.
    ''' </summary>
    Private _NumDocto As Integer
    Public WriteOnly Property ParentBook() As Integer
        Set(ByVal value As Integer)
            _NumDocto = value
        End Set
    End Property
    ''' <summary>
    ''' Filled by Save from Doc.GetCve_Enc() after the header write and exposed as HDRId; it stays 0
    ''' until a Save reaches that point.
    ''' </summary>
    Private _cveEnc As Integer
    Public ReadOnly Property HDRId() As Integer
        Get
            Return _cveEnc
        End Get
    End Property
    Private _UserInfo As CLS_USUARIO
    Public Property UserInfo() As CLS_USUARIO
        Get
            Return _UserInfo
        End Get
        Set(ByVal value As CLS_USUARIO)
            _UserInfo = value
        End Set
    End Property
    ''' <summary>
    ''' Creates a data-layer object only for a non-blank table name, so a header-only book leaves
    ''' Doc_Det as Nothing. The acting user comes from gUsuario's login, or the "SYSTEM" login when
    ''' no global user is set. That one lookup feeds both Usuario, used for the permission check,
    ''' and UserInfo, whose login Save stamps on rows.
    ''' </summary>
    Private Sub SetValues(ByVal Book As EntityObjects.CLS_BookInfo, ByVal ConnectionString As String)
        Book_ = Book
        If Book_.HeaderTableName IsNot Nothing AndAlso Book_.HeaderTableName.Trim() <> String.Empty Then
            Doc = New DataLayer.CLS_Book_Document(Book_.HeaderTableName, ConnectionString)
        End If

        If Book_.DetailTableName IsNot Nothing AndAlso Book_.DetailTableName.Trim() <> String.Empty Then
            Doc_Det = New DataLayer.CLS_Book_Document(Book_.DetailTableName, ConnectionString)
        End If

        ' CONFIG.CLAVE_SISTEMA is shared global state, and every construction of this class
        ' overwrites it.
        CONFIG.CLAVE_SISTEMA = "SYSTEM"
        Dim loginUsuario As String
        If gUsuario IsNot Nothing Then
            loginUsuario = gUsuario.Login
        Else
            loginUsuario = "SYSTEM"
        End If

        Usuario = CLS_USUARIO.GetUsuaurioByLogin_(loginUsuario)

        UserInfo = Usuario
    End Sub

    Public Sub New(ByVal Book As EntityObjects.CLS_BookInfo)
        ' Uses the system-wide connection string from CONFIG instead of a caller-supplied one.
        SetValues(Book, CONFIG.SystemConnectionString)
    End Sub
    Public Sub New(ByVal Book As EntityObjects.CLS_BookInfo, ByVal ConnectionString As String)
        SetValues(Book, ConnectionString)
    End Sub
    ''' <summary>
    ''' Points both header and detail objects at the same document number. Any failure is rethrown
    ''' as a new Exception carrying only the prefixed message, a pattern repeated by every public
    ''' method here.
    ''' </summary>
    Public Sub SetNumDocto(ByVal Num_Doc As Integer)
        Try
            If Doc IsNot Nothing Then
                Doc.Num_Doc = Num_Doc
            End If
            If Doc_Det IsNot Nothing Then
                Doc_Det.Num_Doc = Num_Doc
            End If
        Catch ex As Exception
            Dim Error_ As String = String.Format("Error al establecer el numero del documento {0}", ex.Message)
            Console.WriteLine(Error_)
            Throw New Exception(Error_)
        End Try
    End Sub
    ''' <summary>
    ''' The filter is applied to the header object only; the detail object keeps whatever filter it
    ''' already had.
    ''' </summary>
    Public Sub SetNumDocto(ByVal Num_Doc As Integer, ByVal PredefinedFilter As String)
        Try
            If Doc IsNot Nothing Then
                Doc.PredefinedFilter = PredefinedFilter
                Doc.Num_Doc = Num_Doc
            End If
            If Doc_Det IsNot Nothing Then
                Doc_Det.Num_Doc = Num_Doc
            End If
        Catch ex As Exception
            Dim Error_ As String = String.Format("Error al establecer el numero del documento {0}", ex.Message)
            Console.WriteLine(Error_)
            Throw New Exception(Error_)
        End Try
    End Sub
    ''' <summary>
    ''' Separate filters for header and detail, each assigned before the number on its own object.
    ''' </summary>
    Public Sub SetNumDocto(ByVal Num_Doc As Integer, ByVal PredefinedFilterENC As String, ByVal PredefinedFilterDET As String)
        Try
            If Doc IsNot Nothing Then
                Doc.PredefinedFilter = PredefinedFilterENC
                Doc.Num_Doc = Num_Doc
            End If
            If Doc_Det IsNot Nothing Then
                Doc_Det.PredefinedFilter = PredefinedFilterDET
                Doc_Det.Num_Doc = Num_Doc
            End If
        Catch ex As Exception
            Dim Error_ As String = String.Format("Error al establecer el numero del documento {0}", ex.Message)
            Console.WriteLine(Error_)
            Throw New Exception(Error_)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the header with Update(True) and then the detail with Update(False). A negative
    ''' header result returns at once, so the detail is not written. When a detail object exists its
    ''' result is returned even if the header succeeded; with no detail the header result is
    ''' returned, and with neither 0 is returned. Example: header 1 and detail 3 gives 3; header -1
    ''' gives -1 with the detail untouched.
    ''' </summary>
    Public Function Update() As Integer
        Dim result As Integer
        Dim result2 As Integer = 0
        Try
            If Doc IsNot Nothing Then
                result2 = Doc.Update(True)
                If result2 < 0 Then
                    result = result2
                    Return result
                End If
            End If
            If Doc_Det IsNot Nothing Then
                result2 = Doc_Det.Update(False)
                result = result2
                Return result
            End If
            Return result2
        Catch ex As Exception
            Dim test = String.Format("Error al actualizar el Documento {0}", ex.Message)
            Console.WriteLine(test)
            Throw New Exception(test)
        End Try
    End Function
    ''' <summary>
    ''' Soft delete: each row with a positive numeric gc_NUM_DOC has it negated, for example 15
    ''' becomes -15, and gets a new DTS before everything is persisted through Update. Rows holding
    ''' DBNull, non-numeric, zero or negative numbers are left alone, so a second call does not flip
    ''' numbers back.
    ''' </summary>
    Public Function Delete() As Integer
        Dim result As Integer
        Try
            Dim result2 As Integer = 0
            Dim Row As DataRow
            Dim row2 As DataRow
            If Doc IsNot Nothing AndAlso Doc.dtDocument IsNot Nothing AndAlso Doc.dtDocument.Rows.Count > 0 Then
                For Each row2 In Doc.dtDocument.Rows
                    Row = row2
                    If Not IsDBNull(Row(gc_NUM_DOC)) Then
                        If IsNumeric(Row(gc_NUM_DOC)) AndAlso CInt(Row.Item(gc_NUM_DOC)) > 0 Then
                            ' Keeps the original positive number of the last qualifying header
                            ' row; it is used only in the log text and stays 0 when no row
                            ' qualified.
                            result2 = CInt(Row.Item(gc_NUM_DOC))
                            Row(gc_NUM_DOC) *= -1
                            Row("DTS") = Now()

                            ' Only header rows get the user stamp, and only when a global user
                            ' exists; detail rows get just the timestamp.
                            If gUsuario IsNot Nothing Then
                                Row("Usuario") = gUsuario.Login
                            End If

                        End If
                    End If
                Next
            End If
            If Doc_Det IsNot Nothing AndAlso Doc_Det.dtDocument IsNot Nothing AndAlso Doc_Det.dtDocument.Rows.Count > 0 Then
                ' Select with an empty filter and CurrentRows returns an array of the rows not
                ' marked deleted, so the loop edits a snapshot rather than iterating the live
                ' collection.
                Dim rowsBorrado As DataRow() = Doc_Det.dtDocument.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                If rowsBorrado.Length > 0 Then
                    For Each row2 In rowsBorrado
                        If Not IsDBNull(row2(gc_NUM_DOC)) Then
                            If IsNumeric(row2(gc_NUM_DOC)) AndAlso CInt(row2.Item(gc_NUM_DOC)) > 0 Then
                                Dim OneRow As DataRow = row2
                                OneRow.Item(gc_NUM_DOC) *= -1
                                row2("DTS") = Now()
                            End If
                        End If
                    Next
                End If
            End If

            ' The log entry is written only after Update returns, so an exception from Update
            ' skips it, and the caller receives Update's result.
            result = Update()
            Dim Bitacora As New Welravia.BusinessLayer.CLS_Bitacora
            Bitacora.PushBitacora(gUsuario, CLS_BitacoraInfo.eType.CREATE, String.Format("se elimino el Documento:{0}", result2), CLS_OptionTypeInfo.eMinetraElement.BOOK)
            Return result
        Catch ex As Exception
            Dim Error_ As String = "Error al borrar el documento del libro:" & ex.Message
            Console.WriteLine(Error_)
            Throw New Exception(Error_)
        End Try
    End Function
    ''' <summary>
    ''' Returns 0 when the first header row's gc_USUARIO, trimmed and upper-cased, differs from the
    ''' global user's login and Usuario lacks permission entry 10; otherwise returns 1, including
    ''' when there is no header data. Example: stored " user1 " against login "USER1" compares equal
    ''' and gives 1. gUsuario must be set whenever header rows exist.
    ''' </summary>
    Public Function ValidateDocumentforModification() As Integer
        Try
            If Doc IsNot Nothing AndAlso Doc.dtDocument IsNot Nothing AndAlso Doc.dtDocument.Rows.Count > 0 Then
                If Doc.dtDocument.Rows(0).Item(gc_USUARIO).ToString.Trim.ToUpper <> gUsuario.Login.Trim.ToUpper AndAlso _
                    Not Me.Usuario.Permisos(10) Then
                    Return 0
                End If
            End If
            Return 1
        Catch ex As Exception
            Dim Error_ As String = "Error al verificar los permisos para modificar el documento" & ex.Message
            Console.WriteLine(Error_)
            Throw New Exception(Error_)
        End Try
    End Function
    ''' <summary>
    ''' Acts only when the header table has rows; otherwise it returns 0. A negative header or
    ''' detail write result is returned as is. After a successful detail write it returns the
    ''' header's PARENT_ROW value. When there is no detail object, or the header's PARENT_ROW is
    ''' still DBNull after the write, it returns 0 without touching details.
    ''' </summary>
    Public Function Save() As Integer
        Dim result As Integer

        Dim dt As DataTable
        Dim Result1 As String = String.Empty
        Dim cve_doc As Integer = 0


        Try
            If Doc IsNot Nothing AndAlso Doc.dtDocument IsNot Nothing AndAlso Doc.dtDocument.Rows.Count > 0 Then
                ' WRONG_USER is stamped as the login whenever UserInfo is Nothing.
                Dim usuarioLogin As String = WRONG_USER
                If UserInfo IsNot Nothing Then
                    usuarioLogin = UserInfo.Login
                End If
                dt = Doc.dtDocument
                ' A DBNull PARENT_ROW on the first header row selects the new-document branch; any
                ' value there selects the modification branch. Both branches reset status to 0,
                ' set the parent from _NumDocto and force version 1 when that column exists.
                If IsDBNull(dt.Rows(0)(PARENT_ROW)) Then
                    dt.Rows(0)(gc_NUM_DOC) = Book_.Id
                    dt.Rows(0)(gc_DTS) = Now()
                    dt.Rows(0)(gc_USUARIO) = usuarioLogin
                    dt.Rows(0)(gc_STATUS) = 0
                    dt.Rows(0)(gc_PADRE) = _NumDocto
                    If dt.Columns.Contains(gc_VERSION) Then
                        dt.Rows(0)(gc_VERSION) = 1
                    End If
                Else
                    ' The modification branch stamps the modifying user and date and resets
                    ' revision to 0, leaving the original creator and DTS untouched.
                    dt.Rows(0)(gc_FECHA) = DateTime.Now
                    dt.Rows(0)(gc_FECHA) = DateTime.Now
                    dt.Rows(0)(gc_USUARIO_MODIFICO) = usuarioLogin

                    dt.Rows(0)(gc_REVISION) = 0
                    dt.Rows(0)(gc_STATUS) = 0
                    dt.Rows(0)(gc_PADRE) = _NumDocto
                    If dt.Columns.Contains(gc_VERSION) Then
                        dt.Rows(0)(gc_VERSION) = 1
                    End If
                End If
                ' The header is written before anything else so that its key can be read back; a
                ' negative code leaves _cveEnc unchanged and the detail rows unwritten.
                Result1 = Doc.Update(True)

                If Result1 < 0 Then
                    result = Result1
                    Return result
                End If
                ' The header key read here is what ties detail rows to this header through
                ' ITEM_MAS.
                Me._cveEnc = Doc.GetCve_Enc()


                If Doc_Det IsNot Nothing Then
                    ' The detail branch depends on the header's PARENT_ROW, not the detail table,
                    ' so it runs only once the header row carries that value after the write.
                    If Doc_Det.dtDocument IsNot Nothing AndAlso Not IsDBNull(Doc.dtDocument.Rows(0)(PARENT_ROW)) Then
                        cve_doc = Doc.dtDocument.Rows(0)(PARENT_ROW)
                        If cve_doc > 0 Then
                            If _cveEnc > 0 Then
                                Dim rows As DataRow() = Doc_Det.dtDocument.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                                If rows.Length > 0 Then
                                    Dim row As DataRow
                                    For Each row In rows
                                        ' Only DBNull cells are filled, so existing detail rows
                                        ' keep their values while new rows receive the book id,
                                        ' header key, parent row, timestamp, user and version 1.
                                        If IsDBNull(row(gc_NUM_DOC)) Then
                                            row(gc_NUM_DOC) = Book_.Id
                                        End If
                                        If IsDBNull(row(ITEM_MAS)) Then
                                            row(ITEM_MAS) = _cveEnc
                                        End If
                                        If IsDBNull(row(PARENT_ROW)) Then
                                            row(PARENT_ROW) = cve_doc
                                        End If
                                        If IsDBNull(row(gc_DTS)) Then
                                            row(gc_DTS) = Date.Now
                                        End If
                                        If IsDBNull(row(gc_USUARIO)) Then
                                            row(gc_USUARIO) = usuarioLogin
                                        End If
                                        If Doc_Det.dtDocument.Columns.Contains(gc_VERSION) Then
                                            If IsDBNull(row.Item(gc_VERSION)) Then
                                                row.Item(gc_VERSION) = 1
                                            End If
                                        End If

                                        ' Only rows in the Modified state get revision reset and
                                        ' gc_FECHA refreshed; Added rows are left with whatever
                                        ' those columns hold.
                                        If row.RowState = DataRowState.Modified Then
                                            row.Item(gc_REVISION) = 0
                                            row.Item(gc_FECHA) = Now()
                                        End If
                                    Next row
                                End If
                                Result1 = Doc_Det.Update(False)
                                If Result1 < 0 Then
                                    result = Result1
                                    Return result
                                End If

                                ' Failures in the relational id calls are swallowed, so Save still
                                ' logs and returns cve_doc even if these do not complete.
                                Try
                                    CLS_IDRELACIONAL.Save(Book_.Id, cve_doc)
                                    CLS_IDRELACIONAL.Update(Book_.Id, cve_doc, _cveEnc)
                                Catch

                                End Try
                                Dim Bitacora As New Welravia.BusinessLayer.CLS_Bitacora
                                Bitacora.PushBitacora(gUsuario, CLS_BitacoraInfo.eType.CREATE, String.Format("Se agrego el documento del libro {0}, No_Doc {1}.", Book_.Name, cve_doc), CLS_OptionTypeInfo.eMinetraElement.BOOK)
                                result = cve_doc
                                Return result
                            End If
                        End If
                        ' Reached when the header's PARENT_ROW is not positive or the header key
                        ' read back is not positive; the outer handler wraps this message too.
                        Throw New Exception("No fue posible obtener la cve_doc del Encabezado, favor de revisar si hay errores.")
                    End If
                End If
                dt = Nothing
            End If
        Catch ex As Exception
            Dim Errorr As String = String.Format("Error al guardar el documento {0}", ex.Message)
            Console.WriteLine(Errorr)
            Throw New Exception(Errorr)

        End Try
        Return result
    End Function
    ''' <summary>
    ''' Replaces this instance's header and detail contents in memory with those of a document from
    ''' another book, loaded through a fresh instance; nothing is written until the caller saves.
    ''' Clear followed by AcceptChanges leaves both tables empty with no pending changes, so the
    ''' copied rows become the only changes a later Save or Update sees.
    ''' </summary>
    Public Sub ImportDocument(ByVal ImportBookId As Integer, ByVal ImportDocument As Integer)
        Try
            Dim SourceBook As New CLS_Book_Document(New CLS_Book().GetBook(ImportBookId))
            Dim ImportDoc As CLS_Book_Document = SourceBook
            ImportDoc.SetNumDocto(ImportDocument)
            If ImportDoc IsNot Nothing Then
                If ImportDoc.dtEnc IsNot Nothing AndAlso ImportDoc.dtEnc.Rows.Count > 0 Then
                    If Me.dtEnc IsNot Nothing Then
                        Me.dtEnc.Clear()
                        Me.dtEnc.AcceptChanges()
                    Else
                        Throw New Exception("No fue pisible obtener una tabla de Documentos")
                    End If

                    If Me.dtDet IsNot Nothing Then
                        Me.dtDet.Clear()
                        Me.dtDet.AcceptChanges()
                    ElseIf Doc_Det IsNot Nothing Then
                        Throw New Exception("No fue pisible obtener una tabla de Documentos de detalle")
                    End If

                    ' One new header row is added and each non-reserved column is copied by name
                    ' from the source's first header row, so the source header must contain every
                    ' such column of this table.
                    Me.dtEnc.Rows.Add(Me.dtEnc.NewRow())
                    For Each column As DataColumn In Me.dtEnc.Columns
                        If Not IsReservedName(column.ColumnName) Then
                            Me.dtEnc.Rows(0).Item(column.ColumnName) = ImportDoc.dtEnc.Rows(0).Item(column.ColumnName)
                        End If
                    Next
                    ' Each source detail row becomes a new Added row in this book's detail table,
                    ' which must then exist; reserved columns stay at their defaults.
                    If Not ImportDoc.dtDet Is Nothing AndAlso ImportDoc.dtEnc.Rows.Count > 0 Then
                        For Each Row As DataRow In ImportDoc.dtDet.Rows
                            Dim row_ As DataRow = Me.dtDet.NewRow
                            Dim Col As DataColumn
                            For Each Col In Me.dtDet.Columns
                                If Not IsReservedName(Col.ColumnName) Then
                                    row_.Item(Col.ColumnName) = Row.Item(Col.ColumnName)
                                End If
                            Next
                            Me.dtDet.Rows.Add(row_)
                        Next
                    End If
                Else
                    Throw New Exception("No se puede importar un documento vacio")
                End If
            Else
                Throw New Exception("Error al tratar de obtener el documento de origen")
            End If
        Catch ex As Exception
            Dim Error1 As String = "Error al importar el documento de origen " & ex.Message
            Console.WriteLine(Error1)
            Throw New Exception(Error1)
        End Try
    End Sub
    ''' <summary>
    ''' Builds an instance for the destination book without calling SetNumDocto, fills one header
    ''' row and the detail rows from this instance, then returns the destination's Save result.
    ''' Columns are matched by name, and those that are reserved or absent from the source are
    ''' skipped, so the two books may have different schemas. DestinationBook must be greater than
    ''' 0.
    ''' </summary>
    Public Function CopyDocumentTo(ByVal DestinationBook As Integer) As Integer
        Dim DocumentResult As Integer
        Try
            If DestinationBook > 0 Then
                Dim DestinationBook_ As New CLS_Book_Document(New CLS_Book().GetBook(DestinationBook))

                If Not dtEnc Is Nothing Then
                    If dtEnc.Rows.Count > 0 Then
                        ' Rows(0) is then written, which is the newly added row only when the
                        ' destination header table starts empty.
                        DestinationBook_.dtEnc.Rows.Add(DestinationBook_.dtEnc.NewRow())
                        For Each column As DataColumn In DestinationBook_.dtEnc.Columns
                            If Not IsReservedName(column.ColumnName) AndAlso dtEnc.Columns.Contains(column.ColumnName) Then
                                DestinationBook_.dtEnc.Rows(0).Item(column.ColumnName) = Me.dtEnc.Rows(0).Item(column.ColumnName)
                            End If
                        Next
                        If dtDet IsNot Nothing AndAlso dtDet.Rows.Count > 0 Then
                            For Each Row As DataRow In dtDet.Rows
                                Dim row_ As DataRow = DestinationBook_.dtDet.NewRow
                                Dim Col As DataColumn
                                For Each Col In DestinationBook_.dtDet.Columns
                                    If Not IsReservedName(Col.ColumnName) AndAlso dtDet.Columns.Contains(Col.ColumnName) Then
                                        row_.Item(Col.ColumnName) = Row.Item(Col.ColumnName)
                                    End If
                                Next
                                DestinationBook_.dtDet.Rows.Add(row_)
                            Next
                        End If
                        DocumentResult = DestinationBook_.Save
                    Else
                        Throw New Exception("No se puede copiar un Documento sin contenido.")
                    End If
                Else
                    Throw New Exception("No se puede copiar un Documento sin contenido.")
                End If

            Else
                Throw New Exception("El numer de libro de destino no puede ser mayor a 2.")
            End If

        Catch ex As Exception
            Dim Error1 As String = "Error al copiar el documento de origen " & ex.Message
            Console.WriteLine(Error1)
            Throw New Exception(Error1)
        End Try
        Return DocumentResult
    End Function
    ''' <summary>
    ''' Delete runs only if the copy did not throw and did not return a negative code, because an
    ''' exception from CopyDocumentTo ends the call first. The result of Delete is ignored, and this document is soft-deleted, not
    ''' removed.
    ''' </summary>
    Public Function MoveDocumentTo(ByVal DestinationBook As Integer) As Integer
        ' The copy result, normally the destination header's PARENT_ROW value from Save, is what
        ' the caller receives after the delete.
        Dim result As Integer = CopyDocumentTo(DestinationBook)
        If result < 0 Then
            Return result
        End If
        Delete()
        Return result
    End Function
    ''' <summary>
    ''' Queries CLS_IDRELACIONAL.DocumentisUsedinHelp only when a header table name is set and the
    ''' first header row holds a positive numeric gc_REVISION_A_DOC. Every other path ends without a
    ''' Return and yields False, the Boolean default. Example: a value of 0 or DBNull gives False
    ''' without any query.
    ''' </summary>
    Public Function DocumentisUsedbyAnother() As Boolean
        Try
            If Book_.HeaderTableName IsNot Nothing AndAlso Book_.HeaderTableName.Trim() <> String.Empty Then
                If dtEnc IsNot Nothing AndAlso dtEnc.Rows.Count > 0 Then
                    If Not IsDBNull(dtEnc.Rows(0)(gc_REVISION_A_DOC)) Then
                        If IsNumeric(dtEnc.Rows(0)(gc_REVISION_A_DOC)) AndAlso CInt(dtEnc.Rows(0)(gc_REVISION_A_DOC)) > 0 Then
                            Return CLS_IDRELACIONAL.DocumentisUsedinHelp(Book_.HeaderTableName, dtEnc.Rows(0)(gc_REVISION_A_DOC))
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Dim Error1 As String = "Error al revertir el Rormato al estado original" & ex.Message
            Console.WriteLine(Error1)
            Throw New Exception(Error1)
        End Try
    End Function
    ''' <summary>
    ''' Returns Nothing when the arguments fail the checks or the help table has no name. Returns an
    ''' empty table when no help record matches, otherwise one row per bound field taken from the
    ''' first matching record.
    ''' </summary>
    Public Shared Function Binding(ByVal Fields As BusinessLayer.CLS_Template_Field_Collection, ByVal KeyField As CLS_Template_Fields, ByVal KeyValue As String, ByVal NumDocValue As Object) As DataTable
        Dim FilterHDR(0) As CLS_GENERAL_FILTER
        Dim DataTable_ As DataTable = Nothing


        If Not Fields Is Nothing AndAlso Fields.Count > 0 AndAlso Not KeyField Is Nothing AndAlso KeyField.BindingTable > 0 AndAlso KeyField.isKeyField AndAlso
            Not KeyField.BindingField Is Nothing AndAlso KeyField.BindingField.Trim <> String.Empty Then
            ' Collects the fields after the key field that bind to the same table, up to the next
            ' key field on that table.
            Dim FieldsByOrder As BusinessLayer.CLS_Template_Field_Collection = Filter_Fields_BY_Tebla(Fields, KeyField)

            If Not FieldsByOrder Is Nothing AndAlso Fields.Count > 0 Then

                DataTable_ = New DataTable("BindingHDR")
                ' Rows below fill the first column through Template_Fields.Field_Name, so that
                ' value must address this column.
                DataTable_.Columns.Add("Column1", GetType(String))
                DataTable_.Columns.Add("FieldValue", GetType(String))

                Dim HELP As New CLS_HELP

                Dim KeyTab As CLS_TabEstInfo = HELP.GetHelp(KeyField.BindingTable)

                If Not String.IsNullOrEmpty(KeyTab.TableName) Then
                    ' For a gc_FECHA_HELP key field with a help id, whose help table's first field
                    ' is gc_CLAVE, the binding field is matched against NumDocValue; every other
                    ' key field is matched against KeyValue.
                    If String.Compare(KeyField.FieldType, gc_FECHA_HELP, True) = 0 AndAlso KeyField.HelpId > 0 And String.Compare(KeyTab.Field1, gc_CLAVE, True) = 0 Then
                        FilterHDR(0) = New CLS_GENERAL_FILTER(JoinFilterOperator.[And], KeyField.BindingField, Comparators.Equals, NumDocValue)

                    Else
                        FilterHDR(0) = New CLS_GENERAL_FILTER(JoinFilterOperator.[And], KeyField.BindingField, Comparators.Equals, KeyValue)
                    End If
                    ' A positive numeric NumDocValue restricts the query to that document number,
                    ' for example "7" gives gc_NUM_DOC = 7. Otherwise any row with a positive
                    ' gc_NUM_DOC is accepted, which leaves out zero and negative numbers.
                    If NumDocValue IsNot Nothing AndAlso IsNumeric(NumDocValue) AndAlso NumDocValue > 0 Then
                        ReDim Preserve FilterHDR(1)
                        FilterHDR(1) = New CLS_GENERAL_FILTER(JoinFilterOperator.[And], gc_NUM_DOC, Comparators.Equals, NumDocValue)
                    Else
                        ReDim Preserve FilterHDR(1)
                        FilterHDR(1) = New CLS_GENERAL_FILTER(JoinFilterOperator.[And], gc_NUM_DOC, Comparators.Higher, 0)
                    End If

                    ' Only the first returned row is read, so with several matches the values come
                    ' from whichever row the query yields first.
                    Dim HDRValues As DataTable = GetSimpleQueryTable(Nothing, KeyTab.TableName, FilterHDR)
                    If HDRValues IsNot Nothing AndAlso HDRValues.Rows.Count > 0 Then
                        For Each TemplateField As CLS_Template_Fields In FieldsByOrder
                            If TemplateField IsNot Nothing Then
                                ' Fields whose binding column is not in the query result are
                                ' skipped rather than added with an empty value.
                                If HDRValues.Columns.Contains(TemplateField.BindingField) Then
                                    Dim row As DataRow = DataTable_.NewRow
                                    row.Item(Template_Fields.Field_Name) = TemplateField.FieldName
                                    row.Item("FieldValue") = HDRValues.Rows(0).Item(TemplateField.BindingField).ToString.Trim
                                    DataTable_.Rows.Add(row)
                                End If
                            End If
                        Next
                    End If

                End If

            End If
        End If
        Return DataTable_
    End Function
    ''' <summary>
    ''' Walks the collection in order and keeps non-key fields with a higher TabIndex than the key
    ''' field whose binding table resolves, case-insensitively, to the key field's table. It stops
    ''' at the first later key field on that table. Example: key at TabIndex 2 on table T, then
    ''' fields 3 on T, 4 on U, 5 a key on T and 6 on T, gives only field 3. Returns Nothing for an
    ''' empty input or a key table without a name, otherwise a collection that may be empty.
    ''' </summary>
    Private Shared Function Filter_Fields_BY_Tebla(ByVal fields As BusinessLayer.CLS_Template_Field_Collection, ByVal KeyField As CLS_Template_Fields) As BusinessLayer.CLS_Template_Field_Collection
        Dim DETFields As BusinessLayer.CLS_Template_Field_Collection = Nothing
        Dim KeyTab As CLS_TabEstInfo
        If Not fields Is Nothing Then
            If fields.Count > 0 AndAlso Not KeyField Is Nothing Then
                Dim CLS_Tab_Est As New eBook.DataLayer.CLS_TAB_EST
                KeyTab = CLS_Tab_Est.GetTab_Est(KeyField.BindingTable)
                DETFields = New BusinessLayer.CLS_Template_Field_Collection
                If Not String.IsNullOrEmpty(KeyTab.TableName) Then
                    Dim KeyTableName As String = KeyTab.TableName
                    For Each fld As CLS_Template_Fields In fields
                        If Not fld Is Nothing AndAlso fld.TabIndex > KeyField.TabIndex AndAlso fld.BindingTable > 0 Then
                            KeyTab = CLS_Tab_Est.GetTab_Est(fld.BindingTable)
                            If Not String.IsNullOrEmpty(KeyTab.TableName) Then
                                If String.Compare(KeyTableName, KeyTab.TableName, True) = 0 Then
                                    If Not fld.isKeyField Then
                                        DETFields.Add(fld)
                                    Else
                                        Return DETFields
                                    End If
                                End If
                            End If
                        End If
                    Next
                    Return DETFields
                End If
            End If
        End If
        Return Nothing
    End Function


End Class
End Namespace
