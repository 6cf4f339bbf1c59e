' Lets the user build an ordered list of comparison expressions for a task step and returns it
' through ResultString as semicolon-terminated text. On load the form fills GrdVarsUsed with the
' current module's input variables and fills GrdVarsDef with a menu of prior steps plus two fixed
' entries. It also caches the prior modules' output variables and splits any existing ResultString
' into lstCampos. Picking an input variable sets FecIni, picking a grid value or typing one sets
' FecCier, and the add button joins the two into a list entry. The caller must set taskListId,
' StepName, CurrentModuleName and the prior-module arrays before the form loads.
Imports LORVAVEX.EVRERA.Forms.Generic
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer

Namespace Welravia

Public Class SC290020
    Inherits FRM_EBook_Grl1

    ''' <summary>
    ''' Module whose "InPut" variables fill GrdVarsUsed; it is read at load time, so it must be set
    ''' before the form is shown.
    ''' </summary>
    Public CurrentModuleName As String
    Dim Pasar As Boolean = False
    Dim Regresar As Boolean = False
    Dim Seleccionado As Boolean = False
    ''' <summary>
    ''' Passed to GetPriorModuleVars to fetch the cached output rows. Grid row i of
    ''' PriorModuleDescriptions later filters those rows by ItemOrder i + 1.
    ''' </summary>
    Public PriorModuleNames As String()
    Public PriorModuleDescriptions As String()

#Region "Variables generales"
    ''' <summary>
    ''' Left and right halves of the expression being built: FecIni comes from GrdVarsUsed, and
    ''' FecCier comes from GrdVarsDef or txtVarListado. Both are cleared after each successful add.
    ''' </summary>
    Dim FecIni As String = String.Empty
    Dim FecCier As String = String.Empty
    Public taskListId As String

#End Region

    Private m_TaskList As CLS_TaskList


    Public itemId As String

    Public itemOrder As String

    ''' <summary>
    ''' Works in both directions: on load it is split into lstCampos, and on accept it is rebuilt
    ''' from lstCampos. Cancel leaves it as the caller passed it.
    ''' </summary>
    Public ResultString As String

    Public StepName As String

    ''' <summary>
    ''' 0 while GrdVarsDef shows the step menu, 1 once a step's variables are shown. SeleccionarPaso
    ''' branches on it and btnPasosPrevios resets it.
    ''' </summary>
    Private m_PasoInicial As Integer = 0

    ' Guarda el resultado de los pasos previos que regresaron un valor
    Private m_PreviousResults As DataTable

    ''' <summary>
    ''' Text of the two fixed rows that follow the prior steps. SeleccionarPaso compares the
    ''' selected row's TaskName with m_TituloLista to choose which table to load.
    ''' </summary>
    Private m_TituloLista As String = "Listado de pacientes"
    Private m_TituloDetalle As String = "Detalle de los seguimientos"

#Region "Procedimiento inicial"

    Private Sub SC290020_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CambiarValores()
    End Sub
#End Region

