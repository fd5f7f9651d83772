Imports System.IO

''' <summary>
''' Puts the browser stand-in (stubs/xdg-open, copied beside the tests) first on this process's PATH with
''' a log of its own, and reads the addresses it was handed.
''' </summary>
Friend Class Browser
    Friend ReadOnly Log As String = Path.GetTempFileName()

    Friend Sub New()
        Environment.SetEnvironmentVariable("XDG_OPEN_LOG", Log)
        Dim folder = AppDomain.CurrentDomain.BaseDirectory
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(folder & ":") Then
            Environment.SetEnvironmentVariable("PATH", folder & ":" & Environment.GetEnvironmentVariable("PATH"))
        End If
    End Sub

    ''' <summary>Waits until the stand-in has logged the given number of addresses, then reads them all.</summary>
    Friend Function Opened(count As Integer) As String()
        Dialogs.Until(Function() File.ReadAllLines(Log).Length >= count, 10)
        Return File.ReadAllLines(Log)
    End Function
End Class
