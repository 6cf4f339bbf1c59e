' Builds a SqlConnection and a SqlDataAdapter whose insert, update and delete commands a
' SqlCommandBuilder generates from a select query. The connection string is given to the
' constructor or assembled from one row of the first table in an XML file. The parameterless
' SetConnection_ wraps that stored string in a new SqlConnection. Every SetDataAdapter_ overload
' ends in the one that takes a query and a SqlConnection.
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO

Namespace DataAccess
	Public Class CLS_SQL_DATA
		Private StringConnection As String
		Property Connection() As SqlConnection
		ReadOnly Property DataAdapter() As SqlDataAdapter
		Private CommandBuilder As SqlCommandBuilder
		Property Command() As SqlCommand = New SqlCommand
		Dim Config As DataSet

		Public Sub New()

		End Sub

		Sub New(ByVal StringConnection As String)
			Me.StringConnection = StringConnection
		End Sub

		''' <summary>
		''' Registro is a zero-based row index. If the file does not exist, StringConnection stays
		''' Nothing.
		''' </summary>
		Sub New(ByVal PathConfig As String, ByVal Registro As Integer)
			If (System.IO.File.Exists(PathConfig)) Then
				Me.Config = New DataSet
				Me.Config.ReadXml(PathConfig)
				Dim Server As String = Me.Config.Tables(0).Rows(Registro).Item("Server")
				Dim Pass As String = Me.Config.Tables(0).Rows(Registro).Item("Pass")
				Dim userName As String = Me.Config.Tables(0).Rows(Registro).Item("UserName")
				Dim DataBaseName As String = Me.Config.Tables(0).Rows(Registro).Item("DataBaseName")

				' For example, Server "srv", Pass "p", UserName "u" and DataBaseName "db" give
				' Data Source=srv;Password= p;User ID=u;Initial Catalog=db.
				StringConnection = "Data Source=" & Server & ";Password= " & Pass & ";User ID=" & userName & ";Initial Catalog=" & DataBaseName
			End If
		End Sub

		Public Sub SetConnection_()
			SetConnection_(StringConnection)

		End Sub

		Public Sub SetConnection_(ByVal StringConnection As String)
			Try
				Connection = New SqlConnection(StringConnection)

			Catch ex As Exception
				Throw
			End Try

		End Sub

		Public Sub SetDataAdapter_(ByVal query As String)
			If (Connection Is Nothing) Then
				SetConnection_()
			End If
			SetDataAdapter_(query, Connection)
		End Sub

		Public Sub SetDataAdapter_(ByVal query As String, ByVal StringConnection As String)
			SetConnection_(StringConnection)
			SetDataAdapter_(query, Connection)
		End Sub

		Public Sub SetDataAdapter_(ByVal query As String, ByVal Connection As SqlConnection)
			Try
				_DataAdapter = New SqlDataAdapter(query, Connection)
				CommandBuilder = New SqlCommandBuilder(Me.DataAdapter)

				' Square brackets quote table and column names in the generated commands, so names
				' with spaces or reserved words still work.
				Me.CommandBuilder.QuotePrefix = "["
				Me.CommandBuilder.QuoteSuffix = "]"
				Me.DataAdapter.InsertCommand = Me.CommandBuilder.GetInsertCommand
				Me.DataAdapter.UpdateCommand = Me.CommandBuilder.GetUpdateCommand
				Me.DataAdapter.DeleteCommand = Me.CommandBuilder.GetDeleteCommand

			Catch ex As Exception

			End Try
		End Sub

		''' <summary>
		''' A Connection is created from the stored string only when Command is Nothing, and Command
		''' itself is left unchanged.
		''' </summary>
		Public Sub SetCommand_(ByVal query As String)
			If (Command Is Nothing) Then
				SetConnection_()
			End If
		End Sub

	End Class

End Namespace
