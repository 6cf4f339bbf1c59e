' Fills this properties form's combo boxes and loads a section editor panel with a document
' section's stored settings. The combo loaders follow one pattern: clear the list, put
' "Seleccionar ..." at index 0, then append values read from a DataSet table, so any later
' `SelectedIndex = 0` lands on that placeholder. The crud_ methods work on the form passed in
' rather than on Me. Each one hides PsnPropiedades, shows PnlCrud, and picks a section from the
' form's Tag. It then reads the settings object kept in that section panel's Tag, or builds a
' default, and copies its fields into the shared text boxes and combos.
Imports System.Web
Imports Microsoft.mshtml
Imports DevExpress.XtraEditors
Imports System.Drawing.Drawing2D
#Region "Importaciones"
Imports bc = RalriRa.bcData
Imports ob = LORVAVEX.EVRERA
Imports op = ElvaLin
#End Region

Namespace eBook
Partial Public Class FrmPropiedades
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declaring the controls WithEvents lets handlers attach to them through Handles clauses.
    ''' </summary>
    Friend WithEvents TxtHTML_Sup As System.Windows.Forms.TextBox
    Friend WithEvents TxtAnchoTexto As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblIcono As System.Windows.Forms.Label
    Friend WithEvents BtnCerrarDatos As System.Windows.Forms.Button
    Friend WithEvents PnlCrud As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents CbxEtiqueta As System.Windows.Forms.ComboBox
    Friend WithEvents CbxClase As System.Windows.Forms.ComboBox
    Friend WithEvents TxtTamanoTexto As System.Windows.Forms.TextBox
    Friend WithEvents TxtColor As System.Windows.Forms.TextBox
    Friend WithEvents TxtPaddingLeft As System.Windows.Forms.TextBox
    Friend WithEvents TxtPaddingTop As System.Windows.Forms.TextBox
    Friend WithEvents CbxAlineacion As System.Windows.Forms.ComboBox
    Friend WithEvents CbxColorText As System.Windows.Forms.ComboBox
    Friend WithEvents TxtTamanoFuente As System.Windows.Forms.TextBox
    Friend WithEvents CbxTipoFuente As System.Windows.Forms.ComboBox
    Friend WithEvents CbxInventarios As System.Windows.Forms.ComboBox
    Friend WithEvents TxtInterlineado As System.Windows.Forms.TextBox
    Friend WithEvents TxtSangria As System.Windows.Forms.TextBox
    Friend WithEvents PnlBotones As System.Windows.Forms.Panel
    Friend WithEvents BtnCancelaP As System.Windows.Forms.Button
    Friend WithEvents BtnAceptaP As System.Windows.Forms.Button
    Friend WithEvents CbxReportes As System.Windows.Forms.ComboBox
    Friend WithEvents CbxIconoInformes As System.Windows.Forms.ComboBox
    Friend WithEvents CbxPosicionTexto As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Resets CbxClase and CbxEtiqueta to the placeholder alone, then builds the style table for
    ''' the selected figure. The header class and the three tag names are offered only when that
    ''' table has at least one row; with an empty table both combos keep only the placeholder.
    ''' </summary>
    Private Sub FormatoDatosProcnasa()
        'Variables 
        Dim DtsRetorno As DataSet

        Me.CbxClase.Items.Clear()
        Me.CbxEtiqueta.Items.Clear()
        Me.CbxClase.Items.Add("Seleccionar ...")
        Me.CbxEtiqueta.Items.Add("Seleccionar ...")

        ' A fresh DataSet is needed on each call because DataTableCollection.Add throws if the
        ' table already belongs to another DataSet.
        DtsRetorno = New Data.DataSet
        DtsRetorno.Tables.Add(ob.FuncionesArchivos.ConstruirTabla_Style_css(Fig.FiguraSeleccionadaPaneL))

        ' The lookup by name assumes the built table is named Cadenas.Xml.Tablas.Estilos;
        ' DataTableCollection returns Nothing for an unknown name, so reading Rows would then
        ' fail.
        If (DtsRetorno.Tables(Cadenas.Xml.Tablas.Estilos).Rows.Count > 0) Then

            With Me.CbxClase
                .Items.Add(Cadenas.Xml.ConstantesNoDimension.ClaseEncabezado)
            End With

            With Me.CbxEtiqueta
                .Items.Add(Cadenas.Xml.Etiquetas.Division)
                .Items.Add(Cadenas.Xml.Etiquetas.Parrafos)
                .Items.Add(Cadenas.Xml.Etiquetas.Texto)
            End With

        End If

    End Sub

