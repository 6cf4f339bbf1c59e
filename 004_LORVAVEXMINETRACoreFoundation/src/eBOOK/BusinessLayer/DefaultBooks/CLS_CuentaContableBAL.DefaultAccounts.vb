' Sets up and maintains the default account rows of the account-catalog books.
' InsertaRegistrosDefault seeds the "CtasContInternas" book once, when its header table is empty,
' and then builds and saves a catalog through a second instance. VerifyCuentasContables shows a
' wait form while it runs e4Book_UpdateNivel for a fixed list of account codes. It then calls
' AjustaCtasBancoComplementaria to adjust the bank-balance child accounts. Finally it reads
' several account keys through e4Book_GetCuenta and copies them into the first header row of the
' "CtasContCalificadoras" book before saving it. Every stored-procedure call gets its arguments
' from BuildParameters, and AyudaCampo_TipoDeCuenta attaches a help id to the TipoCuenta template
' field of the internal-accounts book.
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.EVRERA.Data
Imports LORVAVEX.EVRERA.DataAccess
Imports DevExpress.XtraSplashScreen

Namespace eBook.BusinessLayer.DefaultBooks
Partial Public Class CLS_CuentaContableBAL
    Inherits CLS_BaseDefaultBook

    ''' <summary>
    ''' The value passed in dr is never read: it is replaced by a new row of this instance's
    ''' _bookDataset.HeaderTable, filled from the four arguments and added to that table at once.
    ''' The returned row is already attached, and nothing is sent to the database until the dataset
    ''' is saved elsewhere.
    ''' </summary>
    Public Function CreateCtaContable(ByVal dr As DataRow, ByVal CveCtaContable As String, ByVal Descripcion As String, ByVal TipoCuenta As Integer, ByVal NivelSum As Integer) As DataRow
        Try
            dr = Me._bookDataset.HeaderTable.NewRow()
            dr.Item("CveCtaContable") = CveCtaContable
            dr.Item("Descripcion") = Descripcion
            dr.Item("TipoCuenta") = TipoCuenta
            dr.Item("NivelSum") = NivelSum
            ' Adding the row to Rows puts it in the Added state. A later save of the dataset then
            ' inserts it, and column constraints are checked at this point.
            Me._bookDataset.HeaderTable.Rows.Add(dr)
            Return dr
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Packs the five values under the fixed keys TableName, UpperLevel, MasterControlCode,
    ''' Children and Level. Every stored-procedure call in this class is built here, so renaming a
    ''' key changes what each of those calls sends.
    ''' </summary>
    Private Function BuildParameters(ByVal tableName As String, ByVal upperLevel As Integer, ByVal MasterControlCode As String,
                             ByVal children As Integer, ByVal level As Integer) As Hashtable
        Dim parameterList As Hashtable = New Hashtable()
        parameterList.Add("TableName", tableName)
        parameterList.Add("UpperLevel", upperLevel)
        parameterList.Add("MasterControlCode", MasterControlCode)
        parameterList.Add("Children", children)
        parameterList.Add("Level", level)

        Return parameterList
    End Function

    Public Sub VerifyCuentasContables()
        ' The book is loaded up front. Later steps write into HeaderTable.Rows(0), so at least one
        ' header row must already exist.
        Dim ccBook As CLS_BookDataset = New CLS_BookDataset("CtasContCalificadoras", "CalificadoraID")
        Try
            ' The wait form is opened before any database work and closed in the Finally block. It
            ' therefore goes away whether the method succeeds or throws.
            SplashScreenManager.ShowForm(New Form(), GetType(WaitForm1), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Validando nivel de Elementos de Oro")

            'Actualizacion de niveles
            SqlHelper.ExecuteStoredProcedure("e4Book_UpdateNivel", Me.BuildParameters("Cuenta_Contable_Calificadora", 1, "BAL_SUMARIO", 2, 6), Me.ConnectionString)
            ' Each call uses the same table name and differs only in the code and its three
            ' numbers. For example, this call sends TableName "Cuenta_Contable_Calificadora",
            ' UpperLevel 1, MasterControlCode "BAL_INFORME", Children 2 and Level 6. The calls run
            ' one after another with no transaction in this method, so if one throws, the
            ' remaining ones are skipped.
            SqlHelper.ExecuteStoredProcedure("e4Book_UpdateNivel", Me.BuildParameters("Cuenta_Contable_Calificadora", 1, "BAL_INFORME", 2, 6), Me.ConnectionString)
            SqlHelper.ExecuteStoredProcedure("e4Book_UpdateNivel", Me.BuildParameters("Cuenta_Contable_Calificadora", 1, "FSITUACION", 2, 6), Me.ConnectionString)
            SqlHelper.ExecuteStoredProcedure("e4Book_UpdateNivel", Me.BuildParameters("Cuenta_Contable_Calificadora", 1, "FAGENDADECUS", 2, 6), Me.ConnectionString)
            SqlHelper.ExecuteStoredProcedure("e4Book_UpdateNivel", Me.BuildParameters("Cuenta_Contable_Calificadora", 1, "BAL_FUNCIONAL", 2, 6), Me.ConnectionString)
            ' From here on the codes use other arguments than the group above. DIIR3ER_NIVEL uses
            ' UpperLevel 2 with Children 8, and the cash and bank codes below use Level 1 instead
            ' of 6.
            SqlHelper.ExecuteStoredProcedure("e4Book_UpdateNivel", Me.BuildParameters("Cuenta_Contable_Calificadora", 2, "DIIR3ER_NIVEL", 8, 6), Me.ConnectionString)
            SqlHelper.ExecuteStoredProcedure("e4Book_UpdateNivel", Me.BuildParameters("Cuenta_Contable_Calificadora", 2, "CtaCajaMovimientos", 3, 1), Me.ConnectionString)
            SqlHelper.ExecuteStoredProcedure("e4Book_UpdateNivel", Me.BuildParameters("Cuenta_Contable_Calificadora", 3, "CtaCajaAcumulado", 8, 1), Me.ConnectionString)
            SqlHelper.ExecuteStoredProcedure("e4Book_UpdateNivel", Me.BuildParameters("Cuenta_Contable_Calificadora", 3, "CtaSaldoBancos", 8, 1), Me.ConnectionString)
            SqlHelper.ExecuteStoredProcedure("e4Book_UpdateNivel", Me.BuildParameters("Cuenta_Contable_Calificadora", 3, "CtaCajasEntradas", 8, 1), Me.ConnectionString)

            ' Runs after every level update and before the key lookups below, so the lookups come
            ' after the bank accounts have been re-saved.
            AjustaCtasBancoComplementaria()

            ' The lookup result is used only when it has a CveCtaContable column, and the key is
            ' then taken from its first row. Any other shape of result leaves the target column of
            ' the book unchanged.
            Dim dtCtaCalif As DataTable = SqlHelper.GetTableFromStoredProcedure("e4Book_GetCuenta", Me.BuildParameters("Cuenta_Contable_Calificadora", 2, "CtaEnlace3erNivel", 8, 6), Me.ConnectionString)
            If dtCtaCalif.Columns.Contains("CveCtaContable") Then ccBook.HeaderTable.Rows(0).Item("CtaEnlace3erNivel") = dtCtaCalif.Rows(0).Item("CveCtaContable")

            ' The two dollar lookups pass UpperLevel 4 and Level 2, unlike the level-6 lookups
            ' around them.
            dtCtaCalif = SqlHelper.GetTableFromStoredProcedure("e4Book_GetCuenta", Me.BuildParameters("Cuenta_Contable_Calificadora", 4, "CtaCajaMovimientosDLL", 8, 2), Me.ConnectionString)
            If dtCtaCalif.Columns.Contains("CveCtaContable") Then ccBook.HeaderTable.Rows(0).Item("CtaCajaMovimientosDLL") = dtCtaCalif.Rows(0).Item("CveCtaContable")

            dtCtaCalif = SqlHelper.GetTableFromStoredProcedure("e4Book_GetCuenta", Me.BuildParameters("Cuenta_Contable_Calificadora", 4, "CtaSaldoBancosDLL", 8, 2), Me.ConnectionString)
            If dtCtaCalif.Columns.Contains("CveCtaContable") Then ccBook.HeaderTable.Rows(0).Item("CtaSaldoBancosDLL") = dtCtaCalif.Rows(0).Item("CveCtaContable")

            ' The target column name differs from the code looked up: the key found for
            ' "DIIR2do_NIVEL" is stored in CtaEnlace2do_Nivel.
            dtCtaCalif = SqlHelper.GetTableFromStoredProcedure("e4Book_GetCuenta", Me.BuildParameters("Cuenta_Contable_Calificadora", 2, "DIIR2do_NIVEL", 8, 6), Me.ConnectionString)
            If dtCtaCalif.Columns.Contains("CveCtaContable") Then ccBook.HeaderTable.Rows(0).Item("CtaEnlace2do_Nivel") = dtCtaCalif.Rows(0).Item("CveCtaContable")

            ' As above, the key found for CtaClientes goes into CtaClientesCalif, and the key for
            ' CtaProveedores goes into CtaProveedoresCalif.
            dtCtaCalif = SqlHelper.GetTableFromStoredProcedure("e4Book_GetCuenta", Me.BuildParameters("Cuenta_Contable_Calificadora", 2, "CtaClientes", 8, 6), Me.ConnectionString)
            If dtCtaCalif.Columns.Contains("CveCtaContable") Then ccBook.HeaderTable.Rows(0).Item("CtaClientesCalif") = dtCtaCalif.Rows(0).Item("CveCtaContable")

            dtCtaCalif = SqlHelper.GetTableFromStoredProcedure("e4Book_GetCuenta", Me.BuildParameters("Cuenta_Contable_Calificadora", 2, "CtaProveedores", 8, 6), Me.ConnectionString)
            If dtCtaCalif.Columns.Contains("CveCtaContable") Then ccBook.HeaderTable.Rows(0).Item("CtaProveedoresCalif") = dtCtaCalif.Rows(0).Item("CveCtaContable")

            ' All copied keys are saved together in this single Update. If any lookup above
            ' throws, none of them are written.
            ccBook.Update()
        Catch ex As Exception
            Throw ex
        Finally
            ' Checks the default manager and the visibility flag before closing the form, so
            ' closing is skipped when no wait form is showing.
            If Not SplashScreenManager.Default Is Nothing AndAlso SplashScreenManager.Default.IsSplashFormVisible Then
                SplashScreenManager.CloseForm()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Finds the parent account whose description is "CtaSaldosBanco" and walks its child accounts.
    ''' The child described as CtaSaldoBancos is saved as not in dollars with category "1100". The
    ''' child described as CtaSaldoBancosDLL is saved as in dollars, with the first child's key as
    ''' its complementary account. Both saves pass the parent along.
    ''' </summary>
    Public Sub AjustaCtasBancoComplementaria()
        Try
            Dim objDal As New CLS_CuentaContableDAL
            Dim strCtaSaldos As String = String.Empty
            ' If no parent row is found, this freshly constructed instance stays in place. The
            ' guard below then continues only if it carries a non-empty key.
            Dim objCtaContable As New CLS_CuentaContableInfo
            Dim dtCtaContable As DataTable = objDal.GetCuentaByDescripcion("CtaSaldosBanco")

            Dim dtCtasHijas As DataTable
            If (Not dtCtaContable Is Nothing) Then
                If (dtCtaContable.Rows.Count > 0) Then
                    ' The key of the first matching row is used; any further rows with the same
                    ' description are ignored.
                    objCtaContable = CType(Me.GetCuentaInfo(dtCtaContable.Rows(0).Item("CveCtaContable")), CLS_CuentaContableInfo)
                End If
            End If
            If (Not objCtaContable Is Nothing AndAlso Not String.IsNullOrEmpty(objCtaContable.CveCtaContable)) Then
                dtCtasHijas = objDal.GetCuentasByCtaPadre(objCtaContable.CveCtaContable)

                If dtCtasHijas IsNot Nothing AndAlso dtCtasHijas.Rows.Count > 0 Then
                    ' Order matters in this loop: strCtaSaldos is set only when the CtaSaldoBancos
                    ' child is met. For example, with rows [CtaSaldoBancos with key K,
                    ' CtaSaldoBancosDLL], the dollar account gets K as its complementary account.
                    ' If the dollar row comes first, it is passed over and not saved.
                    For Each dr As DataRow In dtCtasHijas.Rows
                        Dim objInfo As New CLS_CuentaContableInfo
                        objInfo = CType(Me.GetCuentaInfo(dr.Item("CveCtaContable")), CLS_CuentaContableInfo)
                        ' The descriptions are compared case-insensitively, because the third
                        ' argument of String.Compare is True.
                        If String.Compare(objInfo.Descripcion, "CtaSaldoBancos", True) = 0 Then
                            strCtaSaldos = objInfo.CveCtaContable
                            objInfo.CategoriaCuenta = "1100"
                            objInfo.EsDolares = False
                            Me.Save(objInfo, objCtaContable)
                        ElseIf String.Compare(objInfo.Descripcion, "CtaSaldoBancosDLL", True) = 0 Then
                            ' Without a key from the earlier CtaSaldoBancos row, the dollar
                            ' account is left as it is.
                            If Not String.IsNullOrEmpty(strCtaSaldos) Then
                                objInfo.EsDolares = True
                                objInfo.CveCtaComplementaria = strCtaSaldos
                                objInfo.CategoriaCuenta = "1100"
                                Me.Save(objInfo, objCtaContable)
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Seeds the internal-accounts book only when its header table exists and holds no rows.
    ''' Repeated calls therefore add nothing once any row is present.
    ''' </summary>
    Public Sub InsertaRegistrosDefault()
        Try
            Dim ccBook As CLS_BookDataset = New CLS_BookDataset("CtasContInternas", "CalificadoraID")
            If Not ccBook.HeaderTable Is Nothing Then
                If ccBook.HeaderTable.Rows.Count = 0 Then
                    ' Each block below creates a row, sets CveCtaContable, Descripcion, TipoCuenta
                    ' and NivelSum, and adds it to the header table. The rows are kept only in
                    ' memory until the Update at the end.
                    Dim dr As DataRow = ccBook.HeaderTable.NewRow()
                    dr.Item("CveCtaContable") = "DIIR1er_NIVEL"
                    dr.Item("Descripcion") = "DIIR1er_NIVEL"
                    dr.Item("TipoCuenta") = 1
                    dr.Item("NivelSum") = 1
                    ccBook.HeaderTable.Rows.Add(dr)

                    dr = ccBook.HeaderTable.NewRow()
                    dr.Item("CveCtaContable") = "BAL_SUMARIO"
                    dr.Item("Descripcion") = "BAL_SUMARIO"
                    dr.Item("TipoCuenta") = 1
                    dr.Item("NivelSum") = 2
                    ccBook.HeaderTable.Rows.Add(dr)

                    dr = ccBook.HeaderTable.NewRow()
                    dr.Item("CveCtaContable") = "BAL_INFORME"
                    dr.Item("Descripcion") = "BAL_INFORME"
                    dr.Item("TipoCuenta") = 1
                    dr.Item("NivelSum") = 3
                    ccBook.HeaderTable.Rows.Add(dr)

                    dr = ccBook.HeaderTable.NewRow()
                    dr.Item("CveCtaContable") = "BAL_FUNCIONAL"
                    dr.Item("Descripcion") = "BAL_FUNCIONAL"
                    dr.Item("TipoCuenta") = 1
                    dr.Item("NivelSum") = 8
                    ' BAL_FUNCIONAL is the only seeded row that sets CtaTipoContable. Every other
                    ' row leaves that column at whatever the table gives a new row.
                    dr.Item("CtaTipoContable") = "1215"
                    ccBook.HeaderTable.Rows.Add(dr)

                    dr = ccBook.HeaderTable.NewRow()
                    dr.Item("CveCtaContable") = "FSITUACION"
                    dr.Item("Descripcion") = "FSITUACION"
                    dr.Item("TipoCuenta") = 1
                    dr.Item("NivelSum") = 3
                    ccBook.HeaderTable.Rows.Add(dr)

                    dr = ccBook.HeaderTable.NewRow()
                    dr.Item("CveCtaContable") = "FAGENDADECUS"
                    dr.Item("Descripcion") = "FAGENDADECUS"
                    dr.Item("TipoCuenta") = 1
                    dr.Item("NivelSum") = 4
                    ccBook.HeaderTable.Rows.Add(dr)

                    dr = ccBook.HeaderTable.NewRow()
                    dr.Item("CveCtaContable") = "DIIR2do_NIVEL"
                    dr.Item("Descripcion") = "DIIR2do_NIVEL"
                    dr.Item("TipoCuenta") = 1
                    dr.Item("NivelSum") = 4
                    ccBook.HeaderTable.Rows.Add(dr)

                    dr = ccBook.HeaderTable.NewRow()
                    dr.Item("CveCtaContable") = "DIIR3er_NIVEL"
                    dr.Item("Descripcion") = "DIIR3er_NIVEL"
                    dr.Item("TipoCuenta") = 1
                    dr.Item("NivelSum") = 8
                    ccBook.HeaderTable.Rows.Add(dr)

                    dr = ccBook.HeaderTable.NewRow()
                    dr.Item("CveCtaContable") = ""
                    dr.Item("Descripcion") = ""
                    dr.Item("TipoCuenta") = 1
                    dr.Item("NivelSum") = 3
                    ccBook.HeaderTable.Rows.Add(dr)

                    dr = ccBook.HeaderTable.NewRow()
                    dr.Item("CveCtaContable") = ""
                    dr.Item("Descripcion") = ""
                    dr.Item("TipoCuenta") = 1
                    dr.Item("NivelSum") = 8
                    ccBook.HeaderTable.Rows.Add(dr)

                    dr = ccBook.HeaderTable.NewRow()
                    ' The rows from here use TipoCuenta 2, after the TipoCuenta 1 group above, and
                    ' set NivelSum per row.
                    dr.Item("CveCtaContable") = "CtaCajaMovimientos"
                    dr.Item("Descripcion") = "CtaCajaMovimientos"
                    dr.Item("TipoCuenta") = 2
                    dr.Item("NivelSum") = 1
                    ccBook.HeaderTable.Rows.Add(dr)

                    dr = ccBook.HeaderTable.NewRow()
                    dr.Item("CveCtaContable") = "CtaCajaAcumulado"
                    dr.Item("Descripcion") = "CtaCajaAcumulado"
                    dr.Item("TipoCuenta") = 2
                    dr.Item("NivelSum") = 2
                    ccBook.HeaderTable.Rows.Add(dr)

                    dr = ccBook.HeaderTable.NewRow()
                    dr.Item("CveCtaContable") = ""
                    dr.Item("Descripcion") = ""
                    dr.Item("TipoCuenta") = 2
                    dr.Item("NivelSum") = 4
                    ccBook.HeaderTable.Rows.Add(dr)

                    dr = ccBook.HeaderTable.NewRow()
                    dr.Item("CveCtaContable") = ""
                    dr.Item("Descripcion") = ""
                    dr.Item("TipoCuenta") = 2
                    dr.Item("NivelSum") = 8
                    ccBook.HeaderTable.Rows.Add(dr)

                    dr = ccBook.HeaderTable.NewRow()
                    dr.Item("CveCtaContable") = ""
                    dr.Item("Descripcion") = ""
                    dr.Item("TipoCuenta") = 2
                    dr.Item("NivelSum") = 4
                    ccBook.HeaderTable.Rows.Add(dr)

                    dr = ccBook.HeaderTable.NewRow()
                    dr.Item("CveCtaContable") = ""
                    dr.Item("Descripcion") = ""
                    dr.Item("TipoCuenta") = 2
                    dr.Item("NivelSum") = 8
                    ccBook.HeaderTable.Rows.Add(dr)

                    dr = ccBook.HeaderTable.NewRow()
                    dr.Item("CveCtaContable") = ""
                    dr.Item("Descripcion") = ""
                    dr.Item("TipoCuenta") = 3
                    dr.Item("NivelSum") = 1
                    ccBook.HeaderTable.Rows.Add(dr)

                    dr = ccBook.HeaderTable.NewRow()
                    dr.Item("CveCtaContable") = ""
                    dr.Item("Descripcion") = ""
                    dr.Item("TipoCuenta") = 4
                    dr.Item("NivelSum") = 1
                    ccBook.HeaderTable.Rows.Add(dr)

                    dr = ccBook.HeaderTable.NewRow()
                    dr.Item("CveCtaContable") = ""
                    dr.Item("Descripcion") = ""
                    dr.Item("TipoCuenta") = 4
                    dr.Item("NivelSum") = 4
                    ccBook.HeaderTable.Rows.Add(dr)

                    dr = ccBook.HeaderTable.NewRow()
                    dr.Item("CveCtaContable") = ""
                    dr.Item("Descripcion") = ""
                    dr.Item("TipoCuenta") = 4
                    dr.Item("NivelSum") = 4
                    ccBook.HeaderTable.Rows.Add(dr)

                    dr = ccBook.HeaderTable.NewRow()
                    dr.Item("CveCtaContable") = ""
                    dr.Item("Descripcion") = ""
                    dr.Item("TipoCuenta") = 4
                    dr.Item("NivelSum") = 8
                    ccBook.HeaderTable.Rows.Add(dr)

                    dr = ccBook.HeaderTable.NewRow()
                    dr.Item("CveCtaContable") = ""
                    dr.Item("Descripcion") = ""
                    dr.Item("TipoCuenta") = 4
                    dr.Item("NivelSum") = 4
                    ccBook.HeaderTable.Rows.Add(dr)

                    dr = ccBook.HeaderTable.NewRow()
                    dr.Item("CveCtaContable") = ""
                    dr.Item("Descripcion") = ""
                    dr.Item("TipoCuenta") = 4
                    dr.Item("NivelSum") = 8
                    ccBook.HeaderTable.Rows.Add(dr)

                    dr = ccBook.HeaderTable.NewRow()
                    dr.Item("CveCtaContable") = ""
                    dr.Item("Descripcion") = ""
                    dr.Item("TipoCuenta") = 5
                    dr.Item("NivelSum") = 1
                    ccBook.HeaderTable.Rows.Add(dr)

                    dr = ccBook.HeaderTable.NewRow()
                    ' The last seeded row, and the only one with TipoCuenta 6.
                    dr.Item("CveCtaContable") = "CtaEnlace3erNivel"
                    dr.Item("Descripcion") = "CtaEnlace3erNivel"
                    dr.Item("TipoCuenta") = 6
                    dr.Item("NivelSum") = 1
                    ccBook.HeaderTable.Rows.Add(dr)

                    ' All seeded rows are saved in this one Update, before the catalog step below
                    ' runs.
                    ccBook.Update()
                    ' A separate instance builds the catalog structure and saves it, rather than
                    ' this instance. This step runs only in the same empty-table case as the
                    ' seeding.
                    Dim ccBalBook As CLS_CuentaContableBAL = New CLS_CuentaContableBAL()
                    Dim ccBalDs As CLS_BookDataset = ccBalBook.EstructuraCatalago()
                    ccBalBook.SaveCatalogo(ccBalDs)
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Gets the help id for account types and loads the "CtasContInternas" book. It then looks up
    ''' that book's template field named TipoCuenta in section 'E', sets its HelpId and saves it.
    ''' The three setup calls run before the Try block.
    ''' </summary>
    Public Sub AyudaCampo_TipoDeCuenta()
        Dim objTiposDeCtaBal As New CLS_TiposDeCuentaBAL
        Dim TipoDeCuentaId As Integer
        TipoDeCuentaId = objTiposDeCtaBal.GetHelp_TipoDeCuenta()

        Dim objCtaContableBal As New CLS_Book()
        Dim objBook As EntityObjects.CLS_BookInfo = objCtaContableBal.GetBook("CtasContInternas")

        Dim objFieldsTemplateBal As New CLS_Template_Fields()

        Try
            objFieldsTemplateBal.FieldName = "TipoCuenta"
            objFieldsTemplateBal.SectionType = "E"c
            objFieldsTemplateBal.TemplateId = objBook.TemplateId
            ' The search uses the field name, section and template id set on objFieldsTemplateBal
            ' just above.
            Dim objList As BusinessLayer.CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(objFieldsTemplateBal)
            ' When no matching field exists, the method ends without changing anything.
            If (Not objList Is Nothing AndAlso objList.Count > 0) Then
                ' Only the first match is updated, even if the search returns several fields.
                objFieldsTemplateBal = CType(objList.Item(0), CLS_Template_Fields)
                objFieldsTemplateBal.HelpId = TipoDeCuentaId
                objFieldsTemplateBal.Save()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
End Class
End Namespace
