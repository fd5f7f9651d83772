' Stand-in for the maker's ad and contact web servers (best.calranix.example, www.calranix.example),
' which are never reached. The program gets here through its ordinary proxy setting (http_proxy), so
' requests arrive with the full address: "GET http://best.calranix.example/... HTTP/1.1".
' It listens on 127.0.0.1 only: serves the ad list from AdsInSoftware.txt, a blank placeholder image for
' every ad image, and the contact page; each form posted to the contact page is appended to the log file.
' Usage: mono WebStandIn.exe <port, 0 for any free one> <log file>. The first line printed names the port.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module Server
    Private ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory
    Private LogFile As String

    Private Const ContactPage As String =
        "<html><head><title>Contact</title></head><body>" &
        "<form method=""post"" action=""/contact/send"">" &
        "<input type=""text"" id=""your-name"" name=""your-name"" value="""">" &
        "<input type=""email"" id=""your-email"" name=""your-email"" value="""">" &
        "<input type=""text"" id=""your-subject"" name=""your-subject"" value="""">" &
        "<textarea id=""your-message"" name=""your-message""></textarea>" &
        "<input type=""submit"" value=""Send"">" &
        "</form></body></html>"

    Sub Main(args As String())
        LogFile = Path.GetFullPath(args(1))
        Dim listener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        listener.Start()
        Console.WriteLine("listening on 127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port)
        Do
            Using client = listener.AcceptTcpClient(), stream = client.GetStream()
                Try
                    Answer(stream)
                Catch ex As IOException
                End Try
            End Using
        Loop
    End Sub

    Private Sub Answer(stream As NetworkStream)
        Dim head = ReadHead(stream)
        Dim requestLine = head(0).Split(" "c)
        Console.WriteLine(head(0))
        Dim target = requestLine(1)
        Dim address = If(target.StartsWith("/"), New Uri("http://localhost" & target), New Uri(target))
        Dim pathName = address.AbsolutePath

        If requestLine(0) = "GET" AndAlso pathName = "/progrun/alibayzon/AdsInSoftware.txt" Then
            Reply(stream, "200 OK", "text/plain", File.ReadAllBytes(Path.Combine(Folder, "AdsInSoftware.txt")))
        ElseIf requestLine(0) = "GET" AndAlso pathName.StartsWith("/progrun/alibayzon/ads/") AndAlso pathName.EndsWith(".png") Then
            Reply(stream, "200 OK", "image/png", File.ReadAllBytes(Path.Combine(Folder, "ad.png")))
        ElseIf requestLine(0) = "GET" AndAlso pathName = "/contact/" Then
            Reply(stream, "200 OK", "text/html", Encoding.UTF8.GetBytes(ContactPage))
        ElseIf requestLine(0) = "POST" AndAlso pathName = "/contact/send" Then
            Dim length = head.Where(Function(line) line.ToLowerInvariant().StartsWith("content-length:")).
                Select(Function(line) Integer.Parse(line.Substring(15).Trim())).FirstOrDefault()
            LogForm(Encoding.UTF8.GetString(ReadBytes(stream, length)))
            Reply(stream, "200 OK", "text/html", Encoding.UTF8.GetBytes("<html><body>Thank you, your message was sent.</body></html>"))
        Else
            Reply(stream, "404 Not Found", "text/plain", Encoding.UTF8.GetBytes("Not Found"))
        End If
    End Sub

    ''' <summary>Appends the decoded fields of a form-encoded body, one "name: value" each.</summary>
    Private Sub LogForm(body As String)
        Dim entry As New StringBuilder("--- form posted " & Now.ToString("yyyy-MM-dd HH:mm:ss") & vbLf)
        For Each field In body.Split("&"c).Where(Function(pair) pair <> "")
            Dim parts = field.Split({"="c}, 2)
            entry.Append(WebUtility.UrlDecode(parts(0)) & ": " & WebUtility.UrlDecode(If(parts.Length > 1, parts(1), "")) & vbLf)
        Next
        File.AppendAllText(LogFile, entry.ToString())
    End Sub

    Private Function ReadHead(stream As NetworkStream) As List(Of String)
        Dim lines As New List(Of String)
        Dim line As New StringBuilder()
        Do
            Dim b = stream.ReadByte()
            If b < 0 Then Throw New IOException("connection closed")
            If b = 10 Then
                If line.Length = 0 Then Return lines
                lines.Add(line.ToString())
                line.Clear()
            ElseIf b <> 13 Then
                line.Append(ChrW(b))
            End If
        Loop
    End Function

    Private Function ReadBytes(stream As NetworkStream, count As Integer) As Byte()
        Dim data(count - 1) As Byte
        Dim done = 0
        While done < count
            Dim got = stream.Read(data, done, count - done)
            If got = 0 Then Throw New IOException("connection closed")
            done += got
        End While
        Return data
    End Function

    ''' <summary>Sends the whole response in one write and closes the connection.</summary>
    Private Sub Reply(stream As NetworkStream, status As String, contentType As String, body As Byte())
        Dim header = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Type: " & contentType & vbCrLf &
            "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        Dim message = header.Concat(body).ToArray()
        stream.Write(message, 0, message.Length)
    End Sub
End Module
