Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Calendario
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

 Friend WithEvents cal_Calendar As System.Windows.Forms.MonthCalendar
 Friend WithEvents btn_Cerrar As System.Windows.Forms.Button
  <System.Diagnostics.DebuggerStepThrough()> _
 Private Sub InitializeComponent()
  Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Calendario))
  Me.cal_Calendar = New System.Windows.Forms.MonthCalendar
  Me.btn_Cerrar = New System.Windows.Forms.Button
  Me.SuspendLayout()
  '
  'cal_Calendar
  '
  Me.cal_Calendar.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.cal_Calendar.Location = New System.Drawing.Point(0, 0)
  Me.cal_Calendar.Name = "cal_Calendar"
  Me.cal_Calendar.TabIndex = 0
  Me.cal_Calendar.TitleBackColor = System.Drawing.Color.SteelBlue
  '
  'btn_Cerrar
  '
  Me.btn_Cerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
  Me.btn_Cerrar.Location = New System.Drawing.Point(80, 240)
  Me.btn_Cerrar.Name = "btn_Cerrar"
  Me.btn_Cerrar.Size = New System.Drawing.Size(88, 24)
  Me.btn_Cerrar.TabIndex = 1
  Me.btn_Cerrar.TabStop = False
  Me.btn_Cerrar.Text = "Cerrar"
  '
  'Calendario
  '
  Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
  Me.CancelButton = Me.btn_Cerrar
  Me.ClientSize = New System.Drawing.Size(216, 182)
  Me.Controls.Add(Me.btn_Cerrar)
  Me.Controls.Add(Me.cal_Calendar)
  Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
  Me.MaximizeBox = False
  Me.MinimizeBox = False
  Me.Name = "Calendario"
  Me.ShowInTaskbar = False
  Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
  Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
  Me.Text = "Calendario"
  Me.TopMost = True
  Me.ResumeLayout(False)

 End Sub

End Class
End Namespace
