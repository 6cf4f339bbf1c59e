' Shows a per-user list in a grid and reports the ID of the row the user picks. On load, ListType
' chooses which of two queries fills the grid, each built around the user's ID. Moving the current
' cell stores the highlighted row in grdLista.RowSelected. Enter, double-click or the accept
' button then read that row's ID into selId, raise SelectedClicked and dispose the control.
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataAccess

Namespace Controls
Public Class CTRL_LISTA
	Inherits UserControl

	Public Event RegresarClick(ByVal sender As Object, ByVal e As EventArgs)
	Public Event SelectedClicked(ByVal sender As Object, ByVal e As EventArgs)
	Dim usr_ As CLS_USUARIO
	Dim listaRows As DataTable
	''' <summary>
	''' Stays 0 until a row is chosen, so SelectedValue reads 0 before any selection.
	''' </summary>
	Dim selId As Integer = 0

	''' <summary>
	''' 0 loads through ObtenerTrabajos and any other value through ObtenerPMP; it is read only in
	''' evtLoad, so set it before the control loads.
	''' </summary>
	Public ListType As Integer = 0

	Public Sub New(ByVal Usuario As CLS_USUARIO)
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
		usr_ = Usuario

	End Sub

	Public Sub New(ByVal Usuario As CLS_USUARIO, ByVal pListType As Integer)
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
		usr_ = Usuario
		Me.ListType = pListType

	End Sub

	Public ReadOnly Property SelectedValue() As Integer
		Get
			Return selId
		End Get
	End Property


	Private Sub evtLoad(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
		Try
			If Me.ListType = 0 Then
				listaRows = ObtenerTrabajos(usr_.ID)

			Else
				listaRows = ObtenerPMP(usr_.ID)

			End If
			' If the query threw, listaRows is Nothing here and its error has already been shown.
			grdLista.DataSource = listaRows


		Catch ex As Exception
			MessageBox.Show(p.a(155720835) & ex.Message)

		End Try
	End Sub

	Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
		BtnCancel_Click()
	End Sub
	Private Sub btnRegresar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRegresar.Click
		RaiseEvent RegresarClick(sender, New EventArgs())
	End Sub

	''' <summary>
	''' Returns Nothing when the query throws, after showing the error message.
	''' </summary>
	Private Function ObtenerTrabajos(ByVal usrId As Integer) As DataTable
		Dim dtLista As DataTable = Nothing
		Dim strSql As String
		Try
			strSql = p.a(155720955) & usrId.ToString() & p.a(155721687)
			dtLista = SqlHelper.ExecuteDatatable(strSql, [GLOBAL].CONFIG.CONN_STRING_PASS)
		Catch ex As Exception
			MessageBox.Show(p.a(155721533) & ex.Message)
		End Try
		Return dtLista
	End Function

	Private Function ObtenerPMP(ByVal usrId As Integer) As DataTable
		Dim dtLista As DataTable = Nothing
		Dim strSql As String
		Try
			strSql = p.a(155721492) & usrId.ToString() & p.a(155721687)
			dtLista = SqlHelper.ExecuteDatatable(strSql, [GLOBAL].CONFIG.CONN_STRING_PASS)
		Catch ex As Exception
			MessageBox.Show(p.a(155721533) & ex.Message)
		End Try
		Return dtLista
	End Function

	Private Sub grdLista_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles grdLista.CurrentCellChanged
		Dim _mCell As New DataGridCell

		' Snaps the current cell back to column 0 of the current row, so moving across columns
		' still selects the whole row.
		_mCell.RowNumber = grdLista.CurrentRowIndex
		_mCell.ColumnNumber = 0

		grdLista.CurrentCell = _mCell

		grdLista.Select(_mCell.RowNumber)

		Dim dtRows As DataTable = CType(grdLista.DataSource, DataTable)

		' Indexes through DefaultView, so the stored row follows the view's sort order rather than
		' the table's order.
		grdLista.RowSelected = dtRows.DefaultView(grdLista.CurrentRowIndex).Row
		grdLista.Focus()
	End Sub

	Private Sub grdLista_GridEnterPressed_(ByVal sender As Object, ByVal e As EventArgs) Handles grdLista.GridEnterPressed_
		Dim _m_row As DataRow = grdLista.RowSelected
		selId = CInt(_m_row(p.a(155759615)))
		' Raised before Dispose so a handler can still read SelectedValue.
		RaiseEvent SelectedClicked(Me, New EventArgs())
		Me.Dispose()
	End Sub

	Private Sub grdLista_Navigate(ByVal sender As Object, ByVal ne As NavigateEventArgs) Handles grdLista.Navigate
	End Sub

	Private Sub grdLista_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles grdLista.DoubleClick
		Me.BtnCancel_Click()
	End Sub

	''' <summary>
	''' With a stored row it reports its ID and closes; with none it shows a warning and leaves the
	''' control open.
	''' </summary>
	Private Sub BtnCancel_Click()
		Dim _m_row As DataRow = grdLista.RowSelected
		If Not _m_row Is Nothing Then
			selId = CInt(_m_row(p.a(155759615)))
			RaiseEvent SelectedClicked(Me, New EventArgs())
			Me.Dispose()
		Else
			MessageBox.Show(p.a(155721216), p.a(155718472), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

		End If
	End Sub

End Class
End Namespace
