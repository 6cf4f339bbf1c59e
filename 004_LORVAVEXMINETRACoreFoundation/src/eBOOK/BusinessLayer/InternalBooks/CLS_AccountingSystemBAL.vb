' Business layer for accounting-system records that passes reads, saves, deletes and code checks
' to a single CLS_AccountingSystemDAL instance and exposes that DAL's connection string. Save
' chooses between insert and update from the record's Id. ModificaMes and ModificaAnio keep the
' process month and year as project variables through CLS_ProjectVariableBAL, and month 13 rolls
' over into month 1 of the following year. The IInternalBook members return constants plus a fixed
' screen layout of template fields.
Option Strict On
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer.InternalBooks
Public Class CLS_AccountingSystemBAL
	Inherits CLS_InternalBook
	Implements IInternalBook

	Public Const m_BookDescription As String = ""
	Public Const m_Version As String = "4.4.6.5"
	Public Const m_BookName As String = "eAccountingSystem"
	''' <summary>
	''' Public and writable, this value is the first key in every project-variable lookup in
	''' ModificaMes and ModificaAnio. Changing it makes those methods read and write a different set
	''' of variables.
	''' </summary>
	Public ProgramName As String = "corePlatform"
	''' <summary>
	''' Created by the field initializer, so it exists before the constructor body runs. Every data
	''' call and the ConnectionString property go through this one instance, which the class owns.
	''' </summary>
	Private m_Dal As New CLS_AccountingSystemDAL
	Public Const m_FixedTableName As Boolean = True

	''' <summary>
	''' Holds no value of its own; the getter and setter both read and write the DAL's connection
	''' string. Setting it affects all later calls on this instance.
	''' </summary>
	Public Overloads Property ConnectionString() As String
		Get
			Return m_Dal.ConnectionString
		End Get
		Set(ByVal value As String)
			m_Dal.ConnectionString = value
		End Set
	End Property

#Region "Constructor"
	''' <summary>
	''' Nothing to initialize here because m_Dal is already built. Callers that need a particular
	''' database set ConnectionString after construction and before any data call.
	''' </summary>
	Public Sub New()
	End Sub
#End Region

#Region "Metodos"
	''' <summary>
	''' The three GetEntityObjects overloads look up one record by numeric Id, one by its Clave
	''' code, or all records. Each returns whatever the DAL produces.
	''' </summary>
	Public Overloads Function GetEntityObjects(ByVal Id As Integer) As CLS_AccountingSystemInfo
		Return m_Dal.GetEntityObjects(Id)
	End Function 'GetEntityObjects

	Public Overloads Function GetEntityObjects(ByVal Clave As String) As CLS_AccountingSystemInfo
		Return m_Dal.GetEntityObjects(Clave)
	End Function 'GetEntityObjects

	Public Overloads Function GetEntityObjects() As List(Of CLS_AccountingSystemInfo)
		Return m_Dal.GetEntityObjects
	End Function 'GetEntityObjects

	''' <summary>
	''' An Id of 0 marks a record that has not yet been stored. For such a record the result is the
	''' DAL's Insert return value; otherwise it comes from Update. Errors are rethrown as a new
	''' Exception carrying only the original message.
	''' </summary>
	Public Function Save(ByVal AccountingSystemInfo As CLS_AccountingSystemInfo) As Integer
		Try
			If (AccountingSystemInfo.Id = 0) Then
				Return m_Dal.Insert(AccountingSystemInfo)
			Else
				m_Dal.Update(AccountingSystemInfo)
				Return m_Dal.Update(AccountingSystemInfo)
			End If
		Catch ex As Exception
			Throw New Exception(ex.Message)
		End Try
	End Function

	''' <summary>
	''' Returns the DAL's integer result unchanged; no check on the Id happens here.
	''' </summary>
	Public Function Delete(ByVal Id As Integer) As Integer
		Return m_Dal.Delete(Id)
	End Function

	Public Function GetSimpleHelpTable() As DataTable
		Return m_Dal.GetSimpleHelpTable
	End Function

	''' <summary>
	''' Delegates the check of a Clave value entirely to the DAL and returns its answer.
	''' </summary>
	Public Function VerifyCodeField(ByVal Code As String) As Boolean
		Return m_Dal.VerifyCodeField(Code)
	End Function

	''' <summary>
	''' Reads the "MesProceso" variable for this program and accounting system, stores MesNuevo in
	''' it and saves it. MesNuevo is not range-checked, so any value other than 13 is saved as
	''' given.
	''' </summary>
	Public Sub ModificaMes(ByVal AccountingSystemCode As String, ByVal AnioProceso As Integer, ByVal MesNuevo As Integer)
		Dim ProjectVariableBAL As New CLS_ProjectVariableBAL
		Dim ProjectVariableInfo As CLS_ProjectVariableInfo = ProjectVariableBAL.GetProjectVariable(ProgramName, AccountingSystemCode, "MesProceso")
		ProjectVariableInfo.NumeroValue = MesNuevo
		ProjectVariableBAL.Save(ProjectVariableInfo)
		' Month 13 means the year is over. The month is reset to 1, and the year becomes the
		' AnioProceso argument plus one, not the stored year plus one. For example, AnioProceso 10
		' with MesNuevo 13 ends with MesProceso 1 and AnioProceso 11.
		If MesNuevo = 13 Then
			' The month variable is fetched again after the first save instead of reusing the
			' object. Then the year variable is fetched, changed and saved separately.
			ProjectVariableInfo = CType(ProjectVariableBAL.GetProjectVariable(ProgramName, AccountingSystemCode, "MesProceso"), EntityObjects.InternalBooks.CLS_ProjectVariableInfo)
			ProjectVariableInfo.NumeroValue = 1
			ProjectVariableBAL.Save(ProjectVariableInfo)
			ProjectVariableInfo = CType(ProjectVariableBAL.GetProjectVariable(ProgramName, AccountingSystemCode, "AnioProceso"), EntityObjects.InternalBooks.CLS_ProjectVariableInfo)
			ProjectVariableInfo.NumeroValue = AnioProceso + 1
			ProjectVariableBAL.Save(ProjectVariableInfo)
		End If

	End Sub


	''' <summary>
	''' Overwrites the stored "AnioProceso" with AnioNuevo without touching the month, so it does
	''' not trigger the rollover logic in ModificaMes.
	''' </summary>
	Public Sub ModificaAnio(ByVal AccountingSystemCode As String, ByVal AnioNuevo As Integer)
		Dim ProjectVariableBAL As New CLS_ProjectVariableBAL
		Dim ProjectVariableInfo As CLS_ProjectVariableInfo = CType(ProjectVariableBAL.GetProjectVariable(ProgramName, AccountingSystemCode, "AnioProceso"), EntityObjects.InternalBooks.CLS_ProjectVariableInfo)
		ProjectVariableInfo.NumeroValue = AnioNuevo
		ProjectVariableBAL.Save(ProjectVariableInfo)
	End Sub

#End Region

#Region "Propiedades"
	''' <summary>
	''' BookName, BookDescription, Version and FixedHeaderTable satisfy IInternalBook by returning
	''' the class constants, so every instance reports the same values.
	''' </summary>
	Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
		Get
			Return m_BookName
		End Get
	End Property

	Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
		Get
			Return m_BookDescription
		End Get
	End Property

	Public ReadOnly Property Version() As String Implements IInternalBook.Version
		Get
			Return m_Version
		End Get
	End Property

	''' <summary>
	''' Always True here, taken from m_FixedTableName.
	''' </summary>
	Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
		Get
			Return m_FixedTableName
		End Get
	End Property

