' Stand-in for explorer.exe and for the desktop's opener (xdg-open, which Mono hands addresses and
' documents to): it prints what it was asked to show or open and exits 0.
Module Opener
    Function Main(args As String()) As Integer
        Console.WriteLine("explorer.exe and xdg-open stand-in, asked to show or open: " & String.Join(" ", args))
        Return 0
    End Function
End Module
