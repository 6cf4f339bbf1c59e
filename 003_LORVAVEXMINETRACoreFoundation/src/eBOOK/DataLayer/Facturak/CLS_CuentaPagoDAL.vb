' Reads and writes the account records of the "RecepcionPagosCuenta" book; each record has an Id,
' a Clave, a Descripcion and a CuentaContable. Most methods first ask CLS_MAESTRA for the book's
' header table name and then query that table through ConnectionString. GetCuentaByDescripcion
' instead names EB.RecepcionPagosCuenta directly and uses a different data-access helper. Rows
' read by key pass through FillObject to become CLS_CuentaPagoInfo objects. Insert and Update hand
' field lists to eBOOK.DataLayer.Functions instead of writing SQL here. When the table name is
' empty, reads return Nothing or False, but GetSimpleHelpTable throws.
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.Logger
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer

Namespace eBook.DataLayer.Facturak
    Public Class CLS_CuentaPagoDAL
#Region "Constants"
        ''' <summary>
        ''' This name is passed to CLS_MAESTRA.GetHeaderTableName and to InsertinBook and
        ''' UpdateinBook, so those methods work on whatever table the book maps to.
        ''' </summary>
        Public Const BookName As String = "RecepcionPagosCuenta"
#End Region

        Public Sub New()
            ' If CONFIG is missing or has no SystemConnectionString, ConnectionString stays
            ' Nothing until a caller sets it.
            If LORVAVEX.EVRERA.GLOBAL.CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString) Then
                Me.ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
            End If
        End Sub
        Public Property ConnectionString As String


        ''' <summary>
        ''' Sobrecarga del metodo para obtener una entidad por Code
        ''' </summary>
        ''' <param name="Code"></param>
        ''' <returns></returns>
        ''' <remarks>Obtiene unicamente informacion de una entidad por su Clave y no incluye informacion de referencia.</remarks>
        Public Function GetEntityObject(ByVal Code As String) As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.Facturak.CLS_CuentaPagoInfo

            ''Crear maestraDal y establecer connectionString
            Dim maestraDal As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}

            '' obtener el nombre de la tabla
            Dim HeaderTableName As String = maestraDal.GetHeaderTableName(BookName)

            Dim entityObject As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.Facturak.CLS_CuentaPagoInfo = Nothing

            If Not String.IsNullOrEmpty(HeaderTableName) Then

                ' Code is compared exactly against Clave with single quotes doubled, so for Code
                ' "A'1" the filter reads Clave = 'A''1'. If several rows match, only the first
                ' returned row is used.
                Dim result As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE {1} = '{2}'", HeaderTableName, "Clave", Replace(Code, "'", "''")), Me.ConnectionString)

                If result IsNot Nothing Then
                    If result.Rows.Count > 0 Then
                        entityObject = FillObject(result.Rows(0))
                    End If
                End If
            End If
            ' Nothing when the table name is empty or no row matched the Clave.
            Return entityObject
        End Function

        ''' <summary>
        ''' Llena el objeto
        ''' </summary>
        ''' <param name="dr">Row con datos de la entidad</param>
        ''' <returns>Entidad o Nothing si la información no contiene información</returns>
        ''' <remarks></remarks>
        Private Function FillObject(ByVal dr As DataRow) As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.Facturak.CLS_CuentaPagoInfo
            If dr IsNot Nothing Then

                Dim newObject As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.Facturak.CLS_CuentaPagoInfo

                With newObject
                    ' ToString on a DBNull column gives an empty string, so a missing text value
                    ' becomes "" rather than Nothing.
                    .Clave = dr("Clave").ToString.Trim
                    .CuentaContable = dr("CuentaContable").ToString.Trim
                    .Descripcion = dr("Descripcion").ToString.Trim
                    ' Id is set only when the column holds a value; otherwise it keeps
                    ' CLS_CuentaPagoInfo's default.
                    If Not IsDBNull(dr("Id")) Then
                        .Id = CInt(dr("Id"))
                    End If

                End With

                Return newObject
            End If
            Return Nothing
        End Function

        ''' <summary>
        ''' Verifica si existe informacion cargada en la tabla de la entidad
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function TieneRegistros() As Boolean

            '' Crear maestraDal y establecer connectionString
            Dim maestraDal As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}

            '' obtener el nombre de la tabla
            Dim HeaderTableName As String = maestraDal.GetHeaderTableName(BookName)

            If Not String.IsNullOrEmpty(HeaderTableName) Then
                ' COUNT(*) returns an Object, which CInt converts; any count above zero gives
                ' True, and an empty table name gives False below.
                Return CInt(SqlHelper.ExecuteScalar(String.Format("SELECT COUNT(*) FROM {0}", HeaderTableName), Me.ConnectionString)) > 0
            End If
            Return False
        End Function

        ''' <summary>
        ''' Consigue la Cuenta por Descrición
        ''' </summary>
        ''' <param name="Descripcion"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCuentaByDescripcion(ByVal Descripcion As String) As Object

            Try
                Dim sqlquery As New StringBuilder
                ' The table is named directly here rather than resolved from BookName through
                ' CLS_MAESTRA.
                sqlquery.AppendLine(String.Format("SELECT EB.RecepcionPagosCuenta.CuentaContable"))
                sqlquery.AppendLine(String.Format("FROM EB.RecepcionPagosCuenta"))
                sqlquery.AppendLine(String.Format("WHERE Descripcion = '{0}'", Replace(Descripcion, "'", "''")))

                Dim dt As DataTable = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sqlquery.ToString, Me.ConnectionString)

                ' And evaluates both operands, so a Nothing table still reaches dt.Rows. The
                ' resulting exception is swallowed by the empty Catch and the method returns
                ' String.Empty.
                If dt IsNot Nothing And dt.Rows.Count > 0 Then
                    ' The raw column value is returned as an Object, so a NULL CuentaContable
                    ' comes back as DBNull.Value and not as a string.
                    Return dt.Rows(0)("CuentaContable")
                End If
            Catch
            End Try

            ' Returned both when no row matches and when an exception was swallowed, so a caller
            ' cannot tell the two cases apart.
            Return String.Empty
        End Function

        ''' <summary>
        ''' Metodo que permite insertart un nuevo registro
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Insert(ByVal CuentaPagoInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.Facturak.CLS_CuentaPagoInfo) As Integer
            ' Each CLS_FieldValues pairs a column name, its value and a ModEnums.FieldType. Clave
            ' and CuentaContable are typed as Clave, and Descripcion as Texto.
            Dim field_Values As New List(Of CoreFoundation.Common.DataLayer.CLS_FieldValues)

            With CuentaPagoInfo
                field_Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Clave", .Clave, eBOOK.DataLayer.ModEnums.FieldType.Clave))
                field_Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Descripcion", .Descripcion, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                field_Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("CuentaContable", .CuentaContable, eBOOK.DataLayer.ModEnums.FieldType.Clave))
            End With

            Return eBOOK.DataLayer.Functions.InsertinBook(BookName, field_Values, Nothing, ConnectionString)
        End Function

        ''' <summary>
        ''' Metodo que permite actualizar un registro
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Update(ByVal CuentaPagoInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.Facturak.CLS_CuentaPagoInfo) As Integer
            ' Unlike Insert, this list omits Clave, so the key is not among the fields sent for
            ' update.
            Dim field_Values As New List(Of CoreFoundation.Common.DataLayer.CLS_FieldValues)


            With CuentaPagoInfo
                field_Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Descripcion", .Descripcion, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                field_Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("CuentaContable", .CuentaContable, eBOOK.DataLayer.ModEnums.FieldType.Clave))
            End With

            ' The row to change is chosen by CuentaPagoInfo.Id, which CLng widens to Long for
            ' UpdateinBook.
            Return eBOOK.DataLayer.Functions.UpdateinBook(BookName, field_Values, Nothing, CLng(CuentaPagoInfo.Id), ConnectionString)
        End Function

        ''' <summary>
        ''' Obtener el Datatable para el ayudante de capa intermedia.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetSimpleHelpTable() As DataTable
            Dim maestraDal As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}

            '' obtener el nombre de la tabla
            Dim HeaderTableName As String = maestraDal.GetHeaderTableName(BookName)

            If Not String.IsNullOrEmpty(HeaderTableName) Then

                ' Returns the four columns for every row of the book's table, with no filter.
                Dim sql As String = String.Format("SELECT {0}, {1}, {2}, {3} FROM {4}", "Id", "Clave", "Descripcion", "CuentaContable", HeaderTableName)
                Return SqlHelper.ExecuteDatatable(sql, Me.ConnectionString)
            Else
                ' Unlike GetEntityObject and TieneRegistros, a missing table name is treated as an
                ' error here.
                Throw New Exception(String.Format("No se pudo obtener el Nombre de la tabla del libro {0}", BookName))
            End If
        End Function

    End Class

End Namespace
