' Hosts a book capture control inside a DevExpress bar form and acts as its shell. The caller sets
' the book, view and document number, and the first activation hands these to the control, which
' then loads its data. Toolbar clicks and key presses go straight to the matching control
' operations. In the other direction, the control raises events that push status messages and the
' visibility and enabled state of each toolbar button back to the form. GetBarFromEnum is the
' single mapping from the control's button enum to the form's bar items, so both button-state
' handlers depend on it.
Imports DevExpress.XtraBars
Public Class xEBC110020
    ''' <summary>
    ''' Book to open. It is copied into the control only on the first activation, so it must be set
    ''' before the form is shown.
    ''' </summary>
    Public Property BookId As Integer
    ''' <summary>
    ''' Reaches the control as its TemplateId, not under a view name.
    ''' </summary>
    Public Property ViewId As Integer
    ''' <summary>
    ''' Document to open. Like BookId, it is read only once, when the control first loads.
    ''' </summary>
    Public Property DocumentNumber As Integer

#Region "Eventos"

    ''' <summary>
    ''' Load only labels the status bar item with the form's Name; data loading is left to
    ''' Activated.
    ''' </summary>
    Private Sub XEBC110020_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            FormNameBarStaticItem.Caption = Me.Name
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al cargar la forma: {0}", ex.Message), "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub XEBC110020_Activated(sender As System.Object, e As System.EventArgs) Handles MyBase.Activated
        ' Activated fires each time the form regains focus, so bStart makes the load run once. The
        ' flag is cleared before LoadData is called, so a load that throws is not retried on later
        ' activations.
        If bStart = True Then
            bStart = False
            Try
                ' The three values must be assigned before LoadData, which is the call that
                ' consumes them.
                With ctrlBookCapture
                    .BookId = Me.BookId
                    .TemplateId = Me.ViewId
                    .DocumentNumber = Me.DocumentNumber
                    .LoadData()
                End With
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al cargar los datos: {0}", ex.Message), "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Relays text raised by the control to SetProgramMessage, so the control needs no reference to
    ''' this form.
    ''' </summary>
    Private Sub ctrlBookCapture_OnSetProgramMessage(sender As Object, e As String) Handles ctrlBookCapture.OnSetProgramMessage
        Try
            SetProgramMessage(e)
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al mostrar el mensaje: {0}", ex.Message), "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub CTRL_BookCapture1_OnButtonVisibilityChange(sender As Object, e As eBOOK.CTRL_BookCapture.ButtonStatusEventArgs) Handles ctrlBookCapture.OnButtonVisibilityChange
        Try
            ' Buttons that GetBarFromEnum cannot map come back as Nothing and are ignored by the
            ' check below.
            Dim bar1 As BarButtonItem = GetBarFromEnum(e.Button)
            If bar1 Is Nothing = False Then
                ' Visible True maps to Always and False to Never; no other visibility state is
                ' used.
                bar1.Visibility = If(e.Visible, BarItemVisibility.Always, BarItemVisibility.Never)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al cambiar la visibilidad del botón: {0}", ex.Message), "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub CTRL_BookCapture1_OnButtonEnabledChange(sender As Object, e As eBOOK.CTRL_BookCapture.ButtonStatusEventArgs) Handles ctrlBookCapture.OnButtonEnabledChange
        Try
            Dim bar1 As BarButtonItem = GetBarFromEnum(e.Button)
            If bar1 Is Nothing = False Then
                ' The control's Enabled flag is copied as is onto the matched bar item.
                bar1.Enabled = e.Enabled
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al habilitar el botón: {0}", ex.Message), "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Forwards every key event the form receives to the control, which interprets its own
    ''' shortcuts.
    ''' </summary>
    Private Sub XEBC110020_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ctrlBookCapture.HotKey(e)
    End Sub

