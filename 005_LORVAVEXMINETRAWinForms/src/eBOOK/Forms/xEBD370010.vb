Imports DevExpress.XtraEditors

Imports bcParser

Imports LORVAVEX.MINETRA.CoreFoundation

Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.EntityObjects

Imports LORVAVEX.MINETRA.WinForms.Welravia

Namespace eBook.Forms
''' <summary>
''' This screen draws a visual menu over a stored background. Each stored button becomes a clickable
''' control on ClientPanel.
''' </summary>
Public Class xEBD370010
    Inherits eBookGeneralRibbonForm

#Region "Properties"


    ''' <summary>
    ''' This is created in Form_Load and serves both the background and button lookups.
    ''' </summary>
    Dim objMenuVisualBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_MenuVisualBAL

    ''' <summary>
    ''' This must be assigned before the form loads. Its Id selects both the background image and
    ''' the buttons, and if it is Nothing the load ends in the error message with an empty panel.
    ''' </summary>
    Public Property MenuVisualInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualInfo
#End Region

#Region "Public Functions"

#End Region

#Region "Private Functions"
    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().


    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Load runs this block only once per form instance, and bStart stays False even if loading
        ' fails, so reopening is the only way to retry.
        If bStart Then
            bStart = False
            ' bEnableEvents is cleared while the controls are built and is restored in Finally
            ' whether or not loading succeeds.
            If (bEnableEvents) Then
                bEnableEvents = False

                ' The wait message and cursor are always reset in Finally.
                SetProgramMessage(My.Resources.PleaseWait)

                Me.FormNameBarStaticItem.Caption = Name

                Me.Cursor = Cursors.WaitCursor

                Try

                    objMenuVisualBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_MenuVisualBAL

                    Me.MenuVisualInfo.Imagen = objMenuVisualBAL.GetImagenFondo(Me.MenuVisualInfo.Id)

                    ClientPanel.ContentImage = CLS_Image.GetImageFromByteArray(Me.MenuVisualInfo.Imagen)

                    ' This shares the Try with the background, so if fetching or decoding the
                    ' image throws, no buttons are created.
                    LoadButtons(objMenuVisualBAL.GetBotones(Me.MenuVisualInfo.Id))

                Catch ex As Exception
                    MessageBox.Show(ex.Message, My.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally

                    bEnableEvents = True

                    SetProgramMessage(String.Empty)

                    Me.Cursor = Cursors.Default

                End Try

            End If
        End If

    End Sub

    ''' <summary>
    ''' Carga los botones en el Menu Visual
    ''' </summary>
    ''' <param name="objMenuVisualBotonCollection">Collection de Objetos con la informacion de los botones a colocar</param>
    Private Function LoadButtons(objMenuVisualBotonCollection As List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo)) As Boolean
        Try

            ' A Nothing or empty list creates no controls and still returns True.
            If Not objMenuVisualBotonCollection Is Nothing Then

                If objMenuVisualBotonCollection.Count > 0 Then

                    ' Each creator catches its own errors, so one bad entry does not stop the
                    ' remaining buttons from loading.
                    For Each btn As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo In objMenuVisualBotonCollection

                        ' dependiendo del tipo de control se debe invocar a la funcion correcta de creacion de controles
                        Select Case btn.TipoBoton

                            Case CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eTipoBoton.Boton
                                CreateButton(btn)
                            Case CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eTipoBoton.Texto
                                CreateTextButton(btn)
                            Case CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eTipoBoton.Icono
                                CreateIconButton(btn)
                            ' A button type outside the three known values is skipped without a
                            ' message.
                            Case Else
                        End Select

                    Next

                End If

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format(My.Resources.ErrorCargandoControles, ex.Message))
        End Try

        ' This always returns True. Errors are reported by message box, never through the result.
        Return True

    End Function

    ''' <summary>
    ''' Crea un boton con forma de Texto
    ''' </summary>
    ''' <param name="objMenuVisualBoton">Objeto de Botones </param>
    ''' <returns>Hyperinklabel - Boton tipo link agregado</returns>
    Private Function CreateTextButton(objMenuVisualBoton As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo) As HyperLinkEdit

        ' This returns Nothing when the entry is Nothing or creation fails. LoadButtons ignores
        ' the return value.
        Try

            If Not objMenuVisualBoton Is Nothing Then

                With objMenuVisualBoton

                    Dim lnkControl As New HyperLinkEdit

                    ' The coordinates are relative to ClientPanel, not the form, because the
                    ' control is added to the panel.
                    lnkControl.Location = New Point(.CoordenadaX, .CoordenadaY)
                    lnkControl.AutoSize = True
                    lnkControl.Font = New Font("Arial", 18)
                    lnkControl.Text = .Nombre
                    lnkControl.BackColor = Color.Transparent

                    ' ButtonControlClick reads the entry back from Tag, so Tag must keep holding
                    ' the CLS_MenuVisualBotonInfo.
                    lnkControl.Tag = objMenuVisualBoton

                    lnkControl.BringToFront() 'Trae el control al FRENTE (Hacia arriba de la ventana)

                    Me.ClientPanel.Controls.Add(lnkControl)

                    ' All three control types share this handler, which identifies the clicked
                    ' item through Tag.
                    AddHandler lnkControl.Click, AddressOf ButtonControlClick

                    Return lnkControl

                End With

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format(My.Resources.ErrorCreandoBotonTexto, ex.Message))
        End Try

    End Function

    ''' <summary>
    ''' Crea un boton con forma de Icono "Imagen"
    ''' </summary>
    ''' <param name="objMenuVisualBoton">Objeto de Botones</param>
    ''' <returns>Xtrapictureedit - Imagen a forma de boton</returns>
    Private Function CreateIconButton(objMenuVisualBoton As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo) As PictureEdit

        Try

            If Not objMenuVisualBoton Is Nothing Then

                With objMenuVisualBoton

                    Dim picControl As New PictureEdit

                    'imagen de acuerdo al colorFocoBoton
                    Select Case objMenuVisualBoton.ColorFoco

                        ' There is no Case Else. A colour outside this list leaves the image
                        ' empty, but the 24x24 control is still added and still clickable.
                        Case CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eColorFoco.Rosado
                            picControl.Image = My.Resources.ben_rosado
                        Case CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eColorFoco.Rojo
                            picControl.Image = My.Resources.ben_rojo
                        Case CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eColorFoco.Verde
                            picControl.Image = My.Resources.ben_verde
                        Case CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eColorFoco.Violeta
                            picControl.Image = My.Resources.ben_violeta
                        Case CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eColorFoco.Azul
                            picControl.Image = My.Resources.ben_azul
                        Case CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eColorFoco.Naranja
                            picControl.Image = My.Resources.ben_naranja
                        Case CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eColorFoco.Plomo
                            picControl.Image = My.Resources.ben_plomo

                        Case CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eColorFoco.Amarillo
                            picControl.Image = My.Resources.ben_amarillo

                    End Select

                    'popieades de la imagen
                    picControl.Location = New Point(.CoordenadaX, .CoordenadaY)
                    picControl.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
                    picControl.Properties.PictureAlignment = ContentAlignment.MiddleCenter
                    ' The size is fixed at 24x24 and Zoom scales the resource image to fit,
                    ' keeping its aspect ratio.
                    picControl.Size = New Size(24, 24)

                    picControl.Tag = objMenuVisualBoton

                    picControl.BringToFront() 'Trae el control al FRENTE (Hacia arriba de la ventana)

                    Me.ClientPanel.Controls.Add(picControl)

                    AddHandler picControl.Click, AddressOf ButtonControlClick

                    Return picControl

                End With

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format(My.Resources.ErrorCreandoBotonIcono, ex.Message))
        End Try

    End Function

    ''' <summary>
    ''' Crea un boton tipo Botón normal común
    ''' </summary>
    ''' <param name="objMenuVisualBoton">Objeto de Botones </param>
    ''' <returns>SimpleButton - Boton normal</returns>
    Private Function CreateButton(objMenuVisualBoton As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo) As SimpleButton

        Try

            If Not objMenuVisualBoton Is Nothing Then

                With objMenuVisualBoton

                    Dim btnControl As New SimpleButton

                    btnControl.Location = New Point(.CoordenadaX, .CoordenadaY)

                    btnControl.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003

                    btnControl.Text = .Nombre

                    btnControl.AutoSize = True

                    btnControl.Tag = objMenuVisualBoton

                    ' The button is sized to its text before it joins the panel.
                    btnControl.CalcBestSize()

                    btnControl.BringToFront() 'Trae el control al FRENTE (Hacia arriba de la ventana)

                    Me.ClientPanel.Controls.Add(btnControl)

                    AddHandler btnControl.Click, AddressOf ButtonControlClick

                    Return btnControl

                End With

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format(My.Resources.ErrorCreandoBoton, ex.Message))
        End Try

    End Function

    ''' <summary>
    ''' Esta función se ejecuta cuando se hace click en cualquiera de los controles de botones creados en la carga de los botones
    ''' y envía a llamar a la presentación del menú de opciones de sistema
    ''' </summary>
    ''' <param name="sender">Control Simplebutton que genera el Evento Click</param>
    ''' <param name="e">Argumetos de devento click</param>
    Private Sub ButtonControlClick(sender As System.Object, e As System.EventArgs)

        'verificar si el objeto que genera el evento tiene aun informacion 
        If sender.Tag IsNot Nothing Then

            'TOMA La información del Objeto que llamo a la funcion ButtonControlClick
            Dim menuVisualBotonInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo = sender.Tag

            'Llama al menu de opciones para extraer el menu del sistema dado el id            
            Dim info = New CoreFoundation.Welravia.BusinessLayer.CLS_MENU_FILE().GetMenuOption(menuVisualBotonInfo.IdOpcion)

            ' Only an option with Id greater than 0 is opened. Otherwise the message shows the
            ' IdOpcion that could not be resolved.
            If Not info Is Nothing AndAlso info.Id > 0 Then

                'Carga la aplicación de Menu en base al item ingresado
                Dim t = New CLS_EXEC_MENU_OPTIONS
                t.ExecuteOptionMenu(info, 0, 0)

            Else
                MessageBox.Show(String.Format(My.Resources.DumpProses, menuVisualBotonInfo.IdOpcion))
            End If

        End If

    End Sub

#End Region

End Class
End Namespace
