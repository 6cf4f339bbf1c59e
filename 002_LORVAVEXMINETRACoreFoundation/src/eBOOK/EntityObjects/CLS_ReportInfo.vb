' Holds one report definition as plain properties and pairs it with FieldsNames, a set of string
' constants giving the stored column name for each property. No member has logic. A new instance
' reports the defaults set here, so any value never assigned keeps them.
Namespace eBook.EntityObjects
    Public Class CLS_ReportInfo
        Public Property Id As Integer
        Public Property Name As String
        ''' <summary>
        ''' Configuration, SQLStatement, StoredProcedure and Description start as empty strings
        ''' rather than Nothing, while Name has no initializer and stays Nothing until assigned.
        ''' </summary>
        Public Property Configuration As String = String.Empty
        Public Property IsBasic As Boolean = False
        Public Property SQLStatement As String = String.Empty
        ''' <summary>
        ''' ReporteX, IsActive and ActualizarPorPrilaza default to True, and IsBasic,
        ''' IsCommonTemplate, GenerateXls and GenerateXml start False.
        ''' </summary>
        Public Property ReporteX As Boolean = True
        Public Property BookWorkSpaceId As Integer
        Public Property StoredProcedure As String = String.Empty
        Public Property IsActive As Boolean = True
        Public Property IsCommonTemplate As Boolean = False
        Public Property GenerateXls As Boolean
        Public Property GenerateXml As Boolean
        Public Property IdMailHelp As Integer
        Public Property Description As String = String.Empty
        Public Property ReportType As eReportType
        Public Property ActualizarPorPrilaza As Boolean = True
        ''' <summary>
        ''' Members number from 0 (ReportesDeUsuario) to 3 (GridReport). Principal and BookReport
        ''' both equal ReportesDeLosModulos (1), so a stored ReportType of 1 cannot tell which of
        ''' these three names was meant.
        ''' </summary>
        Enum eReportType
            ReportesDeUsuario
            ReportesDeLosModulos
            ReportesInternos
            GridReport
            ''' <summary>The main report a module builds for itself (CLS_CicloDeFirmasBAL); inferred from that use.</summary>
            Principal = ReportesDeLosModulos
            ''' <summary>A report a default book builds over its own tables (CLS_CuentaContableBAL's ledgers); inferred, as Principal.</summary>
            BookReport = ReportesDeLosModulos
        End Enum
        ''' <summary>
        ''' Constant names do not all match the properties: Basico names the column for IsBasic, and
        ''' MailHelpId names the one for IdMailHelp.
        ''' </summary>
        Public Class FieldsNames
            Public Const Id As String = "ID"
            Public Const Name As String = "NOMBRE"
            Public Const Configuration As String = "CADENA"
            Public Const Basico As String = "BASICO"
            Public Const SQLStatement As String = "SENTENCIASQL"
            Public Const ReporteX As String = "REPORTEX"
            Public Const BookWorkspaceId As String = "TABLERO"
            Public Const StoredProcedure As String = "STOREDPROC"
            Public Const IsActive As String = "ESTATUS"
            Public Const IsCommonTemplate As String = "COMMON_TEMPLATE"
            Public Const GenerateXls As String = "GENERATEXLS"
            Public Const GenerateXml As String = "GENERATEXML"
            Public Const MailHelpId As String = "IdHelpMail"
            Public Const Description As String = "Description"
            Public Const ReportType As String = "ReportType"
            Public Const ActualizarPorPrilaza As String = "ActualizarPorPrilaza"
        End Class
    End Class
End Namespace
