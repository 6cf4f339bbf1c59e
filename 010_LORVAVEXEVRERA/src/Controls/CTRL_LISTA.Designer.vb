Namespace Controls
Partial Class CTRL_LISTA
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlPrincipal As System.Windows.Forms.Panel
    Friend WithEvents pnlBotones As System.Windows.Forms.Panel
    Friend WithEvents btnRegresar As System.Windows.Forms.Button
    Friend WithEvents pnlGrid As System.Windows.Forms.Panel
    Friend WithEvents grdLista As LORVAVEX.EVRERA.Components.customGrid_
    Friend WithEvents dgtsLista As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents colFecha As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colProyecto As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colNumeroContrato As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colNombre As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents colCodContrato As System.Windows.Forms.DataGridTextBoxColumn
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlPrincipal = New System.Windows.Forms.Panel()
        Me.pnlBotones = New System.Windows.Forms.Panel()
        Me.btnRegresar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.pnlGrid = New System.Windows.Forms.Panel()
        Me.grdLista = New LORVAVEX.EVRERA.Components.customGrid_()
        Me.dgtsLista = New System.Windows.Forms.DataGridTableStyle()
        Me.colFecha = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.colProyecto = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.colCodContrato = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.colNumeroContrato = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.colNombre = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.pnlPrincipal.SuspendLayout()
        Me.pnlBotones.SuspendLayout()
        Me.pnlGrid.SuspendLayout()
        CType(Me.grdLista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlPrincipal
        '
        Me.pnlPrincipal.Controls.Add(Me.pnlBotones)
        Me.pnlPrincipal.Controls.Add(Me.pnlGrid)
        Me.pnlPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.pnlPrincipal.Name = "pnlPrincipal"
        Me.pnlPrincipal.Size = New System.Drawing.Size(640, 272)
        Me.pnlPrincipal.TabIndex = 0
        '
        'pnlBotones
        '
        Me.pnlBotones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBotones.Controls.Add(Me.btnRegresar)
        Me.pnlBotones.Controls.Add(Me.btnAceptar)
        Me.pnlBotones.Location = New System.Drawing.Point(448, 232)
        Me.pnlBotones.Name = "pnlBotones"
        Me.pnlBotones.Size = New System.Drawing.Size(192, 40)
        Me.pnlBotones.TabIndex = 4
        '
        'btnRegresar
        '
        Me.btnRegresar.Location = New System.Drawing.Point(96, 7)
        Me.btnRegresar.Name = "btnRegresar"
        Me.btnRegresar.Size = New System.Drawing.Size(88, 24)
        Me.btnRegresar.TabIndex = 22
        Me.btnRegresar.Text = " Regresar 3"
        '
        'btnAceptar
        '
        Me.btnAceptar.Location = New System.Drawing.Point(7, 7)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(89, 24)
        Me.btnAceptar.TabIndex = 17
        Me.btnAceptar.Text = " Aceptar"
        '
        'pnlGrid
        '
        Me.pnlGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGrid.Controls.Add(Me.grdLista)
        Me.pnlGrid.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlGrid.Location = New System.Drawing.Point(0, 0)
        Me.pnlGrid.Name = "pnlGrid"
        Me.pnlGrid.Size = New System.Drawing.Size(640, 224)
        Me.pnlGrid.TabIndex = 3
        '
        'grdLista
        '
        Me.grdLista.CaptionVisible = False
        Me.grdLista.DataMember = ""
        Me.grdLista.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdLista.Location = New System.Drawing.Point(8, 8)
        Me.grdLista.Name = "grdLista"
        Me.grdLista.RowHeadersVisible = False
        Me.grdLista.Size = New System.Drawing.Size(624, 208)
        Me.grdLista.TabIndex = 0
        Me.grdLista.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.dgtsLista})
        '
        'dgtsLista
        '
        Me.dgtsLista.DataGrid = Me.grdLista
        Me.dgtsLista.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colFecha, Me.colProyecto, Me.colCodContrato, Me.colNumeroContrato, Me.colNombre})
        Me.dgtsLista.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgtsLista.MappingName = ""
        Me.dgtsLista.ReadOnly = True
        Me.dgtsLista.RowHeadersVisible = False
        '
        'colFecha
        '
        Me.colFecha.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.colFecha.Format = "MMM-yyyy"
        Me.colFecha.FormatInfo = Nothing
        Me.colFecha.HeaderText = "Fecha"
        Me.colFecha.MappingName = "fec_inicio"
        Me.colFecha.NullText = ""
        Me.colFecha.Width = 75
        '
        'colProyecto
        '
        Me.colProyecto.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.colProyecto.Format = ""
        Me.colProyecto.FormatInfo = Nothing
        Me.colProyecto.HeaderText = "Proyecto_LORVAVEX"
        Me.colProyecto.MappingName = "Proyecto_Lorvavex"
        Me.colProyecto.NullText = ""
        Me.colProyecto.Width = 75
        '
        'colCodContrato
        '
        Me.colCodContrato.Format = ""
        Me.colCodContrato.FormatInfo = Nothing
        Me.colCodContrato.HeaderText = "Cod_Contrato"
        Me.colCodContrato.MappingName = "Cod_contrato"
        Me.colCodContrato.Width = 75
        '
        'colNumeroContrato
        '
        Me.colNumeroContrato.Format = ""
        Me.colNumeroContrato.FormatInfo = Nothing
        Me.colNumeroContrato.HeaderText = "Numero de Contrato"
        Me.colNumeroContrato.MappingName = "no_proyecto"
        Me.colNumeroContrato.NullText = ""
        Me.colNumeroContrato.Width = 75
        '
        'colNombre
        '
        Me.colNombre.Format = ""
        Me.colNombre.FormatInfo = Nothing
        Me.colNombre.HeaderText = "Nombre_Proyecto"
        Me.colNombre.MappingName = "nombre"
        Me.colNombre.NullText = ""
        Me.colNombre.Width = 395
        '
        'CTRL_LISTA
        '
        Me.Controls.Add(Me.pnlPrincipal)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "CTRL_LISTA"
        Me.Size = New System.Drawing.Size(640, 272)
        Me.pnlPrincipal.ResumeLayout(False)
        Me.pnlBotones.ResumeLayout(False)
        Me.pnlGrid.ResumeLayout(False)
        CType(Me.grdLista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
