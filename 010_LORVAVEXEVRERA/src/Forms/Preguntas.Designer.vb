Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Preguntas
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBoxOpcion As GroupBox
    Friend WithEvents btnContinuar2 As Button
    Friend WithEvents btnContinuar1 As Button
    Friend WithEvents btnNew As Button
    Friend WithEvents GroupBoxContinuar As GroupBox
    Friend WithEvents grdDataGrid As DataGrid
    Friend WithEvents GroupBoxQuit As GroupBox
    Friend WithEvents btnVolver As Button
    Friend WithEvents btnQuit As Button
    Friend WithEvents btnSalir As Button
    Friend WithEvents btnSubjects As Button

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Preguntas))
        Me.GroupBoxOpcion = New System.Windows.Forms.GroupBox()
        Me.btnSubjects = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.btnContinuar2 = New System.Windows.Forms.Button()
        Me.btnContinuar1 = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.GroupBoxContinuar = New System.Windows.Forms.GroupBox()
        Me.grdDataGrid = New System.Windows.Forms.DataGrid()
        Me.GroupBoxQuit = New System.Windows.Forms.GroupBox()
        Me.btnVolver = New System.Windows.Forms.Button()
        Me.btnQuit = New System.Windows.Forms.Button()
        Me.GroupBoxOpcion.SuspendLayout()
        Me.GroupBoxContinuar.SuspendLayout()
        CType(Me.grdDataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxQuit.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxOpcion
        '
        Me.GroupBoxOpcion.Controls.Add(Me.btnSubjects)
        Me.GroupBoxOpcion.Controls.Add(Me.btnSalir)
        Me.GroupBoxOpcion.Controls.Add(Me.btnContinuar2)
        Me.GroupBoxOpcion.Controls.Add(Me.btnContinuar1)
        Me.GroupBoxOpcion.Controls.Add(Me.btnNew)
        Me.GroupBoxOpcion.Location = New System.Drawing.Point(7, 6)
        Me.GroupBoxOpcion.Name = "GroupBoxOpcion"
        Me.GroupBoxOpcion.Size = New System.Drawing.Size(237, 146)
        Me.GroupBoxOpcion.TabIndex = 0
        Me.GroupBoxOpcion.TabStop = False
        '
        'btnSubjects
        '
        Me.btnSubjects.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSubjects.Location = New System.Drawing.Point(12, 88)
        Me.btnSubjects.Name = "btnSubjects"
        Me.btnSubjects.Size = New System.Drawing.Size(216, 24)
        Me.btnSubjects.TabIndex = 4
        Me.btnSubjects.Text = "Manage Commonly Used Subjects"
        '
        'btnSalir
        '
        Me.btnSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.Location = New System.Drawing.Point(12, 112)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(216, 24)
        Me.btnSalir.TabIndex = 4
        Me.btnSalir.Text = "Exit"
        '
        'btnContinuar2
        '
        Me.btnContinuar2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContinuar2.Location = New System.Drawing.Point(12, 64)
        Me.btnContinuar2.Name = "btnContinuar2"
        Me.btnContinuar2.Size = New System.Drawing.Size(216, 24)
        Me.btnContinuar2.TabIndex = 3
        Me.btnContinuar2.Text = "Show Replies of the Database"
        '
        'btnContinuar1
        '
        Me.btnContinuar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContinuar1.Location = New System.Drawing.Point(12, 40)
        Me.btnContinuar1.Name = "btnContinuar1"
        Me.btnContinuar1.Size = New System.Drawing.Size(216, 24)
        Me.btnContinuar1.TabIndex = 2
        Me.btnContinuar1.Text = "Add Usual Information"
        '
        'btnNew
        '
        Me.btnNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNew.Location = New System.Drawing.Point(12, 16)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(216, 24)
        Me.btnNew.TabIndex = 1
        Me.btnNew.Text = "Add New Question"
        '
        'GroupBoxContinuar
        '
        Me.GroupBoxContinuar.Controls.Add(Me.grdDataGrid)
        Me.GroupBoxContinuar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxContinuar.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.GroupBoxContinuar.Location = New System.Drawing.Point(8, 157)
        Me.GroupBoxContinuar.Name = "GroupBoxContinuar"
        Me.GroupBoxContinuar.Size = New System.Drawing.Size(568, 204)
        Me.GroupBoxContinuar.TabIndex = 1
        Me.GroupBoxContinuar.TabStop = False
        '
        'grdDataGrid
        '
        Me.grdDataGrid.BackgroundColor = System.Drawing.Color.DarkGray
        Me.grdDataGrid.CaptionVisible = False
        Me.grdDataGrid.DataMember = ""
        Me.grdDataGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdDataGrid.Location = New System.Drawing.Point(12, 17)
        Me.grdDataGrid.Name = "grdDataGrid"
        Me.grdDataGrid.ReadOnly = True
        Me.grdDataGrid.RowHeadersVisible = False
        Me.grdDataGrid.Size = New System.Drawing.Size(544, 176)
        Me.grdDataGrid.TabIndex = 1
        '
        'GroupBoxQuit
        '
        Me.GroupBoxQuit.Controls.Add(Me.btnVolver)
        Me.GroupBoxQuit.Controls.Add(Me.btnQuit)
        Me.GroupBoxQuit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBoxQuit.Location = New System.Drawing.Point(376, 361)
        Me.GroupBoxQuit.Name = "GroupBoxQuit"
        Me.GroupBoxQuit.Size = New System.Drawing.Size(200, 44)
        Me.GroupBoxQuit.TabIndex = 0
        Me.GroupBoxQuit.TabStop = False
        '
        'btnVolver
        '
        Me.btnVolver.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnVolver.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVolver.Location = New System.Drawing.Point(104, 12)
        Me.btnVolver.Name = "btnVolver"
        Me.btnVolver.Size = New System.Drawing.Size(88, 24)
        Me.btnVolver.TabIndex = 1
        Me.btnVolver.Text = "Back"
        '
        'btnQuit
        '
        Me.btnQuit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQuit.Location = New System.Drawing.Point(8, 12)
        Me.btnQuit.Name = "btnQuit"
        Me.btnQuit.Size = New System.Drawing.Size(88, 24)
        Me.btnQuit.TabIndex = 0
        Me.btnQuit.Text = "Exit"
        '
        'Preguntas
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(584, 406)
        Me.Controls.Add(Me.GroupBoxContinuar)
        Me.Controls.Add(Me.GroupBoxOpcion)
        Me.Controls.Add(Me.GroupBoxQuit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Preguntas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frequently Asked Questions"
        Me.GroupBoxOpcion.ResumeLayout(False)
        Me.GroupBoxContinuar.ResumeLayout(False)
        CType(Me.grdDataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxQuit.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
