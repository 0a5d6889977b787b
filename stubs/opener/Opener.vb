' Stand-in for explorer.exe: it prints what it was asked to show and exits 0.
Module Opener
    Function Main(args As String()) As Integer
        Console.WriteLine("explorer.exe stand-in, asked to show: " & String.Join(" ", args))
        Return 0
    End Function
End Module
