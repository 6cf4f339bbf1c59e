' Holds a shared configuration reference and a helper that opens resources embedded in the running
' assembly.
Imports System.Reflection
Imports System.IO

Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.BusinessLayer

Imports LORVAVEX.EVRERA.Common

Public Module Mod_Global
    Public gConfig As CLS_Config99

    Public Function GetResourceStream(ByVal ResourceName As String) As Stream
        Dim myAssembly As String
        Dim STR_Stream As Stream = Nothing
        Try
            myAssembly = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name
            ' Looks up the name AssemblyName.Resources.ResourceName, for example
            ' MyApp.Resources.a.jpg. A missing resource returns Nothing rather than throwing, so
            ' callers must check the result.
            STR_Stream = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(String.Format("{0}.Resources.{1}", myAssembly, ResourceName))
        Catch ex As Exception
            MessageBox.Show(String.Format("Error: No se encontro la imagen BookBackground.JPG en el ensamblado - [{0}]", ex.Message))
        End Try
        Return STR_Stream
    End Function
End Module
