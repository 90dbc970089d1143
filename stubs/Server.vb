''' <summary>
''' Stand-in for the data server at Gsite, which can't be had here (not the real server): serves a
''' folder over HTTP on 127.0.0.1. Arguments: port, folder. GET /pub/666.php answers 200;
''' GET /wt/&lt;path&gt;.gz answers &lt;folder&gt;/&lt;path&gt;.gz as it is, else the gzip of
''' &lt;folder&gt;/&lt;path&gt;.txt, made on request; anything else, or a missing file, answers 404.
''' </summary>
Public Module Server
    Public Sub Main(ByVal args() As String)
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Do
            Dim ctx = listener.GetContext()
            Dim p = Uri.UnescapeDataString(ctx.Request.Url.AbsolutePath)
            Dim txt = ""
            If p.StartsWith("/wt/") AndAlso p.EndsWith(".gz") Then txt = Path.Combine(args(1), p.Substring(4, p.Length - 7) & ".txt")
            If p = "/pub/666.php" Then
                ctx.Response.StatusCode = 200
            ElseIf File.Exists(Path.ChangeExtension(txt, "gz")) Then
                Dim body = File.ReadAllBytes(Path.ChangeExtension(txt, "gz"))
                ctx.Response.ContentLength64 = body.Length
                ctx.Response.OutputStream.Write(body, 0, body.Length)
            ElseIf File.Exists(txt) Then
                Dim gz As New MemoryStream()
                Using zip As New Compression.GZipStream(gz, Compression.CompressionMode.Compress)
                    Dim data = File.ReadAllBytes(txt)
                    zip.Write(data, 0, data.Length)
                End Using
                Dim body = gz.ToArray()
                ctx.Response.ContentLength64 = body.Length
                ctx.Response.OutputStream.Write(body, 0, body.Length)
            Else
                ctx.Response.StatusCode = 404
            End If
            ctx.Response.Close()
        Loop
    End Sub
End Module
