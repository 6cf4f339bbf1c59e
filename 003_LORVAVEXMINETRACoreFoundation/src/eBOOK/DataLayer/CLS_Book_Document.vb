Imports System
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports Oracle.ManagedDataAccess.Client

Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA

Namespace eBOOK.DataLayer

	Public Class CLS_Book_Document
		''' <summary>
		''' acceso a la base de datos
		''' </summary>
		''' <remarks></remarks>
		Private objData As CLS_DATA
		''' <summary>
		''' llave primaria de la tabla
		''' </summary>
		Private _Primary_Field As String
		Private blnModifyInsert As Boolean = False
		Private _ConnectionString As String
		Private _tbl As DataTable
		Private _CodDoc As Integer
		''' <summary>
		''' Filtro predefinido 
		''' </summary>
		''' <remarks></remarks>
		Private _Filter As String = String.Empty
		''' <summary>
		''' Constructor
		''' </summary>
		''' <param name="TableName">nombre de la tabla</param>
		''' <remarks></remarks>
		Public Sub New(ByVal TableName As String)
			Inicialize(TableName, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
		End Sub
		''' <summary>
		''' Constructor
		''' </summary>
		''' <param name="TableName">nombre de la tabla</param>
		''' <param name="ConnectionString">cadena de conexión a la base</param>
		''' <remarks></remarks>
		Public Sub New(ByVal TableName As String, ByVal ConnectionString As String)
			Inicialize(TableName, ConnectionString)
		End Sub
		''' <summary>
		''' datatable con la estructura de la tabla
		''' </summary>
		''' <remarks></remarks>
		Public Property dtDocument As DataTable
			Get
				Return _tbl
			End Get

			Set(ByVal value As DataTable)
				_tbl = value
			End Set
		End Property
		''' <summary>
		''' Carga el datatable con la información del documento
		''' </summary>
		''' <remarks></remarks>
		Public WriteOnly Property Num_Doc As Integer
			Set(ByVal value As Integer)
				_CodDoc = value
				LoadDocument(value)
			End Set
		End Property
		''' <summary>
		''' Filtro predefinido 
		''' </summary>
		''' <remarks></remarks>
		Public WriteOnly Property PredefinedFilter As String
			Set(ByVal value As String)
				_Filter = value
			End Set
		End Property
		''' <summary>
		''' Inicializa las propiedades de la clase
		''' </summary>
		''' <param name="TableName">nombre de la tabla</param>
		''' <param name="ConnectionString">cadena de conexion</param>
		Public Sub Inicialize(ByVal TableName As String, ByVal ConnectionString As String)
			_ConnectionString = ConnectionString
			objData = New CLS_DATA(ConnectionString)
			_tbl = New DataTable(TableName)
			_Primary_Field = TableName.Trim()
			Schema()
		End Sub
		''' <summary>
		''' carga la estructura de la tabla sin datos
		''' </summary>
		''' <remarks></remarks>
		Public Sub Schema()

			Try

				If Not _Primary_Field Is Nothing AndAlso Not _Primary_Field.Trim = String.Empty Then

					objData.SetDataAdapter_("SELECT TOP 5 * FROM " + _Primary_Field)
					objData.DataAdapter.FillSchema(_tbl, SchemaType.Mapped)
					If Not _tbl Is Nothing Then
						' creamos una nueva llave primaria
						If _tbl.Columns.Contains("REF_FEDOCUMENTO") Then
							_tbl.Columns("REF_FEDOCUMENTO").DefaultValue = Guid.NewGuid()
						End If
					End If

				End If
			Catch ex As Exception
				Dim msg As String = "Error al cargar al esquema de la tabla: " + ex.Message
				Console.WriteLine(msg)
				Throw New Exception(msg)
			End Try
		End Sub
		''' <summary>
		''' Carga la información del documento
		''' </summary>
		''' <param name="CodDoc">num documento</param>
		''' <remarks></remarks>
		Private Sub LoadDocument(ByVal CodDoc As Integer)

			Try
				If Not _Primary_Field Is Nothing AndAlso Not _Primary_Field.Trim = String.Empty AndAlso Not _tbl Is Nothing Then
					'Obtenemos los datos del documento
					objData.DataAdapter.SelectCommand.CommandText = String.Format("SELECT * FROM {0} WHERE CVE_ENC={1} {2}", _Primary_Field, CodDoc, IIf(_Filter.Trim <> String.Empty, " AND " + _Filter, String.Empty))
					_tbl.Clear()
					objData.DataAdapter.Fill(_tbl)
					If Not _tbl Is Nothing Then
						'creamos una nueva llave primaria
						If _tbl.Columns.Contains("REF_FEDOCUMENTO") Then
							_tbl.Columns("REF_FEDOCUMENTO").DefaultValue = Guid.NewGuid()
						End If
					End If

					_tbl.AcceptChanges()

				End If
			Catch ex As Exception
				Dim msg As String = "Error al cargar datos del documento: " + ex.Message
				Console.WriteLine(msg)
				Throw New Exception(msg)
			End Try

		End Sub
		''' <summary>
		''' Actualiza la información del Datatable
		''' </summary>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Function Update(ByVal isHeader As Boolean) As Integer

			Dim intReturn As Integer = 0

			Try
				If Not _tbl Is Nothing AndAlso _tbl.Columns.Count > 0 AndAlso _tbl.Rows.Count > 0 Then

					If isHeader AndAlso blnModifyInsert = False Then
						ModifyInsertCommand()
						blnModifyInsert = True
					End If

					objData.DataAdapter.Update(_tbl)
				End If

			Catch ex As Exception
				Dim msg As String = "Error al actualizar la información del documento " + ex.Message
				Console.WriteLine(msg)
				Throw New Exception(msg)
			End Try

			Return intReturn

		End Function
		''' <summary>
		''' modifica el insert command
		''' </summary>
		''' <remarks></remarks>
		Public Function ModifyInsertCommand() As Integer

			Dim paramPrimary, paramSecondary, sqlCommand As String

			paramPrimary = String.Empty
			paramSecondary = String.Empty
			Dim OriginalCommand As SqlCommand
			Dim ScriptCommand As SqlCommand
			Dim newParameter As SqlParameter

			Try
				If Not _tbl Is Nothing AndAlso _tbl.Columns.Count > 0 AndAlso _tbl.Rows.Count > 0 Then
					'Buscamos los objetos columna de llave
					For Each p As SqlParameter In objData.DataAdapter.InsertCommand.Parameters

						If p.SourceColumn.Trim.ToUpper = "CVE_ENC_DOCTO" Then
							'parametro de llave
							paramPrimary = p.ParameterName
						ElseIf p.SourceColumn.Trim.ToUpper = "CVE_ENC" Then
							'parametro de relación con emcabezado
							paramSecondary = p.ParameterName
						End If
					Next

					'Creamos el script del parametro
					If paramPrimary.Trim <> String.Empty AndAlso paramSecondary.Trim <> String.Empty Then

						OriginalCommand = objData.DataAdapter.InsertCommand

						'Creamos el script completo para la pk.. se modifica el INSERT 
						sqlCommand = "/* INICIO CONSULTA PK QUE REGRESA CVE_ENC_DOCTO */ " + paramPrimary + "= (SELECT TOP 1 REF_ENCDOCTO_TEC FROM DOCTO_TECNICO_ENC WHERE CVE_ENC = " & paramSecondary +
									 " ORDER BY REF_ENCDOCTO_TEC DESC) /* FIN CONSULTA COMPLETA PK */ " + objData.DataAdapter.InsertCommand.CommandText + "" + paramSecondary + ""

						ScriptCommand = New SqlCommand
						ScriptCommand.CommandText = sqlCommand
						ScriptCommand.CommandTimeout = OriginalCommand.CommandTimeout
						ScriptCommand.CommandType = OriginalCommand.CommandType
						ScriptCommand.Connection = OriginalCommand.Connection

						If OriginalCommand.Parameters.Count > 0 Then
							For Each actualParam As SqlParameter In OriginalCommand.Parameters
								Select Case actualParam.SourceColumn.Trim().ToUpper()

									Case "CVE_ENC_DOCTO"
										newParameter = New SqlParameter(actualParam.ParameterName, actualParam.SqlDbType, actualParam.Size, actualParam.SourceColumn)
										newParameter.Direction = ParameterDirection.InputOutput
										ScriptCommand.Parameters.Add(newParameter)

									Case Else
										ScriptCommand.Parameters.Add(New SqlParameter(actualParam.ParameterName, actualParam.SqlDbType, actualParam.Size, actualParam.SourceColumn))
								End Select
							Next
						End If

						objData.DataAdapter.InsertCommand = ScriptCommand

						OriginalCommand = Nothing

					End If

				End If
				Return 0
			Catch ex As Exception
				Dim msg As String = "Error al modificar script de actualización " + ex.Message
				Console.WriteLine(msg)
				Throw New Exception(msg)
			End Try

		End Function
		''' <summary>
		''' retorna la clave de encabezado en base a la llave primaria
		''' </summary>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Function GetCve_Enc() As Integer
			Dim cve_enc As Integer

			Try

				If Not _tbl Is Nothing AndAlso _tbl.Columns.Contains("CVE_ENC") Then
					If Not _tbl.Rows.Count <= 0 Then
						If Not IsDBNull(_tbl.Rows(0)("CVE_ENC_DOCTO")) Then
							'obtenemos la clave primaria
							cve_enc = CInt(SqlHelper.ExecuteScalar(String.Format("SELECT DISTINCT CVE_ENC FROM {0} WHERE CVE_ENC_DOCTO={1}", _Primary_Field, _tbl.Rows(0)("CVE_ENC_DOCTO")), _ConnectionString))
						End If
					End If

				End If

			Catch ex As Exception
				Dim msg As String = String.Format("Error al obtener la clave de encabezado en dependencia {0} ", ex.Message)
				Console.WriteLine(msg)
				Throw New Exception(msg)
			End Try

			Return cve_enc

		End Function


	End Class

End Namespace
