' Lists the column names of a table layout as public string constants for use wherever a column
' must be named in code. The values carry no common suffix, and the class shares no state and runs
' no logic. Callers depend on the exact text, so a change here renames the column for all of them.
Namespace Front.EntityObjects
Public Class CLS_Tab_EstInfo

	Public Const Field_Clave As String = "CLAVE"
	''' <summary>
	''' The brackets quote DESC, a reserved word in SQL, so this value can go straight into query
	''' text; code comparing it with bare column names has to allow for the brackets.
	''' </summary>
	Public Const Field_Desc As String = "[DESC]"
	Public Const Field_Otro1 As String = "OTRO1"
	Public Const Field_Otro2 As String = "OTRO2"
	Public Const Field_Otro3 As String = "OTRO3"
	Public Const Field_Otro4 As String = "OTRO4"
	Public Const Field_Otro5 As String = "OTRO5"
	Public Const Field_Otro6 As String = "OTRO6"
	Public Const Field_TypTab As String = "TYPTAB"
	''' <summary>
	''' Day, month and year columns form parallel groups (CTOS, CTOSPRO, NOPER, TARIFA, and later
	''' ENTRA), told apart only by the DIA, MES or AN ending.
	''' </summary>
	Public Const Field_CtosDia As String = "CTOSDIA"
	Public Const Field_CtosProDia As String = "CTOSPRODIA"
	Public Const Field_TarifaDia As String = "TARIFADIA"
	Public Const Field_CtosMes As String = "CTOSMES"
	Public Const Field_CtosProMes As String = "CTOSPROMES"
	Public Const Field_NoPerMes As String = "NOPERMES"
	Public Const Field_TarifaMes As String = "TARIFAMES"
	Public Const Field_CtosAn As String = "CTOSAN"
	Public Const Field_CtosProAn As String = "CTOSPROAN"
	Public Const Field_NoPerAn As String = "NOPERAN"
	Public Const Field_TarifaAn As String = "TARIFAAN"
	Public Const Field_Grupal As String = "GRUPAL"
	''' <summary>
	''' The numbered OTRO columns continue here from OTRO6, running to OTRO22.
	''' </summary>
	Public Const Field_Otro7 As String = "OTRO7"
	Public Const Field_Otro8 As String = "OTRO8"
	Public Const Field_Otro9 As String = "OTRO9"
	Public Const Field_Otro10 As String = "OTRO10"
	Public Const Field_Otro11 As String = "OTRO11"
	Public Const Field_Otro12 As String = "OTRO12"
	Public Const Field_Otro13 As String = "OTRO13"
	Public Const Field_Otro14 As String = "OTRO14"
	Public Const Field_Otro15 As String = "OTRO15"
	Public Const Field_Otro16 As String = "OTRO16"
	Public Const Field_Otro17 As String = "OTRO17"
	Public Const Field_Otro18 As String = "OTRO18"
	Public Const Field_Otro19 As String = "OTRO19"
	Public Const Field_Otro20 As String = "OTRO20"
	Public Const Field_Otro21 As String = "OTRO21"
	Public Const Field_Otro22 As String = "OTRO22"
	Public Const Field_EntraDia As String = "ENTRADIA"
	Public Const Field_EntraMes As String = "ENTRAMES"
	Public Const Field_EntraAn As String = "ENTRAAN"
	Public Const Field_NoPerDia As String = "NOPERDIA"
	Public Const Field_DefCap As String = "DEFCAP"
	Public Const Field_Clasif As String = "CLASIF"
	Public Const Field_VipAnt As String = "VIPANT"
	Public Const Field_VipAct As String = "VIPACT"
	Public Const Field_DetRentP As String = "DETRENTP"
	Public Const Field_OriExt As String = "ORIEXT"
	Public Const Field_OriEmp As String = "ORIEMP"
	Public Const Field_IdHotel As String = "IDHOTEL"
	Public Const Field_IdMinetra As String = "IDMINETRA"
	Public Const Field_IdTabla As String = "IDTABLA"
End Class
End Namespace
