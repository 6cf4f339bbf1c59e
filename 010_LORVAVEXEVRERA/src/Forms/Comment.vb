Imports System.Data.SqlClient
Namespace Forms
''' <summary>
''' Forma para mostrar los comentarios existentes 
''' en cada una de las etapas de una carta.
''' </summary>
Public Class Comment

    'Parametros Publicos que se enviaran al Formulario.
    Public qFolio As Integer
    ''' <summary>
    ''' Set these before showing the form, since Load reads qFolio.
    ''' </summary>
    Public userInitials As String

    'Variable Local.
    Private resultComment As String

#Region "Load"

    '''<summary>
    ''' Evento que se lanza al cargar el formulario.
    ''' Aqui se cargan los comentarios de cada etapa.
    ''' </summary>
    Private Sub Comment_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Se ejecuta funcion local.
        resultComment = loadComments()

        ' Se despliegan los comentarios al usuario.
        txbComentario.Text = resultComment

    End Sub

#End Region

#Region "Load Comments"

    '''<summary>
    ''' Funcion que carga los comentarios.
    ''' </summary>
    Private Function loadComments() As String

        'Variables Locales
        Dim sqlQuery As String
        Dim myTable As New DataTable
        Dim lReturnInfo As String = String.Empty
        Dim lComment As String = String.Empty
        Dim myCount As Integer
        Dim totalRows As Integer

        ' Consulta que envia la informacion del comentario seleccionado.
        sqlQuery = "EXEC [proc_DOCTOS_CHECK_COMMENT_SEL] " & qFolio & ""

        Try

            Dim myAdapter As New SqlDataAdapter(sqlQuery, _
                [GLOBAL].CONFIG.CONN_STRING_PASS)
            myAdapter.Fill(myTable)

            totalRows = myTable.Rows.Count()
            myCount = 1

            ' Numbering is 1-based and rows are 0-based: with two rows, comments 1 and 2 read rows
            ' 0 and 1. An empty result leaves the box blank.
            Do Until myCount > totalRows

                lComment = lComment + "COMENTARIO: " + CStr(myCount) + vbCrLf

                lComment = lComment & "  REVISADO POR: " & _
                           myTable.Rows(myCount - 1)("REVISADO").ToString.Trim() & "  FECHA: " & _
                           Format(myTable.Rows(myCount - 1)("FECHAREV"), "dd/MM/yyyy") & vbCrLf

                lComment = lComment & "COMENTARIO: " & _
                           myTable.Rows(myCount - 1)("COMENTARIO").ToString.Trim & vbCrLf

                myCount = myCount + 1

            Loop
            ' The text is assigned only after the whole loop, so an error part way through returns
            ' an empty string instead of partial text.
            lReturnInfo = lComment
        Catch ex As Exception

            MessageBox.Show("ERROR AL CONSULTAR COMENTARIOS : " & ex.Message)

        End Try

        Return lReturnInfo

    End Function

#End Region

#Region "Save"

    '''<summary>
    ''' Cierra el formulario sin guardar.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        Me.Dispose()

    End Sub

    '''<summary>
    ''' Guarda el comentario del usuario 
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        saveComments()
    End Sub

    ' Guarda comentario.
    Private Sub saveComments()

        'Variables Locales
        Dim sqlQuery As String

        sqlQuery = "EXEC [proc_DOCTOS_CHECK_COMMENT_SAVE] @folio, @usuario, @comentario"

        Try

            'Cambios el cursor.
            Me.Cursor = Cursors.WaitCursor

            Using myConnection As New SqlConnection([GLOBAL].CONFIG.CONN_STRING_PASS)
                Using myCommand As New SqlCommand(sqlQuery, myConnection)
                    myCommand.Parameters.AddWithValue("@folio", qFolio)
                    ' Null initials are sent as an empty string so the parameter always carries a
                    ' value.
                    myCommand.Parameters.AddWithValue("@usuario", If(userInitials, String.Empty))
                    myCommand.Parameters.AddWithValue("@comentario", txbComment.Text.Trim())
                    myConnection.Open()

                    ' A result above zero means the procedure found the comment already stored. A
                    ' null result converts to 0, so no message is shown.
                    If CInt(myCommand.ExecuteScalar()) > 0 Then

                        MessageBox.Show("El comentario ya ha sido guardado con anteriordad. Verifiquelo.")

                    End If
                End Using
            End Using

            ' The form closes after a save and also after the duplicate notice. On an error it
            ' stays open, so the typed text is kept.
            Me.Dispose()

        Catch ex As Exception
            MessageBox.Show("Ocurrió un error al registrar el comentario : " & ex.Message, Application.ProductName)

        Finally
            Me.Cursor = Cursors.Default
        End Try


    End Sub

#End Region

#Region "KeyEventHandler"

    ''' <summary>
    ''' Escape reaches this handler from any focused control because the form has KeyPreview set.
    ''' </summary>
    Private Sub Comment_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Dispose()
        End If

    End Sub

#End Region

End Class
End Namespace
