' Builds an OleDbConnection and an OleDbDataAdapter whose insert, update and delete commands an
' OleDbCommandBuilder generates from a select query. The connection string is given to the
' constructor or built from one row of the first table in an XML file, and the parameterless
' SetConnection_ wraps that stored string in a new connection. Every SetDataAdapter_ overload ends
' in the one that takes a query and a connection. The one-argument form reuses Connection and
' creates one only when it is Nothing.
Imports System.Data.OleDb
Imports System.IO
Imports System.Data

Namespace DataAccess
	Public Class CLS_OLEDB_DATA
		Private StringConnection As String

		Property Connection() As OleDbConnection
		ReadOnly Property DataAdapter() As OleDbDataAdapter
		Private CommandBuilder As OleDbCommandBuilder
		Property Command() As OleDbCommand = New OleDbCommand

		Dim Config As DataSet

		Public Sub New()

		End Sub

		Sub New(ByVal StringConnection As String)
			Me.StringConnection = StringConnection
		End Sub

		''' <summary>
		''' Registro is a zero-based row index into the XML file's first table. If the file does not
		''' exist, StringConnection stays Nothing.
		''' </summary>
		Sub New(ByVal PathConfig As String, ByVal Registro As Integer)
			If (System.IO.File.Exists(PathConfig)) Then
				Me.Config = New DataSet
				Me.Config.ReadXml(PathConfig)
				Dim Server As String = Me.Config.Tables(0).Rows(Registro).Item("Server")
				Dim Pass As String = Me.Config.Tables(0).Rows(Registro).Item("Pass")
				Dim userName As String = Me.Config.Tables(0).Rows(Registro).Item("UserName")
				Dim DataBaseName As String = Me.Config.Tables(0).Rows(Registro).Item("DataBaseName")
				' Server and DataBaseName are joined with no separator, so Server "C:\data\" and
				' DataBaseName "app.accdb" give Data Source=C:\data\app.accdb.
				StringConnection = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Server & DataBaseName & ";Pwd=" & Pass & String.Empty
			End If
		End Sub

		Public Sub SetConnection_()
			SetConnection_(StringConnection)

		End Sub

		Public Sub SetConnection_(ByVal StringConnection As String)
			Try
				Connection = New OleDbConnection(StringConnection)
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

		Public Sub SetDataAdapter_(ByVal Query As String, ByVal Connection As OleDbConnection)
			Try
				_DataAdapter = New OleDbDataAdapter(Query, Connection)
				' The builder takes its schema from the select query, and the three Get calls
				' store the generated commands on the adapter for later Update calls.
				CommandBuilder = New OleDbCommandBuilder(Me.DataAdapter)
				Me.DataAdapter.InsertCommand = Me.CommandBuilder.GetInsertCommand
				Me.DataAdapter.UpdateCommand = Me.CommandBuilder.GetUpdateCommand
				Me.DataAdapter.DeleteCommand = Me.CommandBuilder.GetDeleteCommand
			Catch ex As Exception

			End Try
		End Sub

	End Class
End Namespace
