Namespace Global.LORVAVEX.Corp

    ''' <summary>
    ''' Session values of the corporate log (used by Welravia CLS_Bitacora).
    ''' </summary>
    Public NotInheritable Class [GLOBAL]
        ''' <summary>Id of the product the log entries belong to; 0 until the program sets it.</summary>
        Public Shared PROD_ID As Integer
    End Class
End Namespace
