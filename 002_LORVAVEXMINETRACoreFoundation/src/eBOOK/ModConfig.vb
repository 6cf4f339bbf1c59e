Namespace eBook
    ''' <summary>
    ''' Book configuration shared by the layers.
    ''' </summary>
    Public Module ModConfig
        ''' <summary>
        ''' Column names that every book's header or detail table has by itself (CLS_MAESTRA's
        ''' create scripts); a template field may not take one of them.
        ''' </summary>
        Public ReadOnly ReservedNames As String() = {"CVE_ENC", "CVE_BLOQ", "NUM_DOC", "FHA_ALTA", "FHA_CAMBIO", "USUARIO", "ULTIMOUSR", "ACTUALIZADO", "NUMDOCPADRE", "BLQPADRE", "CONT_ENC", "idDet", "CONT_DET"}
    End Module
End Namespace
