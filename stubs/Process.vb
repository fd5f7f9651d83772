' Stand-in for System.Diagnostics.Process.Start with a web address, which under Debian's Mono 6.8 throws
' Win32Exception "Cannot find the specified file" even with xdg-open on PATH. A type of the root namespace
' wins over the Imports, so frmMain's calls to Process.Start come here; the build compiles this file into
' the program only outside Windows. A web address goes to xdg-open, started directly; anything else goes
' on to System.Diagnostics.Process.Start unchanged.
Friend Class Process
    Public Shared Function Start(fileName As String) As System.Diagnostics.Process
        Dim address As Uri = Nothing
        If Uri.TryCreate(fileName, UriKind.Absolute, address) AndAlso (address.Scheme = Uri.UriSchemeHttp OrElse address.Scheme = Uri.UriSchemeHttps) Then
            ' Waits, a few seconds at most, until xdg-open has handed the address on, so that several
            ' addresses reach the browser in the order they were started.
            Dim opener = System.Diagnostics.Process.Start(New ProcessStartInfo("xdg-open", """" & fileName & """") With {.UseShellExecute = False})
            opener.WaitForExit(5000)
            Return opener
        End If
        Return System.Diagnostics.Process.Start(fileName)
    End Function

    Public Shared Function Start(fileName As String, arguments As String) As System.Diagnostics.Process
        Return System.Diagnostics.Process.Start(fileName, arguments)
    End Function
End Class
