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

    ''' <summary>
    ''' Until disposed, the program's requests go to a proxy of the test instead, which answers each
    ''' with a 200 of the given length, sends only the first bytes and closes the connection.
    ''' </summary>
    Friend Function BreakingOff(length As Integer, sent As Integer) As IDisposable
        Return New BrokenConnections(length, sent)
    End Function

    Private Class BrokenConnections
        Implements IDisposable
        Private ReadOnly listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Private ReadOnly previous As Net.IWebProxy = Net.WebRequest.DefaultWebProxy

        Friend Sub New(length As Integer, sent As Integer)
            listener.Start()
            Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", CType(listener.LocalEndpoint, Net.IPEndPoint).Port)
            Call New Threading.Thread(Sub()
                                          Try
                                              Do
                                                  Using client = listener.AcceptTcpClient(), stream = client.GetStream()
                                                      Dim reader As New StreamReader(stream)
                                                      While reader.ReadLine() <> ""
                                                      End While
                                                      Dim header = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: " & length & vbCrLf & "Connection: close" & vbCrLf & "Proxy-Connection: close" & vbCrLf & vbCrLf)
                                                      stream.Write(header, 0, header.Length)
                                                      stream.Write(New Byte(sent - 1) {}, 0, sent)
                                                  End Using
                                              Loop
                                          Catch ex As Exception
                                              ' Stopped by Dispose.
                                          End Try
                                      End Sub) With {.IsBackground = True}.Start()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Net.WebRequest.DefaultWebProxy = previous
            listener.Stop()
        End Sub
    End Class

    ''' <summary>A new empty download folder, set in the Main form as if browsed to.</summary>
    Friend Function NewLocation() As String
        Gui.Main.ToolStripLocation.Text = Folder()
        Return Gui.Main.ToolStripLocation.Text
    End Function
End Module
