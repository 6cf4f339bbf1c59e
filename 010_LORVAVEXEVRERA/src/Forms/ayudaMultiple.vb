' A multi-select picker: the caller sets DataSource, Display and Valor before showing it, because
' Load binds the table to the checked list with those column names. The confirm handler copies the
' trimmed Valor text of each checked row into Valores and sets Seleccion to "OK". It sets "CANCEL"
' when no item or every item is checked. Either button disposes the form.
Imports System
Imports System.Data.SqlClient
Imports System.ComponentModel

Namespace Forms
Public Class ayudaMultiple

	Public Property Caption() As String
		Get
			Return mCaption
		End Get
		Set(ByVal value As String)
			mCaption = value
			' Setting the caption also changes the window title.
			Me.Text = mCaption
		End Set
	End Property

	Public Property DataSource() As DataTable
		Get
			Return mDataSource
		End Get
		Set(ByVal value As DataTable)
			mDataSource = value
		End Set
	End Property

	Public Property Display() As String
		Get
			Return mDisplay
		End Get
		Set(ByVal value As String)
			mDisplay = value
		End Set
	End Property

	Public Property Valor() As String
		Get
			Return mValor
		End Get
		Set(ByVal value As String)
			mValor = value
		End Set
	End Property

	''' <summary>
	''' Read this only when Seleccion is "OK".
	''' </summary>
	Public ReadOnly Property Valores() As Array
		Get
			Return mValores
		End Get
	End Property

	Public ReadOnly Property Seleccion() As String
		Get
			Return mSeleccion
		End Get
	End Property

	Private mDisplay, mValor, mCaption As String
	Private mDataSource As DataTable
	''' <summary>
	''' Starts empty, so closing through btnNinguno leaves it neither "OK" nor "CANCEL".
	''' </summary>
	Private mSeleccion As String = String.Empty
	Private mValores As String()

	Private Sub OK_Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

		Try
			clcRegistros.DataSource = mDataSource
			clcRegistros.DisplayMember = mDisplay
			clcRegistros.ValueMember = mValor
		Catch ex As Exception
			MessageBox.Show("ayudaMultiple -> OK_Form_Load " & ex.Message)
		End Try

	End Sub

	Private Sub AyudaMultipleForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

	End Sub

	Private Sub OK_Form_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing

	End Sub

    Private Sub OK_btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTodos.Click
        Dim i As Integer = 0
        Try
            mValores = Nothing
            Dim itemsChecked As CheckedListBox.CheckedIndexCollection = clcRegistros.CheckedIndices
            ' Example: with 5 items, checking 2 gives a 2-element array and "OK"; checking 0 or
            ' all 5 gives "CANCEL".
            If itemsChecked.Count < clcRegistros.Items.Count And itemsChecked.Count <> 0 Then
                ReDim mValores(itemsChecked.Count - 1)
                If itemsChecked.Count < mDataSource.Rows.Count Then
                    For Each item As Object In itemsChecked
                        ' Checked indices are list positions, and position n is row n only because
                        ' the list is bound directly to mDataSource.
                        mValores(i) = mDataSource.Rows(CInt(item))(mValor).ToString().Trim()
                        i += 1
                    Next
                    mSeleccion = "OK"
                Else
                    mSeleccion = "CANCEL"
                End If
            Else
                mSeleccion = "CANCEL"
            End If
            ' The caller reads Seleccion and Valores from its own reference after this.
            Me.Dispose(True)
        Catch ex As Exception
            MessageBox.Show("ayudaMultiple > btnOK_Click" & ex.Message)
        End Try
    End Sub

    Private Sub OK_btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNinguno.Click

        Me.Dispose(True)

    End Sub

End Class
End Namespace
