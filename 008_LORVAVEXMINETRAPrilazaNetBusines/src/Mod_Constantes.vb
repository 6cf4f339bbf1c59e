' Texts CLS_AppExtAssemblyInfo reads unqualified:
' cmMinetraUS is the system user the project verification loads ("conkal", as CLS_Project does);
' the two messages tell what their checks reject; cmLog.Comma separates message and stack in the log line.
Friend Module Mod_Constantes

    Friend Const cmMinetraUS As String = "conkal"
    Friend Const cmNOTSTANTIANLASSEMBLY As String = "No se pudo crear una instancia del ensamblado de extensión."
    Friend Const cmPCNOEMPTY As String = "La configuración del proyecto y el nombre de la clase no pueden estar vacíos."

    Friend NotInheritable Class cmLog
        Friend Const Comma As String = ", "
    End Class

End Module