#Region "Barbuttons"

    ''' <summary>
    ''' Each toolbar handler below calls one control method and has no try/catch of its own, so
    ''' exceptions raised by these operations are not turned into the message boxes used above.
    ''' </summary>
    Private Sub Barbtn_NuevoDocumento_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Barbtn_NuevoDocumento.ItemClick
        ctrlBookCapture.NuevoDocumento()
    End Sub

    Private Sub Barbtn_BusquedaAvanzada_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Barbtn_BusquedaAvanzada.ItemClick
        ctrlBookCapture.BusquedaAvanzada()
    End Sub

    Private Sub Barbtn_GuardarDocumento_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Barbtn_GuardarDocumento.ItemClick
        ctrlBookCapture.GuardarDocumento()
        ' SavedDocument is read right after GuardarDocumento, so the notice appears only when that
        ' call reports a save. For example, a SavedDocumentNumber of 125 shows "Documento guardado
        ' con el número 125".
        If Me.ctrlBookCapture.SavedDocument = True Then
            MessageBox.Show(String.Format("Documento guardado con el número {0}", Me.ctrlBookCapture.SavedDocumentNumber), "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub Barbtn_BorrarDocumento_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Barbtn_BorrarDocumento.ItemClick
        ctrlBookCapture.BorrarDocumento()
    End Sub

    Private Sub Barbtn_ImportarDocumento_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Barbtn_ImportarDocumento.ItemClick
        ctrlBookCapture.ImportarDocumento()
    End Sub

    Private Sub Barbtn_ExportarDocumento_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Barbtn_ExportarDocumento.ItemClick
        ctrlBookCapture.ExportarDocumento()
    End Sub

    Private Sub barbtnNavigator_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barbtnNavigator.ItemClick
        ctrlBookCapture.NavegarRegistros()
    End Sub

    Private Sub Barbtn_ExportarDetallesAExcel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Barbtn_ExportarDetallesAExcel.ItemClick
        ctrlBookCapture.ExportarDetallesAExcel()
    End Sub

    Private Sub Barbtn_ImportarDetallesDesdeExcel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Barbtn_ImportarDetallesDesdeExcel.ItemClick
        ctrlBookCapture.ImportarDetallesDesdeExcel()
    End Sub

    Private Sub Barbtn_Notas_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Barbtn_Notas.ItemClick
        ctrlBookCapture.Notas()
    End Sub

    Private Sub Barbtn_Reportes_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Barbtn_Reportes.ItemClick
        ctrlBookCapture.Reportes()
    End Sub

    Private Sub Barbtn_ProcesoOpcional_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Barbtn_ProcesoOpcional.ItemClick
        ctrlBookCapture.ProcesoOpcional()
    End Sub

    Private Sub Barbtn_ListaDeTareas_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Barbtn_ListaDeTareas.ItemClick
        ctrlBookCapture.ListaDeTareas()
    End Sub

    Private Sub Barbtn_ConsultarFormulas_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Barbtn_ConsultarFormulas.ItemClick
        ctrlBookCapture.ConsultarFormulas()
    End Sub

    Private Sub Barbtn_AyudaDeTeclas_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Barbtn_AyudaDeTeclas.ItemClick
        ctrlBookCapture.AyudaDeTeclas()
    End Sub

    Private Sub Barbtn_FirmarDocumento_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Barbtn_FirmarDocumento.ItemClick
        ctrlBookCapture.FirmarDocumento()
    End Sub


#End Region

#End Region

#Region "Métodos"

    ''' <summary>
    ''' Translates the control's button enum into this form's bar item, one case per toolbar button.
    ''' </summary>
    Private Function GetBarFromEnum(Button As eBOOK.CTRL_BookCapture.ButtonStatusEventArgs.eButton) As BarButtonItem
        Select Case Button
            Case eBOOK.CTRL_BookCapture.ButtonStatusEventArgs.eButton.NUEVO_DOCUMENTO
                Return Barbtn_NuevoDocumento
            Case eBOOK.CTRL_BookCapture.ButtonStatusEventArgs.eButton.GUARDAR_DOCUMENTO
                Return Barbtn_GuardarDocumento
            Case eBOOK.CTRL_BookCapture.ButtonStatusEventArgs.eButton.BORRAR_DOCUMENTO
                Return Barbtn_BorrarDocumento
            Case eBOOK.CTRL_BookCapture.ButtonStatusEventArgs.eButton.BUSQUEDA_AVANZADA
                Return Barbtn_BusquedaAvanzada
            Case eBOOK.CTRL_BookCapture.ButtonStatusEventArgs.eButton.IMPORTAR_DOCUMENTO
                Return Barbtn_ImportarDocumento
            Case eBOOK.CTRL_BookCapture.ButtonStatusEventArgs.eButton.EXPORTAR_DOCUMENTO
                Return Barbtn_ExportarDocumento
            ' The enum member is used exactly as the control spells it and maps to
            ' barbtnNavigator.
            Case eBOOK.CTRL_BookCapture.ButtonStatusEventArgs.eButton.NAVEGAR_RESGISTROS
                Return barbtnNavigator
            Case eBOOK.CTRL_BookCapture.ButtonStatusEventArgs.eButton.EXPORTAR_DETALLES_EXCEL
                Return Barbtn_ExportarDetallesAExcel
            Case eBOOK.CTRL_BookCapture.ButtonStatusEventArgs.eButton.IMPORTAR_DETALLES_EXCEL
                Return Barbtn_ImportarDetallesDesdeExcel
            Case eBOOK.CTRL_BookCapture.ButtonStatusEventArgs.eButton.NOTAS
                Return Barbtn_Notas
            Case eBOOK.CTRL_BookCapture.ButtonStatusEventArgs.eButton.REPORTES
                Return Barbtn_Reportes
            Case eBOOK.CTRL_BookCapture.ButtonStatusEventArgs.eButton.PROCESO_OPCIONAL
                Return Barbtn_ProcesoOpcional
            Case eBOOK.CTRL_BookCapture.ButtonStatusEventArgs.eButton.LISTA_TAREAS
                Return Barbtn_ListaDeTareas
            Case eBOOK.CTRL_BookCapture.ButtonStatusEventArgs.eButton.CONSULTAR_FORMULAS
                Return Barbtn_ConsultarFormulas
            Case eBOOK.CTRL_BookCapture.ButtonStatusEventArgs.eButton.AYUDA_TECLAS
                Return Barbtn_AyudaDeTeclas
            Case eBOOK.CTRL_BookCapture.ButtonStatusEventArgs.eButton.FIRMAR_DOCUMENTO
                Return Barbtn_FirmarDocumento
        End Select
        ' Any enum value not listed above falls through to Nothing, which the callers treat as "no
        ' button to update".
        Return Nothing
    End Function

#End Region

End Class