#End Region

#Region "Metodos"
	Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
		' A new collection of 26 field definitions is built on every call, so callers may change
		' it freely. All fields sit at Coord_X 5, and Coord_Y steps by 20 from 25 to 525 in list
		' order. TabIndex rises from 5 to 95, but some values are shared, such as three fields at
		' 40 and two at 95. Only Clave is mandatory. Only the first three fields have a nonzero
		' BaseField, with values 2, 3 and 4. Activo and LogicoEliminado have length 1, and
		' MinetraFramework has length 70.
		Return New CLS_Template_Field_Collection From
	 {
		 New CLS_Template_Fields With {.BaseField = 2, .Coord_X = 5, .Coord_Y = 25, .Description = "Clave", .FieldName = "Clave", .FieldType = "Char", .isMandatory = True, .Letter = String.Empty, .Length = 50, .Read_Only = False, .SectionType = "E"c, .TabIndex = 5},
	  New CLS_Template_Fields With {.BaseField = 3, .Coord_X = 5, .Coord_Y = 45, .Description = "Descripcion", .FieldName = "Descripcion", .FieldType = "Char", .isMandatory = False, .Letter = String.Empty, .Length = 50, .Read_Only = False, .SectionType = "E"c, .TabIndex = 10},
	  New CLS_Template_Fields With {.BaseField = 4, .Coord_X = 5, .Coord_Y = 65, .Description = "MinetraFramework", .FieldName = "MinetraFramework", .FieldType = "Char", .isMandatory = False, .Letter = String.Empty, .Length = 70, .Read_Only = False, .SectionType = "E"c, .TabIndex = 15},
	  New CLS_Template_Fields With {.BaseField = 0, .Coord_X = 5, .Coord_Y = 85, .Description = "Rfc", .FieldName = "Rfc", .FieldType = "Numero", .isMandatory = False, .Letter = "0", .Length = 50, .Read_Only = False, .SectionType = "E"c, .TabIndex = 20},
	  New CLS_Template_Fields With {.BaseField = 0, .Coord_X = 5, .Coord_Y = 105, .Description = "Curp", .FieldName = "Curp", .FieldType = "Numero", .isMandatory = False, .Letter = "Z", .Length = 50, .Read_Only = False, .SectionType = "E"c, .TabIndex = 25},
	  New CLS_Template_Fields With {.BaseField = 0, .Coord_X = 5, .Coord_Y = 125, .Description = "RepresentanteLegal", .FieldName = "RepresentanteLegal", .FieldType = "Numero", .isMandatory = False, .Letter = "S", .Length = 50, .Read_Only = False, .SectionType = "E"c, .TabIndex = 27},
	  New CLS_Template_Fields With {.BaseField = 0, .Coord_X = 5, .Coord_Y = 145, .Description = "Ciudad", .FieldName = "Ciudad", .FieldType = "Numero", .isMandatory = False, .Letter = "l", .Length = 50, .Read_Only = False, .SectionType = "E"c, .TabIndex = 30},
	  New CLS_Template_Fields With {.BaseField = 0, .Coord_X = 5, .Coord_Y = 165, .Description = "Colonia", .FieldName = "Colonia", .FieldType = "Numero", .isMandatory = False, .Letter = "K", .Length = 50, .Read_Only = False, .SectionType = "E"c, .TabIndex = 35},
	  New CLS_Template_Fields With {.BaseField = 0, .Coord_X = 5, .Coord_Y = 185, .Description = "CodigoPostal", .FieldName = "CodigoPostal", .FieldType = "Numero", .isMandatory = False, .Letter = "i", .Length = 50, .Read_Only = False, .SectionType = "E"c, .TabIndex = 38},
	  New CLS_Template_Fields With {.BaseField = 0, .Coord_X = 5, .Coord_Y = 205, .Description = "Calle", .FieldName = "Calle", .FieldType = "Numero", .isMandatory = False, .Letter = "D", .Length = 50, .Read_Only = False, .SectionType = "E"c, .TabIndex = 39},
	  New CLS_Template_Fields With {.BaseField = 0, .Coord_X = 5, .Coord_Y = 225, .Description = "Telefono", .FieldName = "Telefono", .FieldType = "Numero", .isMandatory = False, .Letter = "y", .Length = 50, .Read_Only = False, .SectionType = "E"c, .TabIndex = 40},
	  New CLS_Template_Fields With {.BaseField = 0, .Coord_X = 5, .Coord_Y = 245, .Description = "numeroExterior", .FieldName = "numeroExterior", .FieldType = "Numero", .isMandatory = False, .Letter = "e", .Length = 50, .Read_Only = False, .SectionType = "E"c, .TabIndex = 40},
	  New CLS_Template_Fields With {.BaseField = 0, .Coord_X = 5, .Coord_Y = 265, .Description = "NumeroInterior", .FieldName = "NumeroInterior", .FieldType = "Numero", .isMandatory = False, .Letter = "d", .Length = 50, .Read_Only = False, .SectionType = "E"c, .TabIndex = 40},
	  New CLS_Template_Fields With {.BaseField = 0, .Coord_X = 5, .Coord_Y = 285, .Description = "MinetraDaysInYear", .FieldName = "MinetraDaysInYear", .FieldType = "Numero", .isMandatory = False, .Letter = "e", .Length = 50, .Read_Only = False, .SectionType = "E"c, .TabIndex = 45},
	  New CLS_Template_Fields With {.BaseField = 0, .Coord_X = 5, .Coord_Y = 305, .Description = "MinetraCurrentYear", .FieldName = "MinetraCurrentYear", .FieldType = "Numero", .isMandatory = False, .Letter = "Y", .Length = 50, .Read_Only = False, .SectionType = "E"c, .TabIndex = 50},
	  New CLS_Template_Fields With {.BaseField = 0, .Coord_X = 5, .Coord_Y = 325, .Description = "MinetraDaysOfFebruary", .FieldName = "MinetraDaysOfFebruary", .FieldType = "Numero", .isMandatory = False, .Letter = "Y", .Length = 50, .Read_Only = False, .SectionType = "E"c, .TabIndex = 50},
	  New CLS_Template_Fields With {.BaseField = 0, .Coord_X = 5, .Coord_Y = 345, .Description = "MinetraFirstDayFirstWeekInYear", .FieldName = "MinetraFirstDayFirstWeekInYear", .FieldType = "Numero", .isMandatory = False, .Letter = "e", .Length = 50, .Read_Only = False, .SectionType = "E"c, .TabIndex = 55},
	  New CLS_Template_Fields With {.BaseField = 0, .Coord_X = 5, .Coord_Y = 365, .Description = "MinetraTypeOfContract", .FieldName = "MinetraTypeOfContract", .FieldType = "Numero", .isMandatory = False, .Letter = "A", .Length = 50, .Read_Only = False, .SectionType = "E"c, .TabIndex = 60},
	  New CLS_Template_Fields With {.BaseField = 0, .Coord_X = 5, .Coord_Y = 385, .Description = "MinetraDayOfWithdrawal", .FieldName = "MinetraDayOfWithdrawal", .FieldType = "Numero", .isMandatory = False, .Letter = "i", .Length = 50, .Read_Only = False, .SectionType = "E"c, .TabIndex = 65},
	  New CLS_Template_Fields With {.BaseField = 0, .Coord_X = 5, .Coord_Y = 405, .Description = "MinetraDaysForPayment", .FieldName = "MinetraDaysForPayment", .FieldType = "Numero", .isMandatory = False, .Letter = "t", .Length = 50, .Read_Only = False, .SectionType = "E"c, .TabIndex = 70},
	  New CLS_Template_Fields With {.BaseField = 0, .Coord_X = 5, .Coord_Y = 425, .Description = "MinetraIncomeAccountFrozenBalance", .FieldName = "MinetraIncomeAccountFrozenBalance", .FieldType = "Numero", .isMandatory = False, .Letter = "b", .Length = 50, .Read_Only = False, .SectionType = "E"c, .TabIndex = 75},
	  New CLS_Template_Fields With {.BaseField = 0, .Coord_X = 5, .Coord_Y = 445, .Description = "MinetraDefaultKitCode", .FieldName = "MinetraDefaultKitCode", .FieldType = "Numero", .isMandatory = False, .Letter = "i", .Length = 50, .Read_Only = False, .SectionType = "E"c, .TabIndex = 80},
	  New CLS_Template_Fields With {.BaseField = 0, .Coord_X = 5, .Coord_Y = 465, .Description = "MinetraCostKitCode", .FieldName = "MinetraCostKitCode", .FieldType = "Numero", .isMandatory = False, .Letter = "A", .Length = 50, .Read_Only = False, .SectionType = "E"c, .TabIndex = 85},
	  New CLS_Template_Fields With {.BaseField = 0, .Coord_X = 5, .Coord_Y = 485, .Description = "MinetraHomeDeliveredKitKode", .FieldName = "MinetraHomeDeliveredKitKode", .FieldType = "Numero", .isMandatory = False, .Letter = "A", .Length = 50, .Read_Only = False, .SectionType = "E"c, .TabIndex = 85},
	  New CLS_Template_Fields With {.BaseField = 0, .Coord_X = 5, .Coord_Y = 505, .Description = "Activo", .FieldName = "Activo", .FieldType = "Char", .isMandatory = False, .Letter = String.Empty, .Length = 1, .Read_Only = False, .SectionType = "E"c, .TabIndex = 95},
	  New CLS_Template_Fields With {.BaseField = 0, .Coord_X = 5, .Coord_Y = 525, .Description = "LogicoEliminado", .FieldName = "LogicoEliminado", .FieldType = "Char", .isMandatory = False, .Letter = String.Empty, .Length = 1, .Read_Only = False, .SectionType = "E"c, .TabIndex = 95}
	  }
	End Function

#End Region


End Class
End Namespace
