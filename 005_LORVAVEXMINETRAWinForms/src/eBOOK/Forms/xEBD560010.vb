' Edit dialog for one buttons-group record. On load it creates the business object, makes sure an
' entity exists and copies its key, name and description into the text boxes. Clicking the close
' button validates the input, copies it back into the entity, saves it through the business object
' and closes with an OK result. To edit an existing group, assign GroupInfo before the form loads.
' Otherwise a new empty entity is created. Errors appear as message boxes and are not passed to
' the caller.
Imports DevExpress.XtraBars
Namespace eBOOK.Forms
Public Class xEBD560010

    Private DAO_BO As CoreFoundation.eBOOK.BusinessLayer.InternalBooks.CLS_ButtonsGroup_BAL
    '''<summary>
    ''' Almacena o Recupera la Entidad involucrada en el mantenimiento
    '''</summary>
    Private _Entity As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonsGroup_Info
    Public Property GroupInfo() As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonsGroup_Info
        Get
            Return _Entity
        End Get
        Set(ByVal Value As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonsGroup_Info)
            _Entity = Value
        End Set
    End Property

    Private Sub xEBD560010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            DAO_BO = New CoreFoundation.eBOOK.BusinessLayer.InternalBooks.CLS_ButtonsGroup_BAL

            ' Only when the caller has not supplied an entity does the form start a new record.
            If GroupInfo Is Nothing Then GroupInfo = New CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonsGroup_Info
            DisplayToUI()

        Catch ex As Exception
            MessageBox.Show(String.Format(My.Resources.GeneralDialogsResources.GeneralErrorLabel, ex.Message), My.Resources.DialogsTitles.ErrorDialogTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub


    Private Sub CloseButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles CloseButtonItem.ItemClick
        ' The flag stops a second click from saving again while a save is running. Finally
        ' restores it even if validation or Save throws.
        If bEnableEvents = True Then
            bEnableEvents = False
            Try
                RibbonControl.Focus()
                ' If validation fails, the entity is left unchanged, nothing is saved and the form
                ' stays open.
                If ValidateData() Then
                    UIToDisplay()
                    DAO_BO.Save(GroupInfo)
                    DialogResult = Windows.Forms.DialogResult.OK
                    Close()
                End If
            Catch Ex As Exception
                MessageBox.Show(String.Format(My.Resources.GeneralDialogsResources.GeneralErrorLabel, Ex.Message), My.Resources.DialogsTitles.ErrorDialogTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Function ValidateData() As Boolean
        Try
            ' Each failed check focuses its text box and throws, so the Catch reports only the
            ' first problem and returns False.
            If String.IsNullOrWhiteSpace(txtClaveGrupo.Text) Then
                txtClaveGrupo.Focus()
                Throw New Exception("Debe indicar una Clave válida.")
            End If

            If String.IsNullOrWhiteSpace(txtNombreGrupo.Text) Then
                txtNombreGrupo.Focus()
                Throw New Exception("Debe indicar el nombre del grupo.")
            End If

            ' The duplicate-key lookup runs only for new groups (Id of 0 or less). For an existing
            ' group the key editor is disabled, so its key cannot collide.
            If GroupInfo.Id <= 0 Then
                If DAO_BO.GroupExists(txtClaveGrupo.Text) Then
                    txtClaveGrupo.Focus()
                    Throw New Exception(String.Format("El Grupo: '{0}' ya esta definido.", txtClaveGrupo.Text.Trim))
                End If
            End If

            Return True

        Catch Ex As Exception
            MessageBox.Show(Ex.Message, My.Resources.DialogsTitles.ErrorDialogTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End Try
    End Function

    '''<summary>
    '''Actualización de la IU desde Entidad
    '''</summary>
    Private Sub DisplayToUI()
        With GroupInfo
            txtClaveGrupo.Text = .Clave
            txtNombreGrupo.Text = .Nombre
            txtDescripcion.Text = .Descripcion
            'Si esta iniciando no se puede cambiar el grupo.
            If .Id > 0 Then
                ' Id above zero means a saved group, and ValidateData does not recheck its key, so
                ' editing it is blocked here.
                LayoutControlItem1.Enabled = False
            End If
        End With
    End Sub

    '''<summary>
    '''Actualización de la Entidad desde la IU
    '''</summary>
    Private Sub UIToDisplay()
        ' The text is stored as typed, without trimming. The duplicate message, by contrast, shows
        ' the trimmed key.
        GroupInfo.Clave = txtClaveGrupo.Text
        GroupInfo.Nombre = txtNombreGrupo.Text
        GroupInfo.Descripcion = txtDescripcion.Text
    End Sub

End Class
End Namespace
