' Stand-in for CDIMAGE.exe, the ISO maker that prepare.cmd calls on Windows after Dism has
' serviced the image. It builds no ISO: it prints what it stands for and the arguments it got.
Module CDIMAGE
    Function Main(args As String()) As Integer
        Console.WriteLine("CDIMAGE stand-in (no ISO is written): " & String.Join(" ", args))
        Return 0
    End Function
End Module
