
Namespace Welravia
''' <summary>
''' Runs a menu option (called from 007's main window menu, ribbon and shortcuts with
''' Origin 1; the dashboard buttons of xEBD370010 with 0). An option's type (CLS_OptionType) names
''' the program that runs options of that type: it is started in the working folder with the user's
''' login and password and the option's parameters, as the suite's launchers read their command line.
''' An option whose type names no program opens its file (FileFullPath) with the program the system
''' associates with it.
''' </summary>
Public Class CLS_EXEC_MENU_OPTIONS

    Public Property ParentForm As Form

    Public Sub ExecuteOptionMenu(ByVal MenuOption As CLS_MenuOptionInfo, ByVal Origin As Integer, ByVal ParentId As Integer)
        Dim optionType As CLS_OptionTypeInfo = New CLS_OptionType().GetEntityObject(MenuOption.ItemType)
        Dim program As String = If(optionType IsNot Nothing AndAlso optionType.Path IsNot Nothing, optionType.Path.Trim(), String.Empty)
        If program <> String.Empty Then
            Dim arguments As String = String.Join(" ", New String() {LORVAVEX.EVRERA.GLOBAL.gUsuario.Login, LORVAVEX.EVRERA.GLOBAL.gUsuario.Password, MenuOption.Parameters}).Trim()
            Dim info As New ProcessStartInfo(program, arguments) With {.WorkingDirectory = Environment.CurrentDirectory, .UseShellExecute = False}
            Process.Start(info)
        ElseIf Not String.IsNullOrWhiteSpace(MenuOption.FileFullPath) Then
            If Not IO.File.Exists(MenuOption.FileFullPath) Then
                MessageBox.Show(String.Format("No se encontro el documento: {0}", MenuOption.FileFullPath.Trim()))
                Exit Sub
            End If
            Process.Start(New ProcessStartInfo(MenuOption.FileFullPath) With {.UseShellExecute = True})
        Else
            MessageBox.Show(String.Format("La opción {0} no tiene programa ni documento que ejecutar.", MenuOption.ShortDescription))
        End If
    End Sub

End Class
End Namespace
