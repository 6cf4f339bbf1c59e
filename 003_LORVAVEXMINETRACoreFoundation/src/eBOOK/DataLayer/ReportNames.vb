Namespace eBook
    ''' <summary>Columns of EBS_FilterCatalog, the report questions (CLS_ReportQuestionDAL's insert and update).</summary>
    Public NotInheritable Class Variables
        Public Const FilterName As String = "FilterName"
        Public Const FilterPrompt As String = "FilterPrompt"
        Public Const FieldType As String = "FieldType"
        Public Const FieldTable As String = "FieldTable"
        Public Const FieldName As String = "FieldName"
        Public Const CompareOperator As String = "CompareType"
        Public Const DefaultValue As String = "DefaultValue"
        Public Const ReportIdField As String = "ReportId"
        Public Const HelpId As String = "HelpId"
        Public Const EnvironmentVariableId As String = "EnvironmentVariableId"
        Public Const Obligatorio As String = "Obligatorio"
        Public Const SoloLectura As String = "SoloLectura"
        Public Const AyudaMultiple As String = "AyudaMultiple"
    End Class
End Namespace

Namespace eBOOK.DataLayer
    ''' <summary>ProgramSec keys under which a report's files are attached (CLS_FileAttach).</summary>
    Public NotInheritable Class CLS_Conf_ReportesInfo
        Public Const IdSec As String = "CONF_REPORTES"
        Public Const DxReportIdSec As String = "CONF_REPORTES_DX"
        Public Const XMLPublishIdSec As String = "CONF_REPORTES_XML"
    End Class

    ''' <summary>Text pieces of the report layer.</summary>
    Public NotInheritable Class lbMinetra
        Public Const Cr As String = vbCrLf
        ''' <summary>Marker taken out of the configured password before a report logs on with it.</summary>
        Public Const EnDc As String = "[EnDc]"
    End Class

    ''' <summary>Columns of the parameter rows that usp_GET_Execution_NumUsu returns.</summary>
    Public NotInheritable Class MODStoredProcedures
        Public Const pars_Name As String = "pars_Name"
        Public Const pars_Type As String = "pars_Type"
    End Class

    ''' <summary>Parameter types of a report's stored procedure, compared upper case by name.</summary>
    Public Enum ParameterType
        NUMERIC
        [DATE]
        LIST
        CARACTERDNDTYPE
    End Enum

    ''' <summary>Parameter types of a report query (CONF_REPORTES_PARAMETROS.Parametro, upper case).</summary>
    Public NotInheritable Class QueryParameterType
        Public Const Number As String = "NUMBER"
        Public Const [Decimal] As String = "DECIMAL"
        Public Const Datetime As String = "DATETIME"
        Public Const Varchar As String = "VARCHAR"
    End Class
End Namespace
