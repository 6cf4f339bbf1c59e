' A Windows form where a signed-in user browses FAQ questions or answers in a read-only grid,
' opens a row in a Preguntar dialog, adds entries, or opens the subjects form. It starts in a
' compact layout (NewTabla) and grows when a list is shown. CargarGrid fills the shared dataset ds
' from SQL Server and builds grid column styles from header captions. iFuente records which list
' was shown last, so the grid can be reloaded after the detail dialog closes. The caller must set
' userInitials, userName and userLevel before the first activation, or the form disposes itself.
Option Explicit On

Imports System.Data.SqlClient

Namespace Forms
Public Class Preguntas
    Inherits System.Windows.Forms.Form

    Private tsPreguntas As SqlConnection = New SqlConnection
    Private ds As DataSet
    Public userInitials As String
    Public userName As String
    Public userLevel As String

    ''' <summary>
    ''' Headers map by position to the first columns of table 0, so the query must return at least
    ''' as many columns as encabezados has entries, or Columns(jsj) throws. ds is replaced only
    ''' after Fill succeeds, so on a query error the grid keeps its previous data.
    ''' </summary>
    Private Sub CargarGrid(ByVal query As String, ByVal encabezados() As String, Optional ByVal iniciales As String = Nothing)
        Dim grdDataTableStyle As New DataGridTableStyle
        Dim daGridEstado As New SqlDataAdapter(query, [GLOBAL].CONFIG.CONN_STRING_PASS)
        If iniciales IsNot Nothing Then
            ' The parameter is added only when iniciales is given, so a query that uses @iniciales
            ' needs a non-Nothing value.
            daGridEstado.SelectCommand.Parameters.AddWithValue("@iniciales", iniciales)
        End If
        Dim dsNuevo As DataSet
        Try
            dsNuevo = New DataSet()
            daGridEstado.MissingSchemaAction = MissingSchemaAction.AddWithKey
            daGridEstado.Fill(dsNuevo)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        ds = dsNuevo
        Dim iTotalColums As Integer = encabezados.Length
        ' VB array bounds are inclusive, so this allocates Length+1 slots and the loop leaves the
        ' last one unused.
        Dim grdTextCol(encabezados.Length) As DataGridTextBoxColumn
        Dim dc As DataColumn

        ' The table style only applies when its MappingName matches the bound table's name.
        grdDataTableStyle.MappingName = CStr(ds.Tables(0).TableName)
        grdDataTableStyle.ReadOnly = True

        grdDataGrid.DataSource = ds.Tables(0)

        For jsj As Integer = LBound(encabezados) To UBound(encabezados)
            grdTextCol(jsj) = New DataGridTextBoxColumn()
            grdTextCol(jsj).HeaderText = CStr(encabezados(jsj))
            dc = ds.Tables(0).Columns(jsj)
            grdTextCol(jsj).MappingName = CStr(dc.ColumnName)
            Try
                ' The grid width minus 56 is split evenly: a 600-wide grid with 5 headers gives
                ' (600-56)/5 = 108.8, stored as 109. Any error here is swallowed and leaves the
                ' default width.
                grdTextCol(jsj).Width = ((grdDataGrid.Width - 56) / iTotalColums)
            Catch
            End Try
            grdDataTableStyle.GridColumnStyles.Add(CType(grdTextCol(jsj), DataGridColumnStyle))
        Next jsj

        Try
            grdDataGrid.TableStyles.Clear()
            grdDataGrid.TableStyles.Add(grdDataTableStyle)
            grdDataGrid.CaptionVisible = False
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Opens and closes a throwaway connection only to test reachability; any exception reaches
    ''' Preguntas_Load, which disposes the form.
    ''' </summary>
    Private Sub ConectarSQL()
        Dim grdSqlCon As SqlConnection = New SqlConnection
        grdSqlCon.ConnectionString = [GLOBAL].CONFIG.CONN_STRING_PASS
        grdSqlCon.Open()
        grdSqlCon.Close()
    End Sub

    Private Sub Preguntas_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' bActivating limits these checks to the first activation. Only the first missing value,
        ' in the order initials, name, level, is reported.
        If bActivating = True Then
            bActivating = False
            If userInitials Is Nothing Then
                MessageBox.Show("User initials was not provided. Unable to login.", "ERROR")
                Me.Dispose()
            ElseIf userName Is Nothing Then
                MessageBox.Show("User name was not provided. Unable to login.", "ERROR")
                Me.Dispose()
            ElseIf userLevel Is Nothing Then
                MessageBox.Show("User level was not provided. Unable to login.", "ERROR")
                Me.Dispose()
            End If
        End If
    End Sub

    Private Sub NewTabla()
        Me.Width = 256
        Me.Height = 196
        Me.GroupBoxContinuar.Visible = False
    End Sub

    Private Sub Preguntas_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        NewTabla()
        Try
            ConectarSQL()
        Catch ex As Exception
            MessageBox.Show("Unable to connect to the database.")
            Me.Dispose()
            Exit Sub
        End Try
        Me.Show()
    End Sub

    Private Sub PreguntasCerradas(ByVal o As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        tsPreguntas.Close()
    End Sub
    ''' <summary>
    ''' 0 means the questions list is showing and 1 means the answers list; the grid handler uses it
    ''' to re-query the same list.
    ''' </summary>
    Private iFuente As Integer = 0
    Private bActivating As Boolean = True
    Private Sub btnContinuar1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnContinuar1.Click
        iFuente = 0

        mostrarPreguntas()
    End Sub
    Private Sub btnContinuar2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnContinuar2.Click
        iFuente = 1
        mostrarRespuestas()
    End Sub
    Private Sub btnVolver_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVolver.Click
        NewTabla()
        btnNew.Focus()
    End Sub


    ''' <summary>
    ''' Also handles btnQuit.Click. The selected index must be below the row count. The row is taken
    ''' through DefaultView, so a sorted grid yields the row that is displayed. The list is reloaded
    ''' after the dialog closes.
    ''' </summary>
    Private Sub grdDataGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDataGrid.DoubleClick, btnQuit.Click
        If ds IsNot Nothing AndAlso (ds.Tables(0).Rows.Count <> 0) AndAlso (ds.Tables(0).Rows.Count > grdDataGrid.CurrentRowIndex) Then
            Dim i As New Preguntar
            i.Fila = ds.Tables(0).DefaultView(grdDataGrid.CurrentRowIndex).Row
            i.Columnas = ds.Tables(0).Columns
            i.Editar = False
            i.AllowAnswerEdit = True
            i.userInitials = userInitials
            i.userName = userName
            i.userLevel = userLevel
            i.ShowDialog()
            If (iFuente = 0) Then
                mostrarPreguntas()
            Else
                mostrarRespuestas()
            End If
        Else
            MsgBox("No data is loaded in the grid or the maximum amount of rows is less than the selected index (error 008)")
        End If
    End Sub

    ''' <summary>
    ''' Opens Preguntar in edit mode with no row. The grid is not reloaded afterwards because the
    ''' layout is collapsed first.
    ''' </summary>
    Private Sub btnNew_Click(ByVal o As Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Dim i As New Preguntar
        NewTabla()
        i.Editar = True
        i.userInitials = userInitials
        i.userName = userName
        i.userLevel = userLevel
        i.ShowDialog()
    End Sub

    ''' <summary>
    ''' Focusing either continue button collapses the form back to its compact layout.
    ''' </summary>
    Private Sub btnContinuar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnContinuar1.GotFocus, btnContinuar2.GotFocus
        NewTabla()
    End Sub

    ''' <summary>
    ''' Escape on the main menu buttons closes the form, while Escape inside the list area (next
    ''' handler) only returns to the compact layout.
    ''' </summary>
    Private Sub Opcion_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnContinuar1.KeyDown, btnContinuar2.KeyDown, btnNew.KeyDown, btnSalir.KeyDown, btnSubjects.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub grdDataGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GroupBoxContinuar.KeyDown, grdDataGrid.KeyDown, btnVolver.KeyDown, btnQuit.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.NewTabla()
            btnNew.Focus()
        End If
    End Sub

    Private Sub btnSalir_Click(ByVal o As Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Dispose()
    End Sub

    Private Sub mostrarPreguntas()
        Dim consulta As String = "select * from FAQ_Preguntas"
        Dim iniciales As String = Nothing
        ' Users other than "tech admin" see only questions whose PREGUNTA_CATEGORIA equals their
        ' initials. If userInitials is Nothing, "" is sent, which matches only an empty category.
        ' Tech admins get the whole table with no parameter.
        If (Not userLevel = "tech admin") Then
            consulta += " where PREGUNTA_CATEGORIA = @iniciales"
            iniciales = If(userInitials, "")
        End If
        consulta += " order by PREGUNTA_CODIGO"

        CargarGrid(consulta, New String() {"Code", "Inserted By", "Date Inserted", "Category", "Question"}, iniciales)
        Me.Width = 590
        Me.Height = 428
        GroupBoxContinuar.Text = "Preguntas"
        GroupBoxContinuar.Visible = True
        GroupBoxContinuar.Focus()
    End Sub

    Private Sub mostrarRespuestas()
        ' The answers list is unfiltered and reuses the question captions, which label the first
        ' five columns of FAQ_Respuestas.
        CargarGrid("select * from FAQ_Respuestas",
            New String() {"Code", "Inserted By", "Date Inserted", "Category", "Question"})
        Me.Width = 590
        Me.Height = 428
        GroupBoxContinuar.Text = "Respuestas"
        GroupBoxContinuar.Visible = True
        GroupBoxContinuar.Focus()
    End Sub

    Private Sub btnSubjects_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSubjects.Click
        Dim frm As New frmFAQSubjects
        Me.NewTabla()
        frm.ShowDialog()
    End Sub
End Class
End Namespace
