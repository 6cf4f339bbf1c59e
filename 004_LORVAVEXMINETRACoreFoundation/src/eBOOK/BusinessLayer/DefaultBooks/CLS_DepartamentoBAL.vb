' Manages the "eDepartamentoContable" department book. It builds the book's structure descriptor,
' seeds default header rows into an empty book, and gets or creates the book's tree configuration
' and two lookup help definitions. Each get-or-create method first searches for an existing
' record, by book id plus code or by help description, and saves a new one only when the search
' finds nothing. Repeated calls therefore return the same stored record instead of adding
' duplicates. Every method locates its book through BookName, so the book must already be
' registered before the tree config or help methods can produce a record.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks

Namespace eBook.BusinessLayer.DefaultBooks
    Public Class CLS_DepartamentoBAL
        Inherits CLS_BaseDefaultBook

        ''' <summary>
        ''' This value serves as the book's name, description and header table name, and as the key
        ''' for every dataset and book lookup below. Changing it changes which stored book all the
        ''' methods act on.
        ''' </summary>
        Public Const BookName As String = "eDepartamentoContable"

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Fills all three book info names with BookName and copies the template fields from the
        ''' account catalog, so this book uses the same column layout. Any failure is rethrown with
        ''' a Spanish message, and the original exception is kept as the inner exception.
        ''' </summary>
        Public Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
            Try
                Dim _BookInfo As New EntityObjects.CLS_BookInfo
                _BookInfo.Description = BookName
                _BookInfo.HeaderTableName = BookName
                _BookInfo.Name = BookName

                Dim _BookTemplate As New CLS_Template
                _BookTemplate.Description = BookName
                _BookTemplate.Fields = CLS_CuentaContableBAL.GetTemplateFieldCollection

                Return New CLS_BookStructure( _
                   AssemblyName, _
                   _BookInfo, _
                   "eDepartamentoBook", _
                   _BookTemplate)
            Catch ex As Exception
                Throw New Exception(String.Format("Error al obtener los valores default del libro." & vbNewLine & "{0}", ex.Message), ex)
            End Try
        End Function

        <DebuggerBrowsable(DebuggerBrowsableState.Never)>
        Private _BookDAL As New CLS_DepartamentoDAL()

        ''' <summary>
        ''' Seeds the book only when its header table exists and has no rows. A null table is a
        ''' silent no-op, and an existing row blocks seeding completely. Because of this, calling it
        ''' again never duplicates the defaults.
        ''' </summary>
        Public Sub InsertaRegistrosDefault()
            Try
                Dim _BookDS As New CLS_BookDataset(BookName, BsCtrlDB)
                If Not _BookDS.HeaderTable Is Nothing Then
                    If _BookDS.HeaderTable.Rows.Count = 0 Then
                        Dim _NewRow As DataRow = _BookDS.HeaderTable.NewRow
                        ' The root row's key is the same BsCtrlDB value used to open the dataset.
                        ' The root gets indent 1 and no parent.
                        _NewRow(sColKeyFName) = BsCtrlDB
                        _NewRow(sColName) = "Ebook Cloud Inc"
                        _NewRow(sColNumber) = 1
                        _NewRow(sColIndnt) = 1
                        _BookDS.HeaderTable.Rows.Add(_NewRow)
                        _NewRow = _BookDS.HeaderTable.NewRow
                        _NewRow(sColKeyFName) = "Contabilidad"
                        _NewRow(sColName) = "Contabilidad Administrativa"
                        _NewRow(sColNumber) = 1
                        _NewRow(sColIndnt) = 8
                        ' Parent 1 links each child row to the root. The tree configuration reads
                        ' this column as its ParentFieldName. Both children use indent 8.
                        _NewRow(sColParent) = 1
                        _BookDS.HeaderTable.Rows.Add(_NewRow)
                        _NewRow = _BookDS.HeaderTable.NewRow
                        _NewRow(sColKeyFName) = "Clientes Preferenciales"
                        _NewRow(sColName) = "Clientes Preferenciales"
                        _NewRow(sColNumber) = 1
                        _NewRow(sColIndnt) = 8
                        _NewRow(sColParent) = 1
                        _BookDS.HeaderTable.Rows.Add(_NewRow)
                        ' One Update call persists all three new rows together, after every row
                        ' has been added.
                        _BookDS.Update()
                    End If
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Throws when the book has no id greater than zero. Otherwise it returns the first stored
        ''' config whose BookId matches and whose Code is "DEPTOS". If no such config exists, it
        ''' builds a default one, saves it and returns it.
        ''' </summary>
        Public Function GetOrCreateDeptoContableTreeConfig() As CLS_BookTreeStructCfgInfo
            Dim _Book As New CLS_Book
            Dim _Id As Integer = _Book.GetId(BookName)
            If _Id > 0 Then
                Dim _IsStructOK As Boolean
                ' This book's structure is checked before the tree config is read,
                ' so this book's shared template fields exist first. The result flag is not
                ' consulted here.
                _Book.VerifyBookStruct(Me.GetBookStructure("eCataloguesCore"), _IsStructOK)

                Dim _Deptos As New CLS_BookTreeStructCfg
                Dim _List As List(Of CLS_BookTreeStructCfgInfo)

                _List = _Deptos.FindBy(New CLS_BookTreeStructCfgInfo With {.BookId = _Id, .Code = "DEPTOS"})
                If Not _List Is Nothing Then
                    If _List.Count > 0 Then
                        Return _List(0)
                    End If
                End If

                '- Crear la configuración default para el libro de Deptos
                Dim _DeptosConfig As New CLS_BookTreeStructCfgInfo
                _DeptosConfig.BookId = _Id
                _DeptosConfig.Code = "DEPTOS"
                _DeptosConfig.Title = "Centro de Costos"
                ' Points the tree at the same parent column that InsertaRegistrosDefault fills, so
                ' the seeded rows nest under the root.
                _DeptosConfig.ParentFieldName = sColParent
                _DeptosConfig.AllowAddNew = True
                _DeptosConfig.AllowEdit = True
                _DeptosConfig.AllowMoveTree = False
                _DeptosConfig.AllowDelete = True
                _DeptosConfig.AccountCaracterNumber = 2
                _DeptosConfig.IsAccountingCatalog = False
                _DeptosConfig.FieldCfg = New List(Of CLS_BookTreeStructFieldInfo)
                With _DeptosConfig
                    ' The visible columns are key, name and indent, with Order values 0, 1 and 3.
                    ' The key column's header is set explicitly; the other two headers reuse the
                    ' column names.
                    .FieldCfg.Add(New CLS_BookTreeStructFieldInfo With {.FieldName = sColKeyFName, .FieldDescription = "Clave Contable", .Order = 0})
                    .FieldCfg.Add(New CLS_BookTreeStructFieldInfo With {.FieldName = sColName, .FieldDescription = sColName, .Order = 1})
                    .FieldCfg.Add(New CLS_BookTreeStructFieldInfo With {.FieldName = sColIndnt, .FieldDescription = sColIndnt, .Order = 3})
                End With
                ' Save's return value is written back to Id, so the caller receives the persisted
                ' id together with the config.
                _DeptosConfig.Id = _Deptos.Save(_DeptosConfig)
                Return _DeptosConfig
            End If
            Throw New Exception(String.Format("El libro {0} no se encuentra dado de alta en BSD.MOBJETO", BookName))
        End Function

        ''' <summary>
        ''' Delegates directly to the data layer. The overload below takes an explicit connection
        ''' string instead.
        ''' </summary>
        Public Shared Function GetSimpleHelpTable() As DataTable
            Return CLS_DepartamentoDAL.GetSimpleHelpTable()
        End Function

        Public Shared Function GetSimpleHelpTable(ByVal _ConnectionString As String) As DataTable
            Return CLS_DepartamentoDAL.GetSimpleHelpTable(_ConnectionString)
        End Function

        ''' <summary>
        ''' Looks up the help by its Description and returns the first match's Id. If nothing
        ''' matches, it completes the same search object, so the saved record keeps that description
        ''' for later lookups, and returns Save's result. When the book is missing or its Id is not
        ''' positive, execution reaches the end of the function, which returns 0.
        ''' </summary>
        Public Function GetHelp_Departamento() As Integer
            Try
                Dim _Book As New CLS_Book
                Dim _BookInfo As EntityObjects.CLS_BookInfo = _Book.GetBook(BookName)
                If Not _BookInfo Is Nothing Then
                    If _BookInfo.Id > 0 Then
                        Dim _Help As New CLS_HELP
                        Dim _Tab As New EntityObjects.CLS_TabEstInfo
                        _Tab.Description = "Ayuda_Busca_Departamento"
                        Dim _l As List(Of EntityObjects.CLS_TabEstInfo) = _Help.FindBy(_Tab)
                        If Not _l Is Nothing Then
                            If _l.Count > 0 Then
                                Return _l(0).Id
                            End If
                        End If

                        _Tab.Field1 = sColKeyFName
                        _Tab.Field2 = sColName
                        _Tab.Header1 = "Número de Departamento"
                        _Tab.Header2 = sColName
                        _Tab.TableName = _BookInfo.HeaderTableName
                        ' For book id 42 this produces "TAB_EST_42". GetHelp_DepartamentoNivel8
                        ' builds the same code for the same book, so the two helps differ only by
                        ' Description.
                        _Tab.Code = "TAB_EST_" & _BookInfo.Id.ToString
                        _Tab.Status = EntityObjects.CLS_TabEstInfo.eStatus.Active
                        Return _Help.Save(_Tab)
                    End If
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Same get-or-create flow as GetHelp_Departamento, under a separate description. It shows
        ''' four columns, using column names as headers, and attaches the filter id returned by the
        ''' account catalog's GetFilter_CuentaNivel8. It also returns 0 when the book cannot be
        ''' found.
        ''' </summary>
        Public Function GetHelp_DepartamentoNivel8() As Integer
            Try
                Dim _Book As New CLS_Book
                Dim _BookInfo As EntityObjects.CLS_BookInfo = _Book.GetBook(BookName)
                If Not _BookInfo Is Nothing Then
                    If _BookInfo.Id > 0 Then
                        Dim _Help As New CLS_HELP
                        Dim _Tab As New EntityObjects.CLS_TabEstInfo
                        _Tab.Description = "Ayuda_Busca_Departamento_Nivel8"
                        Dim _l As List(Of EntityObjects.CLS_TabEstInfo) = _Help.FindBy(_Tab)
                        If Not _l Is Nothing Then
                            If _l.Count > 0 Then
                                Return _l(0).Id
                            End If
                        End If
                        _Tab.Field1 = sColKeyFName
                        _Tab.Field2 = sColName
                        _Tab.Field3 = sColNumber
                        _Tab.Field4 = sColIndnt
                        _Tab.Header1 = sColKeyFName
                        _Tab.Header2 = sColName
                        _Tab.Header3 = sColNumber
                        _Tab.Header4 = sColIndnt
                        _Tab.TableName = _BookInfo.HeaderTableName
                        _Tab.Code = "TAB_EST_" & _BookInfo.Id.ToString
                        _Tab.Status = EntityObjects.CLS_TabEstInfo.eStatus.Active
                        _Tab.FilterId = CLS_CuentaContableBAL.GetFilter_CuentaNivel8()
                        Return _Help.Save(_Tab)
                    End If
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Supplies the base class with this book's constant name.
        ''' </summary>
        Public Overrides ReadOnly Property Book_Name As String
            Get
                Return BookName
            End Get
        End Property

        ''' <summary>
        ''' Empty override: when this member is called through the base type, nothing happens for
        ''' this book.
        ''' </summary>
        Public Overrides Sub VerifyHelpinFields()
            '   Hacer nada* ---> Utilizar cuando se requiera
        End Sub

    End Class
End Namespace
