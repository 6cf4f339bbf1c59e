Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Partial Public Class xBook

#Disable Warning IDE1006 ' Naming Styles
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código

    Private Shared Function ComputeAgeInYears(contexto As Object, datos As Object) As Boolean
        Dim aux As Integer
        Dim dtFecha As Date
        Try
            If CallByName(CallByName(contexto, StringTable.a(-351874200), CallType.Get), StringTable.a(-351866351), CallType.Get) IsNot Nothing Then
                dtFecha = CDate(CallByName(CallByName(CallByName(contexto, StringTable.a(-351874200), CallType.Get), StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351800784)))
                aux = CInt(Fix((DateDiff(StringTable.a(-351800828), dtFecha, Date.Now) - If(Date.Now.Day < dtFecha.Day, 1, 0)) / 12))
                CallByName(CallByName(CallByName(contexto, StringTable.a(-351874200), CallType.Get), StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351800820), aux)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format(StringTable.a(-351800807), ex.Message))
        End Try
    End Function


    Private Shared Function ApplyXmlSetting(contexto As Object, datos As Object) As Boolean
        Dim resultado As String
        Dim nombre As String
        Try


            'verifica que el loadpath de la carga de las opciones del sistema, es valido
            resultado = CallByName(CallByName(contexto, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351800711)).ToString().Trim()

            If Not String.IsNullOrEmpty(resultado) Then
                If Not FileIO.FileSystem.FileExists(resultado) Then
                    MessageBox.Show(StringTable.a(-351800757) & resultado, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    Dim oDocument As New Xml.XmlDocument
                    oDocument.Load(resultado) 'carga el nuevo archivo
                    nombre = oDocument.DocumentElement.SelectSingleNode(StringTable.a(-351800666)).InnerText
                    CallByName(CallByName(contexto, StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351800689), nombre)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format(StringTable.a(-351800603), ex.Message))
        End Try
    End Function


    Private Shared Function LaunchViewerWithCredentials(contexto As Object, datos As Object) As Boolean
        Dim OldPath As String
        Dim argumentos As String
        Try

            If CallByName(contexto, StringTable.a(-351866351), CallType.Get) IsNot Nothing Then
                OldPath = CallByName(CallByName(contexto, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351800617)).ToString().Trim()
                If Not String.IsNullOrEmpty(OldPath) Then
                    argumentos = String.Empty
                    argumentos = gUsuario.Login & StringTable.a(-351875157) & gUsuario.Password & StringTable.a(-351801047) & OldPath
                    Shell(StringTable.a(-351801085) & argumentos, 1)
                Else
                    MessageBox.Show(StringTable.a(-351801069), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format(StringTable.a(-351800914), ex.Message))
        End Try
    End Function

    Private Shared Function SyncBookValueFromDatabase(contexto As Object, datos As Object) As Boolean
        Dim sql As String
        Dim codigo As String
        Dim parte1 As String
        Dim parte2 As String
        Dim numero As Long
        Try

            If CallByName(contexto, StringTable.a(-351866351), CallType.Get) IsNot Nothing Then
                codigo = CallByName(CallByName(contexto, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351908874)).ToString().Trim()
                If Not String.IsNullOrEmpty(codigo) Then
                    parte1 = Mid(codigo, 1, 3)
                    parte2 = Mid(codigo, 5, 3)
                    numero = CLng(Mid(codigo, 9, 9))
                    sql = StringTable.a(-351800937)
                    sql = sql & StringTable.a(-351800834) & parte1.Replace("'", "''") & StringTable.a(-351801307) & parte2.Replace("'", "''") & StringTable.a(-351801339) & CStr(numero)
                    sql &= StringTable.a(-351801321)
                    Dim tabla As DataTable = SqlHelper.ExecuteDatatable(sql, CONFIG.SystemConnectionString)
                    If tabla IsNot Nothing Then
                        If tabla.Rows.Count > 0 Then
                            Dim valor As Double = 0
                            valor = CDbl(tabla.Rows(0)(StringTable.a(-351801261)))
                            CallByName(CallByName(contexto, StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351801179), valor)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format(StringTable.a(-351801162), ex.Message))
        End Try
    End Function

    Private Shared Function LoadBookDetails(contexto As Object, datos As Object) As Boolean
        Dim tabla As DataTable
        Dim infoLibro As CLS_BookInfo
        Dim nombreLibro As String
        Dim codigo As String
        Dim valor1 As String
        Dim valor2 As String
        Dim valor3 As String
        Dim valor4 As String
        Dim libro As CLS_Book
        Dim fecha1 As Date
        Dim fecha2 As Date
        Dim codigoSecundario As String
        Try

            If CallByName(contexto, StringTable.a(-351866351), CallType.Get) IsNot Nothing Then
                codigo = CallByName(CallByName(contexto, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351801115)).ToString().Trim()
                codigoSecundario = CallByName(CallByName(contexto, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351801093)).ToString().Trim()
                If Not String.IsNullOrEmpty(codigo) Then
                    nombreLibro = StringTable.a(-351801145)
                    libro = New CLS_Book()
                    infoLibro = libro.GetBook(nombreLibro)
                    If infoLibro IsNot Nothing Then
                        tabla = SqlHelper.ExecuteDatatable(StringTable.a(-351907430) & infoLibro.HeaderTableName & StringTable.a(-351801122), CONFIG.SystemConnectionString)
                        If tabla IsNot Nothing AndAlso tabla.Rows.Count > 0 Then
                            valor1 = String.Empty
                            valor2 = String.Empty
                            valor3 = String.Empty
                            valor4 = String.Empty
                            Dim valor5 As String = String.Empty
                            If CDbl(codigo) = 1 Then
                                valor1 = tabla.Rows(0)(StringTable.a(-351800689)).ToString().Trim()
                                valor2 = tabla.Rows(0)(StringTable.a(-351801093)).ToString().Trim()
                                valor3 = tabla.Rows(0)(StringTable.a(-351797447)).ToString().Trim()
                                fecha1 = CDate(tabla.Rows(0)(StringTable.a(-351797489)).ToString().Trim())
                                fecha2 = CDate(tabla.Rows(0)(StringTable.a(-351797474)).ToString().Trim())
                                valor4 = tabla.Rows(0)(StringTable.a(-351797390)).ToString().Trim()
                                valor5 = tabla.Rows(0)(StringTable.a(-351797433)).ToString().Trim()
                            End If
                            CallByName(CallByName(contexto, StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351797418), valor1)
                            CallByName(CallByName(contexto, StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351797327), valor2)
                            CallByName(CallByName(contexto, StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351797373), valor3)
                            CallByName(CallByName(contexto, StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351797489), fecha1)
                            CallByName(CallByName(contexto, StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351797474), fecha2)
                            CallByName(CallByName(contexto, StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351797390), valor4)
                            CallByName(CallByName(contexto, StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351797433), valor5)
                        End If
                    Else
                        MessageBox.Show(StringTable.a(-351797349) & nombreLibro & StringTable.a(-351797261), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Function
                    End If
                    infoLibro = Nothing
                    nombreLibro = StringTable.a(-351797716)
                    infoLibro = libro.GetBook(nombreLibro)
                    If infoLibro IsNot Nothing Then
                        Dim consulta As String = StringTable.a(-351907430) & infoLibro.HeaderTableName
                        consulta = consulta & StringTable.a(-351797760) & codigo.Replace("'", "''") & StringTable.a(-351797732) & codigoSecundario.Replace("'", "''") & StringTable.a(-351797648)
                        Dim resultado As DataTable = SqlHelper.ExecuteDatatable(consulta, CONFIG.SystemConnectionString)
                        If resultado IsNot Nothing AndAlso resultado.Rows.Count > 0 Then
                            Dim valorLibro As String = resultado.Rows(0)(StringTable.a(-351797688)).ToString().Trim()
                            CallByName(CallByName(contexto, StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351797672), valorLibro)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format(StringTable.a(-351797590), ex.Message))
        End Try
    End Function

End Class
