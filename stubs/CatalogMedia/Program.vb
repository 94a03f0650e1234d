''' <summary>
''' A stand-in for the catalog's media server, which these machines can't reach. It listens at the
''' port of this machine given on its command line, for any host name. A GET whose path ends in .jpg
''' is answered with a JPEG placeholder drawn for that request, with the requested file's name
''' written on it; anything else gets 404. The editor reaches it through
''' http_proxy=http://127.0.0.1:PORT, which sends each request here with the full address.
''' </summary>
Module Program
    Sub Main(ByVal args() As String)
        Dim Listener As New HttpListener
        Listener.Prefixes.Add("http://*:" & args(0) & "/")
        Listener.Start()
        Console.WriteLine("CatalogMedia listening at port " & args(0))
        Do
            Dim Context As HttpListenerContext = Listener.GetContext()
            Dim FileName As String = IO.Path.GetFileName(Context.Request.Url.AbsolutePath)
            If Context.Request.HttpMethod = "GET" AndAlso FileName.EndsWith(".jpg") Then
                Using Picture As New Bitmap(320, 240), g As Graphics = Graphics.FromImage(Picture), _
                    NameFont As New Font(FontFamily.GenericSansSerif, 14), Body As New IO.MemoryStream
                    g.Clear(Color.LightSteelBlue)
                    g.DrawString(IO.Path.GetFileNameWithoutExtension(FileName), NameFont, Brushes.Black, New RectangleF(10, 100, 300, 60))
                    Picture.Save(Body, Imaging.ImageFormat.Jpeg)
                    Context.Response.ContentType = "image/jpeg"
                    Context.Response.ContentLength64 = Body.Length
                    Body.WriteTo(Context.Response.OutputStream)
                End Using
            Else
                Context.Response.StatusCode = 404
            End If
            Context.Response.Close()
        Loop
    End Sub
End Module
