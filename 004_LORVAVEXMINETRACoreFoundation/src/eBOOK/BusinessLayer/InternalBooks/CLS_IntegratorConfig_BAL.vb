' Describes the eIntegrator configuration as an internal book and gives access to its records.
' GetBookStructure and GetTemplateFieldStruct build the book's description and its fixed field
' layout. Record reads, saves and deletes go to the data-layer object held in
' m_IntegratorConfigDal. VerifyIntegratorPermits registers a system entry and its permissions.
' GetItemPerms uses GetAllProcessButtons to turn the buttons linked to a configuration into
' permission items. Most methods catch errors and rethrow a plain Exception that keeps only the
' original message text.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes

Namespace eBOOK.BusinessLayer.InternalBooks
	Public Class CLS_IntegratorConfig_BAL
		Inherits CLS_InternalBook
		Implements eBook.BusinessLayer.InternalBooks.IInternalBook

#Region "Constantes"
		'nombre del libro
		Public Const m_BookName As String = "eIntegratorConfig"
#End Region

#Region "Variables"
		''' <summary>
		''' Each instance creates and owns its own data-layer object, and the ConnectionString
		''' property below reads and writes straight through to it.
		''' </summary>
		Protected m_IntegratorConfigDal As New CLS_IntegratorConfig_DAL
#End Region

