' Stand-in for the online services the program reaches over HTTP: the maker's licensing service
' (Licensing.vb, always refuses) and QuickBooks Online (OnlineRoutes.vb). Listens on 127.0.0.1 only.
' Usage: OnlineServices.exe [port, 8765 as AppConfig.xml names] [company.json, see QBOnline.vb]
Imports System.IO
Imports System.Net
Imports System.Text

Module Program
    Sub Main(args As String())
        Dim port = If(args.Length > 0, Integer.Parse(args(0)), 8765)
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("Listening on http://127.0.0.1:" & port & "/")
        Do
            Dim ctx = listener.GetContext()
            Try
                Dim path = ctx.Request.Url.AbsolutePath.TrimStart("/"c)
                Dim body = New StreamReader(ctx.Request.InputStream, Encoding.UTF8).ReadToEnd()
                Console.WriteLine(ctx.Request.HttpMethod & " /" & path)
                If path.StartsWith(Licensing.Prefix, StringComparison.OrdinalIgnoreCase) Then
                    Licensing.Handle(ctx, path.Substring(Licensing.Prefix.Length), body)
                Else
                    OnlineRoutes.Handle(ctx, path, body)
                End If
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
                Reply(ctx, 500, "{""Message"":""" & ex.Message.Replace("""", "'") & """}")
            End Try
        Loop
    End Sub

    ''' <summary>Sends status and text (JSON unless told otherwise) and closes the response.</summary>
    Public Sub Reply(ctx As HttpListenerContext, status As Integer, text As String, Optional contentType As String = "application/json")
        Dim bytes = Encoding.UTF8.GetBytes(text)
        ctx.Response.StatusCode = status
        ctx.Response.ContentType = contentType
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
        ctx.Response.Close()
    End Sub
End Module
