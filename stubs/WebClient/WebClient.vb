' A stand-in for the messaging web client that Form1 drives; the service and its sign-in are not
' rebuilt. It serves page.html on 127.0.0.1 at the port on its command line, and records each
' message that the page posts as it arrives, one line each on its output: the chat and the text,
' or the chat and the file's name and its size in bytes.
Module WebClient
    Sub Main(ByVal args() As String)
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Dim page As Byte() = IO.File.ReadAllBytes(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "page.html"))
        Do
            Dim context As Net.HttpListenerContext = listener.GetContext()
            Dim request As Net.HttpListenerRequest = context.Request
            If request.HttpMethod = "POST" Then
                Dim body As New IO.MemoryStream
                request.InputStream.CopyTo(body)
                If request.QueryString("name") Is Nothing Then
                    Console.WriteLine(request.QueryString("chat") & ": " & Text.Encoding.UTF8.GetString(body.ToArray()))
                Else
                    Console.WriteLine(request.QueryString("chat") & ": " & request.QueryString("name") & " (" & body.Length & " bytes)")
                End If
            Else
                context.Response.ContentType = "text/html; charset=utf-8"
                context.Response.OutputStream.Write(page, 0, page.Length)
            End If
            context.Response.Close()
        Loop
    End Sub
End Module
