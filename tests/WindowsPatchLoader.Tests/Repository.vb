''' <summary>
''' Writes the files that the patch-server stand-in serves: PATCH_FOLDER/<host>/<path>, as tests/run
''' starts it.
''' </summary>
Friend Module Repository
    Friend Const Catalog As String = "downloads.patchrepo.example/"
    Friend Const Download As String = "http://download.windowsupdate.com/msdownload/"

    ''' <summary>The file that the stand-in serves for the address.</summary>
    Friend Function Served(address As String) As String
        Return Path.Combine(Environment.GetEnvironmentVariable("PATCH_FOLDER"), address.Replace("http://", ""))
    End Function

    Friend Sub Write(address As String, content As String)
        Dim file = Served(address)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllText(file, content)
    End Sub

    ''' <summary>Writes a .dat file of updates (name, processor, size) and the files themselves.</summary>
    Friend Sub Dat(file As String, ParamArray updates As Object())
        Write(Catalog & "wsusupdates", "2014-08-20")
        Dim lines As New Text.StringBuilder
        For index = 0 To updates.Length - 1 Step 3
            Dim name = CStr(updates(index)), size = CInt(updates(index + 2))
            lines.Append("2014;0" & (index \ 3 + 1) & ";" & CStr(updates(index + 1)) & ";secu;" & name & ";" & Download & name & ";" & size & vbLf)
            Write(Download & name, New String("x"c, size))
        Next
        Write(Catalog & file, lines.ToString)
    End Sub

    ''' <summary>A new folder holding the given files (each holds its own name).</summary>
    Friend Function Folder(ParamArray files As String()) As String
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "wpl-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(path)
        For Each file In files
            Directory.CreateDirectory(IO.Path.GetDirectoryName(IO.Path.Combine(path, file)))
            IO.File.WriteAllText(IO.Path.Combine(path, file), file)
        Next
        Return path
    End Function

    ''' <summary>The names of the folder's files, sorted.</summary>
    Friend Function Names(folder As String) As String()
        Return Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(n) n).ToArray()
    End Function

    ''' <summary>A new empty download folder, set in the Main form as if browsed to.</summary>
    Friend Function NewLocation() As String
        Gui.Main.ToolStripLocation.Text = Folder()
        Return Gui.Main.ToolStripLocation.Text
    End Function
End Module
