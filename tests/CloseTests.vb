Imports System.IO
Imports Xunit

Public Class CloseTests
    Private Declare Function XOpenDisplay Lib "libX11.so.6" (name As IntPtr) As IntPtr
    Private Declare Function XInternAtom Lib "libX11.so.6" (display As IntPtr, atomName As String, onlyIfExists As Boolean) As IntPtr
    Private Declare Function XSendEvent Lib "libX11.so.6" (display As IntPtr, window As IntPtr, propagate As Boolean, eventMask As IntPtr, xEvent As Long()) As Integer
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (display As IntPtr) As Integer

    ''' <summary>Sends WM_DELETE_WINDOW, as a window manager's close button does; Xvfb has no window manager.</summary>
    Private Shared Sub CloseWindow(window As String)
        Dim display = XOpenDisplay(IntPtr.Zero)
        Dim message(23) As Long ' an XClientMessageEvent, padded to the size of an XEvent
        message(0) = 33 ' ClientMessage
        ' The indexes follow the 64-bit XClientMessageEvent layout, one Long per field: type,
        ' serial, send_event (both left zero), display, window, message_type, format, then the
        ' data longs.
        message(3) = display.ToInt64()
        message(4) = Long.Parse(window)
        message(5) = XInternAtom(display, "WM_PROTOCOLS", False).ToInt64()
        ' A format of 32 makes the data read as longs, so index 7 is data.l[0] and carries the
        ' WM_DELETE_WINDOW atom.
        message(6) = 32
        message(7) = XInternAtom(display, "WM_DELETE_WINDOW", False).ToInt64()
        ' An event mask of zero and no propagation deliver the event only to the client that
        ' created the window, which is the program itself.
        XSendEvent(display, New IntPtr(message(4)), False, IntPtr.Zero, message)
        XCloseDisplay(display)
    End Sub

    Private Shared Function Xdotool(ParamArray args As String()) As String
        Using tool = Diagnostics.Process.Start(New ProcessStartInfo("xdotool", String.Join(" ", args)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' Reading starts before the wait, so a full output pipe cannot keep xdotool from
            ' exiting.
            Dim output = tool.StandardOutput.ReadToEndAsync()
            ' The test fails if xdotool runs longer than 30 seconds, and the failure message names
            ' the command.
            Assert.True(tool.WaitForExit(30000), "xdotool " & String.Join(" ", args))
            Return output.Result.Trim()
        End Using
    End Function

    <Fact>
    Public Sub ClosingTheWindowPostsTheReportAndEnds()
        Using server As New StandIn()
            Dim browser As New Browser()
            Dim start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AliBayZon.exe") & """") With {.UseShellExecute = False}
            start.EnvironmentVariables("http_proxy") = "http://127.0.0.1:" & server.Port
            ' This selects the stub browser engine, so the contact form can be loaded, filled and
            ' submitted without Gecko.
            start.EnvironmentVariables("MONO_BROWSER_ENGINE") = "webkit"
            Using program = Diagnostics.Process.Start(start)
                Try
                    ' The --sync option waits until the window exists, and the anchored pattern
                    ' matches only the main window's exact title.
                    Dim window = Xdotool("search", "--sync", "--onlyvisible", "--name", """^AliBayZon - Best Shopper Software$""")
                    ' The search box shows once the window's Load has fetched the ad list.
                    Assert.True(Dialogs.Until(Function() server.Requests.Any(Function(line) line.Contains("AdsInSoftware.txt")), 30))
                    Threading.Thread.Sleep(1000)
                    Xdotool("mousemove", "--window", window, "400", "266", "click", "1")
                    Xdotool("type", """red shoes""")
                    Xdotool("key", "Return")
                    ' One address is expected for each of the three marketplaces, which all start
                    ' checked.
                    Assert.Equal(3, browser.Opened(3).Length)
                    ' Closing the window brings up a box titled Exit, and Return presses its
                    ' default button.
                    CloseWindow(window)
                    Xdotool("windowfocus", Xdotool("search", "--sync", "--onlyvisible", "--name", "^Exit$"))
                    Xdotool("key", "Return")
                    Assert.True(program.WaitForExit(30000))
                    Assert.Equal(0, program.ExitCode)
                Finally
                    If Not program.HasExited Then program.Kill()
                End Try
            End Using
            Dim report = File.ReadAllText(server.FormLog)
            Assert.Contains("your-name: AliByaZon Software is Active" & vbLf, report)
            Assert.Contains("your-email: user@mail.example" & vbLf, report)
            Assert.Contains("your-subject: AliByaZon Software is Active" & vbLf, report)
            ' (?s) lets .* run across the lines of the multi-line message field, and the dots of
            ' the version are escaped.
            Assert.Matches("your-message: Software= AliByaZon Software(?s).*Girsa= 1\.0\.0\.0.*Sikum: .*Search for: red shoes", report)
        End Using
    End Sub
End Class
