''' <summary>
''' Computes a seconds difference between two dates derived from the current time and shows it in a
''' message box; any exception shows a fixed error message instead.
''' </summary>
Module SessionDurationModule
    Public Function ShowSessionDuration(ByVal ousuario As CLS_USUARIO) As Integer
        Try

            Dim finDate As Date = DateAdd(DateInterval.Second, -2, CDate(Now))
            Dim inicioDate As Date = CDate(finDate)
            Dim dif As Long = DateDiff(DateInterval.Second, inicioDate, finDate)
            MessageBox.Show("Tiempo entre click y ingreso al sistema:" & dif)
        Catch ex As Exception
            MessageBox.Show("Error en flujo")
        End Try
    End Function
End Module
