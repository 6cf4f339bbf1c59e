' Builds the screen templates and book structures for the chart of accounts and the cash-flow
' account book, and keeps one tree configuration per book. Template fields get their lookup tables
' from the data layer; both book structures reuse the same GetTemplateFieldCollection template and
' layout name and differ only in their BookInfo. The tree-configuration methods look up the book
' id and then either return the stored configuration or build and save a default one. Save derives
' the account levels before choosing between insert and update, and most other members pass
' straight through to the shared _cuentaContableDal. The SAT grouping-code queries and the report
' export work on their own, without that data-access object.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer


Namespace eBook.BusinessLayer.DefaultBooks
    Partial Public Class CLS_CuentaContableBAL
        Inherits CLS_BaseDefaultBook

        ''' <summary>
        ''' Returns six fields for the account-to-department relation screen. The first four are in
        ''' section "E", at X 5 and Y 25, 45, 65 and 85, and are bound to the accounts book named by
        ''' BookCuentas. The last two are in section "D", at coordinates 0,0, and are bound to the
        ''' departments book named by BookDeptos. Within each section, TabIndex sets the order: 10,
        ''' 15, 20, 25 for the header fields and 5, 10 for the detail fields. The fields are added
        ''' in the order they are built, so callers see them in that order.
        ''' </summary>
        Public Function GetRelacionCuentaDeptoTemplateFieldCollection(ByVal BookCuentas As String, ByVal BookDeptos As String) As CLS_Template_Field_Collection
            Dim TemplateFields As New CLS_Template_Field_Collection
            Dim TemplateField As New CLS_Template_Fields

            TemplateField = New CLS_Template_Fields

            TemplateField.Coord_X = 5
            TemplateField.Coord_Y = 25
            TemplateField.Description = msg.Cuenta
            TemplateField.FieldName = CUENTA_CONTABLE_fld_CveCtaContable
            TemplateField.FieldType = SIR_CA_c_String
            TemplateField.Hide = False
            TemplateField.isMandatory = True
            TemplateField.Length = 50
            TemplateField.Letter = String.Empty
            TemplateField.Read_Only = False
            TemplateField.SectionType = "E"c
            TemplateField.TabIndex = 10
            TemplateField.Unique = False
            TemplateField.Width = 112
            TemplateField.isKeyField = True
            ' The account key field is the only editable, mandatory key in the header. Its lookup
            ' table comes from the accounts book, and the same column is passed as both the value
            ' column and the display column.
            TemplateField.BindingTable = DataLayer.DefaultBooks.CLS_CuentaContableDAL.GetBindingCuentas(BookCuentas, CUENTA_CONTABLE_fld_CveCtaContable, CUENTA_CONTABLE_fld_CveCtaContable)
            TemplateField.BindingField = CUENTA_CONTABLE_fld_CveCtaContable
            TemplateFields.Add(TemplateField)

            TemplateField = New CLS_Template_Fields

            TemplateField.Coord_X = 5
            TemplateField.Coord_Y = 45
            TemplateField.Description = msg.Descripcion
            TemplateField.FieldName = CUENTA_CONTABLE_fld_NombreCta
            ' FromOtherBook together with Read_Only means the account name is filled in from the
            ' account chosen in the key field rather than typed. That is why it binds to the same
            ' accounts book.
            TemplateField.FieldType = SIR_CA_c_FromOtherBook
            TemplateField.Hide = False
            TemplateField.isMandatory = True
            TemplateField.Length = 100
            TemplateField.Letter = String.Empty
            TemplateField.Read_Only = True
            TemplateField.SectionType = "E"c
            TemplateField.TabIndex = 15
            TemplateField.Width = 400
            TemplateField.isKeyField = False
            TemplateField.BindingTable = DataLayer.DefaultBooks.CLS_CuentaContableDAL.GetBindingCuentas(BookCuentas, CUENTA_CONTABLE_fld_NombreCta, CUENTA_CONTABLE_fld_NombreCta)
            TemplateField.BindingField = CUENTA_CONTABLE_fld_NombreCta
            TemplateFields.Add(TemplateField)

            TemplateField = New CLS_Template_Fields

            ' The level field is read-only and mandatory, so its value has to come from the bound
            ' account row, not from user input.
            TemplateField.Coord_X = 5
            TemplateField.Coord_Y = 65
            TemplateField.Description = CUENTA_CONTABLE_fld_Nivel_Desc
            TemplateField.Documentation = Cuenta_Nivel_Doc
            TemplateField.FieldName = CUENTA_CONTABLE_fld_Nivel_Name
            TemplateField.FieldType = SIR_CA_c_Int
            TemplateField.Hide = False
            TemplateField.isMandatory = True
            TemplateField.Length = 50
            TemplateField.Letter = ResourceStrings2.Lookup(889378252)
            TemplateField.Read_Only = True
            TemplateField.SectionType = "E"c
            TemplateField.TabIndex = 20
            TemplateField.Width = 112
            TemplateField.isKeyField = False
            TemplateField.BindingTable = DataLayer.DefaultBooks.CLS_CuentaContableDAL.GetBindingCuentas(BookCuentas, CUENTA_CONTABLE_fld_Nivel_Name, CUENTA_CONTABLE_fld_Nivel_Name)
            TemplateField.BindingField = CUENTA_CONTABLE_fld_Nivel_Name
            TemplateFields.Add(TemplateField)

            TemplateField = New CLS_Template_Fields


            ' The accumulation-level field follows the same read-only pattern as the level field.
            ' Unlike the level field, it also has a Validation value, and its Letter holds the
            ' documentation constant.
            TemplateField.Coord_X = 5
            TemplateField.Coord_Y = 85
            TemplateField.Description = CUENTA_CONTABLE_fld_NivelAcumula_Name
            TemplateField.Validation = Cuenta_NivelAcumula
            TemplateField.FieldName = CUENTA_CONTABLE_fld_NivelAcumula_Name
            TemplateField.FieldType = SIR_CA_c_Int
            TemplateField.Hide = False
            TemplateField.isMandatory = True
            TemplateField.Length = 50
            TemplateField.Letter = Cuenta_NivelAcumula_Doc
            TemplateField.Read_Only = True
            TemplateField.SectionType = "E"c
            TemplateField.TabIndex = 25
            TemplateField.Width = 112
            TemplateField.isKeyField = False
            TemplateField.BindingTable = DataLayer.DefaultBooks.CLS_CuentaContableDAL.GetBindingCuentas(BookCuentas, CUENTA_CONTABLE_fld_NivelAcumula_Name, CUENTA_CONTABLE_fld_NivelAcumula_Name)
            TemplateField.BindingField = CUENTA_CONTABLE_fld_NivelAcumula_Name
            TemplateFields.Add(TemplateField)


            TemplateField = New CLS_Template_Fields

            ' Detail-section fields are placed at 0,0. Only TabIndex (5 here, 10 for the next
            ' field) separates their order, which suggests the detail section lays them out
            ' itself.
            TemplateField.Coord_X = 0
            TemplateField.Coord_Y = 0
            TemplateField.Description = TCUENTA_DEPTO_NOMBREDEPTO_Namme
            TemplateField.FieldName = TCUENTA_DEPTO_NOMBREDEPTO_Namme
            TemplateField.FieldType = SIR_CA_c_String
            TemplateField.Hide = False
            TemplateField.isMandatory = False
            TemplateField.Length = 50
            TemplateField.Letter = String.Empty
            TemplateField.Read_Only = False
            TemplateField.SectionType = "D"c
            TemplateField.TabIndex = 5
            TemplateField.Width = 112
            TemplateField.isKeyField = True
            ' The detail key is bound through the departments data layer using BookDeptos, not the
            ' accounts book used by the header fields.
            TemplateField.BindingTable = DataLayer.DefaultBooks.CLS_DepartamentoDAL.GetBindingDepartamentos(BookDeptos, CUENTA_CONTABLE_fld_CveCtaContable, CUENTA_CONTABLE_fld_CveCtaContable)
            TemplateField.BindingField = CUENTA_CONTABLE_fld_CveCtaContable
            TemplateFields.Add(TemplateField)


            TemplateField = New CLS_Template_Fields

            TemplateField.Coord_X = 0
            TemplateField.Coord_Y = 0
            TemplateField.Description = TCUENTA_DEPTO_DESCRIPCION_Namme
            TemplateField.FieldName = TCUENTA_DEPTO_DESCRIPCION_Namme
            ' Like the header name field, this description is read-only and filled from the other
            ' book, so only the key column above is editable in each detail row.
            TemplateField.FieldType = SIR_CA_c_FromOtherBook
            TemplateField.Hide = False
            TemplateField.isMandatory = False
            TemplateField.Length = 50
            TemplateField.Letter = String.Empty
            TemplateField.Read_Only = True
            TemplateField.SectionType = "D"c
            TemplateField.TabIndex = 10
            TemplateField.Width = 112
            TemplateField.isKeyField = False
            TemplateField.BindingTable = DataLayer.DefaultBooks.CLS_DepartamentoDAL.GetBindingDepartamentos(BookDeptos, CUENTA_CONTABLE_fld_NombreCta, CUENTA_CONTABLE_fld_NombreCta)
            TemplateField.BindingField = CUENTA_CONTABLE_fld_NombreCta
            TemplateFields.Add(TemplateField)


            Return TemplateFields
        End Function

        ''' <summary>
        ''' Builds the structure for the cash-flow account book. The fixed name
        ''' TCuentasContablesFlujo is used as both the book name and its header table, and the
        ''' template fields and layout name are the same ones the chart of accounts uses. Any
        ''' failure is rethrown with the formatted SIR_ERR_M_OBTENER_ESTRUCTURA message, and the
        ''' original exception is kept as the inner exception.
        ''' </summary>
        Public Function GetCuentaFlujoBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
            Dim rtn As CLS_BookStructure = Nothing
            Try
                Dim BookInfo As New eBook.EntityObjects.CLS_BookInfo
                With BookInfo
                    .Description = msg.ClsFlujoEf
                    .HeaderTableName = TCuentasContablesFlujo
                    .Name = TCuentasContablesFlujo
                End With

                Dim Template As New CLS_Template
                With Template
                    .Description = BOOK_PLANTILLA_CATALOGO_CUENTAS
                    .Fields = Me.GetTemplateFieldCollection
                End With

                rtn = New CLS_BookStructure(AssemblyName, BookInfo, BOOK_LAYOUT_CATALOGO_CUENTAS_NOMBRE, Template)
            Catch ex As Exception
                ' Wrapping here means callers always get the structure-retrieval message, while
                ' the original exception stays available through InnerException.
                Throw New Exception(String.Format(SIR_ERR_M_OBTENER_ESTRUCTURA, ex.Message), ex)
            End Try

            Return rtn
        End Function
        ''' <summary>
        ''' Builds the chart-of-accounts structure. The book name is produced by formatting
        ''' TCUENTA_CONTABLE_TNAME with BookNames, so each caller-supplied name gives a different
        ''' book. Unlike the cash-flow version, this one sets the mandatory process and parameters
        ''' and leaves HeaderTableName unset.
        ''' </summary>
        Public Function GetCatalogoBookStructure(ByVal AssemblyName As String, ByVal BookNames As String) As CLS_BookStructure
            Dim rtn As CLS_BookStructure = Nothing
            Try
                Dim BookInfo As New eBook.EntityObjects.CLS_BookInfo
                With BookInfo
                    .Description = msg.ClsCentas
                    .Name = String.Format(TCUENTA_CONTABLE_TNAME, BookNames)
                    .MandatoryProcess = TCUENTACONTABLE_MANDATORY_PROCESS
                    .MandatoryParameters = TCUENTACONTABLE_MANDATORY
                End With

                Dim Template As New CLS_Template
                With Template
                    .Description = BOOK_PLANTILLA_CATALOGO_CUENTAS
                    .Fields = Me.GetTemplateFieldCollection
                End With

                rtn = New CLS_BookStructure(AssemblyName, BookInfo, BOOK_LAYOUT_CATALOGO_CUENTAS_NOMBRE, Template)
            Catch ex As Exception
                Throw New Exception(String.Format(SIR_ERR_M_OBTENER_ESTRUCTURA, ex.Message), ex)
            End Try

            Return rtn
        End Function
        ''' <summary>
        ''' Passes the account key and the catalog flag straight to the data layer and returns its
        ''' integer result unchanged. The flag selects the same IsAccountingCatalog distinction
        ''' stored in the tree configurations below.
        ''' </summary>
        Public Function DeleteCuentaCatalogo(ByVal CveCtaContable As String, ByVal IsAccountingCatalog As Boolean) As Integer
            Dim Result As Integer = _cuentaContableDal.DeleteCuentaCatalogo(CveCtaContable, IsAccountingCatalog)
            Return Result
        End Function
        Public Function DeleteCuenta(ByVal CveCtaContable As String) As Integer
            Dim Result As Integer = _cuentaContableDal.DeleteCuenta(CveCtaContable)
            Return Result
        End Function
        ''' <summary>
        ''' Find-or-create for the chart-of-accounts tree. The book id comes from the template name
        ''' BOOK_PLANTILLA_CATALOGO_CUENTAS. If no positive id is found, the method throws
        ''' NO_SE_ENCONTRO_CONFIGURACION. Otherwise the configuration is looked up by book id plus
        ''' code. The first call on a fresh database saves a default configuration, and later calls
        ''' return the stored row from FindBy, so edits made to that row persist.
        ''' </summary>
        Public Function GetOrCreateCuentaContableTreeConfig() As eBook.EntityObjects.InternalBooks.CLS_BookTreeStructCfgInfo
            Dim DP As New CLS_Book
            Dim BookId As Integer = DP.GetId(BOOK_PLANTILLA_CATALOGO_CUENTAS)

            If BookId > 0 Then
                Dim DAL As New InternalBooks.CLS_BookTreeStructCfg
                Dim Criteria As New eBook.EntityObjects.InternalBooks.CLS_BookTreeStructCfgInfo
                With Criteria
                    .BookId = BookId
                    .Code = TCuentasContablesTree
                End With

                Dim rtn As List(Of eBook.EntityObjects.InternalBooks.CLS_BookTreeStructCfgInfo) = DAL.FindBy(Criteria)
                ' A Nothing result and an empty list are both treated as not found. When FindBy
                ' returns several rows, only the first one is used.
                If rtn IsNot Nothing AndAlso rtn.Count > 0 Then
                    Return rtn(0)
                Else
                    Dim Info As New eBook.EntityObjects.InternalBooks.CLS_BookTreeStructCfgInfo
                    Info.BookId = BookId
                    Info.Code = TCuentasContablesTree
                    Info.Title = TCuentasContablesTree_Title
                    Info.ParentFieldName = CUENTA_CONTABLE_fld_CuentaPadre
                    Info.AllowAddNew = True
                    Info.AllowEdit = True
                    Info.AllowDelete = True
                    Info.AllowMoveTree = False
                    ' The accounting catalog default uses 10 account characters and
                    ' IsAccountingCatalog True, while the cash-flow tree uses 4 and False. Both
                    ' trees link children to parents through CUENTA_CONTABLE_fld_CuentaPadre and
                    ' allow add, edit and delete, but not moving nodes.
                    Info.AccountCaracterNumber = 10
                    Info.IsAccountingCatalog = True
                    With Info
                        .FieldCfg = New List(Of eBook.EntityObjects.InternalBooks.CLS_BookTreeStructFieldInfo)
                        ' The tree columns are account key, name, level and accumulation level,
                        ' with Order 0 to 3. The same four columns appear in the header section of
                        ' the relation template.
                        .FieldCfg.Add(New eBook.EntityObjects.InternalBooks.CLS_BookTreeStructFieldInfo With {.FieldName = CUENTA_CONTABLE_fld_CveCtaContable, .FieldDescription = msg.Cuenta, .Order = 0})
                        .FieldCfg.Add(New eBook.EntityObjects.InternalBooks.CLS_BookTreeStructFieldInfo With {.FieldName = CUENTA_CONTABLE_fld_NombreCta, .FieldDescription = CUENTA_CONTABLE_fld_NombreCta, .Order = 1})
                        .FieldCfg.Add(New eBook.EntityObjects.InternalBooks.CLS_BookTreeStructFieldInfo With {.FieldName = CUENTA_CONTABLE_fld_Nivel_Name, .FieldDescription = CUENTA_CONTABLE_fld_Nivel_Name, .Order = 2})
                        .FieldCfg.Add(New eBook.EntityObjects.InternalBooks.CLS_BookTreeStructFieldInfo With {.FieldName = CUENTA_CONTABLE_fld_NivelAcumula_Name, .FieldDescription = CUENTA_CONTABLE_fld_NivelAcumula_Name, .Order = 3})
                    End With

                    ' The id returned by Save is copied back so the caller gets a configuration
                    ' that can be updated later, not an unsaved default.
                    Info.Id = DAL.Save(Info)
                    Return Info
                End If
            Else
                Throw New Exception(String.Format(NO_SE_ENCONTRO_CONFIGURACION, BOOK_PLANTILLA_CATALOGO_CUENTAS))
            End If
        End Function
        ''' <summary>
        ''' Same find-or-create flow as the chart-of-accounts tree, but keyed by the cash-flow book
        ''' TCuentasContablesFlujo and the code TCuentasContablesFlujoTree. If that book has not
        ''' been registered, the lookup throws instead of creating anything.
        ''' </summary>
        Public Function GetOrCreateCuentaFlujoTreeConfig() As eBook.EntityObjects.InternalBooks.CLS_BookTreeStructCfgInfo
            Dim DP As New CLS_Book
            Dim BookId As Integer = DP.GetId(TCuentasContablesFlujo)

            If BookId > 0 Then
                Dim DAL As New InternalBooks.CLS_BookTreeStructCfg
                Dim Criteria As New eBook.EntityObjects.InternalBooks.CLS_BookTreeStructCfgInfo
                With Criteria
                    .BookId = BookId
                    .Code = TCuentasContablesFlujoTree
                End With

                Dim rtn As List(Of eBook.EntityObjects.InternalBooks.CLS_BookTreeStructCfgInfo) = DAL.FindBy(Criteria)
                If rtn IsNot Nothing AndAlso rtn.Count > 0 Then
                    Return rtn(0)
                Else
                    Dim Info As New eBook.EntityObjects.InternalBooks.CLS_BookTreeStructCfgInfo
                    Info.BookId = BookId
                    Info.Code = TCuentasContablesFlujoTree
                    Info.Title = TCuentasContablesFlujoTree_Title
                    Info.ParentFieldName = CUENTA_CONTABLE_fld_CuentaPadre
                    Info.AllowAddNew = True
                    Info.AllowEdit = True
                    Info.AllowDelete = True
                    Info.AllowMoveTree = False
                    Info.AccountCaracterNumber = 4
                    Info.IsAccountingCatalog = False
                    With Info
                        .FieldCfg = New List(Of eBook.EntityObjects.InternalBooks.CLS_BookTreeStructFieldInfo)
                        .FieldCfg.Add(New eBook.EntityObjects.InternalBooks.CLS_BookTreeStructFieldInfo With {.FieldName = CUENTA_CONTABLE_fld_CveCtaContable, .FieldDescription = msg.Cuenta, .Order = 0})
                        .FieldCfg.Add(New eBook.EntityObjects.InternalBooks.CLS_BookTreeStructFieldInfo With {.FieldName = CUENTA_CONTABLE_fld_NombreCta, .FieldDescription = CUENTA_CONTABLE_fld_NombreCta, .Order = 1})
                        .FieldCfg.Add(New eBook.EntityObjects.InternalBooks.CLS_BookTreeStructFieldInfo With {.FieldName = CUENTA_CONTABLE_fld_Nivel_Name, .FieldDescription = CUENTA_CONTABLE_fld_Nivel_Name, .Order = 2})
                        .FieldCfg.Add(New eBook.EntityObjects.InternalBooks.CLS_BookTreeStructFieldInfo With {.FieldName = CUENTA_CONTABLE_fld_NivelAcumula_Name, .FieldDescription = CUENTA_CONTABLE_fld_NivelAcumula_Name, .Order = 3})
                    End With

                    Info.Id = DAL.Save(Info)
                    Return Info
                End If
            Else
                Throw New Exception(String.Format(NO_SE_ENCONTRO_CONFIGURACION, TCuentasContablesFlujo))
            End If
        End Function
        ''' <summary>
        ''' Saves one account. Nothing as Cuenta raises SIR_ERR_CUENTA_CONTABLE_INFO_OBJ_NULL. An Id
        ''' of 0 inserts the account and returns the new id from the data layer. Any other Id
        ''' updates the account and returns that same Id; for example, Id 42 returns 42.
        ''' </summary>
        Public Function Save(ByVal Cuenta As eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo, ByVal CuentaMayorInfo As eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo) As Integer
            Dim rtn As Integer = 0
            Try
                If Cuenta IsNot Nothing Then
                    With Cuenta
                        ' The levels are filled from the parent account before the insert or
                        ' update, so the derived level values are part of what is stored.
                        FillNivelesCuenta(Cuenta, CuentaMayorInfo)

                        If Cuenta.Id = 0 Then
                            rtn = _cuentaContableDal.Insert(Cuenta)
                        Else
                            _cuentaContableDal.Update(Cuenta)
                            rtn = Cuenta.Id
                        End If
                    End With

                    Return rtn
                Else
                    Throw New Exception(SIR_ERR_CUENTA_CONTABLE_INFO_OBJ_NULL)
                End If

            Catch ex As Exception
                ' Every failure, including the null-argument case, is rethrown as a new exception
                ' holding only the formatted SIR_ERR_AL_GUARDAR message, after it is written to
                ' the console. The original exception is not attached.
                Dim msg As String = String.Format(SIR_ERR_AL_GUARDAR, ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

        End Function
        ''' <summary>
        ''' There are two lookups: this overload takes the account key, and the next one takes the
        ''' numeric Id. Both return whatever the data layer returns for a missing account.
        ''' </summary>
        Public Function GetCuentaInfo(ByVal CveCtaContable As String) As eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo
            Return _cuentaContableDal.GetCuentaInfo(CveCtaContable)
        End Function
        Public Function GetCuentaInfo(ByVal Id As Integer) As eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo
            Return _cuentaContableDal.GetCuentaInfo(Id)
        End Function
        ''' <summary>
        ''' Nivel is passed along with the key so the data layer can return the ancestor at that
        ''' level, not only the immediate parent.
        ''' </summary>
        Public Function GetCuentaPadre(ByVal CveCtaContable As String, ByVal Nivel As Integer) As String
            Return _cuentaContableDal.GetCuentaPadre(CveCtaContable, Nivel)
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            Return _cuentaContableDal.GetSimpleHelpTable()
        End Function

        Public Function GetCuentasNivelX(ByVal Nivel As Integer) As DataTable
            Return _cuentaContableDal.GetCuentasNivelX(Nivel)
        End Function

        Public Function GetCuentasNivel8(ByVal BookId As Integer) As DataTable
            Return _cuentaContableDal.GetCuentasNivel8(BookId)
        End Function

        Public Function GetRelacionCuentaDepto(ByVal BookRelacionCuentaDepto As Integer) As DataTable
            Return _cuentaContableDal.GetRelacionCuentaDepto(BookRelacionCuentaDepto)
        End Function

        Public Function SaveRelacionCuentaDepto(ByVal Rows() As DataRow, ByVal BookRelacionCuentaDepto As Integer) As Boolean
            Return _cuentaContableDal.SaveRelacionCuentaDepto(Rows, BookRelacionCuentaDepto)
        End Function
        ''' <summary>
        ''' Lists the SAT grouping-code catalog. The header table name is looked up from the book
        ''' name on every call and placed between the not-deleted query prefix and the sequence
        ''' criteria. The query runs on the system connection string, not on a company connection.
        ''' </summary>
        Public Function GetSimpleHelpTableCatalogoSAT() As DataTable
            Dim BookName As String = TCatalogoSAT_CodigosAgrupadoresSAT

            Try
                Dim HeaderTable As String = DataLayer.Functions.GetHeaderTableName(BookName)
                ' The query text is built from three pieces: the not-deleted prefix, then the
                ' header table name, then the sequence criteria. Changing any of these constants
                ' changes the SQL that gets run.
                Dim result As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(TCATALOG_NOT_DELETED_QUERY & HeaderTable & TAPPLY_NUMSEQUENCE_CRITERIA, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)

                Return result

            Catch ex As Exception
                Throw ex
            End Try
        End Function
        ''' <summary>
        ''' Returns True when at least one non-deleted row in the SAT catalog has the given grouping
        ''' code, and False otherwise.
        ''' </summary>
        Public Function ExisteCodigoCatalogoSAT(ByVal CodigoAgrupadorSAT As String) As Boolean
            Dim BookName As String = TCatalogoSAT_CodigosAgrupadoresSAT

            Try
                Dim HeaderTable As String = DataLayer.Functions.GetHeaderTableName(BookName)

                ' A Nothing code is treated as an empty string. Single quotes are doubled so the
                ' value can sit inside the quoted literal that the criteria constant opens and the
                ' closing-parenthesis constant ends; for example, A'B is sent as A''B.
                Dim Result As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(TCATALOG_NOT_DELETED_QUERY & HeaderTable & TAPPLY_NUMSEQUENCE_CRITERIA & TCODIGO_AGRUPADOR_CRITERIA & If(CodigoAgrupadorSAT, String.Empty).Replace("'", "''") & TAPPLY_CLOSING_PARENTHESIS_CRITERIA, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)

                If Result IsNot Nothing AndAlso Result.Rows.Count > 0 Then
                    Return True
                Else
                    Return False
                End If

            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Writes the bitmap for one of three report kinds into the reports folder under
        ''' ApplicationPath and returns the full path. The file name is TCUENTA_FILENAME_TEMPLATE
        ''' formatted with obj and the current time. The folder is created first if it does not
        ''' exist.
        ''' </summary>
        Private Function CreateReport(ByVal obj As Object) As String
            Try
                Dim rptFileName As String
                Dim dir As String = IO.Path.Combine(ApplicationPath, SIR_REPORTES)
                Dim filename As String = String.Format(TCUENTA_FILENAME_TEMPLATE, obj, Format(Now, EXCEL_DateString_Format))

                rptFileName = IO.Path.Combine(dir, filename)

                If Not IO.Directory.Exists(dir) Then
                    IO.Directory.CreateDirectory(dir)
                End If

                Dim rpt As System.Drawing.Bitmap = Nothing

                ' obj is compared against rpt_Cliente, rpt_Proveedor and rpt_Empleado. Any other
                ' value returns an empty string and writes no file, although the folder may
                ' already have been created.
                Select Case obj
                    Case rpt_Cliente
                        rpt = ResourceStrings.GetBitmapD()
                    Case rpt_Proveedor
                        rpt = ResourceStrings.GetBitmapE()
                    Case rpt_Empleado
                        rpt = ResourceStrings.GetBitmapF()
                    Case Else
                        Return String.Empty
                End Select

                ' The bitmap is saved under the time-stamped name, so calls made at different
                ' times write separate files. Two calls that format to the same time overwrite the
                ' same file.
                rpt.Save(rptFileName)

                Return rptFileName
            Catch ex As Exception
                Throw ex
            End Try
        End Function
    End Class
End Namespace
