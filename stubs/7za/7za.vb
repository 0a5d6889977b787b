' Stand-in for the bundled 7za.exe: it hands its arguments on to Debian's 7za (p7zip-full),
' with the "\" of Windows paths turned into "/", and returns 7za's exit code.
Module SevenZip
    Function Main(args As String()) As Integer
        Dim quoted As New List(Of String)
        For Each arg In args
            quoted.Add("""" & arg.Replace("\", "/").Replace("""", "\""") & """")
        Next
        Dim info As New ProcessStartInfo("7za", String.Join(" ", quoted)) With {.UseShellExecute = False}
        Using proc = Process.Start(info)
            proc.WaitForExit()
            Return proc.ExitCode
        End Using
    End Function
End Module
