Namespace Welravia
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SC290020
    Inherits LORVAVEX.EVRERA.Forms.Generic.FRM_EBook_Grl1

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SC290020))
        Me.grpArea1 = New System.Windows.Forms.GroupBox
        Me.btnQuitarVariable = New System.Windows.Forms.Button
        Me.btnBajarVariable = New System.Windows.Forms.Button
        Me.btnSubirVariable = New System.Windows.Forms.Button
        Me.lstCampos = New System.Windows.Forms.ListBox
        Me.grpArea2 = New System.Windows.Forms.GroupBox
        Me.GrdVarsUsed = New System.Windows.Forms.DataGrid
        Me.tsVariablesPrevios = New System.Windows.Forms.DataGridTableStyle
        Me.colPrevClave = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colPrevDetalle = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colPrevDatos = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colPrevOrden = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colPrevDataFolder = New System.Windows.Forms.DataGridTextBoxColumn
        Me.btnVerVariable = New System.Windows.Forms.Button
        Me.grpArea3 = New System.Windows.Forms.GroupBox
        Me.GrdVarsDef = New System.Windows.Forms.DataGrid
        Me.tsDefinedVars = New System.Windows.Forms.DataGridTableStyle
        Me.colDefPaso = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colDefClave = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colDefDetalle = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colDefDatos = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colDefOrden = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colDefDataFolder = New System.Windows.Forms.DataGridTextBoxColumn
        Me.tsItems = New System.Windows.Forms.DataGridTableStyle
        Me.colItemClave = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colItemDetalle = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colItemDatos = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colItemOrden = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colItemDataFolder = New System.Windows.Forms.DataGridTextBoxColumn
        Me.tsUsers = New System.Windows.Forms.DataGridTableStyle
        Me.colUserNombre = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colUserTarea = New System.Windows.Forms.DataGridTextBoxColumn
        Me.tsModules = New System.Windows.Forms.DataGridTableStyle
        Me.lblValor = New System.Windows.Forms.Label
        Me.txtVarListado = New System.Windows.Forms.TextBox
        Me.btnSeleccionar = New System.Windows.Forms.Button
        Me.btnPasosPrevios = New System.Windows.Forms.Button
        Me.txtDato = New System.Windows.Forms.TextBox
        Me.btnAgregarVarDefinida = New System.Windows.Forms.Button
        Me.btnPasar = New System.Windows.Forms.Button
        Me.colDetalle = New System.Windows.Forms.DataGridTextBoxColumn
        Me.grpAreaTrabajo.SuspendLayout()
        Me.grpBotones.SuspendLayout()
        CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPantalla.SuspendLayout()
        Me.grpArea1.SuspendLayout()
        Me.grpArea2.SuspendLayout()
        CType(Me.GrdVarsUsed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpArea3.SuspendLayout()
        CType(Me.GrdVarsDef, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StaBar
        '
        Me.StaBar.Size = New System.Drawing.Size(1160, 24)
        '
        'btnCancelar
        '
        Me.btnCancelar.Location = New System.Drawing.Point(1034, 16)
        Me.btnCancelar.TabIndex = 1
        '
        'lblTitulo
        '
        Me.lblTitulo.Size = New System.Drawing.Size(1144, 30)
        Me.lblTitulo.Text = "Ejecución de Contratos"
        '
        'grpAreaTrabajo
        '
        Me.grpAreaTrabajo.Controls.Add(Me.btnAgregarVarDefinida)
        Me.grpAreaTrabajo.Controls.Add(Me.txtDato)
        Me.grpAreaTrabajo.Controls.Add(Me.grpArea3)
        Me.grpAreaTrabajo.Controls.Add(Me.grpArea2)
        Me.grpAreaTrabajo.Controls.Add(Me.grpArea1)
        Me.grpAreaTrabajo.Size = New System.Drawing.Size(1146, 424)
        Me.grpAreaTrabajo.Text = "Generación del Contrato"
        '
        'grpBotones
        '
        Me.grpBotones.Controls.Add(Me.btnPasar)
        Me.grpBotones.Size = New System.Drawing.Size(1146, 56)
        Me.grpBotones.Controls.SetChildIndex(Me.btnCancelar, 0)
        Me.grpBotones.Controls.SetChildIndex(Me.btnPasar, 0)
        '
        'StbpnlMensaje
        '
        Me.StbpnlMensaje.Width = 994
        '
        'pnlPantalla
        '
        Me.pnlPantalla.Size = New System.Drawing.Size(1146, 512)
        '
        'grpArea1
        '
        Me.grpArea1.Controls.Add(Me.btnQuitarVariable)
        Me.grpArea1.Controls.Add(Me.btnBajarVariable)
        Me.grpArea1.Controls.Add(Me.btnSubirVariable)
        Me.grpArea1.Controls.Add(Me.lstCampos)
        Me.grpArea1.Location = New System.Drawing.Point(4, 286)
        Me.grpArea1.Name = "grpArea1"
        Me.grpArea1.Size = New System.Drawing.Size(1136, 130)
        Me.grpArea1.TabIndex = 4
        Me.grpArea1.TabStop = False
        Me.grpArea1.Text = "Pasos Definidos"
        '
        'btnQuitarVariable
        '
        Me.btnQuitarVariable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQuitarVariable.Location = New System.Drawing.Point(1088, 86)
        Me.btnQuitarVariable.Name = "btnQuitarVariable"
        Me.btnQuitarVariable.Size = New System.Drawing.Size(42, 23)
        Me.btnQuitarVariable.TabIndex = 3
        Me.btnQuitarVariable.Text = "<<<"
        '
        'btnBajarVariable
        '
        Me.btnBajarVariable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBajarVariable.Location = New System.Drawing.Point(1088, 54)
        Me.btnBajarVariable.Name = "btnBajarVariable"
        Me.btnBajarVariable.Size = New System.Drawing.Size(42, 23)
        Me.btnBajarVariable.TabIndex = 2
        Me.btnBajarVariable.Text = "<<"
        '
        'btnSubirVariable
        '
        Me.btnSubirVariable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSubirVariable.Location = New System.Drawing.Point(1088, 22)
        Me.btnSubirVariable.Name = "btnSubirVariable"
        Me.btnSubirVariable.Size = New System.Drawing.Size(42, 23)
        Me.btnSubirVariable.TabIndex = 1
        Me.btnSubirVariable.Text = "<"
        '
        'lstCampos
        '
        Me.lstCampos.ItemHeight = 14
        Me.lstCampos.Location = New System.Drawing.Point(6, 18)
        Me.lstCampos.Name = "lstCampos"
        Me.lstCampos.Size = New System.Drawing.Size(1068, 102)
        Me.lstCampos.TabIndex = 0
        '
        'grpArea2
        '
        Me.grpArea2.Controls.Add(Me.GrdVarsUsed)
        Me.grpArea2.Controls.Add(Me.btnVerVariable)
        Me.grpArea2.Location = New System.Drawing.Point(4, 16)
        Me.grpArea2.Name = "grpArea2"
        Me.grpArea2.Size = New System.Drawing.Size(556, 230)
        Me.grpArea2.TabIndex = 0
        Me.grpArea2.TabStop = False
        Me.grpArea2.Text = "Variables como resultado de ejecuciones previas"
        '
        'GrdVarsUsed
        '
        Me.GrdVarsUsed.CaptionVisible = False
        Me.GrdVarsUsed.DataMember = ""
        Me.GrdVarsUsed.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.GrdVarsUsed.Location = New System.Drawing.Point(6, 14)
        Me.GrdVarsUsed.Name = "GrdVarsUsed"
        Me.GrdVarsUsed.ReadOnly = True
        Me.GrdVarsUsed.Size = New System.Drawing.Size(548, 182)
        Me.GrdVarsUsed.TabIndex = 3
        Me.GrdVarsUsed.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.tsVariablesPrevios})
        '
        'tsVariablesPrevios
        '
        Me.tsVariablesPrevios.DataGrid = Me.GrdVarsUsed
        Me.tsVariablesPrevios.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colPrevClave, Me.colPrevDetalle, Me.colPrevDatos, Me.colPrevOrden, Me.colPrevDataFolder})
        Me.tsVariablesPrevios.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.tsVariablesPrevios.MappingName = "VariablesPrevios"
        '
        'colPrevClave
        '
        Me.colPrevClave.Format = ""
        Me.colPrevClave.FormatInfo = Nothing
        Me.colPrevClave.HeaderText = "Clave"
        Me.colPrevClave.MappingName = "Var"
        Me.colPrevClave.NullText = ""
        Me.colPrevClave.Width = 70
        '
        'colPrevDetalle
        '
        Me.colPrevDetalle.Format = ""
        Me.colPrevDetalle.FormatInfo = Nothing
        Me.colPrevDetalle.HeaderText = "Detalle"
        Me.colPrevDetalle.MappingName = "ValueName"
        Me.colPrevDetalle.NullText = ""
        Me.colPrevDetalle.Width = 85
        '
        'colPrevDatos
        '
        Me.colPrevDatos.Format = ""
        Me.colPrevDatos.FormatInfo = Nothing
        Me.colPrevDatos.HeaderText = "Datos"
        Me.colPrevDatos.MappingName = "DataFieldName"
        Me.colPrevDatos.NullText = ""
        Me.colPrevDatos.Width = 200
        '
        'colPrevOrden
        '
        Me.colPrevOrden.Format = ""
        Me.colPrevOrden.FormatInfo = Nothing
        Me.colPrevOrden.HeaderText = "Orden"
        Me.colPrevOrden.MappingName = "ItemOrder"
        Me.colPrevOrden.Width = 40
        '
        'colPrevDataFolder
        '
        Me.colPrevDataFolder.Format = ""
        Me.colPrevDataFolder.FormatInfo = Nothing
        Me.colPrevDataFolder.HeaderText = "Data Folder"
        Me.colPrevDataFolder.MappingName = "DataFolderName"
        Me.colPrevDataFolder.NullText = ""
        Me.colPrevDataFolder.Width = 75
        '
        'btnVerVariable
        '
        Me.btnVerVariable.Location = New System.Drawing.Point(480, 198)
        Me.btnVerVariable.Name = "btnVerVariable"
        Me.btnVerVariable.Size = New System.Drawing.Size(75, 23)
        Me.btnVerVariable.TabIndex = 2
        Me.btnVerVariable.Text = "&Ver"
        '
        'grpArea3
        '
        Me.grpArea3.Controls.Add(Me.GrdVarsDef)
        Me.grpArea3.Controls.Add(Me.lblValor)
        Me.grpArea3.Controls.Add(Me.txtVarListado)
        Me.grpArea3.Controls.Add(Me.btnSeleccionar)
        Me.grpArea3.Controls.Add(Me.btnPasosPrevios)
        Me.grpArea3.Location = New System.Drawing.Point(562, 16)
        Me.grpArea3.Name = "grpArea3"
        Me.grpArea3.Size = New System.Drawing.Size(580, 230)
        Me.grpArea3.TabIndex = 1
        Me.grpArea3.TabStop = False
        Me.grpArea3.Text = "Nuevas variables definidas en el paso"
        '
        'GrdVarsDef
        '
        Me.GrdVarsDef.CaptionVisible = False
        Me.GrdVarsDef.DataMember = ""
        Me.GrdVarsDef.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.GrdVarsDef.Location = New System.Drawing.Point(6, 14)
        Me.GrdVarsDef.Name = "GrdVarsDef"
        Me.GrdVarsDef.ReadOnly = True
        Me.GrdVarsDef.Size = New System.Drawing.Size(572, 182)
        Me.GrdVarsDef.TabIndex = 0
        Me.GrdVarsDef.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.tsDefinedVars, Me.tsItems, Me.tsUsers, Me.tsModules})
        '
        'tsDefinedVars
        '
        Me.tsDefinedVars.DataGrid = Me.GrdVarsDef
        Me.tsDefinedVars.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colDefPaso, Me.colDefClave, Me.colDefDetalle, Me.colDefDatos, Me.colDefOrden, Me.colDefDataFolder})
        Me.tsDefinedVars.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.tsDefinedVars.MappingName = "DefinedVars"
        '
        'colDefPaso
        '
        Me.colDefPaso.Format = ""
        Me.colDefPaso.FormatInfo = Nothing
        Me.colDefPaso.HeaderText = "Paso"
        Me.colDefPaso.MappingName = "iByName"
        Me.colDefPaso.NullText = ""
        Me.colDefPaso.Width = 40
        '
        'colDefClave
        '
        Me.colDefClave.Format = ""
        Me.colDefClave.FormatInfo = Nothing
        Me.colDefClave.HeaderText = "Clave"
        Me.colDefClave.MappingName = "Var"
        Me.colDefClave.NullText = ""
        Me.colDefClave.Width = 75
        '
        'colDefDetalle
        '
        Me.colDefDetalle.Format = ""
        Me.colDefDetalle.FormatInfo = Nothing
        Me.colDefDetalle.HeaderText = "Detalle"
        Me.colDefDetalle.MappingName = "ValueName"
        Me.colDefDetalle.Width = 85
        '
        'colDefDatos
        '
        Me.colDefDatos.Format = ""
        Me.colDefDatos.FormatInfo = Nothing
        Me.colDefDatos.HeaderText = "Datos"
        Me.colDefDatos.MappingName = "DataFieldName"
        Me.colDefDatos.Width = 200
        '
        'colDefOrden
        '
        Me.colDefOrden.Format = ""
        Me.colDefOrden.FormatInfo = Nothing
        Me.colDefOrden.HeaderText = "Orden"
        Me.colDefOrden.MappingName = "ItemOrder"
        Me.colDefOrden.NullText = ""
        Me.colDefOrden.Width = 40
        '
        'colDefDataFolder
        '
        Me.colDefDataFolder.Format = ""
        Me.colDefDataFolder.FormatInfo = Nothing
        Me.colDefDataFolder.HeaderText = "Data Folder"
        Me.colDefDataFolder.MappingName = "DataFolderName"
        Me.colDefDataFolder.NullText = ""
        Me.colDefDataFolder.Width = 75
        '
        'tsItems
        '
        Me.tsItems.DataGrid = Me.GrdVarsDef
        Me.tsItems.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colItemClave, Me.colItemDetalle, Me.colItemDatos, Me.colItemOrden, Me.colItemDataFolder})
        Me.tsItems.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.tsItems.MappingName = "Items"
        '
        'colItemClave
        '
        Me.colItemClave.Format = ""
        Me.colItemClave.FormatInfo = Nothing
        Me.colItemClave.HeaderText = "Clave"
        Me.colItemClave.MappingName = "Var"
        Me.colItemClave.NullText = ""
        Me.colItemClave.Width = 75
        '
        'colItemDetalle
        '
        Me.colItemDetalle.Format = ""
        Me.colItemDetalle.FormatInfo = Nothing
        Me.colItemDetalle.HeaderText = "Detalle"
        Me.colItemDetalle.MappingName = "ValueName"
        Me.colItemDetalle.NullText = ""
        Me.colItemDetalle.Width = 75
        '
        'colItemDatos
        '
        Me.colItemDatos.Format = ""
        Me.colItemDatos.FormatInfo = Nothing
        Me.colItemDatos.HeaderText = "Datos"
        Me.colItemDatos.MappingName = "DataFieldName"
        Me.colItemDatos.NullText = ""
        Me.colItemDatos.Width = 200
        '
        'colItemOrden
        '
        Me.colItemOrden.Format = ""
        Me.colItemOrden.FormatInfo = Nothing
        Me.colItemOrden.HeaderText = "Orden"
        Me.colItemOrden.MappingName = "ItemOrder"
        Me.colItemOrden.Width = 40
        '
        'colItemDataFolder
        '
        Me.colItemDataFolder.Format = ""
        Me.colItemDataFolder.FormatInfo = Nothing
        Me.colItemDataFolder.HeaderText = "Data Folder"
        Me.colItemDataFolder.MappingName = "DataFolderName"
        Me.colItemDataFolder.Width = 75
        '
        'tsUsers
        '
        Me.tsUsers.DataGrid = Me.GrdVarsDef
        Me.tsUsers.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colUserNombre, Me.colUserTarea})
        Me.tsUsers.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.tsUsers.MappingName = "Users"
        '
        'colUserNombre
        '
        Me.colUserNombre.Format = ""
        Me.colUserNombre.FormatInfo = Nothing
        Me.colUserNombre.HeaderText = "Quien hace"
        Me.colUserNombre.MappingName = "UserName"
        Me.colUserNombre.NullText = ""
        Me.colUserNombre.Width = 50
        '
        'colUserTarea
        '
        Me.colUserTarea.Format = ""
        Me.colUserTarea.FormatInfo = Nothing
        Me.colUserTarea.HeaderText = "Paso"
        Me.colUserTarea.MappingName = "TaskName"
        Me.colUserTarea.NullText = ""
        Me.colUserTarea.Width = 500
        '
        'tsModules
        '
        Me.tsModules.DataGrid = Me.GrdVarsDef
        Me.tsModules.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.tsModules.MappingName = "Modules"
        '
        'lblValor
        '
        Me.lblValor.AutoSize = True
        Me.lblValor.Location = New System.Drawing.Point(306, 200)
        Me.lblValor.Name = "lblValor"
        Me.lblValor.Size = New System.Drawing.Size(39, 14)
        Me.lblValor.TabIndex = 4
        Me.lblValor.Text = "Valor:"
        '
        'txtVarListado
        '
        Me.txtVarListado.Location = New System.Drawing.Point(346, 198)
        Me.txtVarListado.Name = "txtVarListado"
        Me.txtVarListado.Size = New System.Drawing.Size(152, 20)
        Me.txtVarListado.TabIndex = 3
        '
        'btnSeleccionar
        '
        Me.btnSeleccionar.Location = New System.Drawing.Point(502, 198)
        Me.btnSeleccionar.Name = "btnSeleccionar"
        Me.btnSeleccionar.Size = New System.Drawing.Size(75, 23)
        Me.btnSeleccionar.TabIndex = 4
        Me.btnSeleccionar.Text = "&Ver"
        '
        'btnPasosPrevios
        '
        Me.btnPasosPrevios.Location = New System.Drawing.Point(7, 198)
        Me.btnPasosPrevios.Name = "btnPasosPrevios"
        Me.btnPasosPrevios.Size = New System.Drawing.Size(69, 23)
        Me.btnPasosPrevios.TabIndex = 1
        Me.btnPasosPrevios.Text = "Ver valor"
        '
        'txtDato
        '
        Me.txtDato.Location = New System.Drawing.Point(376, 257)
        Me.txtDato.Name = "txtDato"
        Me.txtDato.ReadOnly = True
        Me.txtDato.Size = New System.Drawing.Size(316, 20)
        Me.txtDato.TabIndex = 2
        '
        'btnAgregarVarDefinida
        '
        Me.btnAgregarVarDefinida.Location = New System.Drawing.Point(696, 254)
        Me.btnAgregarVarDefinida.Name = "btnAgregarVarDefinida"
        Me.btnAgregarVarDefinida.Size = New System.Drawing.Size(75, 23)
        Me.btnAgregarVarDefinida.TabIndex = 3
        Me.btnAgregarVarDefinida.Text = "&Ver"
        '
        'btnPasar
        '
        Me.btnPasar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPasar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPasar.Image = CType(resources.GetObject("btnPasar.Image"), System.Drawing.Image)
        Me.btnPasar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPasar.Location = New System.Drawing.Point(920, 16)
        Me.btnPasar.Name = "btnPasar"
        Me.btnPasar.Size = New System.Drawing.Size(104, 32)
        Me.btnPasar.TabIndex = 0
        Me.btnPasar.Text = "P&asar"
        '
        'colDetalle
        '
        Me.colDetalle.Format = ""
        Me.colDetalle.FormatInfo = Nothing
        Me.colDetalle.HeaderText = "Detalle"
        Me.colDetalle.Width = 75
        '
        'SC290020
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1160, 544)
        Me.Name = "SC290020"
        Me.Text = "C"
        Me.grpAreaTrabajo.ResumeLayout(False)
        Me.grpAreaTrabajo.PerformLayout()
        Me.grpBotones.ResumeLayout(False)
        CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPantalla.ResumeLayout(False)
        Me.grpArea1.ResumeLayout(False)
        Me.grpArea2.ResumeLayout(False)
        CType(Me.GrdVarsUsed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpArea3.ResumeLayout(False)
        Me.grpArea3.PerformLayout()
        CType(Me.GrdVarsDef, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpArea1 As System.Windows.Forms.GroupBox
    Friend WithEvents grpArea2 As System.Windows.Forms.GroupBox
    Friend WithEvents grpArea3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnQuitarVariable As System.Windows.Forms.Button
    Friend WithEvents btnPasar As System.Windows.Forms.Button
    Friend WithEvents btnPasosPrevios As System.Windows.Forms.Button
    Friend WithEvents lblValor As System.Windows.Forms.Label
    Friend WithEvents btnVerVariable As System.Windows.Forms.Button
    Friend WithEvents txtDato As System.Windows.Forms.TextBox
    Friend WithEvents btnSeleccionar As System.Windows.Forms.Button
    Friend WithEvents btnAgregarVarDefinida As System.Windows.Forms.Button
    Friend WithEvents lstCampos As System.Windows.Forms.ListBox
    Friend WithEvents txtVarListado As System.Windows.Forms.TextBox
    Friend WithEvents btnBajarVariable As System.Windows.Forms.Button
    Friend WithEvents btnSubirVariable As System.Windows.Forms.Button
    Friend WithEvents GrdVarsUsed As System.Windows.Forms.DataGrid
    Friend WithEvents colDetalle As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents tsVariablesPrevios As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents colPrevClave As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents GrdVarsDef As System.Windows.Forms.DataGrid
    Friend WithEvents tsDefinedVars As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents colDefClave As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colDefDetalle As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colPrevDetalle As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colPrevDatos As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colPrevOrden As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colPrevDataFolder As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colDefDatos As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colDefOrden As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colDefDataFolder As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colDefPaso As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents tsItems As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents colItemClave As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colItemDetalle As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colItemDatos As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colItemOrden As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colItemDataFolder As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents tsUsers As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents colUserTarea As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colUserNombre As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents tsModules As System.Windows.Forms.DataGridTableStyle
End Class
End Namespace
