' Stand-in for the maker's web servers (updates, registration and usage reports, the results server,
' the module files), which can't be had here. It serves the files under <folder> and records every POST
' as a line "<path> <body>" in <log>, answering it with an empty 200. It listens on the URL prefixes it
' is given, whose host names must resolve to 127.0.0.1; https prefixes take their certificate from Mono's
' httplistener folder. Each request is served on its own thread, so one a client abandons holds up none.
'   MakerServer.exe <folder> <log> <prefix> [<prefix> ...]
Module MakerServer
    Private ReadOnly LogWriting As New Object

    Sub Main(ByVal args() As String)
        Dim listener As New Net.HttpListener
        For Each prefix As String In args.Skip(2)
            listener.Prefixes.Add(prefix)
        Next
        listener.Start()
        Console.WriteLine("listening")
        While True
            Dim context As Net.HttpListenerContext = listener.GetContext()
            Threading.ThreadPool.QueueUserWorkItem(Sub() Serve(context, args(0), args(1)))
        End While
    End Sub

    Private Sub Serve(ByVal context As Net.HttpListenerContext, ByVal folder As String, ByVal log As String)
        Try
            Dim path As String = Uri.UnescapeDataString(context.Request.Url.AbsolutePath)
            Dim body() As Byte = {}
            If context.Request.HttpMethod = "POST" Then
                Using reader As New IO.StreamReader(context.Request.InputStream)
                    Dim line As String = path & " " & reader.ReadToEnd() & vbLf
                    SyncLock LogWriting
                        IO.File.AppendAllText(log, line)
                    End SyncLock
                End Using
            ElseIf IO.File.Exists(IO.Path.Combine(folder, path.TrimStart("/"c))) Then
                body = IO.File.ReadAllBytes(IO.Path.Combine(folder, path.TrimStart("/"c)))
            Else
                context.Response.StatusCode = 404
            End If
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub
End Module
