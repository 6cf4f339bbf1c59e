' Business-layer logic for a chart of accounts whose rows carry their position in up to eight
' levels (NIVEL1–NIVEL8 with matching TEXTONIVEL descriptions). It registers the level-update
' stored procedure in the procedures catalogue, rebuilds the level columns of loaded catalogue
' datasets so each row shows its key and description at its own level, and fills the levels of a
' single account from its parent. Sub-account lookups go through obtieneSiguienteCtaDeMayor and
' then the shared _cuentaContableDal. AltaCuenta_Automatica derives new account keys from a
' document number, checks them against HelperDataTable, saves the account and writes the key back
' into the document dataset. HelperDataTable must be loaded before automatic creation, and rows
' rebuilt by EstructuraCatalago are persisted only when passed to SaveCatalogo.
Imports csol.base
Imports LORVAVEX.Minetra.Core
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.BusinessLayer

    Namespace DefaultBooks

        Partial Public Class CLS_CuentaContableBAL
            Inherits CLS_BaseDefaultBook

#Region "Campos"

#End Region

#Region "Actualizar Niveles Cuenta"
            ''' <summary>
            ''' Makes sure the procedure entry coded "ACTUALIZA_NIVELES" exists and points at the
            ''' current stored-procedure text, then returns its Id. The data layer's
            ''' CreateActualizaNivelesCuenta is called before the entry is stored or updated.
            ''' </summary>
            Public Function GetOrCreateActualizaNivelesProcess() As Integer
                _cuentaContableDal.CreateActualizaNivelesCuenta()
                Dim txtStoredProcedure = ResourceStrings.GetStringBa()
                Dim txtCode = "ACTUALIZA_NIVELES"

                Dim proceduresDbBal = New BusinessLayer.InternalBooks.CLS_ProceduresDbBAL()
                ' An existing entry is reused, so it keeps its Id and Save receives it again
                ' instead of a new, Id-less record; only a missing entry is created.
                Dim record = proceduresDbBal.GetEntityObjects(txtCode)
                If record Is Nothing Then
                    record = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProceduresDbInfo
                End If
                record.Code = txtCode
                record.Description = "Actualiza Niveles de Cuenta Contable"
                record.Name = txtCode
                record.StoredProcedure = txtStoredProcedure

                ' The Id returned by Save is written back before UpdateBaseStoredProcedure, which
                ' therefore receives the record with its stored Id.
                record.Id = proceduresDbBal.Save(record)
                proceduresDbBal.UpdateBaseStoredProcedure(record)
                Return record.Id
            End Function
#End Region

#Region "Catalogo de Cuentas"
            ''' <summary>
            ''' Loads the whole account catalogue and rebuilds each row's NIVEL/TEXTONIVEL columns
            ''' in memory; nothing is written until the dataset is passed to SaveCatalogo. Throws
            ''' when the header table is missing or has no rows.
            ''' </summary>
            Public Function EstructuraCatalago() As CLS_BookDataset
                Try

                    ' The empty second argument is the only difference from
                    ' EstructuraCatalagoByTipoCuenta, which passes the table name plus an account
                    ' type.
                    Dim CatalogoCuentasDataset As New CLS_BookDataset(CatalogoCuentasTable, String.Empty, PrimaryKeyCatalogoCuentasTable)
                    Dim PrimaryKeyTableValue As String = String.Empty
                    Dim Descripcion As String = String.Empty
                    Dim TipoCuenta As String = String.Empty
                    Dim Nivel As Integer = 0
                    Dim CampoNivel As String = String.Empty
                    Dim CampoNivelDescripcion As String = String.Empty


                    If CatalogoCuentasDataset.HeaderTable IsNot Nothing Then
                        If CatalogoCuentasDataset.HeaderTable.Rows.Count > 0 Then
                            ' All sixteen level columns are blanked first, so values left from the
                            ' loaded data never survive; each row is then rebuilt from its own
                            ' key, level and type.
                            For Each RowFinaciero As DataRow In CatalogoCuentasDataset.HeaderTable.Rows
                                RowFinaciero("NIVEL1") = String.Empty
                                RowFinaciero("NIVEL2") = String.Empty
                                RowFinaciero("NIVEL3") = String.Empty
                                RowFinaciero("NIVEL4") = String.Empty
                                RowFinaciero("NIVEL5") = String.Empty
                                RowFinaciero("NIVEL6") = String.Empty
                                RowFinaciero("NIVEL7") = String.Empty
                                RowFinaciero("NIVEL8") = String.Empty
                                RowFinaciero("TEXTONIVEL1") = String.Empty
                                RowFinaciero("TEXTONIVEL2") = String.Empty
                                RowFinaciero("TEXTONIVEL3") = String.Empty
                                RowFinaciero("TEXTONIVEL4") = String.Empty
                                RowFinaciero("TEXTONIVEL5") = String.Empty
                                RowFinaciero("TEXTONIVEL6") = String.Empty
                                RowFinaciero("TEXTONIVEL7") = String.Empty
                                RowFinaciero("TEXTONIVEL8") = String.Empty


                                PrimaryKeyTableValue = RowFinaciero(PrimaryKeyCatalogoCuentasTable).ToString.Trim
                                Descripcion = RowFinaciero("DESCRIPCION").ToString.Trim
                                TipoCuenta = RowFinaciero("TipoCuenta").ToString.Trim
                                ' NIVELSUM is converted implicitly from its trimmed text to
                                ' Integer; an empty or non-numeric value raises an exception that
                                ' aborts the whole load.
                                Nivel = RowFinaciero("NIVELSUM").ToString.Trim
                                If Nivel <> 0 Then
                                    ' The filter uses the row's own key, level and type, so the
                                    ' current row is itself among the matches; TipoCuenta is not
                                    ' quoted and is compared as a number in the filter expression.
                                    Dim rowCatalogoCuentasDataset() As DataRow = CatalogoCuentasDataset.HeaderTable.Select("CVECTACONTABLE ='" & PrimaryKeyTableValue.ToString.Trim & "' and NIVELSUM =" & Nivel.ToString.Trim & " and TipoCuenta=" & TipoCuenta.ToString.Trim, " CVECTACONTABLE ")
                                    If rowCatalogoCuentasDataset IsNot Nothing Then
                                        If rowCatalogoCuentasDataset.Length > 0 Then
                                            ' buscar descripcion de la cuenta mayor
                                            RowFinaciero("TipoCuenta") = rowCatalogoCuentasDataset(0)("TIPOCUENTA")

                                            ' Copies levels 1 through the match's NIVELSUM from
                                            ' the first matching row, so a level-3 match fills
                                            ' NIVEL1–NIVEL3 and their texts.
                                            For cont As Integer = 1 To rowCatalogoCuentasDataset(0)("NIVELSUM")
                                                CampoNivel = "NIVEL" & cont
                                                CampoNivelDescripcion = "TEXTONIVEL" & cont
                                                Dim Nivel_ As String = String.Empty
                                                Dim NivelDescripcion_ As String = String.Empty

                                                Nivel_ = rowCatalogoCuentasDataset(0)(CampoNivel).ToString.Trim 'buscar los niveles de 1 asta la cuenta mayor cuyo Nivel es nivel=0(valor numerico);
                                                NivelDescripcion_ = rowCatalogoCuentasDataset(0)(CampoNivelDescripcion).ToString.Trim

                                                RowFinaciero(CampoNivel) = Nivel_
                                                RowFinaciero(CampoNivelDescripcion) = NivelDescripcion_
                                            Next

                                        End If
                                    End If
                                Else
                                    ' A level of 0 marks a top-level account: its own key and
                                    ' description go to level 1 and the rest of the loop body is
                                    ' skipped.
                                    RowFinaciero("NIVEL1") = PrimaryKeyTableValue
                                    RowFinaciero("TEXTONIVEL1") = Descripcion
                                    Continue For
                                End If
                                ' The row's own key then lands in the column for its level; for
                                ' key "1101" at NIVELSUM 3 with description "Caja", NIVEL3 =
                                ' "1101" and TEXTONIVEL3 = "Caja". Levels above 8 build a column
                                ' name that was not among those cleared above.
                                CampoNivel = "NIVEL" & Nivel
                                CampoNivelDescripcion = "TEXTONIVEL" & Nivel
                                RowFinaciero(CampoNivel) = PrimaryKeyTableValue
                                RowFinaciero(CampoNivelDescripcion) = Descripcion

                            Next
                            Return CatalogoCuentasDataset
                        End If
                    End If

                    ' Reached only when the header table is missing or empty.
                    Throw New Exception("No se ha definido la tabla del XSDMeta y no se puede hacer una carga fuera de este marco")
                Catch ex As Exception

                    Throw ex
                End Try
            End Function