#Region "Propiedades"
		''' <summary>
		''' Overloads hides a base-class ConnectionString that has the same signature. Code holding
		''' this type reaches the data-layer value, while code holding a base-class reference
		''' reaches the base member instead.
		''' </summary>
		Public Overloads Property ConnectionString() As String
			Get
				Return m_IntegratorConfigDal.ConnectionString
			End Get
			Set(ByVal value As String)
				m_IntegratorConfigDal.ConnectionString = value
			End Set
		End Property

		''' <summary>
		''' Returns the same constant that GetBookStructure uses for the book's name and its
		''' master-object dependency text.
		''' </summary>
		Public ReadOnly Property BookName As String Implements eBook.BusinessLayer.InternalBooks.IInternalBook.BookName
			Get
				Return m_BookName
			End Get
		End Property

		Public ReadOnly Property BookDescription As String Implements eBook.BusinessLayer.InternalBooks.IInternalBook.BookDescription
			Get
				Return "Configuración eIntegrator"
			End Get
		End Property

		Public ReadOnly Property Version As String Implements eBook.BusinessLayer.InternalBooks.IInternalBook.Version
			Get
				Return "0.0.1"
			End Get
		End Property

		Public ReadOnly Property FixedHeaderTable As Boolean Implements eBook.BusinessLayer.InternalBooks.IInternalBook.FixedHeaderTable
			Get
				Return True
			End Get
		End Property
#End Region

#Region "Funciones"
		''' <summary>
		''' Builds the structure from three parts: the book info (name, description, status 0), the
		''' master-dependency text and a template. The template carries this class's Version and the
		''' field list from GetTemplateFieldStruct. AssemblyName is passed through unchanged to the
		''' structure.
		''' </summary>
		Public Function GetBookStructure(ByVal AssemblyName As String) As eBook.BusinessLayer.CLS_BookStructure

			Try

				'Crear y llenar el Objeto Maestro con las Dimensiones establecidas al crear el libro
				Dim ObjectMasterDependency As String = String.Format("Objeto Maestro {0}", m_BookName)
				Dim ObjBook As New eBook.EntityObjects.CLS_BookInfo With {
					.Name = m_BookName,
					.Description = "Configuración eIntegrator",
					.Status = 0}

				'Crear y llenar el template
				Dim ObjTemplate As New eBook.BusinessLayer.CLS_Template With {
					.Version = Version,
					.Description = m_BookName,
					.Fields = GetTemplateFieldStruct()}

				'Crear la Estructura del Libro
				Return New eBook.BusinessLayer.CLS_BookStructure(AssemblyName, ObjBook, ObjectMasterDependency, ObjTemplate)
			Catch ex As Exception
				' The failure is written to the console and rethrown as a new Exception, so
				' callers see only the message text, not the original exception type or stack.
				Dim errmsg As String = String.Format("Error al crear la Estructura del Libro IntegratorConfig. {0}", ex.Message)
				Console.WriteLine(errmsg)
				Throw New Exception(errmsg)
			End Try
		End Function


		''' <summary>
		''' Builds fourteen header-section ("E") fields, all at X 5 and width 112. Only the first
		''' field sets its position directly. Each later field takes the previous field's TabIndex
		''' plus 4 and Coord_Y plus 21, so list order decides the layout. For example, the second
		''' field sits at Y 26, the third at Y 47, and the fourteenth, PrintButton, at 5 + 21 × 13 =
		''' 278.
		''' </summary>
		Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
			Dim LsTmpFld As New CLS_Template_Field_Collection
			Dim TmpFld As New CLS_Template_Fields
			With TmpFld
				.Description = "Id"
				.SectionType = "E"
				.isMandatory = True
				.FieldType = eBook.Consts.ID
				.FieldName = "Id"
				.Coord_X = 5
				.Coord_Y = 5
				.Width = 112
			End With
			LsTmpFld.Add(TmpFld)

			' A new instance is needed before each block, because the collection holds the added
			' object. Reusing TmpFld without New would keep changing the object that was already
			' added.
			TmpFld = New CLS_Template_Fields
			With TmpFld
				.Description = "Clave de Configuración"
				.SectionType = "E"
				.FieldType = eBook.Consts.TEXTO
				.isMandatory = True
				.Length = 50
				' Reading the last added field means that inserting, removing or reordering a
				' block shifts the TabIndex and Coord_Y of every field after it.
				.TabIndex = LsTmpFld(LsTmpFld.Count - 1).TabIndex + 4
				.FieldName = "Clave de Configuración"
				.Coord_X = 5
				.Coord_Y = LsTmpFld(LsTmpFld.Count - 1).Coord_Y + 21
				.Width = 112
			End With
			LsTmpFld.Add(TmpFld)

			TmpFld = New CLS_Template_Fields
			With TmpFld
				.Description = "Encabezado de Columnas"
				.SectionType = "E"
				.FieldType = eBook.Consts.TEXTO
				' This field allows up to 500 characters and, unlike the two fields above, is not
				' marked mandatory.
				.Length = 500
				.TabIndex = LsTmpFld(LsTmpFld.Count - 1).TabIndex + 4
				.FieldName = "Encabezado de Columnas"
				.Coord_X = 5
				.Coord_Y = LsTmpFld(LsTmpFld.Count - 1).Coord_Y + 21
				.Width = 112
			End With
			LsTmpFld.Add(TmpFld)

			TmpFld = New CLS_Template_Fields
			With TmpFld
				.Description = "ReadOnly"
				.SectionType = "E"
				' Yes/no fields here start at the NO default unless the user changes them.
				.FieldType = eBook.Consts.SI_NO
				.TabIndex = LsTmpFld(LsTmpFld.Count - 1).TabIndex + 4
				.FieldName = "ReadOnly"
				.DefaultValue = eBook.Consts.NO
				.Coord_X = 5
				.Coord_Y = LsTmpFld(LsTmpFld.Count - 1).Coord_Y + 21
				.Width = 112
			End With
			LsTmpFld.Add(TmpFld)

			TmpFld = New CLS_Template_Fields
			With TmpFld
				.Description = "RefreshButton"
				.SectionType = "E"
				.FieldType = eBook.Consts.SI_NO
				.TabIndex = LsTmpFld(LsTmpFld.Count - 1).TabIndex + 4
				.FieldName = "RefreshButton"
				.DefaultValue = eBook.Consts.NO
				.Coord_X = 5
				.Coord_Y = LsTmpFld(LsTmpFld.Count - 1).Coord_Y + 21
				.Width = 112
			End With
			LsTmpFld.Add(TmpFld)

			TmpFld = New CLS_Template_Fields
			With TmpFld
				.Description = "FilterButton"
				.SectionType = "E"
				.FieldType = eBook.Consts.SI_NO
				.TabIndex = LsTmpFld(LsTmpFld.Count - 1).TabIndex + 4
				.FieldName = "FilterButton"
				.DefaultValue = eBook.Consts.NO
				.Coord_X = 5
				.Coord_Y = LsTmpFld(LsTmpFld.Count - 1).Coord_Y + 21
				.Width = 112
			End With
			LsTmpFld.Add(TmpFld)

			TmpFld = New CLS_Template_Fields
			With TmpFld
				.Description = "SearchButton"
				.SectionType = "E"
				.FieldType = eBook.Consts.ID
				.TabIndex = LsTmpFld(LsTmpFld.Count - 1).TabIndex + 4
				.FieldName = "SearchButton"
				.Coord_X = 5
				.Coord_Y = LsTmpFld(LsTmpFld.Count - 1).Coord_Y + 21
				.Width = 112
			End With
			LsTmpFld.Add(TmpFld)

			TmpFld = New CLS_Template_Fields
			With TmpFld
				.Description = "AddButton"
				.SectionType = "E"
				.FieldType = eBook.Consts.ID
				.TabIndex = LsTmpFld(LsTmpFld.Count - 1).TabIndex + 4
				.FieldName = "AddButton"
				.Coord_X = 5
				.Coord_Y = LsTmpFld(LsTmpFld.Count - 1).Coord_Y + 21
				.Width = 112
			End With
			LsTmpFld.Add(TmpFld)

			TmpFld = New CLS_Template_Fields
			With TmpFld
				.Description = "EditButton"
				.SectionType = "E"
				.FieldType = eBook.Consts.ID
				.TabIndex = LsTmpFld(LsTmpFld.Count - 1).TabIndex + 4
				.FieldName = "EditButton"
				.Coord_X = 5
				.Coord_Y = LsTmpFld(LsTmpFld.Count - 1).Coord_Y + 21
				.Width = 112
			End With
			LsTmpFld.Add(TmpFld)

			TmpFld = New CLS_Template_Fields
			With TmpFld
				.Description = "DeleteButton"
				.SectionType = "E"
				.FieldType = eBook.Consts.NUMERO
				.TabIndex = LsTmpFld(LsTmpFld.Count - 1).TabIndex + 4
				.FieldName = "DeleteButton"
				.Coord_X = 5
				.Coord_Y = LsTmpFld(LsTmpFld.Count - 1).Coord_Y + 21
				.Width = 112
			End With
			LsTmpFld.Add(TmpFld)

			TmpFld = New CLS_Template_Fields
			With TmpFld
				.Description = "CustomButton1"
				.SectionType = "E"
				.FieldType = eBook.Consts.NUMERO
				.TabIndex = LsTmpFld(LsTmpFld.Count - 1).TabIndex + 4
				.FieldName = "CustomButton1"
				.Coord_X = 5
				.Coord_Y = LsTmpFld(LsTmpFld.Count - 1).Coord_Y + 21
				.Width = 112
			End With
			LsTmpFld.Add(TmpFld)

			TmpFld = New CLS_Template_Fields
			With TmpFld
				.Description = "CustomButton2"
				.SectionType = "E"
				.FieldType = eBook.Consts.NUMERO
				.TabIndex = LsTmpFld(LsTmpFld.Count - 1).TabIndex + 4
				.FieldName = "CustomButton2"
				.Coord_X = 5
				.Coord_Y = LsTmpFld(LsTmpFld.Count - 1).Coord_Y + 21
				.Width = 112
			End With
			LsTmpFld.Add(TmpFld)

			TmpFld = New CLS_Template_Fields
			With TmpFld
				.Description = "CustomButton3"
				.SectionType = "E"
				.FieldType = eBook.Consts.NUMERO
				.TabIndex = LsTmpFld(LsTmpFld.Count - 1).TabIndex + 4
				.FieldName = "CustomButton3"
				.Coord_X = 5
				.Coord_Y = LsTmpFld(LsTmpFld.Count - 1).Coord_Y + 21
				.Width = 112
			End With
			LsTmpFld.Add(TmpFld)

			TmpFld = New CLS_Template_Fields
			With TmpFld
				.Description = "PrintButton"
				.SectionType = "E"
				.FieldType = eBook.Consts.SI_NO
				.TabIndex = LsTmpFld(LsTmpFld.Count - 1).TabIndex + 4
				.FieldName = "PrintButton"
				.DefaultValue = eBook.Consts.NO
				.Coord_X = 5
				.Coord_Y = LsTmpFld(LsTmpFld.Count - 1).Coord_Y + 21
				.Width = 112
			End With
			LsTmpFld.Add(TmpFld)


			' The returned collection is built fresh on each call, so callers may change it
			' without affecting later calls.
			Return LsTmpFld
		End Function

		''' <summary>
		''' Looks a configuration up by numeric Id. The overload below looks it up by its
		''' configuration key.
		''' </summary>
		Public Function GetIntegratorConfig(ByVal Id As Int32) As CLS_IntegratorConfig_Info
			Return m_IntegratorConfigDal.GetIntegratorConfig(Id)
		End Function

		Public Function GetIntegratorConfig(ByVal ConfigurationKey As String) As CLS_IntegratorConfig_Info
			Return m_IntegratorConfigDal.GetIntegratorConfig(ConfigurationKey)
		End Function

		Public Function GetId(ByVal ConfigurationKey As String) As Integer
			Return m_IntegratorConfigDal.GetId(ConfigurationKey)
		End Function

		''' <summary>
		''' Treats only a positive Id from the data layer as "exists", so 0 or a negative result
		''' means the key was not found.
		''' </summary>
		Public Function IntegratorExists(ByVal ConfigurationKey As String) As Boolean
			Return GetId(ConfigurationKey) > 0
		End Function

		Public Function GetSimpleReport() As DataTable
			Return m_IntegratorConfigDal.GetSimpleReport()
		End Function

		''' <summary>
		''' Chooses insert or update by Id. Id 0 inserts and returns whatever the data layer's
		''' Insert returns. Any other Id, including a negative one, updates. An update returns the
		''' entity's own Id when at least one row changed, otherwise 0. For example, Id 7 with one
		''' row updated returns 7, and with no rows updated returns 0.
		''' </summary>
		Public Function Save(EntityObject As CLS_IntegratorConfig_Info) As Integer
			Try
				If EntityObject IsNot Nothing Then
					With EntityObject
						If .Id = 0 Then
							Return m_IntegratorConfigDal.Insert(EntityObject)
						End If
						Return If(m_IntegratorConfigDal.Update(EntityObject) > 0, .Id, 0)
					End With
				End If
				' This throw is inside the Try, so the Catch below wraps it. The caller receives
				' the "Error al Grabar..." text followed by this message.
				Throw New Exception("El Objeto Maestro a Grabar viene vacio")

			Catch ex As Exception
				Throw New Exception(String.Format("Error al Grabar el Configurador para eIntegrator. Error: {0}", ex.Message))
			End Try
		End Function

		''' <summary>
		''' Borrar un configurador de la tabla
		''' </summary>
		''' <param name="ConfigurationKey"></param>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Function Delete(ByVal ConfigurationKey As String) As Boolean
			' Returns True only when the data layer reports more than zero rows removed.
			Return m_IntegratorConfigDal.Delete(ConfigurationKey) > 0
		End Function

		''' <summary>
		''' Finds or creates the system record with code "eIntegractorConfig", then creates five
		''' permissions for it. Returns whether the record ended up with a positive Id.
		''' </summary>
		Public Function VerifyIntegratorPermits() As Boolean
			Try
				Dim systemBal As New DORVOVIK.BusinessLayer.CLS_System
				Dim system As DORVOVIK.EntityObjects.CLS_SystemInfo = systemBal.GetEntityObject("eIntegractorConfig")
				' A missing record or one with a non-positive Id both lead to creating a new
				' record. The same code string is used for the lookup and for the new record, so a
				' later call finds this record instead of creating another.
				If system Is Nothing OrElse system.Id <= 0 Then
					system = New DORVOVIK.EntityObjects.CLS_SystemInfo With {
						.Code = "eIntegractorConfig",
						.Description = "eIntegractorConfig"}
					' The Id returned by Save decides what follows: if it is 0 or less, no
					' permissions are created and the method returns False.
					system.Id = systemBal.Save(system)
				End If

				If system.Id > 0 Then
					Dim perbal As New DORVOVIK.BusinessLayer.CLS_Permission
					With system
						' Each permission's name is its enum description in upper case. The last
						' argument is True for every permission except Bindings.
						perbal.CreateSystemPermission(.Id,
													  CLS_IntegratorConfig_Info.Permissions.ePermissions.Run,
													  Funciones.GetEnumDescription(CLS_IntegratorConfig_Info.Permissions.ePermissions.Run).ToUpper,
													  True)
						perbal.CreateSystemPermission(.Id,
													  CLS_IntegratorConfig_Info.Permissions.ePermissions.Setting,
													  Funciones.GetEnumDescription(CLS_IntegratorConfig_Info.Permissions.ePermissions.Setting).ToUpper,
													  True)
						perbal.CreateSystemPermission(.Id,
													  CLS_IntegratorConfig_Info.Permissions.ePermissions.Search,
													  Funciones.GetEnumDescription(CLS_IntegratorConfig_Info.Permissions.ePermissions.Search).ToUpper,
													  True)

						perbal.CreateSystemPermission(.Id,
													  CLS_IntegratorConfig_Info.Permissions.ePermissions.Bindings,
													  Funciones.GetEnumDescription(CLS_IntegratorConfig_Info.Permissions.ePermissions.Bindings).ToUpper,
													  False)

						perbal.CreateSystemPermission(.Id,
													  CLS_IntegratorConfig_Info.Permissions.ePermissions.eBook,
													  Funciones.GetEnumDescription(CLS_IntegratorConfig_Info.Permissions.ePermissions.eBook).ToUpper,
													  True)
					End With
				End If
				' This is True exactly when the permission block above ran.
				Return system.Id > 0

			Catch ex As Exception
				Dim errmsg As String = String.Format("Error al crear los Permisos del Configurador de eIntegrator. Error: {0}", ex.Message)
				Console.WriteLine(errmsg)
				Throw New Exception(errmsg)
			End Try
		End Function

		''' <summary>
		''' Guardar los procesos y botones de una sección en el Configurador de un Integrador
		''' </summary>
		''' <param name="EntityObject"></param>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Function SaveBindingProcessButtons(ByVal EntityObject As CLS_IntegratorConfig_Info) As Integer
			Return m_IntegratorConfigDal.SaveBindingProcessButtons(EntityObject)
		End Function

		''' <summary>
		''' Obtiene todos los procesos y botones asociados a un Configurador de un Integrador de eIntegrator.
		''' </summary>
		''' <param name="IntegradorId">Id del Configurador del Integrador.</param>
		''' <returns>Lista de procesos y botones.</returns>
		Public Function GetAllProcessButtons(IntegradorId As Integer) As List(Of CLS_ButtonInfo)

			' An Id of 0 or less skips the queries and returns an empty list, never Nothing.
			Try
				Dim lbuttons As New List(Of CLS_ButtonInfo)

				If IntegradorId > 0 Then
					Dim buttonList As List(Of CLS_ButtonInfo)
					Dim buttonList2 As List(Of CLS_ButtonInfo)

					' One filter object is reused for both queries. Only ProgramSectionName
					' changes between them, while the program name and configuration Id stay
					' fixed.
					Dim filterButton As New CLS_ButtonInfo With {
							.ProgramName = CLS_ButtonInfo.eProgramName.eIntegrator.ToString,
							.IdConfiguracion = IntegradorId}

					Dim buttonBal As New CLS_Button

					' Filters is queried before Master, so the combined list puts all
					' filter-section buttons ahead of master-section ones.
					filterButton.ProgramSectionName = CLS_ButtonInfo.eSectionProgramName.Filters.ToString
					buttonList = buttonBal.FindBy(filterButton)

					filterButton.ProgramSectionName = CLS_ButtonInfo.eSectionProgramName.Master.ToString
					buttonList2 = buttonBal.FindBy(filterButton)

					' A Nothing or empty result from FindBy is skipped, so one section with no
					' buttons does not stop the other section's buttons from being returned.
					If buttonList IsNot Nothing Then
						If buttonList.Count > 0 Then
							lbuttons.AddRange(buttonList)
						End If
					End If

					If buttonList2 IsNot Nothing Then
						If buttonList2.Count > 0 Then
							lbuttons.AddRange(buttonList2)
						End If
					End If

				End If

				Return lbuttons

			Catch ex As Exception
				Throw New Exception(String.Format("Error al obtener los procesos y botones del Configurador de eIntegrator. {0}", ex.Message))
			End Try

		End Function

		''' <summary>
		''' Obtener los permisos de los Procesos (Botones) asociados al Configurador de un Integrador de eIntegrator.
		''' </summary>
		''' <param name="IntegratorId">Id del Configurador del Integrador.</param>
		''' <returns>Permisos de los botones del objeto maestro.</returns>
		Public Function GetItemPerms(IntegratorId As Integer) As CLS_ITEM_PERMITS
			' Turns each button with a non-blank Code into a permission item. Code and Prompt are
			' trimmed. If Prompt is Nothing, Trim throws, and the Catch below wraps that error.
			Try
				Dim items As New CLS_ITEM_PERMITS
				' Items is created before any button is read, so a configuration with no buttons
				' yields an empty list rather than Nothing.
				items.Items = New List(Of CLS_ITEM_PERMITS.CLS_ITEM_INFO)
				Dim lbuttons As List(Of CLS_ButtonInfo) = GetAllProcessButtons(IntegratorId)
				If (lbuttons IsNot Nothing) Then
					If (lbuttons.Count > 0) Then
						For Each button As CLS_ButtonInfo In lbuttons
							If Not String.IsNullOrWhiteSpace(button.Code) Then
								Dim item As New CLS_ITEM_PERMITS.CLS_ITEM_INFO With {
										.PageName = CLS_ButtonInfo.TableName,
										.Type = "BUTTON",
										.Code = button.Code.Trim,
										.Description = button.Prompt.Trim}
								' Master-section buttons get a suffix. For example, prompt "
								' Aprobar " becomes "Aprobar (Detalles)", while a Filters button
								' keeps "Aprobar".
								If button.ProgramSectionName = CLS_ButtonInfo.eSectionProgramName.Master.ToString Then
									item.Description &= " (Detalles)"
								End If
								items.Items.Add(item)
							End If
						Next

					End If
				End If
				Return items

			Catch ex As Exception
				' Like the other catches, this discards the original exception type and keeps only
				' its message.
				Throw New Exception($"Error al obtener los perimisos por botones (procesos) del Configurador de eIntegrator. {ex.Message}")
			End Try
		End Function
#End Region


	End Class
End Namespace
