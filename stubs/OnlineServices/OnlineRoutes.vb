' Stand-in for QuickBooks Online's sign-in and API: the routes come with the Online provider;
' until then every path outside the licensing service is not found.
Imports System.Net

Public Module OnlineRoutes
    Public Sub Handle(ctx As HttpListenerContext, path As String, body As String)
        Reply(ctx, 404, "{""Message"":""Not found: /" & path & """}")
    End Sub
End Module