#End Region

#Region "Catalogo de Cuentas por Tipo Cuenta"
            ''' <summary>
            ''' Same rebuild as EstructuraCatalago, but the dataset's second argument is
            ''' CatalogoCuentasTable followed by the given type; type "1" gives the table name with
            ''' "1" appended.
            ''' </summary>
            Public Function EstructuraCatalagoByTipoCuenta(_TipoCuenta As String) As CLS_BookDataset
                Try

                    Dim CatalogoCuentasDataset As New CLS_BookDataset(CatalogoCuentasTable, CatalogoCuentasTable & _TipoCuenta, PrimaryKeyCatalogoCuentasTable)
                    Dim PrimaryKeyTableValue As String = String.Empty
                    Dim Descripcion As String = String.Empty
                    Dim TipoCuenta As String = String.Empty
                    Dim Nivel As Integer = 0
                    Dim CampoNivel As String = String.Empty
                    Dim CampoNivelDescripcion As String = String.Empty


                    If CatalogoCuentasDataset.HeaderTable IsNot Nothing Then
                        If CatalogoCuentasDataset.HeaderTable.Rows.Count > 0 Then
                            ' Each row gets the same clearing and rebuilding of its sixteen level
                            ' columns as in EstructuraCatalago.
                            For Each RowFinaciero As DataRow In CatalogoCuentasDataset.HeaderTable.Rows
                                RowFinaciero("NIVEL1") = String.Empty
                                RowFinaciero("NIVEL2") = String.Empty
                                RowFinaciero("NIVEL3") = String.Empty
                                RowFinaciero("NIVEL4") = String.Empty
                                RowFinaciero("NIVEL5") = String.Empty
                                RowFinaciero("NIVEL6") = String.Empty
                                RowFinaciero("NIVEL7") = String.Empty
                                RowFinaciero("NIVEL8") = String.Empty
                                RowFinaciero("TEXTONIVEL1") = String.Empty
                                RowFinaciero("TEXTONIVEL2") = String.Empty
                                RowFinaciero("TEXTONIVEL3") = String.Empty
                                RowFinaciero("TEXTONIVEL4") = String.Empty
                                RowFinaciero("TEXTONIVEL5") = String.Empty
                                RowFinaciero("TEXTONIVEL6") = String.Empty
                                RowFinaciero("TEXTONIVEL7") = String.Empty
                                RowFinaciero("TEXTONIVEL8") = String.Empty


                                PrimaryKeyTableValue = RowFinaciero(PrimaryKeyCatalogoCuentasTable).ToString.Trim
                                Descripcion = RowFinaciero("DESCRIPCION").ToString.Trim
                                TipoCuenta = RowFinaciero("TipoCuenta").ToString.Trim
                                Nivel = RowFinaciero("NIVELSUM").ToString.Trim
                                If Nivel <> " " Then
                                    ' Same self-matching filter as in EstructuraCatalago: key,
                                    ' level and unquoted account type of the current row.
                                    Dim rowCatalogoCuentasDataset() As DataRow = CatalogoCuentasDataset.HeaderTable.Select("CVECTACONTABLE ='" & PrimaryKeyTableValue.ToString.Trim & "' and NIVELSUM =" & Nivel.ToString.Trim & " and TipoCuenta=" & TipoCuenta.ToString.Trim, " CVECTACONTABLE ")
                                    If rowCatalogoCuentasDataset IsNot Nothing Then
                                        If rowCatalogoCuentasDataset.Length > 0 Then
                                            ' buscar descripcion de la cuenta mayor
                                            RowFinaciero("TipoCuenta") = rowCatalogoCuentasDataset(0)("TIPOCUENTA")

                                            For cont As Integer = 1 To rowCatalogoCuentasDataset(0)("NIVELSUM")
                                                CampoNivel = "NIVEL" & cont
                                                CampoNivelDescripcion = "TEXTONIVEL" & cont
                                                Dim Nivel_ As String = String.Empty
                                                Dim NivelDescripcion_ As String = String.Empty

                                                Nivel_ = rowCatalogoCuentasDataset(0)(CampoNivel).ToString.Trim 'buscar los niveles de 1 asta la cuenta mayor cuyo Nivel es nivel=0(valor numerico);
                                                NivelDescripcion_ = rowCatalogoCuentasDataset(0)(CampoNivelDescripcion).ToString.Trim

                                                RowFinaciero(CampoNivel) = Nivel_
                                                RowFinaciero(CampoNivelDescripcion) = NivelDescripcion_
                                            Next

                                        End If
                                    End If
                                Else
                                    RowFinaciero("NIVEL1") = PrimaryKeyTableValue
                                    RowFinaciero("TEXTONIVEL1") = Descripcion
                                    Continue For
                                End If
                                ' As in EstructuraCatalago, the row's own key and description end
                                ' in the column for its level.
                                CampoNivel = "NIVEL" & Nivel
                                CampoNivelDescripcion = "TEXTONIVEL" & Nivel
                                RowFinaciero(CampoNivel) = PrimaryKeyTableValue
                                RowFinaciero(CampoNivelDescripcion) = Descripcion

                            Next
                            Return CatalogoCuentasDataset
                        End If
                    End If

                    ' Reached only when the header table is missing or empty.
                    Throw New Exception("No se ha definido la tabla del XSDMeta y no se puede hacer una carga fuera de este marco")
                Catch ex As Exception

                    Throw ex
                End Try
            End Function

            ''' <summary>
            ''' Writes the dataset's pending changes through its Update. An error propagates to the
            ''' caller, so the result is True whenever it returns.
            ''' </summary>
            Public Function SaveCatalogo(CatalogoCuentasDataset As CLS_BookDataset) As Boolean
                Try
                    CatalogoCuentasDataset.Update()
                    Return True
                Catch ex As Exception
                    Throw ex
                End Try
            End Function
#End Region

            ''' <summary>
            ''' Fills the eight level keys and texts of an account from its parent (CuentaMayorInfo)
            ''' and its own NivelSum, and sets IdCuentaPadre. Without a parent the account is
            ''' treated as a root and sits at level 1.
            ''' </summary>
            Public Sub FillNivelesCuenta(CuentaInfo As EntityObjects.DefaultBooks.CLS_CuentaContableInfo, CuentaMayorInfo As EntityObjects.DefaultBooks.CLS_CuentaContableInfo)
                Try
                    CuentaInfo.Nivel8 = CuentaInfo.CveCtaContable
                    CuentaInfo.TextoNivel8 = CuentaInfo.Descripcion
                    ' Defaults for a root account: no parent Id (0).
                    CuentaInfo.IdCuentaPadre = 0

                    If CuentaMayorInfo IsNot Nothing Then
                        ' A parent is present: this account links to it by Id, and its level 8
                        ' stays empty unless its own NivelSum is 8.
                        CuentaInfo.IdCuentaPadre = CuentaMayorInfo.Id
                        'This is a Content Node
                        CuentaInfo.Nivel8 = String.Empty
                        CuentaInfo.TextoNivel8 = String.Empty
                        ' Levels 1–7 are inherited from the parent; the parent's level 8 is never
                        ' copied.
                        CuentaInfo.Nivel1 = CuentaMayorInfo.Nivel1
                        CuentaInfo.Nivel2 = CuentaMayorInfo.Nivel2
                        CuentaInfo.Nivel3 = CuentaMayorInfo.Nivel3
                        CuentaInfo.Nivel4 = CuentaMayorInfo.Nivel4
                        CuentaInfo.Nivel5 = CuentaMayorInfo.Nivel5
                        CuentaInfo.Nivel6 = CuentaMayorInfo.Nivel6
                        CuentaInfo.Nivel7 = CuentaMayorInfo.Nivel7
                        CuentaInfo.TextoNivel1 = CuentaMayorInfo.TextoNivel1
                        CuentaInfo.TextoNivel2 = CuentaMayorInfo.TextoNivel2
                        CuentaInfo.TextoNivel3 = CuentaMayorInfo.TextoNivel3
                        CuentaInfo.TextoNivel4 = CuentaMayorInfo.TextoNivel4
                        CuentaInfo.TextoNivel5 = CuentaMayorInfo.TextoNivel5
                        CuentaInfo.TextoNivel6 = CuentaMayorInfo.TextoNivel6
                        CuentaInfo.TextoNivel7 = CuentaMayorInfo.TextoNivel7
                        ' The account's own key overwrites the inherited slot at its NivelSum. A
                        ' parent with Nivel1 "1" and Nivel2 "11" plus a child "1101" at NivelSum 3
                        ' gives Nivel1 "1", Nivel2 "11", Nivel3 "1101". A NivelSum outside 1–8
                        ' leaves only the inherited values.
                        Select Case CuentaInfo.NivelSum
                            Case 1
                                CuentaInfo.Nivel1 = CuentaInfo.CveCtaContable
                                CuentaInfo.TextoNivel1 = CuentaInfo.Descripcion
                            Case 2
                                CuentaInfo.Nivel2 = CuentaInfo.CveCtaContable
                                CuentaInfo.TextoNivel2 = CuentaInfo.Descripcion
                            Case 3
                                CuentaInfo.Nivel3 = CuentaInfo.CveCtaContable
                                CuentaInfo.TextoNivel3 = CuentaInfo.Descripcion
                            Case 4
                                CuentaInfo.Nivel4 = CuentaInfo.CveCtaContable
                                CuentaInfo.TextoNivel4 = CuentaInfo.Descripcion
                            Case 5
                                CuentaInfo.Nivel5 = CuentaInfo.CveCtaContable
                                CuentaInfo.TextoNivel5 = CuentaInfo.Descripcion
                            Case 6
                                CuentaInfo.Nivel6 = CuentaInfo.CveCtaContable
                                CuentaInfo.TextoNivel6 = CuentaInfo.Descripcion
                            Case 7
                                CuentaInfo.Nivel7 = CuentaInfo.CveCtaContable
                                CuentaInfo.TextoNivel7 = CuentaInfo.Descripcion
                            Case 8
                                CuentaInfo.Nivel8 = CuentaInfo.CveCtaContable
                                CuentaInfo.TextoNivel8 = CuentaInfo.Descripcion
                        End Select
                    Else
                        ' Root account: its key goes to level 1, and levels 2–7 keep whatever the
                        ' object already held.
                        CuentaInfo.Nivel1 = CuentaInfo.CveCtaContable
                        CuentaInfo.TextoNivel1 = CuentaInfo.Descripcion
                        CuentaInfo.Nivel8 = String.Empty
                        CuentaInfo.TextoNivel8 = String.Empty
                    End If
                Catch ex As Exception
                    Throw ex
                End Try
            End Sub

            ''' <summary>
            ''' Returns the sub-accounts of a control account by first asking
            ''' obtieneSiguienteCtaDeMayor for a value derived from the account's level, then
            ''' passing both to the data layer.
            ''' </summary>
            Public Function ObtenerSubCuentasDeUnaCtaMayor(CveCtaMayor As String) As DataTable
                Try
                    Dim nroNivelesSigCta As String = String.Empty

                    nroNivelesSigCta = obtieneSiguienteCtaDeMayor(CveCtaMayor)

                    Return _cuentaContableDal.ObtenerSubCuentasDeUnaCtaMayor(CveCtaMayor, nroNivelesSigCta)

                Catch ex As Exception
                    ' Callers receive a plain Exception carrying only the original message; the
                    ' original exception type is not kept. The message is also written to the
                    ' console.
                    Dim exMessage As String = String.Format("{0}", ex.Message)
                    Console.WriteLine(exMessage)

                    Throw New Exception(exMessage)
                End Try
            End Function


            ''' <summary>
            ''' Looks up the control account to read its NivelSum and lets the data layer compute
            ''' the result from the key and that level.
            ''' </summary>
            Public Function obtieneSiguienteCtaDeMayor(CveCtaMayor As String) As String
                Try
                    Dim NroNivelCuenta As Integer = 0
                    Dim CtaControlInfo = New EntityObjects.DefaultBooks.CLS_CuentaContableInfo
                    ' GetCuentaInfo must return an account, since its NivelSum is read next; any
                    ' failure surfaces as a plain Exception with the original message.
                    CtaControlInfo = GetCuentaInfo(CveCtaMayor)

                    NroNivelCuenta = CtaControlInfo.NivelSum
                    Return _cuentaContableDal.obtieneSiguienteCtaDeMayor(CveCtaMayor, NroNivelCuenta)

                Catch ex As Exception
                    Dim exMessage As String = String.Format("{0}", ex.Message)
                    Console.WriteLine(exMessage)

                    Throw New Exception(exMessage)
                End Try
            End Function

            ''' <summary>
            ''' Creates an account under CveCtaMayorInfo for one document, keyed by the control key
            ''' plus the document number. It returns the new key, or an error message starting with
            ''' "*" when the document row already holds an account key. HelperDataTable must have
            ''' been loaded beforehand.
            ''' </summary>
            Public Function AltaCuenta_Automatica(ByRef BookDataSet As CLS_BookDataset, CveCtaMayorInfo As EntityObjects.DefaultBooks.CLS_CuentaContableInfo, Num_Doc As Integer, campoDescripcion1 As String, campoDescripcion2 As String, CategoriaCuenta As String, CodigoSAT As String) As String
                Dim CuentaContableInfo As EntityObjects.DefaultBooks.CLS_CuentaContableInfo

                Dim CveCuenta As String = Nothing
                Try

                    ' String plus Integer is a numeric addition in Visual Basic: control key
                    ' "110500" with Num_Doc 7 gives "110507".
                    Dim nextCuenta As String = CveCtaMayorInfo.CveCtaContable + Num_Doc

                    ' HelperDataTable holds the keys already taken; without it, uniqueness of the
                    ' new key cannot be checked.
                    If HelperDataTable Is Nothing Then
                        Throw New Exception("No se realizo inicializacion de la tabla de soporte para validar peliculas o cuentas existentes")
                    Else
                        Dim cicloDoWhile As Boolean = True
                        While cicloDoWhile
                            ' Steps up by one until a free key is found: if "110507" and "110508"
                            ' both exist, the loop stops at "110509".
                            If HelperDataTable.Select(String.Format("CVECTACONTABLE = '{0}'", nextCuenta)).Length > 0 Then
                                nextCuenta = nextCuenta + 1
                            Else
                                cicloDoWhile = False
                            End If
                        End While

                    End If

                    CuentaContableInfo = New EntityObjects.DefaultBooks.CLS_CuentaContableInfo
                    CuentaContableInfo.CveCtaContable = nextCuenta
                    ' The account type is the first character of the new key, so "110509" gets
                    ' type "1".
                    CuentaContableInfo.TipoCuenta = Mid(nextCuenta, 1, 1)
                    ' NivelSum "0" is passed to Save together with the control account.
                    CuentaContableInfo.NivelSum = "0"
                    CuentaContableInfo.Descripcion = String.Empty
                    CuentaContableInfo.CveCtaEquivalencia = String.Empty
                    CuentaContableInfo.CategoriaCuenta = CategoriaCuenta
                    CuentaContableInfo.CodAgrupacionSAT = CodigoSAT

                    If BookDataSet IsNot Nothing Then
                        If BookDataSet.HeaderTable.Rows.Count > 0 Then
                            ' Looks for the document's row by NumDoc; the first match supplies the
                            ' description, with campoDescripcion2 used when campoDescripcion1 is
                            ' blank.
                            Dim tmpRows As DataRow() = BookDataSet.HeaderTable.Select(String.Format("NumDoc = {0}", Num_Doc))
                            If Not tmpRows Is Nothing Then
                                If tmpRows.Length > 0 Then
                                    CuentaContableInfo.Descripcion = tmpRows(0)(campoDescripcion1).ToString.Trim
                                    If String.IsNullOrEmpty(CuentaContableInfo.Descripcion.ToString.Trim) Then
                                        CuentaContableInfo.Descripcion = tmpRows(0)(campoDescripcion2).ToString.Trim
                                    End If
                                    ' Only a row with an empty account column receives the new
                                    ' key. Otherwise the method returns the message before Save,
                                    ' so no account is created and HelperDataTable is not changed.
                                    If String.IsNullOrEmpty(tmpRows(0)(CveCtaContable).ToString.Trim) Then
                                        tmpRows(0)(CveCtaContable) = CuentaContableInfo.CveCtaContable
                                    Else
                                        Return "*Ya existe Referencia Cuenta en la contabilidad, NO SE PUDO CREAR en el catalogo...Favor de Notificar al Administrador de Minetra"
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' The account is saved with its control account before its key is recorded
                    ' anywhere else.
                    Save(CuentaContableInfo, CveCtaMayorInfo)
                    ' Recording the key in HelperDataTable makes later calls in the same session
                    ' skip it without querying storage again.
                    Dim rowNew = HelperDataTable.NewRow
                    rowNew(CveCtaContable) = CuentaContableInfo.CveCtaContable.ToString.Trim
                    HelperDataTable.Rows.Add(rowNew)
                    ' Persists the document dataset, including the new key written into the
                    ' matching row.
                    BookDataSet.Update()
                    CveCuenta = CuentaContableInfo.CveCtaContable

                Catch ex As Exception
                    Dim exMessage As String = String.Format("Error Creando Cuenta automaticas{0}", ex.Message)
                    Console.WriteLine(exMessage)

                    Throw New Exception(exMessage)
                End Try
                ' Holds the new key on success; the error-message path returned earlier.
                Return CveCuenta
            End Function

        End Class

    End Namespace

End Namespace
