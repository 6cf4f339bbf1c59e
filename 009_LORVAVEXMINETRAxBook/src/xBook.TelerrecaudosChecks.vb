' Two shared helpers for a telerrecaudo table read late-bound sheet and table objects, and each is
' driven by the table's Grid.Tag string. The first splits the Tag into field names and starts a
' sort comparison on the sheet for each one. The second treats the Tag as a regular expression,
' optionally carrying a {MSG:...} error text, and checks the validation cell's text against it.
' Both show a dialog and return False on failure.
Imports System.Text.RegularExpressions
Imports LORVAVEX.EVRERA.Standarlib
Imports LORVAVEX.EVRERA.Engine
Imports LORVAVEX.MINETRA.Standarlib

Partial Public Class xBook

    Private Shared Function Al_Trabajar_el_Telerrecaudos(hoja As Object, tabla As Object) As Boolean
        Try
            If (tabla IsNot Nothing) AndAlso
                (tabla.Grid IsNot Nothing) AndAlso
                (Not String.IsNullOrWhiteSpace(tabla.Grid.Tag)) Then

                ' Dropping empty entries means doubled or trailing separators never produce a
                ' blank sort field.
                Dim arreglo_campos() As String = tabla.Grid.Tag.Split(New String() {WebApiDataManager.Const_Separador_Datos}, StringSplitOptions.RemoveEmptyEntries)
                Dim nombre_tabla As String = tabla.GetType.Name

                ' Only the CENTRALENTIDADES table type is sorted; other tables skip sorting and
                ' still return True.
                If nombre_tabla = clsLblTablas.CENTRALENTIDADES Then

                    If (tabla.Columna_Datos_Validar IsNot Nothing) AndAlso
                        (tabla.Columna_Datos_Validar.GetType.Name = "clsDtnCol") Then
                        Dim indice As Integer = 0
                        While indice < arreglo_campos.Length
                            Dim segundo_campo As String = arreglo_campos(indice)
                            Dim condicion_ordenar_asc As Boolean = True
                            Dim campo_ordenar As String = segundo_campo.Trim.ToUpper
                            ' A field containing the MES label sorts descending, with the label
                            ' removed from the name. When EjecutarComparar is False, every
                            ' direction is inverted, so plain fields go descending and MES fields
                            ' ascending.
                            If campo_ordenar.Contains(clsLblCampoTabla.MES) Then
                                condicion_ordenar_asc = False
                                campo_ordenar = campo_ordenar.Replace(clsLblCampoTabla.MES, String.Empty)
                            End If

                            If tabla.Columna_Datos_Validar.EjecutarComparar Then
                                hoja.Ordenamiento.Iniciar_comparacion(campo_ordenar, condicion_ordenar_asc)
                            Else
                                hoja.Ordenamiento.Iniciar_comparacion(campo_ordenar, Not condicion_ordenar_asc)
                            End If
                            indice += 1
                        End While

                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("No se encunetra activa la hoja de " & clsLblTablas.BASE_TELERRECAUDO & ". {0}", ex.Message), clsLblxBook.Titulo_Aviso, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
    End Function

    Private Shared Function validar_regex_telerrecaudos(tabla As Object) As Boolean
        Try
            If (tabla IsNot Nothing) AndAlso
                (tabla.Grid IsNot Nothing) AndAlso
                (Not String.IsNullOrWhiteSpace(tabla.Grid.Tag)) Then

                Dim patron As String = CStr(tabla.Grid.Tag)
                Dim valor As String = tabla.Columna_Datos_Validar.Celda.Text

                If Not String.IsNullOrWhiteSpace(valor) Then
                    Dim mensaje As String = String.Empty
                    ' The lazy .*? with Singleline stops at the first closing brace, even across
                    ' line breaks.
                    Dim coincidencia As Match = Regex.Match(patron, "\{MSG:.*?\}", RegexOptions.Singleline)
                    If coincidencia IsNot Nothing AndAlso coincidencia.Success Then
                        ' This drops the five characters "{MSG:" and the final "}". For example,
                        ' "{MSG:Solo dígitos}" has length 18, so Substring(5, 12) gives "Solo
                        ' dígitos".
                        mensaje = coincidencia.Value.Trim.Substring(5, coincidencia.Length - 6)
                        ' The message block is removed so that only the pattern remains for
                        ' IsMatch.
                        patron = patron.Replace(coincidencia.Value, String.Empty)
                    Else
                        mensaje = String.Format("El valor no cumple con el formato {0}", patron)
                    End If

                    Dim es_valido As Boolean = True
                    ' A malformed pattern throws here, and this inner catch reports it as a regex
                    ' error rather than a sheet error.
                    Try
                        es_valido = Regex.IsMatch(valor, patron)
                    Catch ex As Exception
                        MsgBox(String.Format("La expresión regular no es válida. {0}", ex.Message), MsgBoxStyle.OkOnly)
                        Return False
                    End Try

                    If Not es_valido Then
                        MsgBox(mensaje, MsgBoxStyle.OkOnly)
                        ' Focus returns to the table so the user can correct the rejected value.
                        tabla.Focus()
                        Return False
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            ' Any other exception, such as a missing member on the late-bound objects, is reported
            ' as the sheet not being active.
            MessageBox.Show(String.Format("No se encunetra activa la hoja de " & clsLblTablas.BASE_TELERRECAUDO & ". {0}", ex.Message))
            Return False
        End Try
    End Function

End Class
