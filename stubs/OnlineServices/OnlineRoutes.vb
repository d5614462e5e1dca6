' Stand-in for the online services outside the licensing service: QuickBooks Online and its sign-in
' (QBOnline.vb); every other path is not found.
Imports System.Net

Public Module OnlineRoutes
    Public Sub Handle(ctx As HttpListenerContext, path As String, body As String)
        If QBOnline.Handle(ctx, path, body) Then Return
        Reply(ctx, 404, "{""Message"":""Not found: /" & path & """}")
    End Sub
End Module
