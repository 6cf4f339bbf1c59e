' Edits one accounting-catalog account in a DevExpress ribbon form, either creating it ("Alta") or
' changing an existing one ("Edicion"). The caller sets Id, TipoAltaEdicion, BookId, DigitosCta
' and IsCuentaContable before the form loads. Load then builds a business-layer object for that
' book, sizes and masks the key field, and fills the controls from the account or from a parent
' account. As the user moves through the fields, per-field Validating handlers check them and F4
' or double-click help lookups fill them, while category changes switch which fields apply. Saving
' runs Validacion, resolves the parent account, copies the controls into the shared
' CLS_CuentaContableInfo and passes it with the parent to Save.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.Generic
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports System.ComponentModel

Namespace eBook.Forms
Public Class xEBD180010

    Inherits eBookGeneralRibbonForm
    ''' <summary>
    ''' In "Edicion" this is the account loaded for editing. In "Alta", Load looks it up with
    ''' GetCuentaInfo and uses it as the parent whose key prefix, category and type seed the new
    ''' account.
    ''' </summary>
    Property Id As Integer
    ''' <summary>
    ''' Compared against "Edicion" and "Alta". Load compares case-sensitively while
    ''' txtCveCuenta_Validating ignores case, so other spellings take neither path in Load.
    ''' </summary>
    Property TipoAltaEdicion As String
    Property BookId As Integer
    ''' <summary>
    ''' Number of digits in an account key. It sets the key field's MaxLength and mask, and
    ''' Validacion requires the trimmed key to have exactly this length.
    ''' </summary>
    Property DigitosCta As Integer
    ''' <summary>
    ''' When False, Load hides the type, category, equivalence, SAT and beneficiary fields, and
    ''' Validacion skips its category rule.
    ''' </summary>
    Property IsCuentaContable As Boolean

    ''' <summary>
    ''' This initializer runs before the caller can set BookId, so Load replaces the object with one
    ''' carrying the current BookId. BookId must therefore be assigned before the form loads.
    ''' </summary>
    Private CLS_CuentaContableBAL As New CLS_CuentaContableBAL With {.BookId = BookId}
    ''' <summary>
    ''' Shared record. Edicion replaces it with the loaded account, and btnSave writes the control
    ''' values into it before passing it to Save, so an edit saves through the same loaded instance.
    ''' </summary>
    Private CLS_CuentaContableInfo As New CLS_CuentaContableInfo

    Private Sub xEBD180010_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try


            Me.FormNameBarStaticItem.Caption = Me.Name
            With Me
                .CLS_CuentaContableBAL = New CLS_CuentaContableBAL With {.BookId = Me.BookId}

                ' The equivalence field starts disabled; txtCategoriaCta_EditValueChanged enables
                ' it only when the category is "A".
                Me.txtCtaEquivalencia.Enabled = False
                Me.txtDescripcion.Properties.MaxLength = 100

                ' The loop adds one "0" per digit to build the edit mask: with DigitosCta = 4,
                ' label goes "0", "00", "000", "0000". Zero or a negative value leaves the mask
                ' empty.
                Dim cont As Integer = Me.DigitosCta
                Dim label As String = String.Empty

                Me.txtCveCuenta.Properties.MaxLength = Me.DigitosCta

                Do Until cont <= 0
                    Dim Numerales As String = String.Format("0{0}", label)
                    label = Numerales
                    cont -= 1
                Loop

                Me.txtCveCuenta.Properties.Mask.EditMask = label

                ' And evaluates both conditions. An Id of zero or less in edit mode leaves the
                ' fields unfilled.
                If Me.TipoAltaEdicion = "Edicion" And Me.Id > 0 Then

                    Me.CLS_CuentaContableInfo = Me.CLS_CuentaContableBAL.GetCuentaInfo(Me.Id)


                    Me.txtCveCuenta.Text = Me.CLS_CuentaContableInfo.CveCtaContable
                    Me.txtDescripcion.Text = Me.CLS_CuentaContableInfo.Descripcion
                    Me.seTipoCuenta.Text = Me.CLS_CuentaContableInfo.TipoCuenta
                    Me.seNivelSum.Text = Me.CLS_CuentaContableInfo.NivelSum
                    Me.txtCategoriaCta.Text = Me.CLS_CuentaContableInfo.CategoriaCuenta
                    Me.txtCtaEquivalencia.Text = Me.CLS_CuentaContableInfo.CveCtaEquivalencia
                    Me.txtAgrupacionSAT.Text = Me.CLS_CuentaContableInfo.CodAgrupacionSAT
                    Me.txtCuentaBanco.Text = Me.CLS_CuentaContableInfo.CodigoBancoSAT
                    Me.txtCtaBeneficiario.EditValue = Me.CLS_CuentaContableInfo.CtaBeneficiario
                    Me.txtCveCtaComplementaria.EditValue = Me.CLS_CuentaContableInfo.CveCtaComplementaria
                    Me.IsEsDolares.Checked = IIf(Me.CLS_CuentaContableInfo.EsDolares = True, True, False)


                    ' When loading, only category "M" (any case) shows the beneficiary row. Later
                    ' category changes are handled by txtCategoriaCta_EditValueChanged.
                    If String.Compare(Me.CLS_CuentaContableInfo.CategoriaCuenta, "M", True) = 0 Then
                        Me.LayoutCtaBeneficiario.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End If

                    Me.txtCveCuenta.Focus()

                    ' The key identifies the account being edited, so it cannot be changed in edit
                    ' mode.
                    Me.txtCveCuenta.Properties.ReadOnly = True

                End If

                If Me.TipoAltaEdicion = "Alta" Then

                    ' In Alta, Id points at the parent account. If the lookup returns Nothing, the
                    ' key, category and type stay as they were, and only the description and level
                    ' are set.
                    Dim cuentaPadre As CLS_CuentaContableInfo = New CLS_CuentaContableInfo
                    cuentaPadre = Me.CLS_CuentaContableBAL.GetCuentaInfo(Me.Id)

                    If cuentaPadre IsNot Nothing Then
                        ' Keeps the first five characters of the parent key as the start of the
                        ' new key; a parent key "11020030" gives "11020".
                        Me.txtCveCuenta.Text = Mid(cuentaPadre.CveCtaContable, 1, 5)
                        Me.txtCategoriaCta.Text = cuentaPadre.CategoriaCuenta
                    End If
                    Me.txtDescripcion.Text = String.Empty

                    If cuentaPadre IsNot Nothing Then
                        Me.seTipoCuenta.Text = cuentaPadre.TipoCuenta
                    End If
                    ' New accounts start at summary level 1.
                    Me.seNivelSum.Text = "1"

                    Me.txtCveCuenta.Focus()
                End If

                ' For books that are not the account catalog, the catalog-only fields are disabled
                ' and their layout items hidden. Validacion also gates its category rule on
                ' IsCuentaContable, so the hidden category is not required there.
                If (Not Me.IsCuentaContable) Then
                    Me.seTipoCuenta.Enabled = False
                    Me.LayoutTipoCuenta.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Me.LayoutLblTipoCuenta.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Me.lblTipoCuenta.Visible = False

                    Me.txtCategoriaCta.Enabled = False
                    Me.LayoutCategoriaCuenta.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Me.lblNombreFormatoCta.Text = "D"
                    Me.lblNombreFormatoCta.Visible = False


                    Me.txtCtaEquivalencia.Enabled = False
                    Me.LayoutCtaEquivalencia.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                    '-- Datos SAT
                    Me.txtAgrupacionSAT.Enabled = False
                    Me.LayoutAgrupadorSAT.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                    Me.txtCuentaBanco.Enabled = False
                    Me.LayoutClaveBancoSAT.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                    Me.txtCtaBeneficiario.Enabled = False
                    Me.LayoutCtaBeneficiario.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                End If

            End With

        Catch ex As Exception
            ' Errors during load are reported, but the form stays open with whatever was filled so
            ' far.
            MessageBox.Show("Ocurrió el siguiente error al cargar la forma: " & ex.Message)
        End Try
    End Sub

#Region "Guardar Cuenta"
    Private Sub btnSave_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSave.ItemClick
        Try

            ' Validacion returns True or throws, never False. A thrown message reaches the user
            ' through this handler's Catch.
            If Me.Validacion Then
                ' Asks the business layer for the parent key that matches the typed key at the
                ' chosen summary level; an empty result means no hierarchy fits.
                Dim padre As String = Me.CLS_CuentaContableBAL.GetCuentaPadre(Me.txtCveCuenta.Text, Me.seNivelSum.Text)
                If padre.ToString.Trim = String.Empty Then
                    MessageBox.Show("El numero de cuenta no cumple con ninguna jerarquía establecida. ", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' The warning does not stop the save: the level is reset to 1 and the code
                    ' continues, looking up the empty parent key and saving.
                    Me.seNivelSum.Text = 1
                End If

                Dim cta As New CLS_CuentaContableInfo
                ' The parent record is passed to Save alongside the account itself.
                cta = Me.CLS_CuentaContableBAL.GetCuentaInfo(padre)

                Me.CLS_CuentaContableInfo.CveCtaContable = Me.txtCveCuenta.Text
                Me.CLS_CuentaContableInfo.Descripcion = Me.txtDescripcion.Text
                ' CShort throws on non-numeric text, and the Catch below turns that into the save
                ' error message.
                Me.CLS_CuentaContableInfo.TipoCuenta = CShort(Me.seTipoCuenta.Text)
                Me.CLS_CuentaContableInfo.NivelSum = CShort(Me.seNivelSum.Text)
                Me.CLS_CuentaContableInfo.CategoriaCuenta = Me.txtCategoriaCta.Text
                Me.CLS_CuentaContableInfo.CveCtaEquivalencia = Me.txtCtaEquivalencia.Text
                Me.CLS_CuentaContableInfo.CodAgrupacionSAT = Me.txtAgrupacionSAT.Text
                Me.CLS_CuentaContableInfo.CodigoBancoSAT = Me.txtCuentaBanco.Text
                Me.CLS_CuentaContableInfo.CtaBeneficiario = CStr(Me.txtCtaBeneficiario.EditValue)
                Me.CLS_CuentaContableInfo.CveCtaComplementaria = CStr(Me.txtCveCtaComplementaria.EditValue)
                Me.CLS_CuentaContableInfo.EsDolares = Me.IsEsDolares.Checked


                ' A Save result greater than zero counts as success and closes the form. Zero or
                ' less keeps the form open.
                If Me.CLS_CuentaContableBAL.Save(Me.CLS_CuentaContableInfo, cta) > 0 Then
                    MessageBox.Show("La cuenta catalogo se guardó con éxito", "Exitoso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()
                Else
                    MessageBox.Show("La cuenta catalogo no se pudo guardar", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If


            End If


        Catch ex As Exception
            MessageBox.Show("Ocurrió el siguiente error al guardar la cuenta contable: " + String.Format("{0}", ex.Message), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
#Region "Validaciones"
    Private Sub txtCategoriaCta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCategoriaCta.KeyPress
        ' Digits and backspace pass unchanged. Letters pass only if they are A, D or M in either
        ' case, and they are uppercased. Any other key is replaced by ChrW(0): typing "m" enters
        ' "M", while typing "x" is replaced.
        Dim categorias As String() = {"A", "D", "M"}
        Dim noEsNumero As Boolean = e.KeyChar <> ControlChars.Back AndAlso Not IsNumeric(e.KeyChar)

        If noEsNumero And Not categorias.Contains(e.KeyChar.ToString.ToUpper) Then
            e.KeyChar = ChrW(0)
        Else
            e.KeyChar = CChar(e.KeyChar.ToString.ToUpper)
        End If
    End Sub

    Private Sub txtCveCuenta_EditValueChanged(sender As Object, e As EventArgs) Handles txtCveCuenta.EditValueChanged
    End Sub

    Private Sub txtCveCuenta_Enter(sender As Object, e As EventArgs) Handles txtCveCuenta.Enter
    End Sub

    Private Sub txtCveCuenta_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtCveCuenta.Validating
        ' Only new accounts are checked. If an account already has the typed key, validation is
        ' cancelled so focus stays in the field.
        If String.Compare(Me.TipoAltaEdicion, "Alta", True) = 0 Then
            Dim cuenta As CLS_CuentaContableInfo = Me.CLS_CuentaContableBAL.GetCuentaInfo(sender.Text)
            If cuenta IsNot Nothing Then
                MessageBox.Show("El numero de cuenta ya existe. No se puede editar el número de cuenta.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub seTipoCuenta_Enter(sender As Object, e As EventArgs) Handles seTipoCuenta.Enter
        ' Same hint text as the other help-enabled fields; the Leave handler clears it.
        Me.SetProgramMessage("Tab + F4 para ayuda, Enter para avanzar al siguiente control")
    End Sub

    Private Sub seTipoCuenta_GotFocus(sender As Object, e As EventArgs) Handles seTipoCuenta.GotFocus
        Me.SetProgramMessage("Tab + F4 para ayuda, Enter para avanzar al siguiente control")
    End Sub

    Private Sub seTipoCuenta_Leave(sender As Object, e As EventArgs) Handles seTipoCuenta.Leave
        Me.SetProgramMessage(String.Empty)
    End Sub

    ''' <summary>
    ''' Only control characters get through, so the type cannot be typed and must come from the F4
    ''' or double-click help.
    ''' </summary>
    Private Sub seTipoCuenta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles seTipoCuenta.KeyPress
        ' Allow only control characters
        If Not Char.IsControl(e.KeyChar) Then
            ' Mark event as handled which will prevent the input
            e.Handled = True
        End If
    End Sub

    Private Sub seTipoCuenta_KeyDown(sender As Object, e As KeyEventArgs) Handles seTipoCuenta.KeyDown
        If e.KeyCode = Keys.F4 Then
            Me.FillTipoCuenta(sender)
        End If
    End Sub

    Private Sub seTipoCuenta_DoubleClick(sender As Object, e As EventArgs) Handles seTipoCuenta.DoubleClick
        ' bEnableEvents keeps a second double-click from opening another help while one is open.
        ' Finally restores it and the cursor even if the help fails.
        If bEnableEvents Then
            Try
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Me.FillTipoCuenta(sender)
            Catch ex As Exception
                MessageBox.Show(String.Format("Ocurrió el siguiente error al llamar ayuda para tipo de cuenta: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub FillTipoCuenta(sender As Object)
        Try
            Dim HelpDataRow As DataRow
            Me.SetProgramMessage("Ayuda tipo de cuenta")
            ' The help table comes from the account-type business layer, and its second and third
            ' columns are passed by name to the help.
            Dim strHelpTable As DataTable = New CLS_TiposDeCuentaBAL().GetSimpleHelpTable()

            HelpDataRow = Funciones.ayudaF4x_(strHelpTable, String.Empty, "Ayuda", strHelpTable.Columns(1).ColumnName, "Id_Tipo", strHelpTable.Columns(2).ColumnName, "Descripcion", String.Empty, String.Empty, String.Empty, String.Empty)

            If HelpDataRow IsNot Nothing Then
                ' From the chosen row, column 1 (trimmed) becomes the visible text and column 0
                ' the edit value. Because sender is typed Object, these members are resolved at
                ' run time. A Nothing row leaves the field unchanged.
                sender.Text = HelpDataRow(1).ToString.Trim
                sender.EditValue = HelpDataRow(0)
            End If
            Me.SetProgramMessage(String.Empty)
        Catch ex As Exception
            MessageBox.Show("Ocurrió el siguiente error al llamar ayuda para tipo de cuenta: " & ex.Message)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' An empty equivalence is allowed. A non-empty key must exist in this book's catalog, or focus
    ''' stays in the field.
    ''' </summary>
    Private Sub txtCtaEquivalencia_Validating(sender As Object, e As CancelEventArgs) Handles txtCtaEquivalencia.Validating
        If Not String.IsNullOrEmpty(Me.txtCtaEquivalencia.Text) Then
            Dim cta As CLS_CuentaContableInfo = Me.CLS_CuentaContableBAL.GetCuentaInfo(Me.txtCtaEquivalencia.Text)
            If cta Is Nothing Then
                MessageBox.Show("La cuenta contable no existe en el catalogo de esta segunda entidad", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                e.Cancel = True
            Else
                ' The key is rejected if either the category differs from "D" or the level differs
                ' from 8; category "D" at level 7 is rejected.
                If cta.CategoriaCuenta <> "D" Or cta.NivelSum <> 8 Then
                    MessageBox.Show("La cuenta contable debe ser un banco", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    Private Sub txtCtaEquivalencia_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCtaEquivalencia.KeyDown
        If e.KeyCode = Keys.F4 Then
            Me.FillCuentaEquivalencia(sender)
        End If
    End Sub

    Private Sub txtCtaEquivalencia_DoubleClick(sender As Object, e As EventArgs) Handles txtCtaEquivalencia.DoubleClick
        If bEnableEvents Then
            Try
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Me.FillCuentaEquivalencia(sender)
            Catch ex As Exception
                MessageBox.Show(String.Format("Ocurrió el siguiente error al cargar la ayuda para las cuentas contables: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub txtCtaEquivalencia_GotFocus(sender As Object, e As EventArgs) Handles txtCtaEquivalencia.GotFocus
        Me.SetProgramMessage("Tab + F4 para ayuda, Enter para avanzar al siguiente control")
    End Sub

    Private Sub txtCtaEquivalencia_Leave(sender As Object, e As EventArgs) Handles txtCtaEquivalencia.Leave
        Me.SetProgramMessage(String.Empty)
    End Sub

    Private Sub FillCuentaEquivalencia(sender As Object)
        Try
            Dim HelpDataRow As DataRow
            Me.SetProgramMessage("Ayuda cuentas beneficiario")
            ' The help lists the book's catalog with key, description, summary level and category
            ' columns. Only Cve_CtaContable is copied back, trimmed as the text and raw as the
            ' edit value.
            HelpDataRow = Funciones.ayudaF4x_(Me.CLS_CuentaContableBAL.GetSimpleHelpTable(), String.Empty, "Helper", "Cve_CtaContable", "Descripcion", "Descripcion", "Descripcion", "Nivel_Sum", "Nivel_Sum", "Cat_Nat", "Cat_Nat")

            If HelpDataRow IsNot Nothing Then
                sender.Text = HelpDataRow("Cve_CtaContable").ToString.Trim
                sender.EditValue = HelpDataRow("Cve_CtaContable")
            End If
            Me.SetProgramMessage(String.Empty)
        Catch ex As Exception
            MessageBox.Show("Ocurrió el siguiente error al cargar la ayuda para las cuentas contables: " & ex.Message)
        End Try
    End Sub
#End Region

    Private Sub txtAgrupacionSAT_GotFocus(sender As Object, e As EventArgs) Handles txtAgrupacionSAT.GotFocus
        Me.SetProgramMessage("Tab + F4 para ayuda, Enter para avanzar al siguiente control")
    End Sub

    Private Sub txtAgrupacionSAT_Leave(sender As Object, e As EventArgs) Handles txtAgrupacionSAT.Leave
        Me.SetProgramMessage(String.Empty)
    End Sub

    Private Sub txtAgrupacionSAT_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAgrupacionSAT.KeyDown
        If e.KeyCode = Keys.F4 Then
            Me.FillCatalogoSAT(sender)
        End If
    End Sub

    Private Sub txtAgrupacionSAT_DoubleClick(sender As Object, e As EventArgs) Handles txtAgrupacionSAT.DoubleClick
        If bEnableEvents Then
            Try
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Me.FillCatalogoSAT(sender)
            Catch ex As Exception
                MessageBox.Show(String.Format("Ocurrió el siguiente error al cargar la ayuda para el Catálogo SAT: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub txtAgrupacionSAT_Validating(sender As Object, e As CancelEventArgs) Handles txtAgrupacionSAT.Validating
        If Not String.IsNullOrEmpty(Me.txtAgrupacionSAT.Text) Then
            ' A non-empty SAT grouping code must exist in the SAT catalog; an empty field is
            ' accepted.
            If Not Me.CLS_CuentaContableBAL.ExisteCodigoCatalogoSAT(Me.txtAgrupacionSAT.Text) Then
                MessageBox.Show("El Agrupador SAT no existe. Favor de llenar un Agrupador Válido.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub FillCatalogoSAT(sender As Object)
        Try
            Dim HelpDataRow As DataRow
            Me.SetProgramMessage("Ayuda Catálogo SAT")
            ' Selecting a row copies its Codigo into the field as both text and edit value.
            HelpDataRow = Funciones.ayudaF4x_(Me.CLS_CuentaContableBAL.GetSimpleHelpTableCatalogoSAT(), String.Empty, "Helper", "Codigo", "Codigo", "Descripcion", "Descripcion", String.Empty, String.Empty, String.Empty, String.Empty)

            If HelpDataRow IsNot Nothing Then
                sender.Text = HelpDataRow("Codigo").ToString.Trim
                sender.EditValue = HelpDataRow("Codigo")
            End If
            Me.SetProgramMessage(String.Empty)
        Catch ex As Exception
            MessageBox.Show("Ocurrió el siguiente error al cargar la ayuda para el Catálogo SAT: " & ex.Message)
        End Try
    End Sub

    Private Sub txtCategoriaCta_EditValueChanged(sender As Object, e As EventArgs) Handles txtCategoriaCta.EditValueChanged
        ' Bank code, complementary account and dollar flag are enabled only for category "M", and
        ' the equivalence only for "A". Comparisons ignore case, so "m" behaves like "M".
        Me.txtCuentaBanco.Enabled = String.Compare(Me.txtCategoriaCta.Text, "M", True) = 0
        Me.txtCveCtaComplementaria.Enabled = String.Compare(Me.txtCategoriaCta.Text, "M", True) = 0
        Me.IsEsDolares.Enabled = String.Compare(Me.txtCategoriaCta.Text, "M", True) = 0

        Me.txtCtaEquivalencia.Enabled = String.Compare(Me.txtCategoriaCta.Text, "A", True) = 0

        ' This test uses EditValue while the lines above use Text. For "M" the beneficiary,
        ' complementary-account and currency rows are shown; for any other value they are hidden
        ' and the beneficiary field is disabled.
        If String.Compare(Me.txtCategoriaCta.EditValue, "M", True) = 0 Then
            Me.txtCtaBeneficiario.Enabled = True
            Me.LayoutCtaBeneficiario.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Me.LayoutCuentaComplementaria.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Me.LayoutMoneda.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

        Else
            Me.txtCtaBeneficiario.Enabled = False
            Me.LayoutCtaBeneficiario.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Me.LayoutCuentaComplementaria.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Me.LayoutMoneda.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

        End If
    End Sub

    Private Sub txtCuentaBanco_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCuentaBanco.KeyDown
        If e.KeyCode = Keys.F4 Then
            Me.FillCuentaBanco()
        End If
    End Sub

    Private Sub txtCuentaBanco_DoubleClick(sender As Object, e As EventArgs) Handles txtCuentaBanco.DoubleClick
        ' Calls the help directly, without the bEnableEvents guard, the wait cursor or the Try
        ' used by the other double-click handlers.
        Me.FillCuentaBanco()
    End Sub

    Private Sub txtCuentaBanco_Enter(sender As Object, e As EventArgs) Handles txtCuentaBanco.Enter
        Me.SetProgramMessage("Tab + F4 para ayuda, Enter para avanzar al siguiente control")
    End Sub

    Private Sub txtCuentaBanco_Leave(sender As Object, e As EventArgs) Handles txtCuentaBanco.Leave
        Me.SetProgramMessage(String.Empty)
    End Sub


    Private Sub txtCuentaBanco_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtCuentaBanco.Validating
        ' Blank codes are accepted; otherwise the code must exist in the bank catalog. Validacion
        ' repeats this check for category "M" when saving.
        If Me.txtCuentaBanco.Text.Trim <> String.Empty Then
            Dim bal_cta As New CLS_BankBAL
            If Not bal_cta.ExisteClaveBanco(Me.txtCuentaBanco.Text) Then
                MessageBox.Show("No existe el codigo del banco")
                e.Cancel = True
            End If

        End If
    End Sub

    Private Sub FillCuentaBanco()

        Dim bankdrw As DataRow = Funciones.ayudaF4x_(New CLS_BankBAL().GetSimpleHepTable(), String.Empty, "Help de bancos SAT", "Cve_Banco", "Cve_Banco", "Cve_Formamex pago", "Cve_Formamex", "Nombre_Completo_SAT", "Nombre_Completo_SAT", String.Empty, String.Empty)

        If bankdrw IsNot Nothing Then
            ' Only Text is set from Cve_Banco; EditValue is not assigned separately here.
            Me.txtCuentaBanco.Text = bankdrw("Cve_Banco").ToString()
        End If

    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure by throwing an Exception whose message
    ''' btnSave shows. Reaching the end returns True.
    ''' </summary>
    Private Function Validacion() As Boolean
        If String.IsNullOrEmpty(Me.txtDescripcion.Text) Then
            Throw New Exception("El Campo Descripción no puede ser Nulo.")
        End If
        If String.IsNullOrEmpty(Me.seTipoCuenta.Text) Then
            Throw New Exception("El Tipo de Cuenta no puede ser Nulo. Favor de seleccionar un Tipo de Cuenta.")
        End If
        If String.IsNullOrEmpty(Me.seNivelSum.Text) Then
            Throw New Exception("El Nivel Sumario no tiene un valor. Favor de indicar un Nivel Sumario.")
        End If
        If String.IsNullOrEmpty(Me.txtCveCuenta.Text) Then
            Throw New Exception("La Cuenta Contable no puede ser Nula. Favor de llenar una Clave de Cuenta.")
        End If

        ' The text is converted to a number for each comparison, so only levels 1 to 8 pass: "8"
        ' passes, while "0" and "9" throw. Non-numeric text makes the conversion itself throw.
        If Me.seNivelSum.Text <= 0 OrElse Me.seNivelSum.Text >= 9 Then
            Throw New Exception("El Nivel Sumario no puede ser mayor que 8")
        End If

        ' The key must be numeric and exactly DigitosCta characters after trimming. With
        ' DigitosCta = 8, "1102" fails on length and "1102A003" fails IsNumeric.
        If Not (IsNumeric(Me.txtCveCuenta.Text.Trim)) Or Not (Len(Me.txtCveCuenta.Text.Trim) = Me.DigitosCta) Then
            Throw New Exception("La cuenta contable no tiene el formato correcto, Favor de llenar un formato correcto")
        End If

        If Me.IsCuentaContable And String.IsNullOrEmpty(Me.txtCategoriaCta.Text) Then
            Throw New Exception("La Cuenta Contable indicada no tiene el formato correcto. Favor de llenar formato de Cuenta 'A/D/M'.")
        End If

        ' And binds tighter than Or, but the trailing AndAlso IsCuentaContable limits the rule to
        ' the catalog. There, the category must be exactly "A", "D" or "M" (case-sensitive); "X"
        ' throws.
        If Not (Me.IsCuentaContable And Me.txtCategoriaCta.Text = "D" Or Me.txtCategoriaCta.Text = "M" Or Me.txtCategoriaCta.Text = "A") AndAlso Me.IsCuentaContable Then
            Throw New Exception("La Cuenta Contable indicada no tiene el formato correcto. Favor de llenar formato de Cuenta 'A/D/M'.")
        End If

        ' Category "M" also needs a known bank code if one is typed, plus a beneficiary account.
        ' Focus moves to the beneficiary field before the throw, so the user lands there after the
        ' message.
        If String.Compare(Me.txtCategoriaCta.Text.Trim, "M", True) = 0 Then
            If Me.txtCuentaBanco.Text.Trim <> String.Empty AndAlso Not (New CLS_BankBAL).ExisteClaveBanco(Me.txtCuentaBanco.Text) Then
                Throw New Exception("No existe el codigo del banco")
            End If


            If String.IsNullOrEmpty(Me.txtCtaBeneficiario.EditValue) Then
                Me.txtCtaBeneficiario.Focus()
                Throw New Exception("No ha seleccionado la cuenta beneficiario")
            End If

        End If

        Return True
    End Function

End Class
End Namespace
