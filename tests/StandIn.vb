Imports System.IO
Imports System.Net

''' <summary>
''' Runs the web stand-in (stubs/WebStandIn) on a free loopback port, as its own process, and points the
''' test's proxy setting at it; its form log is a temporary file.
''' </summary>
Friend Class StandIn
    Implements IDisposable

    Friend ReadOnly FormLog As String = Path.GetTempFileName()
    Friend ReadOnly Port As Integer
    ''' <summary>The request lines the stand-in has answered, as it prints them.</summary>
    Friend ReadOnly Requests As New Concurrent.ConcurrentQueue(Of String)
    Private ReadOnly Server As Diagnostics.Process

    Friend Sub New()
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WebStandIn.exe") & """ 0 """ & FormLog & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        Server = Diagnostics.Process.Start(start)
        Port = Integer.Parse(Server.StandardOutput.ReadLine().Split(":"c).Last())
        Threading.Tasks.Task.Run(
            Sub()
                Dim line = Server.StandardOutput.ReadLine()
                While line IsNot Nothing
                    Requests.Enqueue(line)
                    line = Server.StandardOutput.ReadLine()
                End While
            End Sub)
        UseProxy(Port)
    End Sub

    ''' <summary>Sends the program's web requests to this machine's port; one with no server refuses them.</summary>
    Friend Shared Sub UseProxy(port As Integer)
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", port)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Kill()
        Server.WaitForExit()
    End Sub
End Class
