' Dialog that asks the user for a month and year and accepts the choice only if it is not earlier
' than the last closed period. On load, both combos are filled from the month and year lookup
' tables and default to the current date. On OK, ValidarPeriodo first calls
' ObtenerDatosBarraProgreso, which reads the journal book's header table and stores the closed
' period in MesElejido and AnioElejido. The chosen date is then compared against that period. Only
' after a successful check are MesElegido and AnioElegido set and DialogResult set to OK, so the
' caller should read them only after an OK result.
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess

Public Class frmSelecPeriod

#Region " Atributos "

    ''' <summary>
    ''' Mes
    ''' </summary>
    Private m_MesElegido As Int32
    ''' <summary>
    ''' Año
    ''' </summary>
    Private m_AnioElegido As Int32

#End Region

#Region " Propiedades "

    ''' <summary>
    ''' Holds the month the user accepted, as the numero_mes value of the chosen row; it is set only
    ''' when validation passes.
    ''' </summary>
    Public Property MesElegido() As Int32
        Get
            Return Me.m_MesElegido
        End Get
        Set(ByVal value As Int32)
            Me.m_MesElegido = value
        End Set
    End Property

    Public Property AnioElegido() As Int32
        Get
            Return Me.m_AnioElegido
        End Get
        Set(ByVal value As Int32)
            Me.m_AnioElegido = value
        End Set
    End Property

#End Region

#Region " Declarar "

    ''' <summary>
    ''' Campo que almacena el campo de identificador de libro
    ''' </summary>
    Private m_campo_id_libro As String = names.campo_id_libro

    ''' <summary>
    ''' Campo que almacena el valor del identificador de libro
    ''' </summary>
    Private m_valor_id_libro As String = names.valor_id_libro

    ''' <summary>
    ''' Campo que almacena el valor elegido para el mes
    ''' </summary>
    Private MesElejido As Int32 = 0
    ''' <summary>
    ''' Campo que almacena el valor elegido para el anio
    ''' </summary>
    Private AnioElejido As Int32 = 0

#End Region

#Region " Eventos "

    Private Sub FRMSelecPeriodo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.FormNameBarStaticItem.Caption = "Seleccione el período para el registro"
            Dim dtAnios As DataTable = New CLS_AniosBAL().GetSimpleHelpTable()
            Dim dtMeses As DataTable = New CLS_MesesBAL().GetSimpleHelpTable()

            Me.cmbAnio.DataSource = dtAnios
            Me.cmbAnio.DisplayMember = "descripcion_anio"
            Me.cmbAnio.ValueMember = "descripcion_anio"
            ' Sets the year by its displayed text, since the combo's value and display are the
            ' same column.
            Me.cmbAnio.Text = Now.Year
            Me.cmbMes.DataSource = dtMeses
            Me.cmbMes.DisplayMember = "descripcion_mes"
            Me.cmbMes.ValueMember = "numero_mes"
            ' Picks the row by position: in March this is index 2, which is March only if the
            ' month rows come in calendar order.
            Me.cmbMes.SelectedIndex = Now.Month - 1
        Catch ex As Exception
            MessageBox.Show("Problemas al cargar la pantalla." & ex.Message)
            ' The form is disposed and closed when loading fails, so the caller does not get an OK
            ' result.
            Me.Dispose()
            Me.Close()
        End Try

    End Sub

    Private Sub btnOK_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnOK.ItemClick
        Try
            ' SelectedValue is an Object and is converted to Int32 implicitly here and in the
            ' assignments below.
            If Me.ValidarPeriodo(Me.cmbMes.SelectedValue, Me.cmbAnio.SelectedValue) Then
                Me.MesElegido = Me.cmbMes.SelectedValue
                Me.AnioElegido = Me.cmbAnio.SelectedValue
                ' Setting OK is what tells the caller that the two properties now hold the
                ' accepted period.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show("Problemas al registrar el período seleccionado." & ex.Message)
        End Try
    End Sub

#End Region

#Region " Funciones "

    Private Function ValidarPeriodo(ByVal mes As Int32, ByVal anio As Int32) As Boolean
        Dim result As Boolean
        Try
            Me.ObtenerDatosBarraProgreso()
            ' If no closed header row was found, both fields are still 0 and building this date
            ' throws. The catch then shows a message and returns False, so OK leaves the form
            ' open.
            Dim FechaCierrePeriodo As New Date(Me.AnioElejido, Me.MesElejido, 1)
            ' Compares first-of-month dates. With 6-2023 as the closed period, 5-2023 is rejected
            ' and 6-2023 is accepted.
            If DateTime.Compare(New Date(anio, mes, 1), FechaCierrePeriodo) < 0 Then
                MessageBox.Show("El Período seleccionado es menor " + _
                                "qué el último período cerrado (" + Me.MesElejido.ToString().Trim() + "-" + _
                                Me.AnioElejido.ToString().Trim() + ").", String.Empty, _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            Else
                result = True
            End If
        Catch ex As Exception
            MessageBox.Show("Problemas al validar el período elegido." & ex.Message)
        End Try
        Return result
    End Function

    Private Sub ObtenerDatosBarraProgreso()
        Try
            Dim book As New CLS_Book()
            ' The closed period is always taken from the journal book's header table, whatever
            ' period is being chosen.
            Dim nombre_tabla_cabeceras As String = book.GetBook(book_ids.id_libro_diario).HeaderTableName
            Dim dtTablaCabeceras As DataTable = Nothing
            Dim consulta As String = "SELECT * FROM " + nombre_tabla_cabeceras
            dtTablaCabeceras = SqlHelper.ExecuteDatatable(consulta, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            If Not dtTablaCabeceras Is Nothing Then
                If dtTablaCabeceras.Rows.Count > 0 Then
                    ' Keeps rows whose book id matches the configured value and whose estado is
                    ' 'E'; only the first row is used, in the order the query returned them.
                    Dim rowsMes As DataRow() = dtTablaCabeceras.Select("" + Me.m_campo_id_libro + " =" + Me.m_valor_id_libro + " AND estado='E'")
                    If Not rowsMes Is Nothing Then
                        If rowsMes.Length > 0 Then
                            ' IIf evaluates both branches; a DBNull month keeps the previous
                            ' value, which is 0 on the first call.
                            Me.MesElejido = CInt((IIf((IsDBNull((rowsMes(0)("mes")))), Me.MesElejido, (rowsMes(0)("mes")))))
                        End If
                    End If
                    ' Uses the same filter as for the month, so the year comes from that same
                    ' first row.
                    Dim rowsAnio As DataRow() = dtTablaCabeceras.Select("" + Me.m_campo_id_libro + " =" + Me.m_valor_id_libro + " AND estado='E'")
                    If Not rowsAnio Is Nothing Then
                        If rowsAnio.Length > 0 Then
                            Me.AnioElejido = CInt((IIf((IsDBNull((rowsAnio(0)("anio")))), Me.AnioElejido, (rowsAnio(0)("anio")))))
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Problemas al obtener la data de la barra de progreso." & ex.Message)
        End Try
    End Sub

#End Region

End Class
