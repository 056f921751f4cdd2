' Stand-in for the outside programs the menus start (Validation Tool xbrltool.exe, Tools\Viewer.exe, the updater
' XLU.exe, AppUp.exe): the build copies it beside QUATANO.exe under each name. It writes one line
' "<its exe name> <args>" to StandInPrograms.log in QUATANO.exe's folder (the parent of Tools\) and exits.
Module StandIn

    Sub Main(ByVal args() As String)
        Dim exe As String = System.Reflection.Assembly.GetEntryAssembly().Location
        Dim folder As String = IO.Path.GetDirectoryName(exe)
        If IO.Path.GetFileName(folder).ToLower = "tools" Then folder = IO.Path.GetDirectoryName(folder)
        IO.File.AppendAllText(IO.Path.Combine(folder, "StandInPrograms.log"), (IO.Path.GetFileName(exe) & " " & String.Join(" ", args)).Trim & Environment.NewLine)
    End Sub

End Module
