Imports System.Diagnostics
Imports System.IO

''' <summary>
''' The Enraf CIU stand-in (out-stubs/EnrafSimulator, CIU 1 with gauges 1, 2 and 5) on a socat pty
''' of its own. The test process opens the pty with Mono's SerialPort, so it runs with the
''' PtyModemLines preload (README).
''' </summary>
Public Class SimulatorFixture
    Implements IDisposable

    Public ReadOnly mPort As String = "/tmp/e019" & Guid.NewGuid.ToString("N").Substring(0, 6)
    Private ReadOnly _Socat As Process

    Public Sub New()
        Dim lRoot As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", ".."))
        Dim lSimulator As String = Path.Combine(lRoot, "out-stubs", "EnrafSimulator", "EnrafSimulator.dll")
        _Socat = Process.Start(New ProcessStartInfo("socat", String.Format("pty,raw,echo=0,link={0} EXEC:""dotnet {1} 1 1 2 5""", mPort, lSimulator)) With {.UseShellExecute = False})
        Dim lDeadline As Date = Date.Now.AddSeconds(10)
        Do Until File.Exists(mPort)
            If Date.Now > lDeadline Then Throw New TimeoutException("socat")
            Threading.Thread.Sleep(100)
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not _Socat.HasExited Then _Socat.Kill()
    End Sub
End Class