#Region "metodos"

    ''' <summary>
    ''' Rebuilds the color and font combos, and the form-level lists lsColores and lsFuentes, from
    ''' the distinct non-null Color and Fuente values of the figure's style table. Each list starts
    ''' with the placeholder, so list and combo indexes match item for item.
    ''' </summary>
    Private Sub CargarFuentes(ByVal EsClase As [Boolean])
        'Variables
        Dim DtsRetorno As Data.DataSet

        With Me


            .CbxColorText.Items.Clear()
            .CbxTipoFuente.Items.Clear()
            ' With OwnerDrawFixed the font combo paints nothing by itself, so a DrawItem handler
            ' must draw each entry.
            .CbxTipoFuente.DrawMode = DrawMode.OwnerDrawFixed

            .CbxColorText.Items.Add("Seleccionar ...")
            .CbxTipoFuente.Items.Add("Seleccionar ...")

            DtsRetorno = New Data.DataSet
            DtsRetorno.Tables.Add(ob.FuncionesArchivos.ConstruirTabla_Style_css(Fig.FiguraSeleccionadaPaneL))

            ' When the style table is empty, the combos hold only the placeholder, but lsColores,
            ' lsFuentes and LastIndexColor keep whatever the previous call left in them.
            If (DtsRetorno.Tables(Cadenas.Xml.Tablas.Estilos).Rows.Count > 0) Then
                lsColores = New List(Of String)
                lsFuentes = New List(Of String)

                lsFuentes.Add("Seleccionar ...")
                lsColores.Add("Seleccionar ...")


                ' Distinct compares strings case-sensitively, so "Red" and "red" both survive.
                ' Rows whose column is null are filtered out before Field(Of String) reads them.
                Dim lsColoresOriginal = (From dt In DtsRetorno.Tables(Cadenas.Xml.Tablas.Estilos).AsEnumerable() Where dt.IsNull(Cadenas.Xml.Campos.Color) = False Select dt.Field(Of String)(Cadenas.Xml.Campos.Color)).Distinct.ToArray
                Dim lsFuentesORiginal = (From dt In DtsRetorno.Tables(Cadenas.Xml.Tablas.Estilos).AsEnumerable() Where dt.IsNull(Cadenas.Xml.Campos.Fuente) = False Select dt.Field(Of String)(Cadenas.Xml.Campos.Fuente)).Distinct.ToArray

                ' The count excludes the placeholder, so it equals the index of the last color in
                ' CbxColorText. For example, rows red, blue, red and null give the distinct values
                ' red and blue, so LastIndexColor is 2 and item 2 is blue.
                LastIndexColor = lsColoresOriginal.Count

                For Each Clase In lsColoresOriginal
                    lsColores.Add(Clase)
                Next

                .CbxColorText.Items.AddRange(lsColores.ToArray)

                For Each lslFuent In lsFuentesORiginal
                    lsFuentes.Add(lslFuent)
                Next

                .CbxTipoFuente.Items.AddRange(lsFuentes.ToArray)
            End If

        End With
    End Sub


#End Region


    Friend WithEvents TxtHTML_Super As System.Windows.Forms.TextBox
    Friend WithEvents TxtHTML_Normal As System.Windows.Forms.TextBox
    Friend WithEvents TxtHTML_Inf As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TxtSuperindice As System.Windows.Forms.TextBox
    Friend WithEvents CbxEscudo As System.Windows.Forms.ComboBox
    Friend WithEvents TxtMargen As System.Windows.Forms.TextBox
    Friend WithEvents CbxBorde As System.Windows.Forms.ComboBox
    Friend WithEvents TxtBordeAncho As System.Windows.Forms.TextBox
    Friend WithEvents TxtBordeEstilo As System.Windows.Forms.TextBox
    Friend WithEvents CbxTituloNota As System.Windows.Forms.ComboBox
    Friend WithEvents TxtAnchoTitulo As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents CbxTipoNota As System.Windows.Forms.ComboBox
    Friend WithEvents TxtAnchoNota As System.Windows.Forms.TextBox
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    ''' <summary>
    ''' Loads the header, body or footer settings into frm's editor. The header path fills the three
    ''' HTML boxes, the shield image and the margin. The body and footer paths only take the note
    ''' type. Both paths end by selecting CbxTipoNota at the index they computed.
    ''' </summary>
    Private Sub crud_html_Propiedades(ByVal frm As FrmPropiedades)
        frm.PsnPropiedades.Visible = False
        frm.PnlCrud.Visible = True
        ' Debug.Print is compiled only into DEBUG builds, so this trace has no effect in release.
        ' Every Tag.Equals call requires frm.Tag to be set before this method runs.
        If frm.Tag.Equals(Cadenas.AdicionarCabezote) Then System.Diagnostics.Debug.Print("cabezote")
        Dim indice As Integer = 0
        Dim Cabezote As STRUCT_CABEZOTE
        Dim PiePagina As STRUCT_PIE_PAG_P
        ' A Nothing Tag passes through DirectCast as Nothing; the check below then replaces it
        ' with a default.
        If frm.Tag.Equals(Cadenas.AdicionarCabezote) Then
            With Fig.Documento
                If .pnsCabezote.Tag IsNot Nothing Then
                    Cabezote = DirectCast(.pnsCabezote.Tag, STRUCT_CABEZOTE)
                Else
                    Cabezote = DirectCast(.pnsCabezote.Tag, STRUCT_CABEZOTE)
                End If
            End With
            frm.lblTitulo.Text = "Cabezote"
            frm.PnlCrud.BackgroundImage = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.pnl_top_crud_cabezote
            ' The default header loads its shield image from disk; Bitmap.FromFile throws if the
            ' file under Cadenas.RutaImgDic is missing or is not a valid image.
            If Cabezote Is Nothing Then
                Cabezote = New STRUCT_CABEZOTE(" ", Cadenas.ClassMargenes, System.Drawing.Bitmap.FromFile(Cadenas.RutaImgDic & Cadenas.EscudoDefecto), False, 0, 0, True)
            End If

            With Cabezote
                frm.TxtHTML_Sup.Text = .TextoSup
                frm.TxtHTML_Normal.Text = .TextoCen
                frm.TxtHTML_Inf.Text = .TextoInf
                frm.CbxEscudo.Text = ""
                frm.CbxEscudo.Image = .GetImagen
                ' The same image goes into both Image and Tag, so the Tag keeps the loaded image
                ' alongside what the combo shows.
                frm.CbxEscudo.Tag = .GetImagen
                frm.TxtMargen.Text = .Margen
                ' The converted value becomes the CbxTipoNota index applied at the end of the
                ' method.
                indice = CInt(.NormalTraslapado)
            End With
        Else
            With Fig.Documento

                ' Only the body case stores a footer default back into pnsPiePagina.Tag, so later
                ' openings reuse it. A checked PrilazaEliminarPiePagina creates it with False and an
                ' unchecked one with True.
                If frm.Tag.Equals(Cadenas.AdicionarCuerpo) Then

                    If frm.PrilazaEliminarPiePagina.Checked Then
                        PiePagina = DirectCast(.pnsPiePagina.Tag, STRUCT_PIE_PAG_P)
                        If PiePagina Is Nothing Then
                            PiePagina = New STRUCT_PIE_PAG_P("1", False)
                            .pnsPiePagina.Tag = PiePagina
                        End If

                    Else
                        PiePagina = DirectCast(.pnsPiePagina.Tag, STRUCT_PIE_PAG_P)
                        If PiePagina Is Nothing Then
                            PiePagina = New STRUCT_PIE_PAG_P("1", True)
                            .pnsPiePagina.Tag = PiePagina
                        End If
                    End If
                End If
                ' For the footer case an empty Tag gets a default built with True that is not
                ' stored back, so each opening builds a new one until something assigns the Tag.
                If .pnsPiePagina.Tag IsNot Nothing Then
                    PiePagina = DirectCast(.pnsPiePagina.Tag, STRUCT_PIE_PAG_P)
                Else
                    PiePagina = DirectCast(.pnsPiePagina.Tag, STRUCT_PIE_PAG_P)
                    If PiePagina Is Nothing Then
                        PiePagina = New STRUCT_PIE_PAG_P("1", True)
                    End If
                End If
                'Si la figura tiene pie de pagina
                With PiePagina
                    ' The note type serves both as the combo's Tag and as the index selected
                    ' later.
                    frm.CbxTipoNota.Tag = .tipoNota
                    indice = .tipoNota
                End With
            End With
            ' Within the else branch, any Tag other than AdicionarCuerpo is treated as the footer.
            If frm.Tag.Equals(Cadenas.AdicionarCuerpo) Then
                frm.lblTitulo.Text = "Cuerpo"
                frm.PnlCrud.BackgroundImage = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.pnl_top_crud_body
            Else
                frm.lblTitulo.Text = "Pie de página"
                frm.PnlCrud.BackgroundImage = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.pnl_top_crud_piepagina
            End If

        End If
        If frm.Tag.Equals(Cadenas.AdicionarCabezote) Then
            ' The placeholder is inserted at position 0 and selected, so the shield combo opens on
            ' it.
            frm.CbxEscudo.Items.Insert(0, "Seleccionar...")
            frm.CbxEscudo.SelectedIndex = 0
        End If

        ' The note types must be added before the index is set, because assigning a SelectedIndex
        ' at or beyond the item count throws ArgumentOutOfRangeException.
        frm.AdicionarTipoNota()

        frm.CbxTipoNota.SelectedIndex = indice
        frm.Load_ComboBoxTextoSup()
    End Sub
    ''' <summary>
    ''' Serves two sections that share the STRUCT_FORMATEADOR_ERROR shape: the errata, stored in
    ''' pnsErrata.Tag, and the preliminary note, stored in pnsPrev.Tag. Both fall back to identical
    ''' default values. The HTML goes to TxtHTML_Super, not the TxtHTML_Sup box used by the header.
    ''' </summary>
    Private Sub crud_err_Propiedades(ByVal frm As FrmPropiedades)
        frm.PsnPropiedades.Visible = False
        frm.PnlCrud.Visible = True

        Dim Estado As STRUCT_FORMATEADOR_ERROR
        If frm.Tag.Equals(Cadenas.AdicionarErrata) Then
            With Fig.Documento
                If .pnsErrata.Tag IsNot Nothing Then
                    Estado = DirectCast(.pnsErrata.Tag, STRUCT_FORMATEADOR_ERROR)
                Else
                    Estado = New STRUCT_FORMATEADOR_ERROR(True, True, " ", " "c, "7.77", 1)
                End If
            End With
            frm.lblTitulo.Text = "Errata"
            frm.PnlCrud.BackgroundImage = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.pnl_top_crud_errata
        ElseIf frm.Tag.Equals(Cadenas.AdicionarPrev) Then
            With Fig.Documento
                If .pnsPrev.Tag IsNot Nothing Then
                    Estado = DirectCast(.pnsPrev.Tag, STRUCT_FORMATEADOR_ERROR)
                Else
                    Estado = New STRUCT_FORMATEADOR_ERROR(True, True, " ", " "c, "7.77", 1)
                End If
            End With
            frm.lblTitulo.Text = "Nota preliminar"
            frm.PnlCrud.BackgroundImage = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.pnl_top_crud_prelim
        End If
        frm.TxtHTML_Super.Text = Estado.FormatoHTML_Superior
        frm.TxtHTML_Normal.Text = Estado.FormatoHTML_Central
        frm.TxtHTML_Inf.Text = Estado.FormatoHTML_Inferior
        frm.CbxBorde.Text = Estado.Borde
        frm.TxtBordeAncho.Text = Estado.BordeAncho
        frm.TxtBordeEstilo.Text = Estado.BordeEstilo
        frm.CbxTituloNota.Text = Estado.Titulo
        frm.TxtAnchoTitulo.Text = Estado.AnchoTitulo
        frm.TxtAnchoNota.Text = Estado.AnchoNota
        frm.CbxTipoNota.Text = Estado.TipoNota
    End Sub
    ''' <summary>
    ''' Handles a single section and so does not look at frm.Tag. It reads the cross-reference
    ''' settings from pnsReferencias_cruzada.Tag, or builds a default, and fills the same border,
    ''' title and width controls that the errata editor uses.
    ''' </summary>
    Private Sub crud_ref_mx_Propiedades(ByVal frm As FrmPropiedades)
        frm.PsnPropiedades.Visible = False
        frm.PnlCrud.Visible = True

        Dim Referencia_Cruzada As STRUCT_REFERENCIA_CRUZADA
        With Fig.Documento
            If .pnsReferencias_cruzada.Tag IsNot Nothing Then
                Referencia_Cruzada = DirectCast(.pnsReferencias_cruzada.Tag, STRUCT_REFERENCIA_CRUZADA)
            Else
                Referencia_Cruzada = New STRUCT_REFERENCIA_CRUZADA("7.77", 1, " ", " "c)
            End If
        End With

        frm.lblTitulo.Text = "Referencias cruzadas"
        frm.PnlCrud.BackgroundImage = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.pnl_top_crud_refs
        frm.TxtHTML_Super.Text = Referencia_Cruzada.FormatoHTML_Superior
        frm.TxtHTML_Normal.Text = Referencia_Cruzada.FormatoHTML_Central
        frm.TxtHTML_Inf.Text = Referencia_Cruzada.FormatoHTML_Inferior
        frm.CbxBorde.Text = Referencia_Cruzada.Borde
        frm.TxtBordeAncho.Text = Referencia_Cruzada.BordeAncho
        frm.TxtBordeEstilo.Text = Referencia_Cruzada.BordeEstilo
        frm.CbxTituloNota.Text = Referencia_Cruzada.Titulo
        frm.TxtAnchoTitulo.Text = Referencia_Cruzada.AnchoTitulo
        frm.TxtAnchoNota.Text = Referencia_Cruzada.AnchoNota
        frm.CbxTipoNota.Text = Referencia_Cruzada.TipoNota

    End Sub
    Private Sub EstructuraCabezote()
    End Sub
    Private Sub EstructuraPiePagina()
    End Sub
    Private Sub CrudErratas()
    End Sub
