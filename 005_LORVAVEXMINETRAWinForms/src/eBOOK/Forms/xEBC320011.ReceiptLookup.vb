' Lets the user pick a receipt from the Datos_Resultado table for the detail grid, and later turns
' the stored cell text back into that receipt's number. F4 opens a help list over the table and
' joins eight columns of the chosen row into a pipe-separated key. It writes that key into the
' focused cell and the row's Nro_Recibo into Nro_Factura. F4Buscar splits such a key back into the
' same eight columns and filters the same table to return the matching Nro_Recibo. Both methods
' need Datos_Resultado loaded first, and F4Buscar also needs oBookInfo set.
Imports DevExpress.XtraEditors.Repository
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.Forms
Partial Public Class xEBC320011
    Inherits eBookGeneralRibbonForm

    Private RepositoryItemButtonEdit1 As RepositoryItemButtonEdit
    ''' <summary>
    ''' F4Buscar only runs its query when this is set.
    ''' </summary>
    Private oBookInfo As CLS_BookInfo
    ''' <summary>
    ''' Shared by F4 and F4Buscar. It must hold the eight key columns plus Nro_Recibo.
    ''' </summary>
    Private Datos_Resultado As DataTable

    ''' <summary>
    ''' Selecciona los diferentes parámetros para la navegación en la grilla de apertura
    ''' </summary>
    Private Sub F4(ByVal oCellValueChangedEventArgs As Object)
        Dim oDataRow As DataRow
        Try

            Dim oRowF4 As DataRow
            ' The row returned here is read for the eight key columns and for Nro_Recibo below, so
            ' the help list must draw its rows from Datos_Resultado.
            oRowF4 = Funciones.ayudaF4x__CxC(Datos_Resultado, String.Empty, "1010", False, "Nro_Recibo", "Recibo", "Cuenta_Tipo_Recibo", "Recibo,Recibo de Caja y Proporcional", "Cuenta_Clase_Recibo", "Clase de Recibo", "Empresa", "Empresa", String.Empty, String.Empty, String.Empty, String.Empty)

            ' Nothing is written to the grid when no row comes back.
            If oRowF4 Is Nothing Then Exit Sub

            oDataRow = oRowF4

            ' The part order here is the order F4Buscar reads back: part 0 is Cuenta_MovRecibo and
            ' part 7 is Nombre_Usuario.
            Dim texto As String = oDataRow("Cuenta_MovRecibo").ToString.Trim & "|" & _
            oDataRow("Cuenta_Tipo_Recibo").ToString.Trim & "|" & _
            oDataRow("Cuenta_Clase_Recibo").ToString.Trim & "|" & _
            oDataRow("Empresa").ToString.Trim & "|" & _
            oDataRow("Nit_Empresa_Tiene_Activo").ToString.Trim & "|" & _
            oDataRow("Cuenta_Tercero").ToString.Trim & "|" & _
            oDataRow("Nombre_Tercero").ToString.Trim & "|" & _
            oDataRow("Nombre_Usuario").ToString.Trim

            Dim Retorna As String = oDataRow("Empresa").ToString.Trim

            Dim oListDireccion As String() = texto.Split("|"c)

            ' Every key part is kept, so the key always holds the eight columns above in the
            ' same order.
            Dim Hasta As Integer = oListDireccion.Length - 1

            Dim i As Integer = 0
            Dim buffer As String = String.Empty

            Dim Es_La_Primera As Boolean = True

            ' Rejoins the parts with one "|" between each pair and none at the ends, trimming each
            ' part again; for parts A, R, C the buffer goes "A", then "A|R", then "A|R|C".
            While i <= Hasta
                If Es_La_Primera = False Then
                    buffer = buffer + "|"
                End If

                buffer = buffer + oListDireccion(i).ToString().Trim()
                Es_La_Primera = False
                i = i + 1
            End While

            ' The parameter is typed Object, so Value is bound at run time and the object passed
            ' in must expose a writable Value.
            oCellValueChangedEventArgs.Value = buffer
            ' The key goes into whichever column has focus, and the receipt number goes into
            ' Nro_Factura on the same row.
            Me.GridView_Detalle.SetFocusedRowCellValue(Me.GridView_Detalle.FocusedColumn, buffer.ToString().Trim())
            Me.GridView_Detalle.SetFocusedRowCellValue("Nro_Factura", oDataRow("Nro_Recibo").ToString().Trim())

        Catch oException As Exception
            ' Any failure in the lookup or the grid update is shown in a message box rather than
            ' rethrown.
            System.Windows.Forms.MessageBox.Show("Durante la captura de la accion en la grilla se presento el siguiente error: " & oException.Message, String.Empty, MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk)
        End Try
    End Sub

    ''' <summary>
    ''' Esta función se encarga de sus respectivas consultas
    ''' </summary>
    Private Function F4Buscar(ByVal cod_Tercero As String) As String
        Dim buffer As String = String.Empty
        Try
            ' Without oBookInfo the query is skipped and the method returns an empty string.
            If Not oBookInfo Is Nothing Then
                Dim valorT As String = String.Empty
                Dim valorCR As String = String.Empty
                Dim valorC As String = String.Empty
                Dim valorE As String = String.Empty
                Dim valorDE As String = String.Empty
                Dim valorS As String = String.Empty
                Dim valorNT As String = String.Empty
                Dim valorNU As String = String.Empty
                ' Parts past the eighth are ignored. Missing parts stay empty, so they only match
                ' empty columns; an empty key splits into one empty part.
                Dim listPartes = cod_Tercero.Split("|"c)
                If listPartes.Length >= 1 Then valorT = listPartes(0).ToString().Trim()
                If listPartes.Length >= 2 Then valorCR = listPartes(1).ToString().Trim()
                If listPartes.Length >= 3 Then valorC = listPartes(2).ToString().Trim()
                If listPartes.Length >= 4 Then valorE = listPartes(3).ToString().Trim()
                If listPartes.Length >= 5 Then valorDE = listPartes(4).ToString().Trim()
                If listPartes.Length >= 6 Then valorS = listPartes(5).ToString().Trim()
                If listPartes.Length >= 7 Then valorNT = listPartes(6).ToString().Trim()
                If listPartes.Length >= 8 Then valorNU = listPartes(7).ToString().Trim()
                ' Single quotes are doubled so that a value such as x'y stays inside its quoted
                ' literal in the Select filter. All eight columns must match exactly.
                Dim listarow() As DataRow = Datos_Resultado.Select("Cuenta_MovRecibo='" & valorT.Replace("'", "''") & "' AND Cuenta_tipo_recibo='" & valorCR.Replace("'", "''") & "' AND Cuenta_clase_recibo='" & valorC.Replace("'", "''") & "' AND Empresa='" & valorE.Replace("'", "''") & "' AND Nit_Empresa_Tiene_Activo='" & valorDE.Replace("'", "''") & "' AND Cuenta_Tercero='" & valorS.Replace("'", "''") & "' AND Nombre_Tercero='" & valorNT.Replace("'", "''") & "' AND Nombre_Usuario='" & valorNU.Replace("'", "''") & "'")
                ' Only the first match's Nro_Recibo is returned. With no match the result stays
                ' empty.
                If Not listarow Is Nothing AndAlso listarow.Length > 0 Then
                    buffer = listarow(0)("Nro_Recibo").ToString.Trim
                End If
            End If
            Return buffer
        Catch oException As Exception
            System.Windows.Forms.MessageBox.Show("Durante el proceso de consulta de tasa se presento el siguiente error: " & oException.Message, String.Empty, MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk)
        End Try

    End Function

    Private Delegate Sub Delegado_RepositoryItemButtonEdit_ButtonClick()

End Class
End Namespace
