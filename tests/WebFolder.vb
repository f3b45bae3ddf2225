Imports System.IO
Imports System.Net

''' <summary>A static HTTP server on 127.0.0.1 (Python's http.server) over a folder of its own.</summary>
Friend NotInheritable Class WebFolder
    Implements IDisposable

    ''' <summary>
    ''' Serves a fresh temporary folder over HTTP by starting Python's http.server on a free
    ''' loopback port; the constructor returns only once that port accepts connections, and Dispose
    ''' kills the server.
    ''' </summary>
    Public ReadOnly Folder As String = NewFolder("www")
    Public ReadOnly Url As String
    Private ReadOnly Server As Process

    Public Sub New()
        ' Port 0 lets the system pick a free port; the probe is stopped at once so Python can bind
        ' the same number.
        Dim Probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        Probe.Start()
        Dim Port As Integer = CType(Probe.LocalEndpoint, IPEndPoint).Port
        Probe.Stop()
        Server = Process.Start(New ProcessStartInfo("python3", "-m http.server " & Port & " --bind 127.0.0.1 --directory """ & Folder & """") With {.UseShellExecute = False})
        Url = "http://127.0.0.1:" & Port & "/"
        ' Python starts asynchronously, so each probe attempts a TCP connection; a refusal returns
        ' False and WaitFor tries again, within its limit of 20.
        Assert.True(Dialogs.WaitFor(Function()
                                        Try
                                            Using Client As New Sockets.TcpClient("127.0.0.1", Port)
                                                Return True
                                            End Using
                                        Catch Refused As Sockets.SocketException
                                            Return False
                                        End Try
                                    End Function, 20), "the web server started")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Killing the process is the only shutdown; the served folder stays on disk.
        Server.Kill()
        Server.Dispose()
    End Sub
End Class
