' Stand-in for System.Diagnostics.Process.Start(url), compiled into the modules that open a web page.
' Mono 6.8 on Linux finds xdg-open for a URL but then gives up ("Cannot find the specified file"),
' so here the URL is handed to xdg-open directly; on Windows the framework's shell does it.
Friend NotInheritable Class Process
    Public Shared Function Start(url As String) As System.Diagnostics.Process
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then Return System.Diagnostics.Process.Start(url)
        Return System.Diagnostics.Process.Start(New ProcessStartInfo("xdg-open", """" & url & """") With {.UseShellExecute = False})
    End Function
End Class
