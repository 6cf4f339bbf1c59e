' A user control for one prompt, stacked inside a work panel. The constructor keeps the panel and
' copies three ids from a prompt DataRow. addControl then places the control 25 pixels below the
' earlier ones by counting those already in the panel. Pressing F4 in the text box opens a help
' lookup built from the help id and copies the chosen value in.
Namespace eBook
Public Class CTRL_PARTBOOK
#Region "Declaraciones"
#Region "Variables"
	'-Private Variables
	Private m_pnlAreaTrabajo As Panel
	Private m_Preguntar As Boolean = True
	Private m_ViewSeleccion As Boolean = False
	Private m_IdPrompt As Integer 'IdPrompt
	Private m_IdHelp As Integer 'IdHelp
	Private m_listOrder As Integer 'listOrder
#End Region

#Region "Constructor"
	Public Sub New(ByVal pnlAreaTrabajo As Panel, ByVal RowPrompt As DataRow)
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
		m_pnlAreaTrabajo = pnlAreaTrabajo

		'Extrae el prompt
		If Not RowPrompt Is Nothing Then
			' The three ids are taken only when none of the three columns is DBNull; otherwise
			' each id keeps its default of 0.
			If Not IsDBNull(RowPrompt(prmpt.column___1)) AndAlso Not IsDBNull(RowPrompt(prmpt.column___4)) AndAlso Not IsDBNull(RowPrompt(prmpt.column___7)) Then
				m_IdPrompt = RowPrompt(prmpt.column___1)
				m_IdHelp = RowPrompt(prmpt.column___4)
				m_listOrder = RowPrompt(prmpt.column___7)
			End If
		End If
	End Sub
#End Region
#End Region

#Region "Properties"
	Public WriteOnly Property ViewSeleccion() As Boolean
		Set(ByVal Value As Boolean)
			m_ViewSeleccion = Value
			' Only True switches to the text box and turns asking off; setting False leaves the
			' controls as they are.
			If m_ViewSeleccion Then
				m_Preguntar = False
				prilazaPreguntar.Visible = False
				txtSeleccion.Visible = True
			End If
		End Set
	End Property

	Public Property IdPrompt() As Integer
		Get
			Return m_IdPrompt
		End Get
		Set(ByVal Value As Integer)
			m_IdPrompt = Value
		End Set
	End Property
	Public Property IdHelp() As Integer
		Get
			Return m_IdHelp
		End Get
		Set(ByVal Value As Integer)
			m_IdHelp = Value
		End Set
	End Property
	Public Property listOrder() As Integer
		Get
			Return m_listOrder
		End Get
		Set(ByVal Value As Integer)
			m_listOrder = Value
		End Set
	End Property
#End Region

	Public Sub addControl()
		Try
			' The count is taken before adding, so the top is 25 times the number already present:
			' with two in the panel, the new control lands at y = 50.
			Location = New Point(10, ControlCount() * 25)
			m_pnlAreaTrabajo.Controls.Add(Me)
		Catch ex As Exception
			MessageBox.Show("En " + ex.TargetSite.Name + "." + ex.Message, "Sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	Private Sub txtSeleccion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSeleccion.GotFocus
		' The panel is assumed to sit on an frmInputRepPrompts form, and the text goes into its
		' second status bar panel.
		CType(m_pnlAreaTrabajo.FindForm, frmInputRepPrompts).StatusBar1.Panels(1).Text = DB.page_read
	End Sub

	Private Sub txtSeleccion_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSeleccion.KeyDown
		Dim Help As New CLS_TAB_EST(m_IdHelp)


		Select Case e.KeyCode
			Case Keys.F4
				Dim ReturnRow As DataRow
				ReturnRow = Help.showSimpleHelp
				' When the help returns Nothing, the text is left unchanged.
				If Not ReturnRow Is Nothing Then
					txtSeleccion.Text = ReturnRow(Help.CAMPO1).ToString.Trim
				End If
		End Select

	End Sub

	Public Function ControlCount() As Integer
		Try
			Dim Cont As Integer = 0
			' Without a panel the function falls through and returns 0.
			If Not m_pnlAreaTrabajo Is Nothing Then
				For Each myControl As CTRL_PARTBOOK In m_pnlAreaTrabajo.Controls
					Cont += 1
				Next
				Return Cont
			End If
		Catch ex As Exception
			MessageBox.Show("En " + ex.TargetSite.Name + "." + ex.Message, "Sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Function
End Class
End Namespace
