Imports System.IO
Imports System.Net
Imports System.Net.Sockets

' Starts the stand-in SQL Server of stubs/ for the tests, in a folder of its own, and stops it after them.
Public Class StubServer
    Implements IDisposable

    Public ReadOnly Port As Integer
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "stss-tests-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Server As Process

    Public Sub New()
        Directory.CreateDirectory(Folder)
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SqlServerStub.exe") & """ " & Port & " sa admin")
        start.WorkingDirectory = Folder
        start.UseShellExecute = False
        start.RedirectStandardOutput = True
        Server = Process.Start(start)
        ' The stand-in writes its first line once it listens.
        Server.StandardOutput.ReadLine()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Kill()
        Directory.Delete(Folder, True)
    End Sub
End Class