#Region "Declaración de campos y modificar valores por defecto"

    Private Sub CambiarValores()

        ' taskListId is converted before the Try, so non-numeric text raises an error that the
        ' message box below does not report.
        m_TaskList = New CLS_TaskList(CInt(taskListId))

        Me.Text &= " " & Me.StepName

        Try
            Me.grpArea2.Text = "Generación del Contrato " & Me.StepName


            ' CargarVariablesModificados must run before any step is picked, because
            ' CargarVariablesResueltas filters the table it caches.
            Me.CargarVariablesUsadas()

            Me.CargarPasosPrevios()

            Me.CargarVariablesModificados()

            Me.CargarVariablesFinales()

        Catch ex As Exception
            MessageBox.Show("Problemas en la carga de la forma. Mensaje de error: " & vbLf & ex.Message & vbLf & ex.StackTrace)
        End Try

    End Sub

    Private Sub CargarVariablesFinales()

        ' Empty pieces are skipped, so the trailing semicolon written by TerminarOperacion adds no
        ' blank entry; "A;B;" gives A and B.
        If ResultString IsNot Nothing Then
            Dim Valores As String()
            Valores = ResultString.Split(";"c)
            Dim s As Integer
            For s = 1 To Valores.Length
                If Valores(s - 1).Length > 0 Then
                    lstCampos.Items.Add(Valores(s - 1))
                End If
            Next
        End If

    End Sub

    Private Sub CargarVariablesModificados()

        Dim TablaVariables As DataTable = CLS_TaskList.GetPriorModuleVars(Me.PriorModuleNames, "OutPut")

        m_PreviousResults = TablaVariables


    End Sub

    Private Sub CargarPasosPrevios()

        Dim TablaPasos As DataTable
        Dim iPaso As Integer
        ' UserName holds a 1-based step number and TaskName the description. With three
        ' descriptions, rows 0-2 are steps and rows 3 and 4 are the fixed titles with a blank
        ' number.
        Dim Columna As DataColumn = New DataColumn("UserName")
        TablaPasos = New DataTable("Users")
        TablaPasos.Columns.Add(Columna)
        Columna = New DataColumn("TaskName")
        TablaPasos.Columns.Add(Columna)

        Dim Fila As DataRow
        If Me.PriorModuleDescriptions IsNot Nothing Then
            For iPaso = 1 To Me.PriorModuleDescriptions.Length
                Fila = TablaPasos.NewRow
                Fila("UserName") = iPaso
                Fila("TaskName") = Me.PriorModuleDescriptions(iPaso - 1)
                TablaPasos.Rows.Add(Fila)
            Next
        End If

        Fila = TablaPasos.NewRow
        Fila("UserName") = String.Empty
        Fila("TaskName") = Me.m_TituloLista
        TablaPasos.Rows.Add(Fila)

        Fila = TablaPasos.NewRow
        Fila("UserName") = String.Empty
        Fila("TaskName") = Me.m_TituloDetalle
        TablaPasos.Rows.Add(Fila)

        Me.GrdVarsDef.DataSource = TablaPasos
        Me.grpArea3.Text = "Pasos previos"

    End Sub

    Private Sub CargarVariablesUsadas()

        Dim TaskVariables As DataTable = CLS_TaskList.GetModuleVars(Me.CurrentModuleName, "InPut")
        Me.GrdVarsUsed.DataSource = TaskVariables

    End Sub


    ''' <summary>
    ''' Binds every module variable to the given grid under the given table name.
    ''' </summary>
    Private Sub CargarVariablesCreados(ByVal Grid As DataGrid, ByVal TableTitle As String)

        Dim TaskVariables As DataTable = CLS_TaskList.GetAllModuleVars()
        TaskVariables.TableName = TableTitle

        Grid.DataSource = TaskVariables

    End Sub


#End Region

#Region "Evento del botón de pasos previos"

    Private Sub btnPasosPrevios_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPasosPrevios.Click
        ' Returns SeleccionarPaso to the menu stage, so the next selection picks a step rather
        ' than a value.
        Me.m_PasoInicial = 0
        Me.CargarPasosPrevios()

    End Sub

#End Region

#Region "Funciones de apoyo"

    Private Function GetValueFromDataGrid(ByVal Grid As DataGrid) As String

        ' Builds name = 'value' from the first two columns of the current row; a row "Fecha", "X"
        ' gives Fecha = 'X'. Callers check CurrentRowIndex first.
        Return Grid(Grid.CurrentRowIndex, 0) & " = '" & Grid(Grid.CurrentRowIndex, 1) & "'"

    End Function

    Private Sub MostrarValorVariable()
        Me.txtDato.Text = Me.FecIni & " AND " & Me.FecCier
    End Sub
#End Region


    Private Sub btnAgregarVarDefinida_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregarVarDefinida.Click

        'Busca las condiciones que se almacenaron
        If FecIni.Length = 0 Or FecCier.Length = 0 Then
            MessageBox.Show("No hay datos que puedan ser utilizados en alguna regla", "Expresiones lógicas", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Both halves are already formatted when they arrive here, so they nest: FecIni "A = 'B'"
        ' and FecCier "'x'" give A = 'B' = ''x''.
        Dim Orden As String = String.Format("{0} = '{1}'", Me.FecIni, Me.FecCier)
        lstCampos.Items.Add(Orden)

        'limpiar el campo de llave y valor
        FecCier = String.Empty
        FecIni = String.Empty
        txtDato.Text = String.Empty

    End Sub

    Private Sub btnSubirVariable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubirVariable.Click

        Dim IndexPrev As Integer = Me.lstCampos.SelectedIndex
        ' Index 0 is already at the top and -1 means nothing is selected; either case leaves the
        ' list unchanged.
        If IndexPrev <= 0 Then Exit Sub

        Dim NewArray(Me.lstCampos.Items.Count) As String
        Me.lstCampos.Items.CopyTo(NewArray, 0)
        Dim ValorPrevio As String = CStr(Me.lstCampos.Items(IndexPrev - 1))
        Dim TextPrev As String = NewArray(IndexPrev - 1)
        ' Swaps the selected item with the one above it and moves the selection along, so repeated
        ' clicks keep lifting the same entry.
        Me.lstCampos.Items(IndexPrev - 1) = Me.lstCampos.Items(IndexPrev)
        NewArray(IndexPrev - 1) = NewArray(IndexPrev)
        Me.lstCampos.Items(IndexPrev) = ValorPrevio
        Me.lstCampos.SelectedIndex = (IndexPrev - 1)

        NewArray(IndexPrev) = TextPrev


    End Sub

    Private Sub btnBajarVariable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBajarVariable.Click

        Dim IndexPrev As Integer = Me.lstCampos.SelectedIndex
        ' Runs only when an item is selected and it is not already the last one.
        If IndexPrev >= 0 AndAlso IndexPrev < Me.lstCampos.Items.Count - 1 Then

            Dim NewArray(Me.lstCampos.Items.Count) As String
            Me.lstCampos.Items.CopyTo(NewArray, 0)
            Dim ValorPrevio As String = CStr(Me.lstCampos.Items(IndexPrev + 1))
            Dim TextPrev As String = NewArray(IndexPrev + 1)
            ' Swaps with the item below and moves the selection down with it.
            Me.lstCampos.Items(IndexPrev + 1) = Me.lstCampos.Items(IndexPrev)
            NewArray(IndexPrev + 1) = NewArray(IndexPrev)
            Me.lstCampos.Items(IndexPrev) = ValorPrevio
            Me.lstCampos.SelectedIndex = (IndexPrev + 1)

            NewArray(IndexPrev) = TextPrev

        End If

    End Sub

    Private Sub btnQuitarVariable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitarVariable.Click

        If Me.lstCampos.SelectedIndex >= 0 Then
            Me.lstCampos.Items.RemoveAt(Me.lstCampos.SelectedIndex)
        End If

    End Sub

#Region "Botones de Aceptar y Cancelar"

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Closes without touching ResultString, so the caller keeps the value it passed in.
        Me.Dispose()
    End Sub

    Private Sub btnPasar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPasar.Click
        Me.TerminarOperacion()
    End Sub

    Private Sub TerminarOperacion()

        'Aquí se almacenan las variables finales que se van a utilizar para la ejecucion del paso

        Dim s As Integer, DatoFinal As String = String.Empty
        ' A semicolon follows every item, including the last: items A and B give "A;B;", and an
        ' empty list gives an empty string.
        For s = 1 To lstCampos.Items.Count
            DatoFinal = DatoFinal & (lstCampos.Items(s - 1) & ";")
        Next

        Me.ResultString = DatoFinal

        MessageBox.Show("Los datos se guardaron correctamente")
        Me.Dispose()

    End Sub

    Private Sub CargarVariablesLista()

        ' Used for the list-title row: shows the output variables of the fixed module named here
        ' and retitles the group box.
        Dim TaskVariables As DataTable = CLS_TaskList.GetModuleVars("SC290152", "OutPut")


        TaskVariables.TableName = "Items"

        Me.GrdVarsDef.DataSource = TaskVariables
        Me.grpArea3.Text = "Listado de pacientes"

    End Sub

    Private Sub CargarVariablesAnteriores()

        ' Used for the detail-title row: shows the "VarDefault" output variables.
        Dim TaskVariables As DataTable = CLS_TaskList.GetModuleVars("VarDefault", "OutPut")


        TaskVariables.TableName = "Items"

        Me.GrdVarsDef.DataSource = TaskVariables

        Me.grpArea3.Text = "Detalle de los seguimientos"

    End Sub

    Private Sub CargarVariablesResueltas(ByVal IndexOrder As Integer)

        ' The filter needs an ItemOrder column in the cached table. Clone copies only the schema,
        ' and each matching row is then copied value by value, so the grid shows just that step's
        ' rows.
        Dim DestArray() As DataRow = Me.m_PreviousResults.Select("ItemOrder = " & CStr(IndexOrder))
        Dim NewTable As DataTable = Me.m_PreviousResults.Clone

        Dim DataRow As DataRow
        Dim iColumn As Integer

        For iRow As Integer = 1 To DestArray.Length Step 1

            DataRow = NewTable.NewRow

            For iColumn = 1 To NewTable.Columns.Count

                DataRow(iColumn - 1) = DestArray(iRow - 1)(iColumn - 1)

            Next

            NewTable.Rows.Add(DataRow)

        Next

        NewTable.TableName = "Items"

        Me.GrdVarsDef.DataSource = NewTable

    End Sub


    Private Sub SeleccionarPaso()

        ' Typed text takes priority over any grid selection and is quoted as a literal, so abc
        ' becomes 'abc'.
        If Me.txtVarListado.Text.Trim.Length > 0 Then
            Me.FecCier = "'" & txtVarListado.Text & "'"
            Me.MostrarValorVariable()
            Exit Sub
        End If

        Dim Index As Integer
        Dim MaxIndex As Integer

        If IsNothing(Me.PriorModuleDescriptions) Then

            MaxIndex = 0

        Else

            MaxIndex = Me.PriorModuleDescriptions.Length

        End If


        If Me.m_PasoInicial = 0 Then

            Index = Me.GrdVarsDef.CurrentRowIndex

            If Index >= 0 Then

                ' Rows beyond the prior steps are the fixed title rows. With three steps, rows 3
                ' and 4 give 4 and 5, both above MaxIndex 3.
                If Index + 1 > MaxIndex Then

                    ' Column 1 is TaskName; any fixed row other than the list title loads the
                    ' detail table.
                    If Me.GrdVarsDef.Item(Index, 1).ToString = Me.m_TituloLista Then
                        Me.CargarVariablesLista()
                    Else

                        Me.CargarVariablesAnteriores()

                    End If

                    Me.m_PasoInicial = 1

                    Exit Sub
                Else

                    ' ItemOrder is 1-based, so grid row 0 selects ItemOrder 1. Index is below
                    ' MaxIndex here, so PriorModuleDescriptions is not Nothing.
                    Me.CargarVariablesResueltas(Index + 1)
                    Me.m_PasoInicial = 1
                    Me.grpArea3.Text = "Paso seleccionado: " & Me.PriorModuleDescriptions(Index)
                    Exit Sub

                End If

            End If
        Else

            ' Second stage: the selected row now holds a variable and its value, and that pair
            ' becomes the right half.
            If Me.GrdVarsDef.CurrentRowIndex >= 0 Then
                Me.FecCier = Me.GetValueFromDataGrid(Me.GrdVarsDef)

                Me.MostrarValorVariable()
            End If

        End If

    End Sub

    Private Sub btnSeleccionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionar.Click
        Me.SeleccionarPaso()
    End Sub


#End Region

    Private Sub GrdVarsDef_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrdVarsDef.DoubleClick
        Me.SeleccionarPaso()
    End Sub

    Private Sub btnVerVariable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVerVariable.Click
        Me.VerVariableDefinida()
    End Sub

    Private Sub VerVariableDefinida()
        ' Sets the left half from the selected input variable and refreshes txtDato, which shows
        ' both halves joined by AND.
        If Me.GrdVarsUsed.CurrentRowIndex >= 0 Then
            Me.FecIni = Me.GetValueFromDataGrid(Me.GrdVarsUsed)

            Me.MostrarValorVariable()
        End If
    End Sub

    Private Sub GrdVarsUsed_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrdVarsUsed.DoubleClick
        Me.VerVariableDefinida()
    End Sub

End Class
End Namespace
