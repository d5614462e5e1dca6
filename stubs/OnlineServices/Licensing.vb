' Stand-in for the maker's licensing (subscription) service. It cannot be had, so every key check
' is refused: it reads the request the program sends and answers why it refuses.
Imports System.Net
Imports Newtonsoft.Json.Linq

Module Licensing
    Public Const Prefix As String = "api/SubscriptionService/"

    Public Sub Handle(ctx As HttpListenerContext, route As String, body As String)
        Dim req As JObject
        Try
            req = JObject.Parse(body)
        Catch ex As Exception
            Reply(ctx, 400, New JObject From {{"Message", "The request body is not JSON."}}.ToString)
            Exit Sub
        End Try
        Dim key = If(req("SoftwareKey"), "").ToString
        Select Case route.ToLowerInvariant
            Case "validatesoftwarekeyandid", "verifykeyandmachine"
                Dim msg = If(key = "", "No software key was given", "Software key '" & key & "' is not valid") &
                          " for business " & If(req("BusinessId"), "?").ToString & " and product " & If(req("ProductName"), "?").ToString & "."
                Reply(ctx, 403, New JObject From {{"Status", "InvalidKeys"}, {"Message", msg}}.ToString)
            Case Else
                Reply(ctx, 404, New JObject From {{"Message", "Unknown licensing route."}}.ToString)
        End Select
    End Sub
End Module
