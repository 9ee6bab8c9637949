' Stand-in for the Windows shell's open (ShellExecute), built into the program only where the OS is
' not Windows: a .bat runs its lines in sh, without waiting; any other file goes to xdg-open.
Public Class Process
    Public Shared Sub Start(fileName As String)
        Dim info As ProcessStartInfo
        fileName = fileName.Replace("\", "/")
        If fileName.EndsWith(".bat", StringComparison.OrdinalIgnoreCase) Then
            info = New ProcessStartInfo("sh") With {.UseShellExecute = False, .RedirectStandardInput = True}
        Else
            info = New ProcessStartInfo("xdg-open", """" & fileName & """") With {.UseShellExecute = False}
        End If
        Dim started As System.Diagnostics.Process = System.Diagnostics.Process.Start(info)
        If info.RedirectStandardInput Then
            started.StandardInput.Write(IO.File.ReadAllText(fileName).Replace(vbCr, "").Replace("\", "/"))
            started.StandardInput.Close()
        End If
    End Sub
End Class
