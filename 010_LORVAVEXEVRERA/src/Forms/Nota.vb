Option Explicit On 

Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataAccess

Namespace Forms
Partial Public Class Nota

    Private xctrl As Control
    Private xusr As CLS_USUARIO
    ''' <summary>
    ''' Empty by default, so the constructors without an index key the note by control name alone.
    ''' </summary>
    Private xIndexCtrl As String = String.Empty
    ''' <summary>
    ''' Initial text of the note box. Empty unless the constructor with a message sets it.
    ''' </summary>
    Private xMsg As String = String.Empty

#Region "Control de Formulario"

    Public Sub New(ByVal ctrl As Control)

        MyBase.New()
        Call InitializeComponent()

        Me.xctrl = ctrl
        Me.ShowInTaskbar = False

    End Sub

    Public Sub New(ByVal ctrl As Control, ByVal xusr As CLS_USUARIO)

        MyBase.New()
        Call InitializeComponent()

        Me.xctrl = ctrl
        Me.xusr = xusr
        Me.ShowInTaskbar = False

    End Sub

    Public Sub New(ByVal ctrl As Control, ByVal xusr As CLS_USUARIO, ByVal idx As String)

        MyBase.New()
        Call InitializeComponent()

        Me.xctrl = ctrl
        Me.xIndexCtrl = idx
        Me.xusr = xusr
        Me.ShowInTaskbar = False

    End Sub

    Public Sub New(ByVal ctrl As Control, ByVal msg As String)

        MyBase.New()
        Call InitializeComponent()

        Me.xctrl = ctrl
        Me.tNota.Text = msg
        Me.xMsg = msg
        Me.ShowInTaskbar = False

    End Sub

    Private Sub bCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCerrar.Click

        ' Closing also raises Disposed, but no row was changed here, so nothing is written.
        Me.Dispose(True)

    End Sub

    Private Sub Nota_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim xpk(1) As DataColumn
        Dim loc As Point
        Dim frm As Form
        Dim xLocX As Integer
        Dim xLocY As Integer

        frm = Me.xctrl.FindForm
        xLocX = frm.Location.X
        xLocY = frm.Location.Y

        loc = Me.FindLocation(Me.xctrl)
        loc.X = loc.X + xLocX
        ' Height/2 is a floating division, and the sum is rounded when stored in the Integer. For
        ' example, with the form at (100,50), the control at (20,40) within it and Height 140: X =
        ' 120, Y = 40 + 50 - 65 = 25.
        loc.Y = loc.Y + (xLocY - ((Me.Height / 2) - 5))

        Me.StartPosition = FormStartPosition.Manual
        Me.Location = loc

        Me.xsql = New CLS_DATA([GLOBAL].CONFIG.CONN_STRING_PASS)
        Me.xds = New DataSet("Nota")

        ' Only this form's notes are loaded. Apostrophes are doubled so the name stays inside the
        ' SQL literal.
        Me.xsql.SetDataAdapter_("SELECT * FROM paramnota WHERE form = '" & frm.Name.Replace("'", "''") & "'")
        Me.xsql.DataAdapter.Fill(Me.xds, "paramnota")

        If Me.xds.Tables.Count > 0 Then

            xpk(0) = Me.xds.Tables("paramnota").Columns("form")
            xpk(1) = Me.xds.Tables("paramnota").Columns("control")
            ' The composite key (form, control) lets Rows.Find work in CargarNota and
            ' bAceptar_Click. Their key arrays must list form first, then control.
            Me.xds.Tables("paramnota").PrimaryKey = xpk

        End If

        'Asigno el texto inicial del textbox
        Me.tNota.Text = Me.xMsg

        'Identificadores del formulario y control que accedo
        Me.xFormName = Me.xctrl.FindForm.Name
        ' The note key is the control name followed by the index suffix, so controls sharing a
        ' name can hold separate notes. ExisteNota_ and CargarNota build the same key.
        Me.xControl = Me.xctrl.Name & Me.xIndexCtrl

        'Cargo la nota del control que accedo
        Call Me.CargarNota()

        'Si existe usuario acceso, en caso contrario, se accede con modo desarrollador
        If Not Me.xusr Is Nothing Then

            Select Case Me.xusr.Nivel

                Case 1

                Case Else

            End Select

        End If

    End Sub

#End Region

    Private Function FindLocation(ByVal xctrl As Control) As Point

        Dim xcoorControl As New Point
        Dim xcoorParent As Point

        Try

            ' This walks up the parents until it reaches the one named like the form, adding each
            ' Location on the way back. For example, a button at (5,5) inside a panel at (10,20)
            ' gives (15,25).
            If xctrl.Parent.Name = xctrl.FindForm.Name Then

                xcoorParent = xctrl.Location
                xcoorControl.X = xcoorParent.X
                xcoorControl.Y = xcoorParent.Y

                Return xcoorControl

            End If

            xcoorControl = Me.FindLocation(xctrl.Parent)
            xcoorControl.X = xcoorControl.X + xctrl.Location.X
            xcoorControl.Y = xcoorControl.Y + xctrl.Location.Y

            Return xcoorControl

        Catch ex As Exception

            MessageBox.Show("Se produjo un error al determinar la posición del control: " + ex.Message)

        End Try

    End Function

