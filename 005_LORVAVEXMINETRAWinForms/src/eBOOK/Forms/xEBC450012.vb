' Collects a name in a dialog and closes with OK only when the trimmed text in txtOldName is
' non-empty and not in the list given through NotAllowedNames. The bEnableEvents flag guards each
' handler against re-entry while it runs. The optional button only makes txtNewName editable.
Namespace eBook.Forms
Public Class xEBC450012

#Region "Declaraciones"
    Dim slist As List(Of String)

    ''' <summary>
    ''' Set this before OK is clicked. If it is Nothing or empty, any non-blank name is accepted.
    ''' </summary>
    Public WriteOnly Property NotAllowedNames As List(Of String)
        Set(value As List(Of String))
            slist = value
        End Set
    End Property

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub BtnOptional_Click(sender As Object, e As EventArgs) Handles BtnOptional.Click
        txtNewName.Properties.ReadOnly = False
    End Sub

    Private Sub xEBD500_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Runs only while bStart is True. This handler clears it, so later activations skip the
        ' setup.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                Try
                    ' Stays cleared while the handler works, so events raised meanwhile do
                    ' nothing. Finally restores it even after an error.
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor
                    Me.FormNameBarStaticItem.Caption = Me.Name
                Catch ex As Exception
                    MessageBox.Show("Error: " & ex.Message)
                Finally
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                ' Whitespace-only input such as "  " trims to empty, so the warning shows and the
                ' dialog stays open.
                If Not txtOldName.Text.Trim = String.Empty Then
                    If isValidName(txtOldName.Text.Trim) Then
                        Me.DialogResult = DialogResult.OK
                        Me.Close()
                    End If
                Else
                    MessageBox.Show("El nuevo nombre del clasificador no puede permanecer vacio!")
                    txtOldName.Focus()
                End If
            Catch ex As Exception
                MessageBox.Show("Error: " & ex.Message)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Function isValidName(name As String) As Boolean
        Try
            If name IsNot Nothing AndAlso Not name.Trim = String.Empty _
            AndAlso slist IsNot Nothing _
            AndAlso slist.Count > 0 _
            AndAlso slist.Contains(name) Then
                MessageBox.Show("Esta repitiendo un nombre para un elemento existente!")
                txtOldName.Focus()
                Return False
            End If
            Return True
        Catch ex1 As Exception
            MessageBox.Show("Error: " & ex1.Message)
        End Try
    End Function

End Class
End Namespace
