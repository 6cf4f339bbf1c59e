Namespace Common.DataLayer
    ''' <summary>
    ''' Data layer of the environment variables (book "EnvironmentVariables"). Its only caller,
    ''' Common.BusinessLayer.CLS_EnvironmentVariablesBAL, creates it and reads the book through
    ''' CLS_ProjectVariableBAL, so it holds no members.
    ''' </summary>
    Public Class CLS_EnvironmentVariablesDAL
    End Class
End Namespace
