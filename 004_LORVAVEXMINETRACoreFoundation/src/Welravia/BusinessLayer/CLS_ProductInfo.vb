' Persists the single product-information record through the data-layer object and reports its
' version to the licence service. Save(ProductInfo) picks insert or update from the id. The
' parameterless Save loads the stored record, stamps the current version and routes it through the
' same path. Both methods reach the database through the ConnectionString held on the shared
' data-layer object.
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA.[GLOBAL]

Namespace Welravia.BusinessLayer
	Public Class CLS_ProductInfo

		Public Const WelraviaExeFile As String = "Welravia.exe"

		Private ReadOnly Property ProductInfoDO As New DataLayer.CLS_ProductInfo

		Public Property ConnectionString As String
			Get
				Return ProductInfoDO.ConnectionString
			End Get
			Set(value As String)
				ProductInfoDO.ConnectionString = value
			End Set
		End Property

		Public Function GetEntityObject() As EntityObjects.CLS_ProductInfo
			Return ProductInfoDO.GetEntityObject
		End Function

		''' <summary>
		''' Rows with id 0 are inserted and any other id is updated; the insert or update count is
		''' returned. A null argument ends up rethrown as "Error: " plus the message.
		''' </summary>
		Public Function Save(ProductInfo As EntityObjects.CLS_ProductInfo) As Integer
			Try
				Dim result = 0
				If ProductInfo IsNot Nothing Then
					If ProductInfo.id = 0 Then
						result = ProductInfoDO.Insert(ProductInfo)
					Else
						result = ProductInfoDO.Update(ProductInfo)
					End If
					' Licence-service failures are swallowed, so a successful database save is
					' never undone or reported as failed by them.
					Try
						Dim licenseServiceProxy As New Prilaza_Net.BusinessLayer.CLS_LicenseServiceProxy()
						licenseServiceProxy.LicenseServiceActive()
						licenseServiceProxy.UpdateProjectVersion(CONFIG.ProjectCode, ProductInfo.WelraviaVersion)
					Catch
					End Try
					Return result
				Else
					Throw New Exception("El nodo ProductInfo no se puede enviar nulo a guardar")
				End If
			Catch ex As Exception
				Dim ErrMsg As String = String.Format("Error: {0}", ex.Message)
				Console.WriteLine(ErrMsg)
				Throw New Exception(ErrMsg)
			End Try
		End Function

		''' <summary>
		''' The version literal is non-empty, so the record is always restamped and saved. The
		''' method returns the id held on the loaded object, or -1 if anything throws, including
		''' errors from the inner Save.
		''' </summary>
		Public Function Save() As Integer
			Try
				Dim CurrentVersion = "$CurrentVersion"
				Dim productInfo As EntityObjects.CLS_ProductInfo = ProductInfoDO.GetEntityObject
				If Not String.IsNullOrEmpty(CurrentVersion) Then
					productInfo.WelraviaVersion = CurrentVersion
					Save(productInfo)
				End If
				Return productInfo.id
			Catch
				Return -1
			End Try
		End Function

	End Class
End Namespace
