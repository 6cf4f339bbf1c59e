Namespace Util
    ''' <summary>
    ''' SQL default values used in the column definitions (DatabaseSchemaRow.DefaultValue) that
    ''' SqlHelper.VerifyTableDefinition writes as DEFAULT.
    ''' </summary>
    Public NotInheritable Class ValorDefecto
        ''' <summary>"No especificado": the default text of a column that has no value yet.</summary>
        Public Const VALOR_NE As String = "'N/E'"
    End Class
End Namespace

''' <summary>
''' Settings of the running Minetra installation that the forms show.
''' </summary>
Public NotInheritable Class MinetraSettings
    ''' <summary>Name of the open project, shown in message captions after "MINETRA - ".</summary>
    Public Shared ReadOnly Property LogicalName As String
        Get
            Return [GLOBAL].CONFIG.ProjectName
        End Get
    End Property
End Class
