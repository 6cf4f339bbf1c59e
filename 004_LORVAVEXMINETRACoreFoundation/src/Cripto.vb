''' <summary>
''' Prefix of the error lines that CLS_DBF_INTERFACE writes to the console before the failing
''' method's name.
''' </summary>
Public NotInheritable Class Cripto
    Public Const NomeMetodo As String = "Metodo: "
End Class
