Imports LORVAVEX.MINETRA.CoreFoundation.Bloques

Namespace eBook
Partial Public Class frmInputRepPrompts

    Public Sub New(ByVal dtPrompt As DataTable, ByVal dtBooks As DataTable)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        _DtPrompts = dtPrompt
        ' The tables are only stored here. The controls are built on first activation.
        _DtBooks = dtBooks

    End Sub

    ''' <summary>
    ''' Datatable cargado con las preguntas de las entradas de datos a solicitar
    ''' </summary>
    ''' <remarks></remarks>
    Private _DtPrompts As System.Data.DataTable
    ''' <summary>
    ''' Setting this after the first activation does not rebuild controls already shown.
    ''' </summary>
    Public Property dtPrompts() As System.Data.DataTable
        Set(ByVal valor As System.Data.DataTable)
            _DtPrompts = valor
        End Set
        Get
            Return _DtPrompts
        End Get
    End Property

    ''' <summary>
    ''' Indica que el usuario selecciono un prompt
    ''' </summary>
    ''' <remarks></remarks>
    Private mSELECCIONOK As Boolean = False
    Public ReadOnly Property SELECCIONOK() As Boolean
        Get
            Return mSELECCIONOK
        End Get
    End Property


    Private mbPrimeraVez As Boolean = True
    ''' <summary>
    ''' Datatable cargado con los libros asignados al reporte seleccionado para poder imprimir
    ''' </summary>
    ''' <remarks></remarks>
    Private _DtBooks As System.Data.DataTable

    ''' <summary>
    ''' carga el formulario con el listado de libros dentro del reporte seleccionado
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmDialogBook_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            Cursor = Cursors.WaitCursor
            ' Activated fires each time the form regains focus, so this flag keeps the controls
            ' from being built twice.
            If mbPrimeraVez Then
                'Solo entra una vez 
                mbPrimeraVez = False
                If _DtPrompts IsNot Nothing AndAlso _DtPrompts.Rows.Count > 0 Then
                    'Cargar los prompts
                    Me.CargarControlesPrompts()
                    ' This must run after the controls are added because it sums their heights.
                    Me.ResizeHeight()
                Else
                    ' Closing here leaves SELECCIONOK False, so the caller sees no selection.
                    Me.Close()
                End If

            End If
        Catch err As Exception
            MessageBox.Show("Error al presentar el formulario de seleccion de libros en el metodo form_activated()" & vbCrLf & err.TargetSite.Name & "() " & err.Message, "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The cursor is restored even when loading fails.
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Evento para validar los libros seleccionados
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Me.ValidatePrompts Then
            ' This is set before Close so the caller reads True once the dialog returns. Cancel
            ' never sets it.
            mSELECCIONOK = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Validar que hayan dado un valor para los prompts 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ValidatePrompts() As Boolean
        Dim Ctrl As CTRL_REPPROMPT
        Dim CtrlSel As CTRL_SELPROMPT

        Try

            ' Every child of the panel is cast to CTRL_REPPROMPT. Any other control type throws,
            ' and validation then fails.
            For Each Ctrl In pnlAreaTrabajo.Controls
                If Ctrl.Visible Then
                    For Each CtrlSel In Ctrl.CTRL_GRPBOOK.Controls
                        If CtrlSel.Visible Then
                            ' Whitespace-only text counts as empty. Hidden fields are skipped, and
                            ' only the first empty field gets focus.
                            If CtrlSel.TXTVALUEREPPROMPT.Text.Trim = String.Empty Then
                                MessageBox.Show(Minetra.Idiomas.CLS_IDIOMA.gsbMSGVALDEFIMP, Minetra.Idiomas.CLS_IDIOMA.gsbTITULOMSGVAL, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                CtrlSel.TXTVALUEREPPROMPT.Focus()
                                Return False
                            End If
                        End If
                    Next
                End If

            Next
            Return True
        Catch ex As Exception
            MessageBox.Show("Error al validar los prompts provistos por el usuario" & vbCrLf & ex.TargetSite.Name & "() " & ex.Message, "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' metodo para crear los controles que contiene los prompts cargados para seleccionar 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CargarControlesPrompts()
        Dim iTop As Integer = 1
        Dim iTemplatePre As Integer = 0
        Dim CtrlRepPrompts As CTRL_REPPROMPT
        Dim oRowPrompt As DataRow

        Try

            If _DtPrompts IsNot Nothing AndAlso _DtPrompts.Rows.Count > 0 Then
                'Verificar si hay patrones en el reporte
                If ExisteTemplate() Then
                    ' A single prompt always gets position 1 and 0, whatever its template id.
                    If _DtPrompts.Rows.Count = 1 Then
                        'Solo existe un prompt dejarlo expandido
                        CtrlRepPrompts = New CTRL_REPPROMPT(pnlAreaTrabajo, Me.dtPrompts.Rows(0), _DtBooks, 1, 0)
                        CtrlRepPrompts.addControl()
                    Else

                        'Verificar si hay mas de una opcion
                        For Each oRowPrompt In _DtPrompts.Rows

                            ' Rows whose book template id is null or non-zero get the position of
                            ' the latest row with id 0; a row with id 0 gets 0 and becomes that
                            ' reference. For ids 0, 5, 7, 0, 9 at positions 1 to 5 the passed
                            ' values are 0, 1, 1, 0, 4. Rows before the first id 0 get 0, so row
                            ' order matters.
                            If IsDBNull(oRowPrompt(Const_BookTempID)) OrElse oRowPrompt(Const_BookTempID) <> 0 Then
                                CtrlRepPrompts = New CTRL_REPPROMPT(pnlAreaTrabajo, oRowPrompt, _DtBooks, iTop, iTemplatePre)
                            Else
                                CtrlRepPrompts = New CTRL_REPPROMPT(pnlAreaTrabajo, oRowPrompt, _DtBooks, iTop, 0)
                                iTemplatePre = iTop
                            End If
                            CtrlRepPrompts.addControl()
                            iTop += 1
                        Next
                    End If
                Else
                    For Each oRowPrompt In _DtPrompts.Rows

                        CtrlRepPrompts = New CTRL_REPPROMPT(pnlAreaTrabajo, oRowPrompt, _DtBooks, iTop, 0)
                        CtrlRepPrompts.addControl()
                        iTop += 1
                    Next
                End If


            End If
        Catch err As Exception
            MessageBox.Show("Error al cargar los controles de Prompts" & vbCrLf & err.TargetSite.Name & "() " & err.Message, "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Verificar si hay mas de un template en los prompts ya que hay que agruparlos por libro
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ExisteTemplate() As Boolean
        Dim oRowPrompt As DataRow
        Dim iTemplateActual As Integer = 0
        Try
            If _DtPrompts IsNot Nothing AndAlso _DtPrompts.Rows.Count > 0 Then

                For Each oRowPrompt In _DtPrompts.Rows

                    ' Null or non-positive ids are skipped, so the result is True when no row has
                    ' a positive id.
                    If Not IsDBNull(oRowPrompt(Const_BookTempID)) AndAlso oRowPrompt(Const_BookTempID) > 0 Then
                        ' A lookup returning 0 leaves the reference at 0, and the next row's
                        ' template becomes the reference.
                        If iTemplateActual = 0 Then
                            iTemplateActual = CLS_BLOQUE.GetTemplateFromBook(CInt(oRowPrompt(Const_BookTempID)))
                        Else
                            If iTemplateActual <> CLS_BLOQUE.GetTemplateFromBook(CInt(oRowPrompt(Const_BookTempID))) Then
                                Return False
                            End If
                        End If
                    End If
                Next

                ' An empty or missing table falls through and returns False, as does an exception.
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show("Error al verificar si existe mas de un patron de libros" & vbCrLf & ex.TargetSite.Name & "() " & ex.Message, "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Evento para cambiar su tamaño con la cantidad de prompts 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ResizeHeight()
        Dim iHeight As Integer = 0
        Dim ctrlPrompt As CTRL_REPPROMPT
        Try
            For Each ctrlPrompt In pnlAreaTrabajo.Controls
                iHeight += ctrlPrompt.Height
            Next
            ' For example, three prompt controls of 100 each give a form height of 500.
            Me.Height = iHeight + 200
        Catch ex As Exception
            MessageBox.Show("Error al ajustar el tamaño en funcion del espacio necesatio para mostrar los prompts" & vbCrLf & ex.TargetSite.Name & "() " & ex.Message, "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
End Namespace
