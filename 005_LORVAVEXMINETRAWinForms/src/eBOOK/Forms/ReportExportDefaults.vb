' Names the report viewers (xEBR110014) use when they export: the folder under the working
' directory and the date format that makes each exported file's name unique.
Namespace eBook.Forms
    Public Module DefaultValues
        Public Const ExportDirectoryName As String = "Export"
        Public Const Default_Date_Format_For_FileNames As String = "yyyyMMdd_HHmmss"
    End Module

    ''' <summary>
    ''' Names of the session variables a report viewer reads (the same names xEBR110013 reads).
    ''' </summary>
    Public Module ConstVars
        Public Const DestinationEmail As String = "DestinationEmail"
        Public Const EmailSubject As String = "EmailSubject"
    End Module
End Namespace
