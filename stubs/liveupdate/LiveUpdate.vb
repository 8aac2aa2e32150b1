' Plain stand-in for the updater that Utils.RunUpdate launches as "liveupdate.exe <version>".
' No update server can be had, so it downloads nothing: it says which version was asked for
' and exits.
Module LiveUpdate
    Sub Main(ByVal args As String())
        Dim version As String = If(args.Length > 0, args(0), "")
        Console.WriteLine("liveupdate: version " & version & " was asked for; no update server is available, nothing was installed.")
    End Sub
End Module
