Imports System.Windows.Forms
Imports System.Text
Imports LORVAVEX.EVRERA.DataAccess

Partial Public Class BookEventHandlers
    Public Shared Sub EventosNetLlenarCamposDefault(ByVal eBookForm As Object)
        Try
            If Not eBookForm Is Nothing Then
                If eBookForm.GetType.Name = "frmBook" Then
                    If eBookForm.ActiveBook.MainEntityUserControl IsNot Nothing Then
                        Dim arreglo() As String = {"C_TIPOKIT82", "C_TIPOKIT83"}
                        If eBookForm.ActualControl IsNot Nothing Then
                            If arreglo.Contains(eBookForm.ActualControl.GetType().Name) Then
                                Dim ctact = eBookForm.ActualControl
                                eBookForm.ActiveBook.MainEntityUserControl.SetItemProperty("C_TIPOKIT", ctact.Codigo)
                                eBookForm.ActiveBook.MainEntityUserControl.SetItemProperty("D_TIPOKIT", ctact.Descripcion)
                                eBookForm.ActiveBook.MainEntityUserControl.SetItemProperty("C_TIPOKIT_DEFAULT", ctact.Codigo)
                                eBookForm.ActiveBook.MainEntityUserControl.SetItemProperty("D_TIPOKIT_DEFAULT", ctact.Descripcion)
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(String.Format("{0}", ex.Message), "Eventos del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Public Shared Function combinadatosfront(ByVal eBookForm As Object, ByVal InParameters As String, ByVal OutParameters As String, ByVal ConnectionString As String) As Boolean
        Try
            If Not eBookForm Is Nothing Then
                If eBookForm.GetType.Name = "frmBook" Then
                    Dim idianta As String = eBookForm.MainEntityUserControl.GetItemProperty("C_MODELO").ToString().Trim()
                    Dim itoparmodelo As Integer
                    Dim itoparmodeloanterior As Integer
                    Dim num_rangosanterior As String
                    Dim num_rangos As String
                    If idianta <> String.Empty Then
                        Dim modeloanterior As String = eBookForm.MainEntityUserControl.GetItemProperty("C_MODELO_ANTERIOR").ToString().Trim()
                        Dim modelo As String = eBookForm.MainEntityUserControl.GetItemProperty("C_MODELO").ToString().Trim()
                        Dim topmodeloant As String = If(eBookForm.T_DATAGRID_INDIVIDUOS.T_DATAGRID.Rows.Count > 0, eBookForm.T_DATAGRID_INDIVIDUOS.T_DATAGRID.Rows(0).Cells(2).ToString(), String.Empty)
                        itoparmodeloanterior = SqlHelper.ExecuteScalar((String.Format("SELECT MAX(c_numero_modelo) FROM b_individuos where c_modelo='{0}'", modeloanterior.Replace("'", "''"))), ConnectionString)
                        itoparmodelo = SqlHelper.ExecuteScalar((String.Format("SELECT MAX(c_numero_modelo) FROM b_individuos where c_modelo='{0}'", modelo.Replace("'", "''"))), ConnectionString)
                        num_rangosanterior = (SqlHelper.ExecuteScalar(String.Format("select  b_individuos.r_concatenador_ordenes FROM b_individuos where b_individuos.c_modelo='{0}' AND b_individuos.c_numero_modelo={1}", modeloanterior.Replace("'", "''"), itoparmodeloanterior), ConnectionString)).ToString
                        num_rangos = (SqlHelper.ExecuteScalar(String.Format("select  b_individuos.r_concatenador_ordenes FROM b_individuos where b_individuos.c_modelo='{0}' AND b_individuos.c_numero_modelo={1}", modelo.Replace("'", "''"), itoparmodelo), ConnectionString)).ToString
                        Dim valorsuma As String = num_rangosanterior & "|" & num_rangos
                        eBookForm.MainEntityUserControl.SetItemProperty("C_ORDENSTXT82", valorsuma)
                    Else
                        Dim topmodelo As String = eBookForm.MainEntityUserControl.GetItemProperty("C_MODELO_ANTERIOR").ToString().Trim()
                        Dim topmodeloant As String = If(eBookForm.T_DATAGRID_INDIVIDUOS.T_DATAGRID.Rows.Count > 0, eBookForm.T_DATAGRID_INDIVIDUOS.T_DATAGRID.Rows(0).Cells(2).ToString(), String.Empty)
                        itoparmodelo = SqlHelper.ExecuteScalar((String.Format("SELECT MAX(c_numero_modelo) FROM b_individuos where c_modelo='{0}'", topmodelo.Replace("'", "''"))), ConnectionString)
                        Dim rangos As String = (SqlHelper.ExecuteScalar(String.Format("select  b_individuos.r_concatenador_ordenes FROM b_individuos where b_individuos.c_modelo='{0}' AND b_individuos.c_numero_modelo={1}", topmodelo.Replace("'", "''"), itoparmodelo), ConnectionString)).ToString
                        eBookForm.MainEntityUserControl.SetItemProperty("C_ORDENSTXT82", rangos)
                    End If
                End If
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(String.Format("{0}", ex.Message), "Eventos del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Function

    Public Shared Function insertinfdes82(ByVal eBookForm As Object, ByVal InParameters As String, ByVal ConnectionString As String) As Boolean
        Try
            Dim var_admon_reservas As String = String.Empty
            Dim var_numero_modelo As Integer
            Dim var_modelo As String = String.Empty
            Dim var_inventario As String = String.Empty
            Dim var_empresa As String = String.Empty
            Dim var_observaciones As String = String.Empty
            If eBookForm IsNot Nothing Then
                If eBookForm.GetType.Name = "frmBook" Then
                    var_admon_reservas = eBookForm.MainEntityUserControl.Id_Res_Subres.ToString()
                    If Mid(var_admon_reservas, 36).Trim() = String.Empty Then
                        var_numero_modelo = SqlHelper.ExecuteScalar("SELECT COUNT(C_NUMERO_MODELO)+1   FROM b_individuos   WHERE   b_individuos.c_inventario ='U-C-1'", ConnectionString)
                    Else
                        var_numero_modelo = Convert.ToInt32(Mid(var_admon_reservas, 36).Trim)
                    End If
                    Dim var_numero_modelos As String = var_numero_modelo
                    var_modelo = eBookForm.MainEntityUserControl.GetItemProperty("c_modelo").ToString().Trim()
                    var_inventario = eBookForm.MainEntityUserControl.GetItemProperty("c_inventario").ToString().Trim()
                    var_empresa = eBookForm.MainEntityUserControl.GetItemProperty("c_EMPRESA").ToString().Trim()
                    var_observaciones = eBookForm.MainEntityUserControl.GetItemProperty("c_observaciones").ToString().Trim()
                    Dim valores_form As String = eBookForm.MainEntityUserControl.GetItemProperty("nombreprogramsci").ToString().Trim()
                    Dim valores_form2 As String = eBookForm.MainEntityUserControl.GetItemProperty("C_MODALIDAD").ToString().Trim()

                    Dim row As Integer
                    row = SqlHelper.ExecuteScalar(String.Format("SELECT ISNULL(MAX(b_fuentes.c_codigo), 0) + 1 FROM b_fuentes").ToString(), ConnectionString)
                    Dim usuario As String = LORVAVEX.EVRERA.[GLOBAL].gUsuario.Login
                    Dim sb As New StringBuilder
                    sb.AppendFormat("DELETE FROM {0} WHERE c_numero_modelo = {1}; ", InParameters, Convert.ToInt32(var_numero_modelos))
                    sb.AppendFormat("INSERT INTO {0} (c_codigo, c_usuario, c_numero_modelo, c_modelo) VALUES ({1}, '{2}', {3}, '{4}'); ", InParameters, row, usuario.Replace("'", "''"), var_numero_modelos, var_modelo.Replace("'", "''"))
                    sb.AppendFormat("UPDATE b_individuos SET c_inventario = '{0}', c_empresa = '{1}', c_observaciones = '{2}', nombreprogramsci = '{3}', c_modalidad = '{4}' WHERE c_numero_modelo = {5}; ", var_inventario.Replace("'", "''"), var_empresa.Replace("'", "''"), var_observaciones.Replace("'", "''"), valores_form.Replace("'", "''"), valores_form2.Replace("'", "''"), var_numero_modelos)
                    sb.Append("INSERT INTO b_fuentes ")
                    sb.Append("(c_codigo, c_numero_modelo, c_usuario, c_modelo, c_inventario, c_empresa, c_observaciones, nombreprogramsci, c_modalidad) ")
                    sb.AppendFormat("VALUES ({0}, {1}, '{2}', '{3}', '{4}', '{5}', '{6}', '{7}', '{8}')", row, Convert.ToInt32(var_numero_modelos), usuario.Replace("'", "''"), var_modelo.Replace("'", "''"), var_inventario.Replace("'", "''"), var_empresa.Replace("'", "''"), var_observaciones.Replace("'", "''"), valores_form.Replace("'", "''"), valores_form2.Replace("'", "''"))
                    SqlHelper.ExecuteScalar(sb.ToString(), ConnectionString)
                    Return True
                End If
            End If

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(String.Format("{0}", ex.Message), "Eventos del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Function

    Private Shared Function SplitPrefixedTokens(ByVal text As String) As Hashtable

        Try

            Dim arrValores As String() = text.Split(CChar(" "))
            Dim arrInternos As New List(Of String)
            Dim arrExternos As New List(Of String)
            Dim arrCampos As New List(Of String)
            Dim strValue As String

            For Each strValue In arrValores

                If strValue.Contains(ControlChars.Quote) Then
                    arrInternos.Add(strValue)
                End If

                If Not strValue.Contains(ControlChars.Quote) AndAlso Not strValue.Contains("@") Then
                    arrExternos.Add(strValue)
                End If

                If strValue.Contains("@") Then
                    arrCampos.Add(strValue)
                End If

            Next

            Return BuildPrefixedTable(arrInternos, arrCampos, arrExternos)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return Nothing

    End Function

    Private Shared Function BuildPrefixedTable(ByVal arrInternos As List(Of String), ByVal arrCampos As List(Of String), ByVal arrExternos As List(Of String)) As Hashtable

        Try

            Dim htCampos As New Hashtable
            Dim strCondicional As String = String.Empty
            Dim vlRte As Integer = 0

            For Each itm As String In arrInternos
                If itm.Contains(ControlChars.Quote) Then
                    strCondicional = itm.Substring(1)
                    vlRte = strCondicional.Length
                    strCondicional = strCondicional.Substring(0, vlRte - 1)

                    htCampos("INTERNO") = String.Format("{0}", strCondicional)
                End If
            Next

            For Each itm As String In arrExternos
                If Not itm.Contains(ControlChars.Quote) AndAlso Not itm.Contains("@") AndAlso Not String.IsNullOrWhiteSpace(itm) Then
                    htCampos("COMPLEMENTO") = String.Format("{0}", itm)
                End If
            Next

            For Each itm As String In arrCampos
                If (itm.Contains("@")) Then
                    strCondicional = itm.Substring(1)
                    htCampos("CAMPO") = String.Format("{0}", strCondicional)
                End If
            Next

            Return htCampos

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Consultas", [MessageBoxButtons].OK, [MessageBoxIcon].Information)
        End Try

        Return Nothing

    End Function

End Class
