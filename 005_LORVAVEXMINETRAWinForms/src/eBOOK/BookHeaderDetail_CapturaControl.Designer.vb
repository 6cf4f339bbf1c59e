Namespace eBook
Partial Class BookHeaderDetail_CapturaControl
    Inherits System.Windows.Forms.UserControl

    'Requerido por el Diseñador de Windows Forms
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BookHeaderDetail_CapturaControl))
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem13 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.Panel1 = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.SEHasta = New DevExpress.XtraEditors.SpinEdit()
        Me.SEFolio = New DevExpress.XtraEditors.SpinEdit()
        Me.SEEjercicio = New DevExpress.XtraEditors.SpinEdit()
        Me.Labe = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.sbAbre1Lib = New System.Windows.Forms.Button()
        Me.sbAbreLibDes = New System.Windows.Forms.Button()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl7 = New DevExpress.XtraEditors.PanelControl()
        Me.btBorrar = New DevExpress.XtraEditors.SimpleButton()
        Me.btAgregar = New DevExpress.XtraEditors.SimpleButton()
        Me.Grid_Libros = New DevExpress.XtraGrid.GridControl()
        Me.gvLibros = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.XtraScrollableControl1 = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.btBuscar = New DevExpress.XtraEditors.SimpleButton()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection()
        Me.ButtonBorrar = New DevExpress.XtraEditors.SimpleButton()
        Me.ButtonActualizar = New DevExpress.XtraEditors.SimpleButton()
        Me.ButtonAgregar = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.XtraScrollableControl2 = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.Label11v = New System.Windows.Forms.Label()
        Me.btnBorrarAnexo = New DevExpress.XtraEditors.SimpleButton()
        Me.btnActualizarAnexo = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAgregarAnexo = New DevExpress.XtraEditors.SimpleButton()
        Me.btAbrirArchivoAnexo = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.teArchivoAnexo = New DevExpress.XtraEditors.TextEdit()
        Me.meDescripcionAnexo = New DevExpress.XtraEditors.LabelControl()
        Me.Label1v = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.SEHasta.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SEFolio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SEEjercicio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl7.SuspendLayout()
        CType(Me.Grid_Libros, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvLibros, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.teArchivoAnexo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PanelControl3)
        Me.Panel1.Controls.Add(Me.PanelControl1)
        Me.Panel1.Controls.Add(Me.GroupControl1)
        Me.Panel1.Controls.Add(Me.GroupControl2)
        Me.Panel1.Controls.Add(Me.GroupControl3)
        Me.Panel1.Controls.Add(Me.PanelControl5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(808, 422)
        Me.Panel1.TabIndex = 0
        '
        'PanelControl3
        '
        Me.PanelControl3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelControl3.Controls.Add(Me.SEHasta)
        Me.PanelControl3.Controls.Add(Me.SEFolio)
        Me.PanelControl3.Controls.Add(Me.SEEjercicio)
        Me.PanelControl3.Controls.Add(Me.Labe)
        Me.PanelControl3.Controls.Add(Me.Label11)
        Me.PanelControl3.Controls.Add(Me.Label15)
        Me.PanelControl3.Controls.Add(Me.Label14)
        Me.PanelControl3.Location = New System.Drawing.Point(8, 375)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(520, 41)
        Me.PanelControl3.TabIndex = 24
        '
        'SEHasta
        '
        Me.SEHasta.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SEHasta.Location = New System.Drawing.Point(355, 16)
        Me.SEHasta.Name = "SEHasta"
        Me.SEHasta.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, "", Nothing, Nothing, True)})
        Me.SEHasta.Properties.DisplayFormat.FormatString = "0000000"
        Me.SEHasta.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.SEHasta.Properties.ReadOnly = True
        Me.SEHasta.Size = New System.Drawing.Size(100, 20)
        Me.SEHasta.TabIndex = 33
        '
        'SEFolio
        '
        Me.SEFolio.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SEFolio.Location = New System.Drawing.Point(219, 16)
        Me.SEFolio.Name = "SEFolio"
        Me.SEFolio.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject6, "", Nothing, Nothing, True)})
        Me.SEFolio.Properties.DisplayFormat.FormatString = "0000000"
        Me.SEFolio.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.SEFolio.Properties.ReadOnly = True
        Me.SEFolio.Size = New System.Drawing.Size(100, 20)
        ToolTipTitleItem13.Text = "De Folio"
        ToolTipItem13.LeftIndent = 6
        ToolTipItem13.Text = "Identificador de los libros umados en el Oficio (Solicitud - Interna) "
        ToolTipTitleItem15.LeftIndent = 6
        ToolTipTitleItem15.Text = "(Click para Seleccionar)"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem13)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem15)
        Me.SEFolio.SuperTip = SuperToolTip7
        Me.SEFolio.TabIndex = 32
        '
        'SEEjercicio
        '
        Me.SEEjercicio.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SEEjercicio.Location = New System.Drawing.Point(92, 16)
        Me.SEEjercicio.Name = "SEEjercicio"
        Me.SEEjercicio.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject7, "", Nothing, Nothing, True)})
        Me.SEEjercicio.Properties.DisplayFormat.FormatString = "0000000"
        Me.SEEjercicio.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.SEEjercicio.Properties.ReadOnly = True
        Me.SEEjercicio.Size = New System.Drawing.Size(100, 20)
        ToolTipTitleItem14.Text = "Ejercicio"
        ToolTipItem14.LeftIndent = 6
        ToolTipItem14.Text = "Identificador del libro (control)."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "(Click para Seleccionar)"
        SuperToolTip8.Items.Add(ToolTipTitleItem14)
        SuperToolTip8.Items.Add(ToolTipItem14)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.SEEjercicio.SuperTip = SuperToolTip8
        Me.SEEjercicio.TabIndex = 31
        '
        'Labe
        '
        Me.Labe.AutoSize = True
        Me.Labe.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labe.Location = New System.Drawing.Point(352, 4)
        Me.Labe.Name = "Labe"
        Me.Labe.Size = New System.Drawing.Size(65, 13)
        Me.Labe.TabIndex = 30
        Me.Labe.Text = "Hasta Folio"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(216, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(49, 13)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "De Folio"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(89, 4)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(46, 13)
        Me.Label15.TabIndex = 25
        Me.Label15.Text = "Ejercicio"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 4)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "RANGO DE:"
        '
        'PanelControl1
        '
        Me.PanelControl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelControl1.Controls.Add(Me.sbAbre1Lib)
        Me.PanelControl1.Controls.Add(Me.sbAbreLibDes)
        Me.PanelControl1.Location = New System.Drawing.Point(580, 377)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(225, 42)
        Me.PanelControl1.TabIndex = 23
        Me.PanelControl1.Visible = False
        '
        'sbAbre1Lib
        '
        Me.sbAbre1Lib.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbAbre1Lib.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sbAbre1Lib.Image = CType(resources.GetObject("sbAbre1Lib.Image"), System.Drawing.Image)
        Me.sbAbre1Lib.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sbAbre1Lib.Location = New System.Drawing.Point(7, 5)
        Me.sbAbre1Lib.Name = "sbAbre1Lib"
        Me.sbAbre1Lib.Size = New System.Drawing.Size(100, 32)
        Me.sbAbre1Lib.TabIndex = 31
        Me.sbAbre1Lib.Text = "Lib &Unico"
        Me.sbAbre1Lib.Visible = False
        '
        'sbAbreLibDes
        '
        Me.sbAbreLibDes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbAbreLibDes.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sbAbreLibDes.Image = CType(resources.GetObject("sbAbreLibDes.Image"), System.Drawing.Image)
        Me.sbAbreLibDes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sbAbreLibDes.Location = New System.Drawing.Point(113, 5)
        Me.sbAbreLibDes.Name = "sbAbreLibDes"
        Me.sbAbreLibDes.Size = New System.Drawing.Size(102, 32)
        Me.sbAbreLibDes.TabIndex = 9
        Me.sbAbreLibDes.Text = "Lib Desglo&se"
        Me.sbAbreLibDes.Visible = False
        '
        'GroupControl1
        '
        Me.GroupControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.PanelControl7)
        Me.GroupControl1.Controls.Add(Me.Grid_Libros)
        Me.GroupControl1.Location = New System.Drawing.Point(0, 269)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(808, 106)
        Me.GroupControl1.TabIndex = 22
        Me.GroupControl1.Text = "LIBROS SELECCIONADOS"
        '
        'PanelControl7
        '
        Me.PanelControl7.Controls.Add(Me.btBorrar)
        Me.PanelControl7.Controls.Add(Me.btAgregar)
        Me.PanelControl7.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl7.Location = New System.Drawing.Point(764, 21)
        Me.PanelControl7.Name = "PanelControl7"
        Me.PanelControl7.Size = New System.Drawing.Size(42, 83)
        Me.PanelControl7.TabIndex = 1
        '
        'btBorrar
        '
        Me.btBorrar.Image = CType(resources.GetObject("btBorrar.Image"), System.Drawing.Image)
        Me.btBorrar.Location = New System.Drawing.Point(4, 53)
        Me.btBorrar.Name = "btBorrar"
        Me.btBorrar.Size = New System.Drawing.Size(33, 23)
        Me.btBorrar.TabIndex = 3
        Me.btBorrar.Text = "SimpleButton1"
        Me.btBorrar.ToolTip = "Borra los libros agregados a la solicitud"
        '
        'btAgregar
        '
        Me.btAgregar.Image = CType(resources.GetObject("btAgregar.Image"), System.Drawing.Image)
        Me.btAgregar.Location = New System.Drawing.Point(5, 24)
        Me.btAgregar.Name = "btAgregar"
        Me.btAgregar.Size = New System.Drawing.Size(33, 23)
        Me.btAgregar.TabIndex = 3
        Me.btAgregar.Text = "SimpleButton1"
        Me.btAgregar.ToolTip = "Agrega los libros a la solicitud"
        '
        'Grid_Libros
        '
        Me.Grid_Libros.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid_Libros.Location = New System.Drawing.Point(2, 21)
        Me.Grid_Libros.MainView = Me.gvLibros
        Me.Grid_Libros.Name = "Grid_Libros"
        Me.Grid_Libros.Size = New System.Drawing.Size(761, 83)
        Me.Grid_Libros.TabIndex = 0
        Me.Grid_Libros.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvLibros})
        '
        'gvLibros
        '
        Me.gvLibros.GridControl = Me.Grid_Libros
        Me.gvLibros.Name = "gvLibros"
        Me.gvLibros.OptionsView.ColumnAutoWidth = False
        Me.gvLibros.OptionsView.ShowGroupPanel = False
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.XtraScrollableControl1)
        Me.GroupControl2.Controls.Add(Me.PanelControl4)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl2.Location = New System.Drawing.Point(0, 134)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(808, 133)
        Me.GroupControl2.TabIndex = 21
        Me.GroupControl2.Text = "Documentación (Para el Fondo)"
        '
        'XtraScrollableControl1
        '
        Me.XtraScrollableControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraScrollableControl1.Location = New System.Drawing.Point(2, 21)
        Me.XtraScrollableControl1.Name = "XtraScrollableControl1"
        Me.XtraScrollableControl1.Size = New System.Drawing.Size(762, 110)
        Me.XtraScrollableControl1.TabIndex = 0
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.btBuscar)
        Me.PanelControl4.Controls.Add(Me.ButtonBorrar)
        Me.PanelControl4.Controls.Add(Me.ButtonActualizar)
        Me.PanelControl4.Controls.Add(Me.ButtonAgregar)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl4.Location = New System.Drawing.Point(764, 21)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(42, 110)
        Me.PanelControl4.TabIndex = 1
        '
        'btBuscar
        '
        Me.btBuscar.ImageIndex = 2
        Me.btBuscar.ImageList = Me.ImageCollection1
        Me.btBuscar.Location = New System.Drawing.Point(5, 85)
        Me.btBuscar.Name = "btBuscar"
        Me.btBuscar.Size = New System.Drawing.Size(33, 23)
        Me.btBuscar.TabIndex = 3
        Me.btBuscar.ToolTip = "Busca datos para ayudar a escribir la Descripcion"
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(24, 24)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "delete-icon.png")
        Me.ImageCollection1.Images.SetKeyName(1, "archive-file-icon.png")
        Me.ImageCollection1.Images.SetKeyName(2, "new-page-2-icon.png")
        Me.ImageCollection1.Images.SetKeyName(3, "filesave.png")
        Me.ImageCollection1.Images.SetKeyName(4, "edit-icon.png")
        Me.ImageCollection1.Images.SetKeyName(5, "close_view.png")
        Me.ImageCollection1.Images.SetKeyName(6, "document_view2.png")
        Me.ImageCollection1.Images.SetKeyName(7, "searchhs.png")
        Me.ImageCollection1.Images.SetKeyName(8, "wallpaper_1.png")
        '
        'ButtonBorrar
        '
        Me.ButtonBorrar.ImageIndex = 0
        Me.ButtonBorrar.ImageList = Me.ImageCollection1
        Me.ButtonBorrar.Location = New System.Drawing.Point(5, 59)
        Me.ButtonBorrar.Name = "ButtonBorrar"
        Me.ButtonBorrar.Size = New System.Drawing.Size(33, 23)
        Me.ButtonBorrar.TabIndex = 2
        Me.ButtonBorrar.ToolTip = "Borrar Docto del Oficio"
        '
        'ButtonActualizar
        '
        Me.ButtonActualizar.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.edit_icon
        Me.ButtonActualizar.Location = New System.Drawing.Point(5, 34)
        Me.ButtonActualizar.Name = "ButtonActualizar"
        Me.ButtonActualizar.Size = New System.Drawing.Size(33, 23)
        Me.ButtonActualizar.TabIndex = 1
        Me.ButtonActualizar.Text = "ba&3"
        Me.ButtonActualizar.ToolTip = "Actualizar Docto del Oficio"
        '
        'ButtonAgregar
        '
        Me.ButtonAgregar.AllowFocus = True
        Me.ButtonAgregar.Image = CType(resources.GetObject("ButtonAgregar.Image"), System.Drawing.Image)
        Me.ButtonAgregar.Location = New System.Drawing.Point(5, 5)
        Me.ButtonAgregar.Name = "ButtonAgregar"
        Me.ButtonAgregar.Size = New System.Drawing.Size(33, 23)
        Me.ButtonAgregar.TabIndex = 0
        Me.ButtonAgregar.Text = "ba&1"
        Me.ButtonAgregar.ToolTip = "Agregar Docto al Oficio"
        '
        'GroupControl3
        '
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.Controls.Add(Me.XtraScrollableControl2)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl3.Location = New System.Drawing.Point(0, 27)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(808, 107)
        Me.GroupControl3.TabIndex = 20
        Me.GroupControl3.Text = "A N E X O S"
        '
        'XtraScrollableControl2
        '
        Me.XtraScrollableControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraScrollableControl2.Location = New System.Drawing.Point(2, 21)
        Me.XtraScrollableControl2.Name = "XtraScrollableControl2"
        Me.XtraScrollableControl2.Size = New System.Drawing.Size(804, 84)
        Me.XtraScrollableControl2.TabIndex = 0
        '
        'PanelControl5
        '
        Me.PanelControl5.Controls.Add(Me.Label11v)
        Me.PanelControl5.Controls.Add(Me.btnBorrarAnexo)
        Me.PanelControl5.Controls.Add(Me.btnActualizarAnexo)
        Me.PanelControl5.Controls.Add(Me.btnAgregarAnexo)
        Me.PanelControl5.Controls.Add(Me.btAbrirArchivoAnexo)
        Me.PanelControl5.Controls.Add(Me.SimpleButton3)
        Me.PanelControl5.Controls.Add(Me.teArchivoAnexo)
        Me.PanelControl5.Controls.Add(Me.meDescripcionAnexo)
        Me.PanelControl5.Controls.Add(Me.Label1v)
        Me.PanelControl5.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl5.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(808, 27)
        Me.PanelControl5.TabIndex = 19
        '
        'Label11v
        '
        Me.Label11v.AutoSize = True
        Me.Label11v.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11v.Location = New System.Drawing.Point(726, 2)
        Me.Label11v.Name = "Label11v"
        Me.Label11v.Size = New System.Drawing.Size(246, 18)
        Me.Label11v.TabIndex = 9
        Me.Label11v.Text = "Descripción del Anexo"
        '
        'btnBorrarAnexo
        '
        Me.btnBorrarAnexo.Appearance.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnBorrarAnexo.Appearance.Options.UseFont = True
        Me.btnBorrarAnexo.ImageIndex = 7
        Me.btnBorrarAnexo.ImageList = Me.ImageCollection1
        Me.btnBorrarAnexo.Location = New System.Drawing.Point(392, 3)
        Me.btnBorrarAnexo.Name = "btnBorrarAnexo"
        Me.btnBorrarAnexo.Size = New System.Drawing.Size(38, 23)
        Me.btnBorrarAnexo.TabIndex = 8
        Me.btnBorrarAnexo.ToolTip = "Borrar Anexo del Libro Actual"
        '
        'btnActualizarAnexo
        '
        Me.btnActualizarAnexo.ImageIndex = 4
        Me.btnActualizarAnexo.ImageList = Me.ImageCollection1
        Me.btnActualizarAnexo.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnActualizarAnexo.Location = New System.Drawing.Point(351, 3)
        Me.btnActualizarAnexo.Name = "btnActualizarAnexo"
        Me.btnActualizarAnexo.Size = New System.Drawing.Size(38, 23)
        Me.btnActualizarAnexo.TabIndex = 7
        Me.btnActualizarAnexo.ToolTip = "Actualizar Anexo del Libro Actual"
        '
        'btnAgregarAnexo
        '
        Me.btnAgregarAnexo.Image = CType(resources.GetObject("btnAgregarAnexo.Image"), System.Drawing.Image)
        Me.btnAgregarAnexo.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAgregarAnexo.Location = New System.Drawing.Point(309, 3)
        Me.btnAgregarAnexo.Name = "btnAgregarAnexo"
        Me.btnAgregarAnexo.Size = New System.Drawing.Size(38, 23)
        Me.btnAgregarAnexo.TabIndex = 6
        Me.btnAgregarAnexo.ToolTip = "Agregar Anexo del Libro Actual"
        '
        'btAbrirArchivoAnexo
        '
        Me.btAbrirArchivoAnexo.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.open_file_small
        Me.btAbrirArchivoAnexo.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btAbrirArchivoAnexo.Location = New System.Drawing.Point(268, 4)
        Me.btAbrirArchivoAnexo.Name = "btAbrirArchivoAnexo"
        Me.btAbrirArchivoAnexo.Size = New System.Drawing.Size(38, 23)
        Me.btAbrirArchivoAnexo.TabIndex = 5
        Me.btAbrirArchivoAnexo.ToolTip = "Abre el archivo a Anexar"
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Image = CType(resources.GetObject("SimpleButton3.Image"), System.Drawing.Image)
        Me.SimpleButton3.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SimpleButton3.Location = New System.Drawing.Point(229, 4)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(38, 23)
        Me.SimpleButton3.TabIndex = 4
        Me.SimpleButton3.ToolTip = "Limpiar el archivo a Anexar"
        '
        'teArchivoAnexo
        '
        Me.teArchivoAnexo.Location = New System.Drawing.Point(123, 5)
        Me.teArchivoAnexo.Name = "teArchivoAnexo"
        Me.teArchivoAnexo.Size = New System.Drawing.Size(100, 20)
        Me.teArchivoAnexo.TabIndex = 2
        '
        'meDescripcionAnexo
        '
        Me.meDescripcionAnexo.Location = New System.Drawing.Point(29, 8)
        Me.meDescripcionAnexo.Name = "meDescripcionAnexo"
        Me.meDescripcionAnexo.Size = New System.Drawing.Size(89, 13)
        Me.meDescripcionAnexo.TabIndex = 1
        Me.meDescripcionAnexo.Text = "Tipo de Archivo:"
        '
        'Label1v
        '
        Me.Label1v.AutoSize = True
        Me.Label1v.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1v.Location = New System.Drawing.Point(454, 2)
        Me.Label1v.Name = "Label1v"
        Me.Label1v.Size = New System.Drawing.Size(249, 18)
        Me.Label1v.TabIndex = 0
        Me.Label1v.Text = "Archivos Anexados al libro actual"
        '
        'BookHeaderDetail_CapturaControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.pnlEncabezado = New System.Windows.Forms.Panel() With {.Name = "pnlEncabezado", .Dock = System.Windows.Forms.DockStyle.Top, .Height = 90, .AutoScroll = True}
        Me.pnlDetalle = New System.Windows.Forms.Panel() With {.Name = "pnlDetalle", .Dock = System.Windows.Forms.DockStyle.Bottom, .Height = 90, .AutoScroll = True}
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl() With {.Name = "GridControl1", .Dock = System.Windows.Forms.DockStyle.Fill}
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView() With {.Name = "GridView1", .GridControl = Me.GridControl1}
        Me.GridControl1.MainView = Me.GridView1
        Me.TopPanel = New System.Windows.Forms.FlowLayoutPanel() With {.Name = "TopPanel", .Dock = System.Windows.Forms.DockStyle.Top, .AutoSize = True}
        Me.lblTitulo = New System.Windows.Forms.Label() With {.Name = "lblTitulo", .AutoSize = True}
        Me.lblTituloSinf = New System.Windows.Forms.Label() With {.Name = "lblTituloSinf", .AutoSize = True}
        Me.txtGrupo = New System.Windows.Forms.TextBox() With {.Name = "txtGrupo"}
        Me.SavingBtn = New DevExpress.XtraEditors.SimpleButton() With {.Name = "SavingBtn", .Text = "Guardar"}
        Me.AdditionalBtn = New DevExpress.XtraEditors.SimpleButton() With {.Name = "AdditionalBtn", .Text = "Adicional"}
        Me.ListBtn = New DevExpress.XtraEditors.SimpleButton() With {.Name = "ListBtn", .Text = "Lista"}
        Me.btnGuardata = New DevExpress.XtraEditors.SimpleButton() With {.Name = "btnGuardata", .Text = "Guardata"}
        Me.TotalsPanel = New System.Windows.Forms.FlowLayoutPanel() With {.Name = "TotalsPanel", .Dock = System.Windows.Forms.DockStyle.Bottom, .AutoSize = True}
        Me.lblCargo = New System.Windows.Forms.Label() With {.Name = "lblCargo", .AutoSize = True}
        Me.txtRBancarias = New System.Windows.Forms.TextBox() With {.Name = "txtRBancarias", .ReadOnly = True}
        Me.lblAbono = New System.Windows.Forms.Label() With {.Name = "lblAbono", .AutoSize = True}
        Me.txtRExtracontables = New System.Windows.Forms.TextBox() With {.Name = "txtRExtracontables", .ReadOnly = True}
        Me.txtDiferencia = New System.Windows.Forms.TextBox() With {.Name = "txtDiferencia", .ReadOnly = True}
        Me.txtFechaCartolaActual = New System.Windows.Forms.TextBox() With {.Name = "txtFechaCartolaActual"}
        Me.txtFechaCartolaAnterior = New System.Windows.Forms.TextBox() With {.Name = "txtFechaCartolaAnterior", .ReadOnly = True}
        Me.TopPanel.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblTitulo, Me.lblTituloSinf, Me.txtGrupo, Me.SavingBtn, Me.AdditionalBtn, Me.ListBtn, Me.btnGuardata})
        Me.TotalsPanel.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblCargo, Me.txtRBancarias, Me.lblAbono, Me.txtRExtracontables, Me.txtDiferencia, Me.txtFechaCartolaActual, Me.txtFechaCartolaAnterior})
        Me.Controls.Add(Me.GridControl1)
        Me.Controls.Add(Me.pnlDetalle)
        Me.Controls.Add(Me.TotalsPanel)
        Me.Controls.Add(Me.pnlEncabezado)
        Me.Controls.Add(Me.TopPanel)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "BookHeaderDetail_CapturaControl"
        Me.Size = New System.Drawing.Size(808, 422)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.SEHasta.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SEFolio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SEEjercicio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl7.ResumeLayout(False)
        CType(Me.Grid_Libros, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvLibros, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        Me.PanelControl5.PerformLayout()
        CType(Me.teArchivoAnexo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SEHasta As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents SEFolio As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents SEEjercicio As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Labe As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents sbAbre1Lib As System.Windows.Forms.Button
    Friend WithEvents sbAbreLibDes As System.Windows.Forms.Button
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PanelControl7 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btBorrar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btAgregar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Grid_Libros As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvLibros As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents XtraScrollableControl1 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btBuscar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents ButtonBorrar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonActualizar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonAgregar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents XtraScrollableControl2 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents PanelControl5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Label11v As System.Windows.Forms.Label
    Friend WithEvents btnBorrarAnexo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnActualizarAnexo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAgregarAnexo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btAbrirArchivoAnexo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents teArchivoAnexo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents meDescripcionAnexo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Label1v As System.Windows.Forms.Label
    ' The capture's own controls, which its code (and xEBC790010) uses and no designer declared.
    Friend WithEvents pnlEncabezado, pnlDetalle As System.Windows.Forms.Panel
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents TopPanel, TotalsPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblTitulo, lblCargo, lblAbono As System.Windows.Forms.Label
    Friend WithEvents txtGrupo, txtRBancarias, txtRExtracontables, txtDiferencia, txtFechaCartolaActual, txtFechaCartolaAnterior As System.Windows.Forms.TextBox
    Friend WithEvents SavingBtn, AdditionalBtn, ListBtn, btnGuardata As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
