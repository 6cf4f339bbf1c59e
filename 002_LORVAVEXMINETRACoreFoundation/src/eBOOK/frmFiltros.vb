' Shows a small form that builds one CTRL_SELFILTRO row per filter and, on accept, writes the
' entered values back to the caller's data. Rows come from one of two sources: the CTRL_FILTRO
' controls in a panel whose prilazaPreguntar box is checked, or the rows of a variables DataTable.
' Accept writes each row's value into the "valor" column of the matching DataTable rows, then sets
' SeleccionOK and closes the form. Escape disposes the form and leaves SeleccionOK False, so the
' caller should check it before reading Variables.
Namespace eBook
Public Class frmFiltros

#Region " Variables-Objetos y Propiedades Globales "

    ''' <summary>
    ''' Rows must carry the columns variable, tipoCampo, valor, nomCorto, nomLargo and nomCampo,
    ''' because FORM_LOAD reads all of them.
    ''' </summary>
    Private _dtVariables As DataTable
    Private _pnlFiltros As Panel
    ''' <summary>
    ''' Only btnAceptar_Click sets this to True, and only after the values have been written back.
    ''' </summary>
    Private _filtroOK As Boolean

#End Region

#Region "Métodos Generador"
    ''' <summary>
    ''' With this constructor _dtVariables stays Nothing unless Variables is set later, so
    ''' EstablecerVariables has nowhere to write values.
    ''' </summary>
    Public Sub New(ByVal pnlFiltros As Panel)
        MyBase.New()
        InitializeComponent()
        _pnlFiltros = pnlFiltros
        _filtroOK = False

    End Sub
    Public Sub New(ByVal dtVARIABLES As DataTable)
        MyBase.New()
        InitializeComponent()
        _dtVariables = dtVARIABLES
        _filtroOK = False
    End Sub

#End Region

#Region "Métodos Sobrecargados"
#End Region

#Region " Métodos sin Función/Pro "

    Public Property pnlFiltros() As Panel
        Get
            Return _pnlFiltros
        End Get
        Set(ByVal Value As Panel)
            _pnlFiltros = Value
        End Set
    End Property


#End Region

#Region " Métodos con Funcion/Pro "
    Public Property Variables() As DataTable
        Get
            Return _dtVariables
        End Get
        Set(ByVal Value As DataTable)
            _dtVariables = Value
        End Set
    End Property
    Public ReadOnly Property SeleccionOK() As Boolean
        Get
            Return _filtroOK
        End Get
    End Property
    ''' <summary>
    ''' btnAceptar_Click uses this as its gate; a False result shows the required-fields message and
    ''' keeps the form open.
    ''' </summary>
    Private Function ValidaGeneral() As Boolean

        Try

            Dim result As Boolean = True

            Return result

        Catch ex As Exception

            MessageBox.Show("NAME: " & ex.TargetSite.Name _
            & vbCrLf & "MESSAGE: " & ex.Message, _
            "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Function

    ''' <summary>
    ''' The loop casts every child of pnlAreaTrabajo to CTRL_SELFILTRO. If any other control is
    ''' there, the cast fails, the error is shown and the function ends with the Integer default of
    ''' 0.
    ''' </summary>
    Private Function AreaTrabajoControlCount() As Integer
        Try
            Dim intControlCount As Integer
            For Each ctrlSelFiltro As CTRL_SELFILTRO In pnlAreaTrabajo.Controls
                intControlCount += 1
            Next
            Return intControlCount
        Catch ex As Exception
            MessageBox.Show("NAME: " & ex.TargetSite.Name _
            & vbCrLf & "MESSAGE: " & ex.Message, _
            "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub EstablecerVariables()
        Try
            Dim i As Integer

            If Not _dtVariables Is Nothing Then
                If _dtVariables.Rows.Count > 0 Then
                    For Each ctrlSeldataRow As CTRL_SELFILTRO In Me.pnlAreaTrabajo.Controls
                        ' Single quotes are doubled so a name containing an apostrophe stays a
                        ' valid filter literal. Every row with that variable name is updated, and
                        ' a name with no match returns an empty array, so nothing is written.
                        Dim drVariable() As DataRow = _dtVariables.Select("variable=" & "'" & ctrlSeldataRow.nomFiltro.Trim.Replace("'", "''") & "'", String.Empty, DataViewRowState.CurrentRows)
                        ' Date rows store the picker value as a short date string, which uses the
                        ' current culture's format. All other rows store the trimmed text.
                        If ctrlSeldataRow.tipoCampo = "datetimepicker" Then
                            For i = 0 To drVariable.Length - 1
                                drVariable(i).Item("valor") = ctrlSeldataRow.dtpFiltro.Value.ToShortDateString
                            Next
                        Else
                            For i = 0 To drVariable.Length - 1
                                drVariable(i).Item("valor") = ctrlSeldataRow.txtFiltro.Text.Trim
                            Next
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("NAME: " & ex.TargetSite.Name _
            & vbCrLf & "MESSAGE: " & ex.Message, _
            "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region " .: Área de Control de Eventos :. "

    ''' <summary>
    ''' Disposing here skips btnAceptar_Click, so no values are written and SeleccionOK stays False.
    ''' </summary>
    Private Sub FORM_KEYDOWN(ByVal Sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            MyBase.Dispose()
        End If
    End Sub

    Private Sub FORM_LOAD(ByVal Sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim drVariable As DataRow
        Try
            Dim i As Integer
            ' When both sources are set, the panel wins and the DataTable is not used to build
            ' rows.
            If Not _pnlFiltros Is Nothing Then
                For Each ctrlFiltro As CTRL_FILTRO In _pnlFiltros.Controls
                    If ctrlFiltro.prilazaPreguntar.CheckState = CheckState.Checked Then
                        Dim ctrlSeldataRow As New CTRL_SELFILTRO(pnlAreaTrabajo, ctrlFiltro, Me.barraStatus)
                        ctrlSeldataRow.addControl()
                        ' Only the last row's height is kept, so the sizing below assumes all rows
                        ' are the same height.
                        i = ctrlSeldataRow.Height
                    End If
                Next
            ElseIf Not _dtVariables Is Nothing Then
                For Each drVariable In _dtVariables.Rows
                    Dim ctrlSeldataRow As New CTRL_SELFILTRO(pnlAreaTrabajo, drVariable.Item("variable").ToString.Trim _
                                                            , drVariable.Item("tipoCampo").ToString.Trim _
                                                            , drVariable.Item("valor").ToString.Trim _
                                                            , drVariable.Item("nomCorto").ToString.Trim _
                                                            , drVariable.Item("nomLargo").ToString.Trim _
                                                            , drVariable.Item("nomCampo").ToString.Trim _
                                                            , Me.barraStatus)
                    ctrlSeldataRow.addControl()
                    i = ctrlSeldataRow.Height
                Next
            End If
            ' For example, 3 rows of height 30 give a height of 3*30+200 = 290. With no rows, i
            ' stays 0 and the height is 200.
            Me.Size = New System.Drawing.Size(Me.Size.Width, (AreaTrabajoControlCount() * i) + 200)
            Try
                ' Brings this process's window to the front. Any failure is ignored so the form
                ' still opens.
                AppActivate(System.Diagnostics.Process.GetCurrentProcess.Id)
            Catch : End Try
        Catch ex As Exception
            MessageBox.Show("NAME: " & ex.TargetSite.Name _
            & vbCrLf & "MESSAGE: " & ex.Message, _
            "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnAceptar_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
        ' Values are written before the flag is set and the form closes, so the caller sees the
        ' updated table as soon as SeleccionOK is True.
        If ValidaGeneral() Then
            EstablecerVariables()
            _filtroOK = True
            Me.Close()
        Else
            MessageBox.Show("Debe llenar todos los datos que se señalan como obligatorios y son requeridos." _
                  , "NOTA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

#End Region
End Class
End Namespace
