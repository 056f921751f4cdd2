' Starts the built program under mono as a separate process, as a user would, and reads its start
' log to check that it stops at the licence check: settings false, activation returning false, and
' no LastComp.txt written.
Imports QUATANO

Public Class StartTests
    <Fact>
    Public Sub StartedAsAUserStartsItTheProgramStopsAtTheLicenceCheck()
        Dim log As String = Path.Combine(Application.StartupPath, "XBRLServerStartLog.txt")
        File.Delete(log)
        File.Delete(Path.Combine(Application.StartupPath, "LastComp.txt"))
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Application.StartupPath, "QUATANO.exe") & """") With {.UseShellExecute = False})
        Try
            Dim t As Date = Now.AddSeconds(60)
            ' Polls every 200 ms until the log reports the activation check or 60 seconds pass;
            ' Finally kills the process either way.
            Do Until (File.Exists(log) AndAlso File.ReadAllText(log).Contains("isSoftwareActivated completed")) OrElse Now > t
                Threading.Thread.Sleep(200)
            Loop
            Threading.Thread.Sleep(1000)
            Dim text As String = File.ReadAllText(log)
            Assert.Contains("CheckSettingsFalse", text)
            Assert.Contains("isSoftwareActivated completed...Return: False", text)
            Assert.False(File.Exists(Path.Combine(Application.StartupPath, "LastComp.txt")))
        Finally
            If Not p.HasExited Then p.Kill()
        End Try
    End Sub
End Class
