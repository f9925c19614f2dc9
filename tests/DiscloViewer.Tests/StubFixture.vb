''' <summary>
''' Starts the stand-in (stubs/DiscloStub.vb) on a free 127.0.0.1 port, serving a temporary data
''' folder, and points the program's two settings at it.
''' </summary>
Public Class StubFixture
    Implements IDisposable

    ''' <summary>
    ''' The GUID in "N" form keeps each run's folder apart from other runs and from any left behind.
    ''' </summary>
    Public ReadOnly DataDir As String = Path.Combine(Path.GetTempPath(), "disclo-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Url As String
    Private ReadOnly stub As Process

    Public Sub New()
        Directory.CreateDirectory(DataDir)
        ' version.txt is both the update server's answer and the file that the readiness loop
        ' probes.
        File.WriteAllText(Path.Combine(DataDir, "version.txt"), "1.07")
        Dim port As Integer = FreePort()
        Url = "http://127.0.0.1:" & port & "/"
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DiscloStub.exe")
        stub = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & port & " """ & DataDir & """") With {.UseShellExecute = False})
        ' This polls up to 100 times, 100 ms apart, until the stub answers. If it never does, the
        ' loop ends anyway.
        For i As Integer = 1 To 100
            If Not modLorderex.GetHTML(Url & "version.txt").StartsWith("ERROR") Then Exit For
            Threading.Thread.Sleep(100)
        Next
        DiscloViewer.My.MySettings.Default("DisclosureSiteUrl") = Url
        DiscloViewer.My.MySettings.Default("UpdateServerUrl") = Url
    End Sub

    Public Shared Function FreePort() As Integer
        ' Port 0 lets the system pick a free port. It is released again before returning, so
        ' nothing listens there until something binds it.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        stub.Kill()
        ' The process is killed first, and the folder is then deleted with all its files.
        Directory.Delete(DataDir, True)
    End Sub

End Class
