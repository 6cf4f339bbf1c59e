' Loads every MATEMA row ordered by TEMA, reading with NOLOCK so uncommitted rows may appear. On
' failure it shows a message box and returns Nothing.
Imports LORVAVEX.EVRERA.DataAccess

Namespace Classes
Public Class CLS_TEMA
    Public Property Id As Int32
    Public Property Tema As String


    Public Shared Function GetAllSubjects_() As DataTable
        Dim _Datos As DataTable = Nothing
        Try
            _Datos = SqlHelper.ExecuteDatatable("SELECT * FROM MATEMA WITH (NOLOCK) ORDER BY TEMA", [GLOBAL].CONFIG.CONN_STRING_PASS)
        Catch ex As Exception
            MessageBox.Show("Error ocurrido: " & ex.Message)
        End Try

        Return _Datos

    End Function

End Class
End Namespace
