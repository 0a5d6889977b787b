' Stand-in for C:\Windows\System32\expand.exe: it hands the work on to Debian's cabextract, with
' the "\" of Windows paths turned into "/", and returns cabextract's exit code.
'   expand -F:pattern source destination   extracts the matching files of a cabinet (an .msu is
'                                          one) into the destination folder
'   expand source destination              expands one compressed file to the destination name
Imports System.IO

Module Expand
    Function Main(args As String()) As Integer
        Dim paths = args.Where(Function(a) Not a.StartsWith("-F:", StringComparison.OrdinalIgnoreCase)).Select(Function(a) a.Replace("\", "/")).ToArray()
        Dim filter = args.FirstOrDefault(Function(a) a.StartsWith("-F:", StringComparison.OrdinalIgnoreCase))
        If filter IsNot Nothing Then Return CabExtract(Nothing, "-q", "-F", filter.Substring(3), "-d", paths(1), paths(0))
        Using target = File.Create(paths(1))
            Return CabExtract(target, "-q", "-p", paths(0))
        End Using
    End Function

    ''' <summary>Runs cabextract; with a target, its standard output (the expanded file) goes there.</summary>
    Private Function CabExtract(target As Stream, ParamArray args As String()) As Integer
        Dim info As New ProcessStartInfo("cabextract", String.Join(" ", args.Select(Function(a) """" & a.Replace("""", "\""") & """"))) With {
            .UseShellExecute = False, .RedirectStandardOutput = target IsNot Nothing}
        Using proc = Process.Start(info)
            If target IsNot Nothing Then proc.StandardOutput.BaseStream.CopyTo(target)
            proc.WaitForExit()
            Return proc.ExitCode
        End Using
    End Function
End Module