#Region "Funciones"

    '********************************************************************************************************
    ' FECHA: 03/05/2018
    ' OBJETIVO: Determinar si existe una nota para un formulario y un control.
    ' RESULTADO: Retorna True o False en funcion del resultado.
    '********************************************************************************************************
    Public Shared Function ExisteNota_(ByVal xControl As System.Windows.Forms.Control, ByVal xIndex As String) As Boolean

        Dim xClaves(1) As String
        Dim xDatos As CLS_DATA
        Dim xDsNota As DataSet

        Try

            xClaves(0) = xControl.FindForm.Name.Trim()
            xClaves(1) = xControl.Name.Trim & xIndex

            xDatos = New CLS_DATA

            xDatos.SetConnection_([GLOBAL].CONFIG.CONN_STRING_PASS)
            xDatos.SetDataAdapter_("SELECT * FROM paramnota WHERE form = '" & xClaves(0).Replace("'", "''") & "' AND control = '" & xClaves(1).Replace("'", "''") & "'")

            xDsNota = New DataSet
            xDatos.DataAdapter.Fill(xDsNota)

            If Not xDsNota Is Nothing Then

                If xDsNota.Tables(0).Rows.Count > 0 Then

                    ' A row with empty text counts as no note. Saved text is trimmed, so a
                    ' whitespace-only note also ends up empty.
                    If xDsNota.Tables(0).Rows(0)("nota") <> String.Empty Then

                        Return True

                    End If

                End If

            End If

            Return False

        Catch ex As Exception

            ' Any failure, such as a connection error, reports False, the same as no note.
            Return False

        End Try

    End Function

#Region "Nota"

    Private xds As DataSet
    Private xsql As CLS_DATA
    Private xFormName As String
    Private xControl As String
    ''' <summary>
    ''' Decides between adding a new row and editing the found one on save. Only CargarNota sets it,
    ''' when the key is found.
    ''' </summary>
    Private xExisteRegistro As Boolean = False

    '********************************************************************************************************
    ' FECHA: 03/05/2018
    ' OBJETIVO: Cargar la nota asociada al formulario y control del sistema, en caso de existir.
    ' RESULTADO: N/A
    '********************************************************************************************************
    Private Sub CargarNota()

        Dim xDr As DataRow
        Dim xKeys(1) As String

        Try

            'Identifico el formulario y control en el cual se ha accedido al formulario de notas
            xKeys(0) = Me.xctrl.FindForm.Name.Trim
            xKeys(1) = Me.xctrl.Name.Trim + Me.xIndexCtrl

            xDr = Me.xds.Tables("paramnota").Rows.Find(xKeys)

            If Not xDr Is Nothing Then

                'Asigno la nota existente de la tabla paramnota si la hubiese
                Me.tNota.Text = xDr("nota")

                'Además, identifico si el registro existe en el sistema para determinar la forma de actualizarlo
                'posteriormente
                Me.xExisteRegistro = True

            End If

        Catch ex As Exception

            MessageBox.Show("Error mientras se cargaba la nota del control seleccionado: " & ex.Message)

        End Try

    End Sub

    '********************************************************************************************************
    ' FECHA: 03/05/2018
    ' OBJETIVO: Permitir grabar una nota para un formulario y control determinado del sistema.
    ' RESULTADO: N/A
    '********************************************************************************************************
    Private Sub bAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAceptar.Click

        Dim xDr As DataRow
        Dim xKeys(1) As String

        Try

            'Si el registro no existe en el sistema, muestra una nueva fila, en caso contrario, busca la 
            'misma en el rowcollection
            If Me.xExisteRegistro = False Then

                xDr = Me.xds.Tables("paramnota").NewRow

                xDr("form") = Me.xFormName
                xDr("control") = Me.xControl

                ' Text is trimmed before storing. The box accepts at most 600 characters.
                xDr("nota") = Me.tNota.Text.Trim

                'Agrego la fila en memoria
                Me.xds.Tables("paramnota").Rows.Add(xDr)

            Else

                xKeys(0) = Me.xFormName
                xKeys(1) = Me.xControl

                xDr = Me.xds.Tables("paramnota").Rows.Find(xKeys)

                xDr("nota") = Me.tNota.Text.Trim

            End If

            Me.tNota.Focus()
            ' Disposing raises Disposed, which runs RegistrarNota. This is the only point where
            ' the edited row reaches the database.
            Me.Dispose(True)

        Catch ex As Exception

            MessageBox.Show("Error mientras se registraba la nota del control seleccionado: " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Runs on Disposed, so every close of the window (Aceptar or Cerrar) reaches this save.
    ''' DataAdapter.Update sends only rows with pending changes, so a close without edits writes
    ''' nothing.
    ''' </summary>
    Private Sub RegistrarNota(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed

        Try

            Me.xsql.DataAdapter.Update(Me.xds.Tables("paramnota"))

            Me.xds.Tables("paramnota").AcceptChanges()

        Catch ex As Exception

            MessageBox.Show("Error mientras se registraba la nota: " & ex.Message)

        End Try

    End Sub

#End Region

#End Region

End Class
End Namespace
