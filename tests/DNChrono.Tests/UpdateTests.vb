Imports System.IO

''' <summary>Check for Update against the update server's stand-in (stubs/UpdateServer).</summary>
Public Class UpdateTests
    Inherits ChronoTest

    <Fact> Public Sub CheckForUpdateShowsEachAnswerOfTheServer()
        ' Binding port 0 lets the system pick a free port. The listener is stopped so the update
        ' server can bind that same port.
        Dim Free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Free.Start()
        Dim Port As Integer = CType(Free.LocalEndpoint, Net.IPEndPoint).Port
        Free.Stop()
        Dim VersionFile As String = Path.GetTempFileName()
        File.WriteAllText(VersionFile, "9.9.9")
        ' http_proxy sends the program's HTTP requests to the local server, whatever host the
        ' update URL names.
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & Port)
        Dim Server As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UpdateServer.exe") & """ " & Port & " " & VersionFile) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            ' Reading the server's first output line waits until it is ready before the first
            ' check is made.
            Server.StandardOutput.ReadLine()
            Dim F As frmChrono = NewChrono()
            F.MenuItem4.PerformClick()
            Assert.True(F.Panel4.Visible)
            Assert.Contains("A newer version is available.", F.Label2.Text)
            ' The server reads the version file again for the next check, so rewriting it changes
            ' the answer without a restart.
            File.WriteAllText(VersionFile, "1.0.0")
            F.MenuItem4.PerformClick()
            Assert.Contains("There's no update available at this time.", F.Label2.Text)
            Server.Kill()
            ' Waiting for exit ensures nothing listens on the port during the third check.
            Server.WaitForExit()
            F.MenuItem4.PerformClick()
            Assert.Contains("QUANEDEX Chrono ® couldn't reach the server.", F.Label2.Text)
        Finally
            ' This kills the server if an assertion failed before the Kill above.
            If Not Server.HasExited Then Server.Kill()
        End Try
    End Sub

    <Fact> Public Sub ChckUpdtComparesTheVersionsPartByPart()
        Assert.Equal("na", mdMain.ChckUpdt(True, ""))
        Assert.Equal("new", mdMain.ChckUpdt(True, "1.0.1"))
        ' Parts are compared as numbers, so 10 beats 0 and 0.10.0 stays below 1.0.0. Trailing CRLF
        ' and an extra zero part still count as equal, an empty answer gives "na", and the last
        ' result is kept in ChckUpdateResult.
        Assert.Equal("new", mdMain.ChckUpdt(True, "1.0.10"))
        Assert.Equal("uptodate", mdMain.ChckUpdt(True, "1.0.0"))
        Assert.Equal("uptodate", mdMain.ChckUpdt(True, "0.9.9"))
        Assert.Equal("uptodate", mdMain.ChckUpdt(True, "0.10.0"))
        Assert.Equal("new", mdMain.ChckUpdt(True, "1.1"))
        Assert.Equal("uptodate", mdMain.ChckUpdt(True, "0.99.0"))
        Assert.Equal("uptodate", mdMain.ChckUpdt(True, "1.0.0.0" & vbCrLf))
        Assert.Equal("uptodate", mdMain.ChckUpdateResult)
    End Sub
End Class
