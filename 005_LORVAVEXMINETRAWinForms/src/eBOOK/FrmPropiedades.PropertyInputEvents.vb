Imports LORVAVEX.MINETRA.Business.eBook
Imports LORVAVEX.MINETRA.Entities
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.Business
Imports System.ComponentModel

Namespace eBook
    Partial Public Class FrmPropiedades
        Inherits Form

#Region "Declaraciones"

        Private Nf As Boolean

#End Region

#Region "Métodos Privados"

        Private Sub MostrarColumnasOrigen(ByVal obj As Object)
            Dim dt As DataTable
            Dim dr As DataRow
            Dim dc As DataColumn

            If bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDOa.Text <> String.Empty Or bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDYa.Text <> String.Empty Or bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDUa.Text <> String.Empty Or bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDSa.Text <> String.Empty OrElse bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDTd.Text <> String.Empty Then
                If bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDOa.Text = "" Or bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDYa.Text = "" Or bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDUa.Text = "" Or bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDSa.Text = "" _
                Or bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDTd.Text = "" Then
                    MessageBox.Show("Verifique los valores para el Identificador de la Pregunta, Identificador del Formato, Identificador del tipo de formato, Identificador de Documento, Identificador de Proyecto", "eBook", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    Dim ds As New DataSet("schema")
                    dt = New DataTable("Columnas")

                    Try
                        If Wf = "SQLSERVER" Then
                            Dim dar As New SqlClient.SqlDataAdapter("select column_name Columna from INFORMATION_SCHEMA.COLUMNS where 1=2 union select top 0 " & bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDOa.Text & bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDUa.Text & bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDSa.Text & bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDYa.Text & bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDTd.Text,
                                                                    "" & Sf & "" & Uf & "" & Vf & "" & Tf)
                            ds.Tables.Add("Columnas")
                            dar.FillSchema(ds.Tables("Columnas"), SchemaType.Mapped)
                        ElseIf Wf = "SQLSERVERCE" Then

                        ElseIf Wf = "ORACLE" Then
                            Dim dar As New Odbc.OdbcDataAdapter("select column_name Columna from INFORMATION_SCHEMA.COLUMNS where 1=2 union select top 0 " & bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDOa.Text & bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDUa.Text & bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDSa.Text & bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDYa.Text & bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDTd.Text,
                                                                "" & Sf & "" & Tf & "" & Uf & "" & Vf & "")
                            ds.Tables.Add("Columnas")
                            dar.FillSchema(ds.Tables("Columnas"), SchemaType.Mapped)
                        End If

                        dt.Columns.Add("Columna")

                        For Each col As DataColumn In ds.Tables("Columnas").Columns
                            dc = col
                            dr = dt.NewRow
                            dr("Columna") = dc.ColumnName
                            dt.Rows.Add(dr)
                        Next

                        Dim Ayuda As New LORVAVEX.EVRERA.Forms.AyudaF4(dt, obj.Text.ToString, "Columna", "Columnas", String.Empty, String.Empty, String.Empty, String.Empty) With {.Text = "Columnas"}
                        Ayuda.ShowDialog()
                        dr = Ayuda.RowSelected
                        If Not dr Is Nothing Then
                            obj.Text = dr("Columna")
                            obj.Text = dr("Columna")
                        End If
                    Catch ex As Exception
                        MessageBox.Show("No se encontró la tabla de origen para el formato." & ex.Message, "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            Else
                MessageBox.Show("Verifique los valores para el Identificador de la Pregunta, Identificador del Formato, Identificador del tipo de formato, Identificador de Documento, Identificador de Proyecto", "eBook", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End Sub

        Private Sub MostrarTablasOrigen(ByVal obj As Object)
            Dim dr As DataRow
            Dim da As LORVAVEX.EVRERA.Forms.AyudaF4

            Dim objData As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(CONFIG.SystemConnectionString)
            Dim ds As New DataSet("schema")
            Try
                objData.SetDataAdapter_("select * from ")
                objData.DataAdapter.Fill(ds, "Columnas")
                da = New LORVAVEX.EVRERA.Forms.AyudaF4(ds.Tables("Columnas"), obj.Text, "Columna", "Columnas", "", "", String.Empty, String.Empty)
                da.Text = "Columnas"
                da.ShowDialog()
                dr = da.RowSelected
                If Not dr Is Nothing Then
                    obj.Text = dr("Columna")
                End If
            Catch ex As Exception
                MessageBox.Show("No se encontró la tabla de origen para el formato." & ex.Message, "Minetra", MessageBoxButtons.OK)
            End Try
        End Sub

        Private Sub MostrarValidaciones(ByVal obj As Object)
            Dim frm As New Forms.xEBC210012
            frm.ShowDialog()
            obj.Text = frm.Validacion
        End Sub

#End Region

#Region "Eventos"

        Private Sub TablaOrigen_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.F4 Then
                MostrarTablasOrigen(sender)
            End If
        End Sub

        Private Sub Columna_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.F4 Then
                Me.k(sender)
            ElseIf e.KeyCode = Keys.F1 Then
                LORVAVEX.EVRERA.Funciones.ayudaF1_(sender, "EBOOK_Propiedades_Form.htm")
            End If
        End Sub

        Private Sub ValidarValorVacio(ByVal sender As Object, ByVal e As EventArgs)
            If sender.Text = String.Empty Or sender.Text = "" Then
                sender.Text = 0
                sender.Text = 0
            End If
            If Not csv Is Nothing Then
                If csv.TipoCampo = "TextBox" And _
                    bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDIf.Tag <> "" And _
                    bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDIf.Text <> String.Empty Then
                    bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDNd.Text = ""
                    bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDNd.Enabled = False
                Else
                    bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDNd.Enabled = True
                End If
            ElseIf csw.TipoCampo = "TextBox" And _
                bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDIf.Tag <> "" And _
                bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDIf.Text <> String.Empty Then
                bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDNd.Enabled = False
            Else
                bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDNd.Enabled = True
            End If
        End Sub

        Private Sub ValidarLongitud(ByVal sender As Object, ByVal e As EventArgs)
            If csv IsNot Nothing Then
                If IsNumeric(bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDCf.Text.Trim) AndAlso csv.ID_Datos <> 0 _
                        AndAlso bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDCf.Text.Trim < csv.Longitud Then
                    MessageBox.Show("La longitud especificada en los datos no es suficiente para almacenar el " & _
                                    "valor con el que se encuentra definida la pregunta.", _
                                    "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    sender.MaxLength = csv.Longitud
                    sender.SelectAll()
                    Exit Sub
                End If
            Else
                If IsNumeric(bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDCf.Text.Trim) AndAlso csw.ID_Datos <> 0 _
                        AndAlso bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDCf.Text.Trim < csw.Longitud Then
                    MessageBox.Show("La longitud especificada en los datos no es suficiente para almacenar el " & _
                                    "valor con el que se encuentra definida la pregunta.", _
                                    "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    sender.MaxLength = csw.Longitud
                    sender.SelectAll()
                    Exit Sub
                End If
            End If
            If sender.Text = String.Empty Or sender.Text = "" Then
                sender.Text = 50
                sender.Text = 50
            End If
        End Sub

        Private Sub FrmPropiedades_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                ProcessTabKey(True)
            End If
        End Sub

        Private Sub SoloLectura_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            If Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End Sub

        Private Sub Validacion_KeyDown(ByVal obj As Object, ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.F4 Then
                MostrarValidaciones(obj)
            ElseIf e.KeyCode = Keys.F1 Then
                LORVAVEX.EVRERA.Funciones.ayudaF1_(obj, "EBOOK_Formato_Form.htm")
            End If
        End Sub

        Private Sub Validacion_Seleccionar(ByVal sender As Object, ByVal e As EventArgs)
            MostrarValidaciones(sender)
        End Sub

        Private Sub SoloLecturaValor_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            If Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End Sub

        Private Sub Valores_KeyDown(ByVal obj As Object, ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.F1 Then
                LORVAVEX.EVRERA.Funciones.ayudaF1_(obj, "EBOOK_Valores_Form.htm")
            End If

            If Not csv Is Nothing Then
                If e.KeyCode = Keys.F4 Then
                    Me.b()
                End If
            ElseIf Not csw Is Nothing Then
                If e.KeyCode = Keys.F4 Then
                    Me.c()
                End If
            End If
        End Sub

        ''' <summary>
        ''' Opciones del formato que los nombres no sean reservados para el sistema 
        ''' </summary>
        Private Sub ValidarNombre(ByVal sender As Object, ByVal e As EventArgs)
            If Nf Then
                Nf = False
                Cursor = Cursors.WaitCursor
                Try
                    If Not Xf Then
                        If Not csv Is Nothing Then
                            If Not Me.a(csv, True, sender) Then
                                ValidaNombresReservados(sender)
                            End If
                        Else
                            If Not Me.a(csw, False, sender) Then
                                ValidaNombresReservados(sender)
                            End If
                        End If
                    End If
                Catch ex As Exception
                    MessageBox.Show(String.Format("Error al modificar la pregunta." & vbCrLf & vbCrLf & "{0}", ex.Message))
                Finally
                    Nf = True
                    Cursor = Cursors.Default
                End Try
            End If
        End Sub

        Private Sub FrmPropiedades_Closing(ByVal obj As Object, ByVal e As CancelEventArgs) Handles Me.Closing
            Xf = True
        End Sub

        Private Sub GenerarIdentificadorFormato(ByVal sender As Object, ByVal e As EventArgs)
            If bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDJd.Enabled Then
                If Not Me.ag Then
                    If Not Me.bg Then
                        bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDJd.Text = Genera_Nombre(bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDGd)
                    End If
                End If
            End If
        End Sub

        Private Sub GenerarIdentificadorPregunta(ByVal sender As Object, ByVal e As EventArgs)
            If bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDcb.Enabled Then
                If Not Me.ag Then
                    If Not Me.bg Then
                        bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDcb.Text = Genera_Nombre(bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDVa)
                    End If
                End If
            End If
        End Sub

        Private Sub GenerarIdentificadorValor(ByVal sender As Object, ByVal e As EventArgs)
            If bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDLd.Enabled Then
                If Not Me.ag Then
                    If Not Me.bg Then
                        bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDLd.Text = Genera_Nombre(sender)
                    End If
                End If
            End If
        End Sub

        Private Sub GenerarIdentificadorNombre(ByVal sender As Object, ByVal e As EventArgs)
            If bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDQd.Enabled Then
                If Not Me.ag Then
                    If Not Me.bg Then
                        bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDQd.Text = Genera_Nombre(bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDOd)
                    End If
                End If
            End If
        End Sub

        Private Sub GenerarIdentificadorColumna(ByVal sender As Object, ByVal e As EventArgs)
            If bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDSd.Enabled Then
                If Not Me.ag Then
                    If Not Me.bg Then
                        bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDRd.Text = Genera_Nombre(bm7tvrsulb7suuxbdj3tekgeapz9ttdbPiDSd)
                    End If
                End If
            End If
        End Sub

        Private Sub Propiedad_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.F1 Then
                LORVAVEX.EVRERA.Funciones.ayudaF1_(sender, String.Format("EBOOK_Propiedad_{0}_Form.htm", ""))
            End If
        End Sub

        Private Sub TablaAdjuntoOrigen_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.F1 Then
                LORVAVEX.EVRERA.Funciones.ayudaF1_(sender, "EBOOK_Formato_Valor_Desarrollo_Tabla_Adjunto_Origen_Form.htm")
            End If
        End Sub

        Private Sub PosicionCadena_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.F1 Then
                LORVAVEX.EVRERA.Funciones.ayudaF1_(sender, "EBOOK_Propiedad_Posicion_Cadena_Form.htm")
            End If
        End Sub

        Private Sub PropiedadesColumna_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.F1 Then
                LORVAVEX.EVRERA.Funciones.ayudaF1_(sender, "EBOOK_Propiedades_Columna_Form.htm")
            End If
        End Sub

#End Region

    End Class

End Namespace
