' Builds the data-access object for the "Ejecutivo Ventas" book: its constructor takes the system
' connection string from global configuration and resolves the header and detail table names for
' code "27".
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.Business
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.Entity
Imports System.Data.SqlClient

Namespace eBOOK.DataLayer.DefaultBooks
	Public Class CLS_EjecutivoVentasDAL

		Public Const BookName As String = "Ejecutivo Ventas"
		Public Property ConnectionString As String
		Dim _Maede_Tabla As String = String.Empty
		Dim _Det_Tabla As String = String.Empty
		Sub New()
			If [GLOBAL].CONFIG IsNot Nothing Then
				If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
					Me.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString

					If Not String.IsNullOrWhiteSpace(Me._Maede_Tabla) Then
						Return
					End If
					' The lookup reuses this instance's connection string.
					Dim Obj As New CLS_MAESTRA() With {.ConnectionString = Me.ConnectionString}
					Me._Maede_Tabla = Obj.GetHeaderTableName("27")
					Me._Det_Tabla = Obj.GetDetailTableName("27")
					Return

				End If
			End If
			' Reached when CONFIG is Nothing or its connection string is empty.
			Throw New Exception("No ConnectionString has been stablished in GLOBAL.CONFIG.SystemConnectionString")

		End Sub

	End Class

End Namespace