#Region "METODOS DE CARGA"

    ''' <summary>
    ''' Makes cbx an editable, owner-drawn list of every row's Clase value, placed after the
    ''' placeholder. Converting a DBNull Clase to String throws InvalidCastException, so every row
    ''' needs a value.
    ''' </summary>
    Private Sub cargar_combo_estilos_ver(ByVal cbx As System.Windows.Forms.ComboBox, ByVal estilos As System.Data.DataSet)

        With cbx
            .Items.Clear()
            .DrawMode = DrawMode.OwnerDrawFixed
            .DropDownStyle = ComboBoxStyle.DropDown
            .Items.Add("Seleccionar ...")
            ' The placeholder is selected before the rows are appended, so the selection stays on
            ' it.
            cbx.SelectedIndex = 0
            Dim clase As [String]
            For Each dr As Data.DataRow In estilos.Tables(Cadenas.Xml.Tablas.Estilos).Rows
                clase = dr(Cadenas.Xml.Campos.Clase)
                .Items.Add(clase)

            Next
        End With

    End Sub

    ''' <summary>
    ''' Refills the size-variable combo only when the Items count on Fig.GetListVariableTamanoFuente
    ''' is exactly 1; with any other count the combo, the style combo and the button stay untouched.
    ''' After a refill each NombreVar row follows the placeholder, and btnCrear is disabled.
    ''' </summary>
    Private Sub CargarVariables_tamano_fuente(ByVal CbxVariables As System.Windows.Forms.ComboBox, ByVal btnCrear As System.Windows.Forms.Button, ByVal cbxEstilos As System.Windows.Forms.ComboBox)
        If (Fig.GetListVariableTamanoFuente.Items.Count = 1) Then
            With CbxVariables
                CbxVariables.Items.Clear()
                .Items.Add("Seleccionar ...")
                .DropDownStyle = ComboBoxStyle.DropDown
                ' The Contains check keeps repeated calls from stacking extra placeholders in the
                ' style combo.
                If Not cbxEstilos.Items.Contains("Seleccionar ...") Then cbxEstilos.Items.Add("Seleccionar ...")
                For Each dr As Data.DataRow In CType(Fig.GetListVariableTamanoFuente, Data.DataSet).Tables(Cadenas.Xml.Tablas.Tamano).Rows
                    .Items.Add(dr(Cadenas.Xml.Campos.NombreVar))
                Next
                .SelectedIndex = 0
            End With
            btnCrear.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other variable loaders, this one always refills cbxType. A count of exactly 1
    ''' only triggers Fig.CrearPadding_Combos(True) before the rows are read.
    ''' </summary>
    Private Sub CargarVariables_padding(ByVal cbxType As System.Windows.Forms.ComboBox)

        If (Fig.GetListVariablePaddingFuente.Items.Count = 1) Then Fig.CrearPadding_Combos(True)

        With cbxType
            .Items.Clear()
            .Items.Add("Seleccionar ...")

            For Each dr As Data.DataRow In CType(Fig.GetListVariablePaddingFuente, Data.DataSet).Tables(Cadenas.Xml.Tablas.Tamano).Rows
                .Items.Add(dr(Cadenas.Xml.Campos.NombreVar))
            Next
            .SelectedIndex = 0
        End With

    End Sub

    ''' <summary>
    ''' The estilos argument is not read; the combo is filled from the padding variables instead.
    ''' </summary>
    Private Sub cargar_combo_estilos_padding(ByVal cbx As System.Windows.Forms.ComboBox, ByVal estilos As System.Data.DataSet)
        CargarVariables_padding(cbx)
    End Sub

    ''' <summary>
    ''' Same gate as the font-size loader, applied to the table-measure variables; the rows come
    ''' from the Tamano table, and the button is disabled only when a refill happens.
    ''' </summary>
    Private Sub CargarVariables_tamano(ByVal cbx As ComboBox, ByVal btn As Button)
        If (Fig.GetListVariablesMedidasTablas.Items.Count = 1) Then
            With cbx
                .Items.Clear()
                .DropDownStyle = ComboBoxStyle.DropDown
                cbx.Items.Add("Seleccionar ...")
                For Each dr As Data.DataRow In CType(Fig.GetListVariablesMedidasTablas, Data.DataSet).Tables(Cadenas.Xml.Tablas.Tamano).Rows
                    .Items.Add(dr(Cadenas.Xml.Campos.NombreVar))
                Next
                .SelectedIndex = 0
                btn.Enabled = False
            End With
        End If
    End Sub

    Private Sub cargar_combo_estilos_tamano(ByVal cbx As System.Windows.Forms.ComboBox, ByVal estilos As System.Data.DataSet)


    End Sub

    ''' <summary>
    ''' Leaves the combo editable, with the placeholder as its only, selected item.
    ''' </summary>
    Private Sub cargar_combo_valores_tamano(ByVal cbx As ComboBox)

        With cbx
            .Items.Clear()
            .DropDownStyle = ComboBoxStyle.DropDown
            .Items.Add("Seleccionar ...")
            .SelectedIndex = 0
        End With

    End Sub

    ''' <summary>
    ''' Copies every item of cbxColores after cbx's own placeholder, including any placeholder
    ''' cbxColores already holds. For example, a source with a placeholder and two colors yields
    ''' four items.
    ''' </summary>
    Private Sub cargar_combo_valores_color(ByVal cbxColores As ComboBox, ByVal cbx As ComboBox)
        With cbx
            .Items.Clear()
            .DrawMode = DrawMode.OwnerDrawFixed
            .DropDownStyle = ComboBoxStyle.DropDown
            .Items.Add("Seleccionar ...")
            cbx.SelectedIndex = 0
            For Each itm In cbxColores.Items
                .Items.Add(itm)
            Next
        End With
    End Sub

    Private Sub cargar_combo_valores_negrita(ByVal cbxColores As ComboBox, ByVal cbx As ComboBox)

    End Sub

    ''' <summary>
    ''' Same filling as cargar_combo_estilos_ver, except that DropDownStyle is left as it was.
    ''' </summary>
    Private Sub cargar_combo_estilos_negrita(ByVal cbx As ComboBox, ByVal estilo As System.Data.DataSet)
        With cbx
            .Items.Clear()
            .DrawMode = DrawMode.OwnerDrawFixed
            .Items.Add("Seleccionar ...")
            cbx.SelectedIndex = 0
            Dim clase As String
            For Each dr As Data.DataRow In estilo.Tables(Cadenas.Xml.Tablas.Estilos).Rows
                clase = dr(Cadenas.Xml.Campos.Clase)
                .Items.Add(clase)
            Next
        End With
    End Sub

    Private Sub cargar_combo_estilos_color(ByVal cbx As ComboBox, ByVal estilo As System.Data.DataSet)

    End Sub
    ''' <summary>
    ''' Refills from the Fuente table only when the Items count on Fig.GetListVariablesFuente is
    ''' exactly 1, then disables btn.
    ''' </summary>
    Private Sub CargarVariables_fuente(ByVal cbx As ComboBox, ByVal btn As Button)

        If (Fig.GetListVariablesFuente.Items.Count = 1) Then
            With cbx
                .Items.Clear()
                .DropDownStyle = ComboBoxStyle.DropDown
                cbx.Items.Add("Seleccionar ...")
                For Each dr As Data.DataRow In CType(Fig.GetListVariablesFuente, Data.DataSet).Tables(Cadenas.Xml.Tablas.Fuente).Rows
                    .Items.Add(dr(Cadenas.Xml.Campos.NombreVar))
                Next
                .SelectedIndex = 0
                btn.Enabled = False
            End With
        End If

    End Sub


    Private Sub cargar_combo_estilos_fuente(ByVal cbx As ComboBox, ByVal estilo As System.Data.DataSet)

    End Sub
    ''' <summary>
    ''' Always rebuilds the form's CbxColores from the Color column of the Colores table. The combo
    ''' is owner-drawn, so a DrawItem handler paints each entry.
    ''' </summary>
    Private Sub CargarVariables_color()

        With CbxColores

            .Items.Clear()
            .DrawMode = DrawMode.OwnerDrawFixed
            .DropDownStyle = ComboBoxStyle.DropDown
            .Items.Add("Seleccionar ...")
            For Each dr As Data.DataRow In CType(Fig.GetListVariablesColor, Data.DataSet).Tables(Cadenas.Xml.Tablas.Colores).Rows
                .Items.Add(dr(Cadenas.Xml.Campos.Color))
            Next
            .SelectedIndex = 0

        End With

    End Sub
    Private Sub cargar_combo_valores_fuente(ByVal cbxFuentes As ComboBox, ByVal cbx As ComboBox)
    End Sub

#End Region

End Class
End Namespace
