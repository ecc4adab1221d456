' Stand-in for the maker's web servers (updates, registration and usage reports, the results server,
' the module files), which can't be had here. It serves the files under <folder> and records every POST
' as a line "<path> <body>" in <log>. It listens on the URL prefixes it is given, whose host names must
' resolve to 127.0.0.1; https prefixes take their certificate from Mono's httplistener folder.
'   MakerServer.exe <folder> <log> <prefix> [<prefix> ...]
Module MakerServer
    Sub Main(ByVal args() As String)
        Dim listener As New Net.HttpListener
        For Each prefix As String In args.Skip(2)
            listener.Prefixes.Add(prefix)
        Next
        listener.Start()
        Console.WriteLine("listening")
        While True
            Dim context As Net.HttpListenerContext = listener.GetContext()
            Try
                Dim path As String = Uri.UnescapeDataString(context.Request.Url.AbsolutePath)
                Dim body() As Byte
                If context.Request.HttpMethod = "POST" Then
                    Using reader As New IO.StreamReader(context.Request.InputStream)
                        IO.File.AppendAllText(args(1), path & " " & reader.ReadToEnd() & vbLf)
                    End Using
                    body = Text.Encoding.UTF8.GetBytes("1")
                ElseIf IO.File.Exists(IO.Path.Combine(args(0), path.TrimStart("/"c))) Then
                    body = IO.File.ReadAllBytes(IO.Path.Combine(args(0), path.TrimStart("/"c)))
                Else
                    context.Response.StatusCode = 404
                    body = {}
                End If
                context.Response.OutputStream.Write(body, 0, body.Length)
                context.Response.Close()
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
        End While
    End Sub
End Module
