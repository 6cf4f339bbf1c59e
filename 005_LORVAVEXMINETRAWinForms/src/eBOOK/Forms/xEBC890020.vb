' A modal dialog for adding or editing one subset entry of an integrator configuration. On load it
' binds a lookup to the entry's SubsetKey and fills the lookup with subsets that no other entry of
' the parent configuration uses. Saving validates the lookup, copies its value and text into
' IntegratorSubsetInfo, persists it through FBAL_Projects and closes with OK. The caller must set
' IntegratorConfigInfo before showing the form; IntegratorSubsetInfo is optional and is created
' when absent.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Namespace eBOOK.Forms
Public Class xEBC890020

  Sub New()
    MyBase.New()
    InitializeComponent()
  End Sub

#Region "Objetos"
  ''' <summary>
  ''' Persists the edited subset entry when the user saves.
  ''' </summary>
  Dim FBAL_Projects As New CLS_IntegratorSubset_BAL
  Public Property IntegratorConfigInfo() As CLS_IntegratorConfig_Info
  Public Property IntegratorSubsetInfo() As CLS_IntegratorSubset_Info
#End Region

#Region "Eventos"
  Private Sub xEBC890020_Load(sender As Object, e As EventArgs) Handles Me.Load
    ' The shared bEnableEvents flag is cleared while a handler runs and restored in Finally, so
    ' events raised during the work are ignored.
    If bEnableEvents Then
      bEnableEvents = False
      Me.Cursor = Cursors.WaitCursor
      Try
        ' With no entry passed in, the form is adding a new one, and the binding in LoadControls
        ' needs an object to target.
        If IntegratorSubsetInfo Is Nothing Then
          IntegratorSubsetInfo = New CLS_IntegratorSubset_Info
        End If
        LoadControls()
      Catch ex As Exception
        MessageBox.Show(String.Format("Se produjo el siguiente error: {0}", ex.Message), My.Resources.ResourceEBook.TitleMessageApplication, MessageBoxButtons.OK, MessageBoxIcon.Warning)
      Finally
        Me.Cursor = Cursors.Default
        bEnableEvents = True
      End Try
    End If
  End Sub

  Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
    If bEnableEvents Then
      bEnableEvents = False
      Me.Cursor = Cursors.WaitCursor
      Try
        If ValidateEntries() Then
          SaveData()
          'Objs > BD
          FBAL_Projects.Save(IntegratorSubsetInfo)
          ' Setting DialogResult closes the modal dialog; when validation fails the dialog stays
          ' open.
          Me.DialogResult = DialogResult.OK
        End If
      Catch ex As Exception
        MessageBox.Show(String.Format("Error guardando los datos: {0}", ex.Message), My.Resources.ResourceEBook.TitleMessageApplication, MessageBoxButtons.OK, MessageBoxIcon.Warning)
      Finally
        Me.Cursor = Cursors.Default
        bEnableEvents = True
      End Try
    End If
  End Sub

  Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
    If bEnableEvents Then
      bEnableEvents = False
      Me.Cursor = Cursors.WaitCursor
      Try
        Me.DialogResult = DialogResult.Cancel
      Catch ex As Exception
        MessageBox.Show(String.Format("Error guardando los datos: {0}", ex.Message), My.Resources.ResourceEBook.TitleMessageApplication, MessageBoxButtons.OK, MessageBoxIcon.Warning)
      Finally
        Me.Cursor = Cursors.Default
        bEnableEvents = True
      End Try
    End If
  End Sub
#End Region

#Region "Metodos"
    Private Function ValidateEntries() As Boolean
        Try
            'Valida subset 
            If lkeSubset.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(lkeSubset.EditValue.ToString) Then
                MessageBox.Show("El subconjunto no puede estar vacío.")
                lkeSubset.Focus()
                Return False
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("Error validando los datos: {0}", ex.Message), My.Resources.ResourceEBook.TitleMessageApplication, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Nothing converts to False for a Boolean, so an error during validation also stops
            ' the save.
            Return Nothing
        End Try
    End Function

    Private Sub LoadControls()
        Try
            If IntegratorSubsetInfo IsNot Nothing Then
                ' Binding the lookup's EditValue to SubsetKey makes an existing entry show its
                ' current subset.
                lkeSubset.DataBindings.Add("EditValue", IntegratorSubsetInfo, "SubsetKey")
                Dim FTable As DataTable
                Dim BAL_Subset As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet
                FTable = BAL_Subset.GetSimpleHelpTable
                'Filtra los sub-conjuntos que ya están asignados al configurador, dejando en la lista sólo los que aún no están asignados.
                Dim subset As CLS_IntegratorSubset_Info
                ' IntegratorConfigInfo must already be set; if it is Nothing this line throws and
                ' the catch below shows the error.
                If IntegratorConfigInfo.Subsets IsNot Nothing AndAlso IntegratorConfigInfo.Subsets.Count > 0 Then
                    For Each subset In IntegratorConfigInfo.Subsets
                        ' The entry being edited keeps its own subset in the list. For example, if
                        ' the configuration holds subsets A and B and B is being edited, only A's
                        ' rows are removed.
                        If subset.SubsetKey <> IntegratorSubsetInfo.SubsetKey Then
                            Dim rds As DataRow()
                            Dim j As Integer
                            ' Select can return several rows for one key, and every matching row
                            ' is removed.
                            rds = FTable.Select(String.Format("SubsetId={0}", subset.SubsetKey))
                            If rds IsNot Nothing AndAlso rds.Length > 0 Then
                                For Each dr As DataRow In rds
                                    FTable.Rows.Remove(dr)
                                Next
                            End If
                        End If
                    Next
                End If
                With lkeSubset.Properties
                    .DataSource = FTable
                    ' The second column supplies the shown text and the third column supplies the
                    ' stored key.
                    .DisplayMember = FTable.Columns(1).ColumnName
                    .ValueMember = FTable.Columns(2).ColumnName
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error cargando las opciones: {0}", ex.Message), My.Resources.ResourceEBook.TitleMessageApplication, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub SaveData()
        Try
            'Controls > Objs
            lkeSubset.DataBindings("EditValue").BindingManagerBase.EndCurrentEdit()
            IntegratorSubsetInfo.SubsetKey = CStr(lkeSubset.EditValue)
            ' The lookup's display text is stored as the subset name, so the name matches what the
            ' user picked.
            IntegratorSubsetInfo.SubsetName = lkeSubset.Text
            ' Links the entry to its parent configuration before it is saved.
            IntegratorSubsetInfo.ConfigurationKey = IntegratorConfigInfo.Key
        Catch ex As Exception
            MessageBox.Show(String.Format("Error actualizando la revisión del contenido: {0}", ex.Message), My.Resources.ResourceEBook.TitleMessageApplication, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
#End Region

End Class
End Namespace
