' Stand-in for the patch-catalogue server (http://downloads.patchrepo.example/) and the update
' download servers. It listens on 127.0.0.1 only and takes the requests that the program sends to
' it as its HTTP proxy (http_proxy), whose request line holds the absolute address. It answers
' each GET of http://<host>/<path> with the file <folder>/<host>/<path> and its Content-Length,
' or with 404 when there is no such file, and closes the connection (Mono's clients keep it
' unless Proxy-Connection says close).
' Usage: mono PatchServer.exe <folder> [port, default 8089]
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module PatchServer
    Private Folder As String

    Sub Main(args As String())
        Folder = Path.GetFullPath(args(0)).TrimEnd("/"c) & "/"
        Dim port = If(args.Length > 1, Integer.Parse(args(1)), 8089)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("Serving " & Folder & " on 127.0.0.1:" & port)
        Do
            Dim client = listener.AcceptTcpClient()
            Call New Thread(Sub() Serve(client)) With {.IsBackground = True}.Start()
        Loop
    End Sub

    Private Sub Serve(client As TcpClient)
        Using client
            Try
                Dim stream = client.GetStream()
                Dim reader As New StreamReader(stream, Text.Encoding.ASCII)
                Dim request = reader.ReadLine().Split(" "c)
                While Not String.IsNullOrEmpty(reader.ReadLine())
                End While

                Dim address As Uri = Nothing
                Dim file = ""
                If Uri.TryCreate(request(1), UriKind.Absolute, address) Then
                    file = Path.GetFullPath(Path.Combine(Folder, address.Host, Uri.UnescapeDataString(address.AbsolutePath).TrimStart("/"c)))
                End If
                Dim found = request(0) = "GET" AndAlso file.StartsWith(Folder) AndAlso IO.File.Exists(file)
                Console.WriteLine(request(0) & " " & request(1) & If(found, " 200", " 404"))

                Using body As Stream = If(found, IO.File.OpenRead(file), New MemoryStream(Text.Encoding.ASCII.GetBytes("Not found: " & request(1))))
                    Dim header = Text.Encoding.ASCII.GetBytes(If(found, "HTTP/1.1 200 OK", "HTTP/1.1 404 Not Found") & vbCrLf &
                        "Content-Type: application/octet-stream" & vbCrLf & "Content-Length: " & body.Length & vbCrLf &
                        "Connection: close" & vbCrLf & "Proxy-Connection: close" & vbCrLf & vbCrLf)
                    stream.Write(header, 0, header.Length)
                    body.CopyTo(stream)
                End Using
            Catch ex As IOException
                ' The program closed the connection, for instance when a download was cancelled.
            End Try
        End Using
    End Sub
End Module
