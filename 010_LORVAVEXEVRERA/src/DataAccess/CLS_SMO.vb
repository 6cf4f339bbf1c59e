' Copies a SQL Server database with SMO. It connects to the source server with SQL login
' credentials and passes the target's server, credentials and name to SqlHelper.CreateDatabase. It
' then sets up a Transfer that copies all objects, schemas and data, with dependencies, into the
' target and runs it. Both arguments must be non-null, or an exception is raised before any
' connection is made. The transfer continues scripting after errors, and the method returns True
' whenever TransferData returns without throwing.
Imports Microsoft.SqlServer.Management.Common
Imports Microsoft.SqlServer.Management.Smo
Imports LORVAVEX.EVRERA.DataAccess.EntityObjects
Namespace DataAccess
	Public Class CLS_SMO
		Public Function CopyDatabase(ByVal SourceConnectionInfo As CLS_SQLConnectionInfo, ByVal TargetConnectionInfo As CLS_SQLConnectionInfo) As Boolean
			If SourceConnectionInfo Is Nothing Then
				Throw New Exception("Source Connection Info cannot be null")
			End If
			If TargetConnectionInfo Is Nothing Then
				Throw New Exception("Target Connection Info cannot be null")
			End If

			Dim ServerConnection As New ServerConnection(SourceConnectionInfo.Server, SourceConnectionInfo.UserName, SourceConnectionInfo.Password)
			Dim oServer As New Server(ServerConnection)
			Dim oOriginDatabase As Database = oServer.Databases(SourceConnectionInfo.Database)

			SqlHelper.CreateDatabase(TargetConnectionInfo.Server, TargetConnectionInfo.UserName, TargetConnectionInfo.Password, TargetConnectionInfo.Database)
			Dim transfer As New Transfer(oOriginDatabase)
			transfer.CopyAllObjects = True
			transfer.Options.WithDependencies = True
			transfer.Options.ContinueScriptingOnError = True
			transfer.CopyAllObjects = True
			transfer.CopyData = True
			transfer.CopyAllSchemas = True
			transfer.DestinationServer = TargetConnectionInfo.Server
			transfer.DestinationDatabase = TargetConnectionInfo.Database
			transfer.DestinationLogin = TargetConnectionInfo.UserName
			transfer.DestinationPassword = TargetConnectionInfo.Password
			transfer.CopySchema = True
			transfer.TransferData()

			Return True
		End Function
	End Class
End Namespace
