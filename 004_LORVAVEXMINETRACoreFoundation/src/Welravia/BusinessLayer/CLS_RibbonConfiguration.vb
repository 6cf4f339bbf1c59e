' Builds and maintains a ribbon menu tree of pages, groups and items, stored as rows that point to
' their parent through ParentId. Most members pass straight through to one shared data-layer
' object. The RibbonAdd* methods are idempotent. Each looks up an element by program code, type,
' description and parent, and inserts it only when that lookup returns 0 or less. For existing
' groups and items, they then resync the stored "RibbonOrden" value. Callers chain them: the page
' id feeds RibbonAddGroup, and the group id feeds RibbonAddItems.
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Namespace Welravia.BusinessLayer
	Public Class CLS_RibbonConfiguration

#Region "Properties"

		Private ReadOnly Property RibbonConfigurationDO As New DataLayer.CLS_RibbonConfiguration

#End Region

#Region "User Methods"

		Public Function GetSimpleTable() As DataTable
			Return RibbonConfigurationDO.GetSimpleTable
		End Function

		Public Function GetUnassignedOptionMenu() As DataTable
			Return RibbonConfigurationDO.GetUnassignedOptionMenu()
		End Function

		Public Function GetOptionMenu() As DataTable
			Return RibbonConfigurationDO.GetOptionMenu()
		End Function

		Public Function PageAlreadyExists(PageName As String) As Boolean
			Return RibbonConfigurationDO.PageAlreadyExists(PageName)
		End Function

		''' <summary>
		''' Looks up an option by the value in the table's second column and returns the first
		''' match's first column. For example, "Client's" becomes the filter "&lt;col1&gt; =
		''' 'Client''s'", because single quotes are doubled to keep the filter expression valid. It
		''' returns 0 when the table is null or empty or nothing matches, and a null name matches
		''' only an empty string.
		''' </summary>
		Public Function GetMenuOptionId(OptionName As String,
										 Menu As DataTable) As Integer
			Dim result = 0
			If Menu IsNot Nothing AndAlso Menu.Rows.Count > 0 Then
				Dim selectOption As DataRow() = Menu.Select(String.Format("{0} = '{1}'", Menu.Columns(1).ColumnName, If(OptionName, String.Empty).Replace("'", "''")), String.Empty, DataViewRowState.CurrentRows)
				If selectOption IsNot Nothing Then
					If selectOption.Length > 0 Then
						result = selectOption(0).Item(0)
					End If
				End If
			End If
			Return result
		End Function

		''' <summary>
		''' Returns True whenever the list is non-empty, even when the page already exists and
		''' nothing is written. It returns False only for a null or empty list.
		''' </summary>
		Public Function CreateRibbonPageOptions(PageName As String,
												OptionNames As List(Of String),
												ProgramCode As String) As Boolean
			If OptionNames IsNot Nothing AndAlso OptionNames.Count > 0 Then
				If Not PageAlreadyExists(PageName) Then
					Dim PageId = InsertParent(New CLS_RibbonConfigurationInfo With
					 {.Descripcion = PageName,
					  .ItemType = enRibbonConfigurationInfoItemType.Page,
					  .ParentId = 0,
					  .ProgramCode = ProgramCode})
					' The single group takes the page's name and hangs under the new page id.
					Dim GroupId = InsertParent(New CLS_RibbonConfigurationInfo With
					 {.Descripcion = PageName,
					  .ItemType = enRibbonConfigurationInfoItemType.Group,
					  .ParentId = PageId,
					  .ProgramCode = ProgramCode})
					Dim OptionsTable = GetOptionMenu()
					Dim order = 0
					For Each [Option] As String In OptionNames
						Dim optionId As Integer = GetMenuOptionId([Option], OptionsTable)
						' Names with no matching menu option are skipped without advancing order.
						' With options A, B and C, where B is unknown, A gets order 0 and C gets
						' order 1.
						If optionId > 0 Then
							Dim CurrentChild As New CLS_RibbonConfigurationInfo With
								{
									.Descripcion = [Option],
									.ItemType = enRibbonConfigurationInfoItemType.Item,
									.MenuOptionId = optionId,
									.Order = order,
									.ParentId = GroupId,
									.ProgramCode = ProgramCode
								}
							InsertChild(CurrentChild)
							order += 1
						End If
					Next
				End If
				Return True
			End If
			Return False
		End Function

		Public Function InsertChild(RibbonConfigurationInfo As CLS_RibbonConfigurationInfo) As Integer
			Return RibbonConfigurationDO.InsertChild(RibbonConfigurationInfo)
		End Function

		Public Function InsertParent(RibbonConfigurationInfo As CLS_RibbonConfigurationInfo) As Integer
			Return RibbonConfigurationDO.InsertParent(RibbonConfigurationInfo)
		End Function

		Public Function GetPageConfiguration(PageName As String,
											 Optional ProgramCode As String = Nothing)
			Return RibbonConfigurationDO.GetPageConfiguration(PageName, ProgramCode)
		End Function

		Public Function RibbonAddPage(PageName As String,
						 ProgramCode As String) As Integer
			Dim Page As New CLS_RibbonConfigurationInfo()
			With Page
				.Descripcion = PageName
				.ParentId = 0
				.Order = 0
				.ItemType = enRibbonConfigurationInfoItemType.Page
				.ProgramCode = ProgramCode
				' Pages are matched with ParentId 0, so calling this again with the same name and
				' program code returns the existing id instead of inserting a duplicate.
				.Id = RibbonConfigurationDO.RibbonGetElementId(.ProgramCode, .ItemType, .Descripcion, .ParentId)
				If .Id <= 0 Then
					.Id = InsertParent(Page)
				End If
			End With
			Return Page.Id
		End Function

		Public Function RibbonAddGroup(PageId As Integer,
						   Order As Integer,
						   GroupName As String,
						   ProgramCode As String) As Integer
			Dim Group As New CLS_RibbonConfigurationInfo()
			With Group
				.Descripcion = GroupName
				.ParentId = PageId
				.Order = Order
				.ItemType = enRibbonConfigurationInfoItemType.Group
				.ProgramCode = ProgramCode
				.Id = RibbonConfigurationDO.RibbonGetElementId(.ProgramCode, .ItemType, .Descripcion, .ParentId)
			End With
			If Group.Id <= 0 Then
				Group.Id = InsertParent(Group)
			Else
				' The group already exists, so only its stored order is rewritten, and only when
				' it differs from the requested one.
				Dim realOrder As Integer = RibbonConfigurationDO.RibbonGetFieldValue(Group.id, "RibbonOrden")
				If Group.Order <> realOrder Then
					RibbonConfigurationDO.RibbonUpdateOrder(Group.id, Group.Order)
				End If
			End If
			Return Group.id
		End Function

		Public Sub RibbonAddItems(GroupId As Integer,
					MenuOptions As List(Of String),
					ProgramCode As String)
			' Order is the option's position in the list and counts every entry, so positions stay
			' stable whatever the lookups return. A null list throws as soon as the loop starts.
			Dim itemCounter = 0
			For Each MenuOption In MenuOptions
				Dim Item As New CLS_RibbonConfigurationInfo()
				With Item
					.MenuOptionId = RibbonConfigurationDO.GetOptionMenu(MenuOption,
																		 ProgramCode)
					.Descripcion = MenuOption
					.ItemType = enRibbonConfigurationInfoItemType.Item
					.Order = itemCounter
					.ParentId = GroupId
					.ProgramCode = ProgramCode
					.Id = RibbonConfigurationDO.RibbonGetElementId(.ProgramCode, .ItemType, .Descripcion, .ParentId)
				End With
				If Item.Id <= 0 Then
					Item.Id = InsertChild(Item)
				Else
					' Existing items keep their row and only have their order corrected, which
					' lets the list be reapplied to reorder a group.
					Dim order As Integer = RibbonConfigurationDO.RibbonGetFieldValue(Item.id, "RibbonOrden")
					If Item.Order <> order Then
						RibbonConfigurationDO.RibbonUpdateOrder(Item.id, Item.Order)
					End If
				End If
				itemCounter += 1
			Next
		End Sub

		Public Sub RibbonRemoveEmptyGroups(PageId As Integer)
			RibbonConfigurationDO.RibbonRemoveEmptyGroups(PageId)
		End Sub

		Public Sub RibbonRemoveMissingItems(GroupId As Integer,
											CurrentOptionsList As List(Of String))
			RibbonConfigurationDO.RibbonRemoveMissingItems(GroupId, CurrentOptionsList)
		End Sub

		Public Sub RibbonFixGroupProgramCode(PageId As Integer,
											ProgramCode As String)
			RibbonConfigurationDO.RibbonFixGroupProgramCode(PageId, ProgramCode)
		End Sub

		Public Sub RibbonCleanObsoleteGroup(PageId As Integer,
											GroupName As String,
											ProgramCode As String)
			Dim row As New CLS_RibbonConfigurationInfo
			With row
				.Descripcion = GroupName
				.ItemType = enRibbonConfigurationInfoItemType.Group
				.ParentId = PageId
				' An existing obsolete group has its items removed with no current-options list
				' and its order set to 9999. Nothing happens when the group is not found.
				.Order = 9999
				.ProgramCode = ProgramCode
				.Id = RibbonConfigurationDO.RibbonGetElementId(.ProgramCode, .ItemType, .Descripcion, .ParentId)
			End With
			If row.Id > 0 Then
				RibbonRemoveMissingItems(row.Id, Nothing)
				RibbonConfigurationDO.RibbonUpdateOrder(row.Id, row.Order)
			End If
		End Sub

		Public Function RibbonGetElementById(Id As Integer) As CLS_RibbonConfigurationInfo
			Try
				Dim result = RibbonConfigurationDO.RibbonGetElementById(Id)
				Return result
			Catch ex As Exception
				Throw New Exception(String.Format("Error: {0}", ex.Message))
			End Try
		End Function

		Public Function RibbonGetElementId(RibbonConfigurationInfo As CLS_RibbonConfigurationInfo) As Integer
			Try
				With RibbonConfigurationInfo
					Dim result As Integer = RibbonConfigurationDO.RibbonGetElementId(.ProgramCode, .ItemType, .Descripcion, .ParentId)
					Return result
				End With
			Catch ex As Exception
				Throw New Exception(String.Format("Error: {0}", ex.Message))
			End Try
		End Function

		Public Function FindProgramCodeItem(ItemId As Integer) As String
			Try
				Dim result = RibbonConfigurationDO.FindProgramCodeItem(ItemId)
				Return result
			Catch ex As Exception
				Throw New Exception(String.Format("Error buscando: {0}", ex.Message))
			End Try
		End Function

		Public Function SaveParents(RibbonConfigurationInfo As CLS_RibbonConfigurationInfo) As Integer
			Try
				' An id above 0 updates and anything else inserts. A null argument skips both and
				' returns the Integer default, 0.
				If RibbonConfigurationInfo IsNot Nothing Then
					If RibbonConfigurationInfo.id > 0 Then
						Dim res = RibbonConfigurationDO.UpdateParent(RibbonConfigurationInfo)
						Return res
					Else
						Dim res = RibbonConfigurationDO.InsertParent(RibbonConfigurationInfo)
						Return res
					End If
				End If
			Catch ex As Exception
				Throw New Exception(String.Format("Error: {0}", ex.Message))
			End Try
		End Function
		''' <summary>
		''' Unlike SaveParents, there is no null check, so a null argument fails on the id read and
		''' is rethrown as "Error: ...".
		''' </summary>
		Public Function SaveChild(RibbonConfigurationInfo As CLS_RibbonConfigurationInfo) As Integer
			Try
				If RibbonConfigurationInfo.id > 0 Then
					Dim res = RibbonConfigurationDO.UpdateChild(RibbonConfigurationInfo)
					Return res
				Else
					Dim res = InsertChild(RibbonConfigurationInfo)
					Return res
				End If
			Catch ex As Exception
				Throw New Exception(String.Format("Error: {0}", ex.Message))
			End Try
		End Function

		Public Sub RibbonRemoveItems(ListItems As List(Of Integer))
			Try
				' A null or empty list returns without calling the data layer, and the same guard
				' applies to the program-code overload below.
				If ListItems IsNot Nothing AndAlso ListItems.Count > 0 Then
					RibbonConfigurationDO.RibbonRemoveItems(ListItems)
				End If
			Catch ex As Exception
				Throw New Exception(String.Format("Error: {0}", ex.Message))
			End Try
		End Sub
		Public Sub RibbonRemoveItems(PrograCode As String, ListItems As List(Of Integer))
			Try
				If ListItems IsNot Nothing AndAlso ListItems.Count > 0 Then
					RibbonConfigurationDO.RibbonRemoveItems(PrograCode, ListItems)
				End If
			Catch ex As Exception
				Throw New Exception(String.Format("Error: {0}", ex.Message))
			End Try
		End Sub

		Public Sub RibbonRemoveEmtyPagesAndGroups()

			Try
				RibbonConfigurationDO.RibbonRemoveEmtyPagesAndGroups()
			Catch ex As Exception
				Throw New Exception(String.Format("Error: {0}", ex.Message))
			End Try
		End Sub

#End Region

#Region "Constructores"

		Sub New()
		End Sub

#End Region

	End Class
End Namespace
