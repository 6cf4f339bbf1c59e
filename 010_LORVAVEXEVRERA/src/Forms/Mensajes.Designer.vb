Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Mensajes
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)

        RaiseEvent FormClosed()
    End Sub

    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    Friend WithEvents PanelOpciones As System.Windows.Forms.Panel
    Friend WithEvents btnMensajeNuevo As System.Windows.Forms.Button
    Friend WithEvents btnMensajeBuscar As System.Windows.Forms.Button
    Friend WithEvents btnBuscarFolio As System.Windows.Forms.Button
    Friend WithEvents btnBusq As System.Windows.Forms.Button
    Friend WithEvents btnRegresar As System.Windows.Forms.Button
    Friend WithEvents btnAdmin As System.Windows.Forms.Button
    Friend WithEvents btnGeneral As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PanelNuevoSubopc As System.Windows.Forms.Panel
    Friend WithEvents btnOtro3 As System.Windows.Forms.Button
    Friend WithEvents btnOtro2 As System.Windows.Forms.Button
    Friend WithEvents btnAdmin3 As System.Windows.Forms.Button
    Friend WithEvents btnGeneral3 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Mensajes))
        Me.PanelOpciones = New System.Windows.Forms.Panel()
        Me.btnBusq = New System.Windows.Forms.Button()
        Me.btnBuscarFolio = New System.Windows.Forms.Button()
        Me.btnMensajeBuscar = New System.Windows.Forms.Button()
        Me.btnMensajeNuevo = New System.Windows.Forms.Button()
        Me.PanelNuevoSubopc = New System.Windows.Forms.Panel()
        Me.btnRegresar = New System.Windows.Forms.Button()
        Me.btnAdmin = New System.Windows.Forms.Button()
        Me.btnGeneral = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnGeneral3 = New System.Windows.Forms.Button()
        Me.btnOtro3 = New System.Windows.Forms.Button()
        Me.btnOtro2 = New System.Windows.Forms.Button()
        Me.btnAdmin3 = New System.Windows.Forms.Button()
        Me.PanelOpciones.SuspendLayout()
        Me.PanelNuevoSubopc.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelOpciones
        '
        Me.PanelOpciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelOpciones.Controls.Add(Me.btnBusq)
        Me.PanelOpciones.Controls.Add(Me.btnBuscarFolio)
        Me.PanelOpciones.Controls.Add(Me.btnMensajeBuscar)
        Me.PanelOpciones.Controls.Add(Me.btnMensajeNuevo)
        Me.PanelOpciones.Location = New System.Drawing.Point(8, 8)
        Me.PanelOpciones.Name = "PanelOpciones"
        Me.PanelOpciones.Size = New System.Drawing.Size(192, 120)
        Me.PanelOpciones.TabIndex = 0
        '
        'btnBusq
        '
        Me.btnBusq.Location = New System.Drawing.Point(16, 56)
        Me.btnBusq.Name = "btnBusq"
        Me.btnBusq.Size = New System.Drawing.Size(160, 24)
        Me.btnBusq.TabIndex = 3
        Me.btnBusq.Text = "Buscar mensajes"
        '
        'btnBuscarFolio
        '
        Me.btnBuscarFolio.Enabled = False
        Me.btnBuscarFolio.Location = New System.Drawing.Point(16, 80)
        Me.btnBuscarFolio.Name = "btnBuscarFolio"
        Me.btnBuscarFolio.Size = New System.Drawing.Size(160, 24)
        Me.btnBuscarFolio.TabIndex = 2
        Me.btnBuscarFolio.Tag = "CON_DATOS"
        Me.btnBuscarFolio.Text = "Buscar folio"
        Me.btnBuscarFolio.Visible = False
        '
        'btnMensajeBuscar
        '
        Me.btnMensajeBuscar.Location = New System.Drawing.Point(16, 32)
        Me.btnMensajeBuscar.Name = "btnMensajeBuscar"
        Me.btnMensajeBuscar.Size = New System.Drawing.Size(160, 24)
        Me.btnMensajeBuscar.TabIndex = 1
        Me.btnMensajeBuscar.Tag = "Buscar_Mensajes"
        Me.btnMensajeBuscar.Text = "Buscar mensajes"
        '
        'btnMensajeNuevo
        '
        Me.btnMensajeNuevo.Location = New System.Drawing.Point(16, 8)
        Me.btnMensajeNuevo.Name = "btnMensajeNuevo"
        Me.btnMensajeNuevo.Size = New System.Drawing.Size(160, 24)
        Me.btnMensajeNuevo.TabIndex = 0
        Me.btnMensajeNuevo.Tag = "MensajeNuevo"
        Me.btnMensajeNuevo.Text = "Mensaje nuevo"
        '
        'PanelNuevoSubopc
        '
        Me.PanelNuevoSubopc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelNuevoSubopc.Controls.Add(Me.btnRegresar)
        Me.PanelNuevoSubopc.Controls.Add(Me.btnAdmin)
        Me.PanelNuevoSubopc.Controls.Add(Me.btnGeneral)
        Me.PanelNuevoSubopc.Location = New System.Drawing.Point(232, 8)
        Me.PanelNuevoSubopc.Name = "PanelNuevoSubopc"
        Me.PanelNuevoSubopc.Size = New System.Drawing.Size(192, 120)
        Me.PanelNuevoSubopc.TabIndex = 2
        '
        'btnRegresar
        '
        Me.btnRegresar.Location = New System.Drawing.Point(16, 56)
        Me.btnRegresar.Name = "btnRegresar"
        Me.btnRegresar.Size = New System.Drawing.Size(160, 24)
        Me.btnRegresar.TabIndex = 2
        Me.btnRegresar.Text = "Regresar"
        '
        'btnAdmin
        '
        Me.btnAdmin.Location = New System.Drawing.Point(16, 32)
        Me.btnAdmin.Name = "btnAdmin"
        Me.btnAdmin.Size = New System.Drawing.Size(160, 24)
        Me.btnAdmin.TabIndex = 1
        Me.btnAdmin.Tag = "A Oficina de Administración"
        Me.btnAdmin.Text = "A Oficina de Administración"
        '
        'btnGeneral
        '
        Me.btnGeneral.Location = New System.Drawing.Point(16, 8)
        Me.btnGeneral.Name = "btnGeneral"
        Me.btnGeneral.Size = New System.Drawing.Size(160, 24)
        Me.btnGeneral.TabIndex = 0
        Me.btnGeneral.Tag = "Bandeja_General"
        Me.btnGeneral.Text = "Bandeja General"
        '
        'Timer1
        '
        Me.Timer1.Interval = 3000
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnGeneral3)
        Me.Panel1.Controls.Add(Me.btnOtro3)
        Me.Panel1.Controls.Add(Me.btnOtro2)
        Me.Panel1.Controls.Add(Me.btnAdmin3)
        Me.Panel1.Location = New System.Drawing.Point(456, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(192, 120)
        Me.Panel1.TabIndex = 6
        '
        'btnGeneral3
        '
        Me.btnGeneral3.Location = New System.Drawing.Point(16, 56)
        Me.btnGeneral3.Name = "btnGeneral3"
        Me.btnGeneral3.Size = New System.Drawing.Size(160, 24)
        Me.btnGeneral3.TabIndex = 2
        Me.btnGeneral3.Text = "Bandeja General"
        '
        'btnOtro3
        '
        Me.btnOtro3.Location = New System.Drawing.Point(16, 8)
        Me.btnOtro3.Name = "btnOtro3"
        Me.btnOtro3.Size = New System.Drawing.Size(160, 24)
        Me.btnOtro3.TabIndex = 0
        Me.btnOtro3.Text = "Oficina de destino"
        '
        'btnOtro2
        '
        Me.btnOtro2.Location = New System.Drawing.Point(16, 80)
        Me.btnOtro2.Name = "btnOtro2"
        Me.btnOtro2.Size = New System.Drawing.Size(160, 24)
        Me.btnOtro2.TabIndex = 3
        Me.btnOtro2.Text = "Regresar"
        '
        'btnAdmin3
        '
        Me.btnAdmin3.Location = New System.Drawing.Point(16, 32)
        Me.btnAdmin3.Name = "btnAdmin3"
        Me.btnAdmin3.Size = New System.Drawing.Size(160, 24)
        Me.btnAdmin3.TabIndex = 1
        Me.btnAdmin3.Text = "A Administración"
        '
        'Mensajes
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(658, 446)
        Me.Controls.Add(Me.PanelNuevoSubopc)
        Me.Controls.Add(Me.PanelOpciones)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Mensajes"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Mensajes a Informes"
        Me.TopMost = True
        Me.PanelOpciones.ResumeLayout(False)
        Me.PanelNuevoSubopc.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
