' Verifies a project's databases as the client console does on opening a project (008 CLS_Project.VerifyProjectDatabases):
' the internal books (CoreFoundation's IInternalBook classes) get their templates, book rows and tables the way the program
' makes them. Run once by database/create.sh after the scripts, on a settings file written by WriteConfig.
'   mono VerifyDatabases.exe FILE
Module Program
    Function Main(args As String()) As Integer
        If args.Length < 1 Then
            Console.Error.WriteLine("usage: VerifyDatabases.exe FILE")
            Return 2
        End If
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = args(0)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
        ' As CoreFoundation's CLS_Project.GetConnectionStringsObject sets them for a project the console opens.
        With LORVAVEX.EVRERA.GLOBAL.CONFIG
            .CONN_STRING_BOOK = .SystemConnectionString : .CONN_STRING_PASS = .PassConnectionString : .CONN_STRING_SIST = .WelraviaConnectionString
        End With
        ' The books are made in the name of the user that the verification itself falls back on ("conkal"); a new
        ' project's Pass database holds no user yet.
        LORVAVEX.EVRERA.GLOBAL.gUsuario = New LORVAVEX.EVRERA.Classes.CLS_USUARIO With {.Login = "conkal"}
        Dim project As New LORVAVEX.MINETRA.Prilaza_Net.BusinessLayer.CLS_Project()
        Try
            project.VerifyProjectDatabases(LORVAVEX.EVRERA.GLOBAL.CONFIG)
        Catch ex As Exception
            Console.Error.WriteLine(String.Format("{0}: {1}", project.ProgressRow.Message, ex.Message))
            Return 1
        End Try
        Return 0
    End Function
End Module
