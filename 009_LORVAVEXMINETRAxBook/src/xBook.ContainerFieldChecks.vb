Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer
Imports System.Data
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.Funciones

Imports LORVAVEX.MINETRA.CoreFoundation.Controls
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.Procesos

Partial Public Class xBook
    Private Shared Function ValidateBookDocument(ByVal cp As Object, ByVal clave_documento As Object) As Boolean
        ValidateBookDocument = False
        Try

            Dim tabla As String = cp.ControlContainer.GetProperyValue("Tabla_Detalle").ToString().Trim

            Dim corel As String = cp.ControlContainer.GetProperyValue("Llave_Detalle").ToString().Trim

            If tabla <> String.Empty Then
                Dim d As New CLS_Book_Document(New CLS_Book().GetBook(StringTable.a(-351864213)))
                d.SetNumDocto(1)
                Dim _Id As Int32 = d.dtEnc.Rows(0)(StringTable.a(-351915834))
                Dim ds As New CLS_BookDataset(StringTable.a(-351918363), String.Format(StringTable.a(-351918672), tabla, _Id))

                If ds.HeaderTable Is Nothing Then
                    MsgBox(StringTable.a(-351918599))
                    Return False
                Else
                    If ds.HeaderTable.Rows.Count > 0 Then
                        If corel.Trim = String.Empty Then
                            cp.ControlContainer.SetProperyValue("Llave_Detalle", ds.HeaderTable.Rows(0).Item("Llave_Detalle"))
                            cp.ControlContainer.SetProperyValue("TablaOrigen", ds.HeaderTable.Rows(0).Item("TablaOrigen"))
                        End If
                        ValidateBookDocument = True
                    Else
                        MsgBox(StringTable.a(-351918599))
                        Return False
                    End If
                End If
            Else
                Return True
            End If
        Catch ex As Exception
            MsgBox(String.Format(StringTable.a(-351919065), ex.Message))

        End Try

    End Function

    Private Shared Function AcceptAll(ByVal cp As Object, ByVal clave_documento As Object) As Boolean
        Return True
    End Function

    Private Shared Function CheckDocumentCode(ByVal cp As Object, ByVal clave_documento As Object) As Boolean
        Dim resultado_datoOF As Boolean = True
        Dim Tabla As DataTable = New DataTable
        Dim idalmacen_temp As Object
        Dim idAlmacen As Integer
        Dim nombre_tabla As String

        nombre_tabla = cp.ControlContainer.GetProperyValue("Tabla").ToString().Trim


        idalmacen_temp = cp.ControlContainer.GetProperyValue("Lookup_Programacion")
        idAlmacen = 0

        If idalmacen_temp Is Nothing Then
            idAlmacen = 0
        Else
            idAlmacen = Int32.Parse(idalmacen_temp.ToString())
        End If

        If idAlmacen = 0 Then
            If nombre_tabla <> StringTable.a(-351863299) Then


                If MsgBox(String.Format(StringTable.a(-351919006)), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                    If CType(gUsuario, CLS_ELEMENTO).Nivel <> 1 Then
                        resultado_datoOF = IsOverrideAllowed(cp)
                    Else
                        resultado_datoOF = True
                    End If

                Else
                    resultado_datoOF = False
                End If
            Else
                resultado_datoOF = True

            End If

        Else
            'Si termina verificar si alguna vez ha sido generado en esta programacion
            Tabla = SqlHelper.ExecuteDatatable(String.Format(StringTable.a(-351918970), idalmacen_temp), CONFIG.SystemConnectionString)

            If Not Tabla Is Nothing Then
                If Tabla.Rows.Count > 0 Then
                    If Not IsDBNull(Tabla.Rows(0).Item(0)) Then
                        If Tabla.Rows(0).Item(0).ToString() <> nombre_tabla Then
                            If MsgBox(String.Format(StringTable.a(-351919006)), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                                If CType(gUsuario, CLS_ELEMENTO).Nivel <> 1 Then
                                    resultado_datoOF = IsOverrideAllowed(cp)
                                Else
                                    resultado_datoOF = True
                                End If
                            Else
                                resultado_datoOF = False
                            End If
                        End If
                    End If

                End If
            End If
        End If

        Return resultado_datoOF
    End Function

    Private Shared Function ValidateEncodingCounts(ByVal cp As Object, ByVal clave_documento As Object) As Boolean
        Dim lengthCampoNumerico As Integer
        Dim resultado_datoOF As Boolean = True

        Try

            Dim d As New CLS_Book_Document(New CLS_Book().GetBook(StringTable.a(-351864213)))

            d.SetNumDocto(1)
            Dim nombre_tabla As String = cp.ControlContainer.GetProperyValue(StringTable.a(-351904079)).ToString().Trim
            Dim nombre_campo As String = cp.ControlContainer.GetProperyValue(StringTable.a(-351918802)).ToString().Trim
            Dim _Numero_Entero As Int32 = cp.ControlContainer.GetProperyValue("Campo_Numerico").ToString().Trim
            Dim _ID_Campo_Num As Int32 = cp.ControlContainer.GetProperyValue("ID_Campo_Numerico").ToString().Trim
            Dim _Id_Campo_Num_Padre As Int32 = IIf(d.dtEnc.Rows(0)(StringTable.a(-351864254)).ToString().Trim() = String.Empty, 0, d.dtEnc.Rows(0)(StringTable.a(-351864254)).ToString())
            If (_ID_Campo_Num = d.dtEnc.Rows(0)(StringTable.a(-351864239))) Or (_ID_Campo_Num = _Id_Campo_Num_Padre) Then
                Dim Ultimo_Numero As Int32 = SqlHelper.ExecuteScalar(String.Format(StringTable.a(-351919314), nombre_tabla, nombre_campo), CONFIG.SystemConnectionString)
                If Ultimo_Numero = Nothing Then
                    Return True
                End If
                Ultimo_Numero = SqlHelper.ExecuteScalar(String.Format(StringTable.a(-351919183), nombre_tabla, nombre_campo), CONFIG.SystemConnectionString)
                If CallByName(CallByName(CallByName(cp, StringTable.a(-351864076), CallType.Get), StringTable.a(-351864124), CallType.Get), StringTable.a(-351863270), CallType.Get) <> String.Empty Then
                    lengthCampoNumerico = Convert.ToInt32(CallByName(CallByName(CallByName(cp, StringTable.a(-351864076), CallType.Get), StringTable.a(-351864124), CallType.Get), StringTable.a(-351863270), CallType.Get))
                End If

                If lengthCampoNumerico = Ultimo_Numero Then
                    Return True
                Else
                    MsgBox(String.Format(StringTable.a(-351919570), nombre_campo, nombre_tabla))
                    Return False
                End If

            End If
        Catch ex As Exception
            MsgBox(String.Format(StringTable.a(-351919545), ex.Message))
            resultado_datoOF = False
        End Try


        Return resultado_datoOF
    End Function

    Private Shared Function ValidateEntryCount(ByVal cp As Object, ByVal clave_documento As Object) As Boolean
        Dim nombre_campo As String
        Dim valorControl As Integer
        Dim cantidad As Integer
        Dim resultado_datoOF As Boolean = True
        Dim Tabla As DataTable = New DataTable
        Dim nombre_tabla As String = String.Empty

        Try
            nombre_campo = cp.ControlContainer.GetProperyValue(StringTable.a(-351874882)).ToString().Trim

            Tabla = SqlHelper.ExecuteDatatable(StringTable.a(-351863355), CONFIG.SystemConnectionString)

            If Not Tabla Is Nothing Then
                If Tabla.Rows.Count > 0 AndAlso Tabla.Rows(0).Item(StringTable.a(-351863669)).ToString().Trim() <> String.Empty Then
                    nombre_tabla = Tabla.Rows(0).Item(StringTable.a(-351863669)).ToString().Trim()
                End If
            End If

            cantidad = SqlHelper.ExecuteScalar(String.Format(StringTable.a(-351919426), nombre_tabla, nombre_campo), CONFIG.SystemConnectionString)
            If cantidad = 0 Then
                resultado_datoOF = True
            Else
                cantidad = SqlHelper.ExecuteScalar(String.Format(StringTable.a(-351919395), nombre_tabla, nombre_campo), CONFIG.SystemConnectionString)
                If CallByName(CallByName(CallByName(cp, StringTable.a(-351864076), CallType.Get), StringTable.a(-351864124), CallType.Get), StringTable.a(-351863270), CallType.Get) <> String.Empty Then
                    valorControl = Convert.ToInt32(CallByName(CallByName(CallByName(cp, StringTable.a(-351864076), CallType.Get), StringTable.a(-351864124), CallType.Get), StringTable.a(-351863270), CallType.Get))
                End If

                If valorControl = cantidad Then
                    resultado_datoOF = True
                Else
                    MsgBox(String.Format(StringTable.a(-351919754), nombre_campo))
                    resultado_datoOF = False
                End If
            End If
        Catch ex As Exception
            MsgBox(String.Format(StringTable.a(-351919705), ex.Message))
            resultado_datoOF = False
        End Try

        Return resultado_datoOF
    End Function

    Private Shared Function CheckRecordAndFlag(ByVal cp As Object, ByVal clave_documento As Object) As Boolean
        Dim nombre_campo As String
        Dim resultado_datoOF As Boolean = True
        Dim Tabla As DataTable = New DataTable
        Dim nombre_tabla As String = String.Empty

        Try
            nombre_campo = cp.ControlContainer.GetProperyValue(StringTable.a(-351868079)).ToString().Trim

            Tabla = SqlHelper.ExecuteDatatable(StringTable.a(-351863355), CONFIG.SystemConnectionString)

            If Not Tabla Is Nothing Then
                If Tabla.Rows.Count > 0 AndAlso Tabla.Rows(0).Item(StringTable.a(-351863669)).ToString().Trim() <> String.Empty Then
                    nombre_tabla = Tabla.Rows(0).Item(StringTable.a(-351863669)).ToString().Trim()
                End If
            End If

            If CInt(SqlHelper.ExecuteScalar(String.Format(StringTable.a(-351919715), nombre_tabla, nombre_campo), CONFIG.SystemConnectionString)) = 0 Then
                resultado_datoOF = True
            Else
                CallByName(cp.ControlContainer, StringTable.a(-351863382), CallType.Method, StringTable.a(-351868079), True)
                resultado_datoOF = True
            End If
        Catch ex As Exception
            MsgBox(String.Format(StringTable.a(-351920084), ex.Message))
        End Try

        Return resultado_datoOF
    End Function

    Public Shared Function eFact_ValidaIDAlmacen(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean
        Dim Resultado As Boolean = True
        Dim Clave_Documento As String
        Try
            Clave_Documento = String.Empty
            Dim ListaProyectos As List(Of CLS_ProjectInfo) = New CLS_Project().DeserializeProjects
            Dim PI As CLS_ProjectInfo
            Dim vlIdAlmacen As String
            For Each PI In ListaProyectos
                If PI.Id.ToString = ClientForm.ControlContainer.GetProperyValue("Lookup_Proyecto").ToString().Trim Then
                    vlIdAlmacen = PI.EbookDatabase
                    ClientForm.ControlContainer.SetProperyValue("IDAlmacen", vlIdAlmacen)
                End If
            Next
            Resultado = True
        Catch ex As Exception
            Resultado = False
        End Try

        Return Resultado

    End Function

End Class
