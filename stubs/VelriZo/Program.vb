' Stand-in for the VelriZo web service: the real server can't be had here. Starts the service on
' the address in App.config and runs until it is stopped.
Module Program

    Sub Main()
        Dim settings = ConfigurationManager.AppSettings
        Dim service As New VelriZoService(settings("Address"), settings("UserName"), settings("Password"), settings("ClientAbbreviation"), _
            Path.Combine(AppDomain.CurrentDomain.BaseDirectory, settings("DataFile")))
        service.Start()
        Console.WriteLine("VelriZo stand-in listening on " & settings("Address") & "VelriZo.asmx")
        Thread.Sleep(Timeout.Infinite)
    End Sub

End Module
