' Writes the programs' settings file (CLS_Config99: System, Pass and Welravia databases on one server, and the
' project they make up), through CLS_Config99 itself so that its Read takes the file back.
'   mono WriteConfig.exe SERVER FILE [USER PASSWORD]     e.g. WriteConfig.exe 127.0.0.1,14330 /path/Config.xml
' FILE is the name the program reads: Config.xml (007, 001), "eBook 5.2.xml" (006).
Module Program
    Function Main(args As String()) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: WriteConfig.exe SERVER FILE [USER PASSWORD]")
            Return 2
        End If
        Dim server = args(0), user = If(args.Length > 2, args(2), "sa"), password = If(args.Length > 3, args(3), "sa")
        If IO.File.Exists(args(1)) Then IO.File.Delete(args(1))
        Dim cfg As New LORVAVEX.EVRERA.BusinessLayer.CLS_Config99()
        cfg.ConfigFileName = args(1)
        ' Each credential setter rebuilds the connection strings, so all three servers are given in full.
        cfg.Username = user : cfg.Password = password : cfg.Server = server
        cfg.UsernamePassword = user : cfg.PasswordPassword = password : cfg.ServerPassword = server
        cfg.UsernameWelravia = user : cfg.PasswordWelravia = password : cfg.ServerWelravia = server
        cfg.DbSystem = "System" : cfg.DbPass = "Pass" : cfg.DbWelravia = "Welravia"
        ' The project these three databases make up (007 ends at its start when ProjectName is blank): named after
        ' its eBook database, as master.sql creates it; code 1, the number CLS_Project.SaveProjectsLocal gives the
        ' first project (ProjectCode takes the project's Id in CLS_Project.GetConnectionStringsObject).
        ' No licence fields: no licence is made.
        cfg.ProjectName = cfg.DbSystem : cfg.ProjectCode = "1"
        cfg.Read()
        Return 0
    End Function
End Module
