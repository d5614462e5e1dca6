' Stand-in for QuickBooks Online and its sign-in: Intuit's OpenID discovery documents, authorization page
' (consents at once), token endpoint, and the accounting API's query and create/update endpoints; also the
' vendor's OAuth start page, which hands the request on. The company is a JSON file (QBOCompany.json beside
' the program, or the path given after the port), saved after every change. Issued tokens are kept in it too.
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Module QBOnline
    Private ReadOnly DataFile As String = If(Environment.GetCommandLineArgs.Length > 2, Environment.GetCommandLineArgs(2),
                                            Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "QBOCompany.json"))
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private ReadOnly Codes As New Dictionary(Of String, String) ' authorization code -> redirect_uri
    Private _co As JObject

    ''' <summary>A QuickBooks Online fault: answered as 400 (or the given status) with Fault.Error.</summary>
    Private Class Fault
        Inherits Exception
        Public ReadOnly Code As String, Status As Integer
        Public Sub New(code As String, message As String, Optional status As Integer = 400)
            MyBase.New(message)
            Me.Code = code
            Me.Status = status
        End Sub
    End Class

    Private Function Json(s As String) As JObject
        Return JObject.Load(New JsonTextReader(New StringReader(s)) With {.DateParseHandling = DateParseHandling.None, .FloatParseHandling = FloatParseHandling.Decimal})
    End Function

    Private Function Co() As JObject
        If _co Is Nothing Then _co = Json(File.ReadAllText(DataFile))
        Return _co
    End Function

    Private Sub Save()
        File.WriteAllText(DataFile, _co.ToString)
    End Sub

    ''' <summary>Answers the sign-in and API routes; False for any other path.</summary>
    Public Function Handle(ctx As HttpListenerContext, path As String, body As String) As Boolean
        Dim site = "http://" & ctx.Request.Url.Authority, p = path.TrimEnd("/"c).ToLowerInvariant
        Select Case True
            Case p = ".well-known/openid_configuration", p = ".well-known/openid_sandbox_configuration"
                ' Only the issuer and the authorization and token endpoints are listed, and the
                ' sandbox path gets the same document, whereas the real QuickBooks Online
                ' discovery documents also name userinfo, revocation and key-set endpoints.
                Reply(ctx, 200, New JObject From {{"issuer", site}, {"authorization_endpoint", site & "/connect/oauth2"},
                                                  {"token_endpoint", site & "/oauth2/v1/tokens/bearer"}}.ToString)
            Case p = "oauth2-mc/oauth2init"
                Redirect(ctx, site & "/connect/oauth2" & ctx.Request.Url.Query)
            Case p = "connect/oauth2"
                Dim q = ctx.Request.QueryString, back = q("redirect_uri")
                If q("response_type") <> "code" OrElse Not (back Like "http://127.0.0.1:*" OrElse back Like "http://localhost:*") Then
                    Reply(ctx, 400, "Bad authorization request: response_type=code and a loopback redirect_uri are needed.", "text/plain")
                Else
                    Dim code = Guid.NewGuid.ToString("N")
                    ' Codes are held only in memory, so a restart forgets them, and they never
                    ' expire here, unlike real OAuth authorization codes, which are short-lived.
                    Codes(code) = back
                    Redirect(ctx, back & If(back.Contains("?"), "&", "?") & "code=" & code & "&state=" & Uri.EscapeDataString(If(q("state"), "")) & "&realmId=" & Co()("RealmId").ToString)
                End If
            Case p = "oauth2/v1/tokens/bearer"
                IssueTokens(ctx, body)
            Case p.StartsWith("v3/company/")
                Try
                    Api(ctx, path.Split("/"c), body)
                Catch f As Fault
                    Reply(ctx, f.Status, New JObject From {{"Fault", New JObject From {{"Error", New JArray(New JObject From {{"Message", f.Message}, {"Detail", f.Message}, {"code", f.Code}})},
                                                                                   {"type", If(f.Status = 401, "AUTHENTICATION", "ValidationFault")}}}, {"time", Now.ToString("o")}}.ToString)
                End Try
            Case Else
                Return False
        End Select
        Return True
    End Function

    Private Sub Redirect(ctx As HttpListenerContext, url As String)
        ctx.Response.Redirect(url)
        ctx.Response.Close()
    End Sub

    ''' <summary>The token endpoint: an authorization code (once, same redirect_uri) or a known refresh token gives a new access token.</summary>
    Private Sub IssueTokens(ctx As HttpListenerContext, body As String)
        ' No client credentials are read, neither an Authorization header nor client_id, whereas
        ' the real token endpoint requires the client to authenticate.
        Dim f = body.Split("&"c).Where(Function(x) x.Contains("=")).ToDictionary(Function(x) x.Split("="c)(0), Function(x) Uri.UnescapeDataString(x.Split("="c)(1).Replace("+", " ")))
        If Co()("OAuthTokens") Is Nothing Then Co()("OAuthTokens") = New JObject
        Dim tokens = CType(Co()("OAuthTokens"), JObject), refresh As String = Nothing
        Dim g = If(f.ContainsKey("grant_type"), f("grant_type"), "")
        If g = "authorization_code" AndAlso f.ContainsKey("code") AndAlso Codes.ContainsKey(f("code")) AndAlso f.ContainsKey("redirect_uri") AndAlso Codes(f("code")) = f("redirect_uri") Then
            Codes.Remove(f("code"))
            refresh = "RT" & Guid.NewGuid.ToString("N")
            tokens(refresh) = New JObject From {{"kind", "refresh"}, {"expires", Date.UtcNow.AddDays(100).Ticks}}
        ElseIf g = "refresh_token" AndAlso f.ContainsKey("refresh_token") AndAlso TryCast(tokens(f("refresh_token")), JObject)?.Value(Of String)("kind") = "refresh" Then
            refresh = f("refresh_token")
        End If
        If refresh Is Nothing Then
            Reply(ctx, 400, "{""error"":""invalid_grant""}")
            Return
        End If
        Dim access = "AT" & Guid.NewGuid.ToString("N")
        tokens(access) = New JObject From {{"kind", "access"}, {"expires", Date.UtcNow.AddHours(1).Ticks}}
        Save()
        Reply(ctx, 200, New JObject From {{"token_type", "bearer"}, {"access_token", access}, {"expires_in", 3600}, {"refresh_token", refresh},
                                          {"x_refresh_token_expires_in", 8640000}}.ToString)
    End Sub

    ''' <summary>/v3/company/{realm}/query?query=... (GET, or POST with the query as body) and POST /v3/company/{realm}/{entity}.</summary>
    Private Sub Api(ctx As HttpListenerContext, parts As String(), body As String)
        Dim auth = If(ctx.Request.Headers("Authorization"), "")
        Dim tok = Co()("OAuthTokens")?(If(auth.StartsWith("Bearer "), auth.Substring(7), ""))
        If tok Is Nothing OrElse tok.Value(Of String)("kind") <> "access" OrElse tok.Value(Of Long)("expires") < Date.UtcNow.Ticks Then
            Throw New Fault("3200", "message=AuthenticationFailed; errorCode=003200; statusCode=401", 401)
        End If
        ' Only one segment after the realm, either query or an entity name, is served here, so a
        ' read by Id such as /v3/company/{realm}/bill/{id}, which QuickBooks Online answers, ends
        ' in this fault.
        If parts.Length <> 4 OrElse parts(2) <> Co()("RealmId").ToString Then Throw New Fault("610", "Object Not Found: company " & If(parts.Length > 2, parts(2), ""))
        Dim res As New JObject
        If parts(3).ToLowerInvariant = "query" Then
            res("QueryResponse") = Query(If(ctx.Request.QueryString("query"), body))
        ElseIf ctx.Request.HttpMethod = "POST" Then
            Dim e = Entity(parts(3))
            res(e) = Store(e, Json(body))
            Save()
        Else
            Throw New Fault("4000", "Unsupported operation " & ctx.Request.HttpMethod & " " & parts(3))
        End If
        res("time") = Now.ToString("o")
        Reply(ctx, 200, res.ToString)
    End Sub

    ''' <summary>The entity's name as the file holds it; unknown ones are a fault.</summary>
    Private Function Entity(name As String) As String
        Dim p = Co().Properties.FirstOrDefault(Function(x) TypeOf x.Value Is JArray AndAlso String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
        If p Is Nothing Then Throw New Fault("4000", "Unsupported entity: " & name)
        Return p.Name
    End Function

    Private Function List(entity As String) As JArray
        Return Co()(entity)
    End Function

#Region "Query"
    ''' <summary>
    ''' Only select * is read here, so a field list or count(*), both of which QuickBooks Online
    ''' accepts, fails to parse.
    ''' </summary>
    Private ReadOnly QueryRx As New Regex("^\s*select\s+\*\s+from\s+(\w+)(?:\s+where\s+(.+?))?(?:\s+orderby\s+([\w.]+)(?:\s+(asc|desc))?)?(?:\s+startposition\s+(\d+))?(?:\s+maxresults\s+(\d+))?\s*$", RegexOptions.IgnoreCase)
    Private ReadOnly CondRx As New Regex("\G\s*([\w.]+)\s*(<=|>=|!=|<>|=|<|>|\bin\b|\blike\b)\s*('(?:\\.|[^'\\])*'|\((?:[^)'\\]|'(?:\\.|[^'\\])*')*\)|[^\s)]+)\s*(?:\band\b|$)", RegexOptions.IgnoreCase)
    Private ReadOnly ValRx As New Regex("'((?:\\.|[^'\\])*)'|([^\s,()']+)")

    Private Function Query(q As String) As JObject
        Dim m = QueryRx.Match(If(q, ""))
        If Not m.Success Then Throw New Fault("4000", "QueryParserError: Encountered an error parsing the query: " & q)
        Dim e = Entity(m.Groups(1).Value), rows As IEnumerable(Of JToken) = List(e)
        Dim where = m.Groups(2).Value, pos = 0
        Do While pos < where.Length
            Dim c = CondRx.Match(where, pos)
            If Not c.Success Then Throw New Fault("4000", "QueryParserError: cannot read the condition at: " & where.Substring(pos))
            Dim fld = c.Groups(1).Value, op = c.Groups(2).Value.ToLowerInvariant
            Dim vals = ValRx.Matches(c.Groups(3).Value).Cast(Of Match).Select(Function(v) If(v.Groups(1).Success, Regex.Replace(v.Groups(1).Value, "\\(.)", "$1"), v.Groups(2).Value)).ToList
            rows = rows.Where(Function(r) Test(Field(r, fld), op, vals)).ToList
            pos = c.Index + c.Length
        Loop
        If m.Groups(3).Success Then
            Dim cmp = Comparer(Of JToken).Create(Function(a, b) Compare(Field(a, m.Groups(3).Value), Field(b, m.Groups(3).Value)))
            rows = If(m.Groups(4).Value.ToLowerInvariant = "desc", rows.OrderByDescending(Function(r) r, cmp), rows.OrderBy(Function(r) r, cmp))
        End If
        Dim start = If(m.Groups(5).Success, CInt(m.Groups(5).Value), 1), max = Math.Min(If(m.Groups(6).Success, CInt(m.Groups(6).Value), 100), 1000)
        Dim page = rows.Skip(start - 1).Take(max).ToList
        Dim res As New JObject
        If page.Count > 0 Then
            res(e) = New JArray(page)
            res("startPosition") = start
            res("maxResults") = page.Count
        End If
        Return res
    End Function

    ''' <summary>A field by dotted path; a reference gives its value (the Id).</summary>
    Private Function Field(r As JToken, path As String) As String
        Dim v = r.SelectToken(path)
        If TypeOf v Is JObject AndAlso v("value") IsNot Nothing Then v = v("value")
        If v Is Nothing Then Return ""
        If v.Type = JTokenType.Boolean Then Return v.ToString.ToLowerInvariant
        Return If(TypeOf v Is JValue, CType(v, JValue).ToString(Inv), v.ToString)
    End Function

    ''' <summary>Numbers compare as numbers; other text (dates yyyy-MM-dd) without case.</summary>
    Private Function Compare(a As String, b As String) As Integer
        Dim x, y As Decimal
        If Decimal.TryParse(a, NumberStyles.Float, Inv, x) AndAlso Decimal.TryParse(b, NumberStyles.Float, Inv, y) Then Return x.CompareTo(y)
        Return String.Compare(a, b, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Function Test(v As String, op As String, vals As List(Of String)) As Boolean
        Select Case op
            Case "=" : Return Compare(v, vals(0)) = 0
            Case "!=", "<>" : Return Compare(v, vals(0)) <> 0
            Case "<" : Return Compare(v, vals(0)) < 0
            Case ">" : Return Compare(v, vals(0)) > 0
            Case "<=" : Return Compare(v, vals(0)) <= 0
            Case ">=" : Return Compare(v, vals(0)) >= 0
            Case "in" : Return vals.Any(Function(x) Compare(v, x) = 0)
            Case Else : Return Regex.IsMatch(v, "^" & Regex.Escape(vals(0)).Replace("%", ".*") & "$", RegexOptions.IgnoreCase)
        End Select
    End Function
#End Region

#Region "Create and update"
    Private Function ById(entity As String, id As String) As JObject
        Return List(entity).OfType(Of JObject).FirstOrDefault(Function(x) x.Value(Of String)("Id") = id)
    End Function

    Private Function Title(e As JObject) As String
        Return If(e.Value(Of String)("FullyQualifiedName"), If(e.Value(Of String)("DisplayName"), e.Value(Of String)("Name")))
    End Function

    ''' <summary>Creates (new Id, SyncToken 0) or, with an Id and the current SyncToken, updates (sparse merges).</summary>
    Private Function Store(entity As String, o As JObject) As JObject
        ' Every POST of CompanyInfo is refused here, updates included, though QuickBooks Online
        ' lets CompanyInfo be updated.
        If entity = "CompanyInfo" Then Throw New Fault("4000", "CompanyInfo cannot be created here.")
        Dim old As JObject = Nothing
        If o("Id") IsNot Nothing Then
            old = ById(entity, o.Value(Of String)("Id"))
            If old Is Nothing Then Throw New Fault("610", "Object Not Found: " & entity & " " & o.Value(Of String)("Id"))
            If o.Value(Of String)("SyncToken") <> old.Value(Of String)("SyncToken") Then Throw New Fault("5010", "Stale Object Error: " & entity & " " & old.Value(Of String)("Id"))
            If o.Value(Of Boolean)("sparse") Then
                Dim merged = CType(old.DeepClone, JObject)
                merged.Merge(o)
                o = merged
            End If
            o.Remove("sparse")
            o("SyncToken") = (CInt(old.Value(Of String)("SyncToken")) + 1).ToString
        Else
            o("Id") = Co().Value(Of Integer)("NextId").ToString
            o("SyncToken") = "0"
            o("MetaData") = New JObject From {{"CreateTime", Now.ToString("o")}}
        End If
        ResolveRefs(entity, o)
        Validate(entity, o, old)
        If old Is Nothing Then
            Co()("NextId") = Co().Value(Of Integer)("NextId") + 1
            List(entity).Add(o)
        Else
            old.Replace(o)
        End If
        Return o
    End Function

    ''' <summary>Every xxxRef {value} must name an existing entry; its name is filled in.</summary>
    Private Sub ResolveRefs(entity As String, o As JObject)
        For Each p In o.Descendants.OfType(Of JProperty).Where(Function(x) x.Name.EndsWith("Ref") AndAlso TypeOf x.Value Is JObject).ToList
            Dim r = CType(p.Value, JObject), id = r.Value(Of String)("value")
            Dim kinds = If(p.Name = "ParentRef", {entity}, If(p.Name = "EntityRef", If(r("type") Is Nothing, {"Vendor", "Customer", "Employee"}, {r.Value(Of String)("type")}),
                           If(p.Name.EndsWith("AccountRef"), {"Account"}, {p.Name.Substring(0, p.Name.Length - 3)})))
            If Co()(kinds(0)) Is Nothing Then Continue For
            Dim k = kinds.FirstOrDefault(Function(x) Co()(x) IsNot Nothing AndAlso ById(x, id) IsNot Nothing)
            If k Is Nothing Then Throw New Fault("2500", "Invalid Reference Id: " & p.Name & " " & id)
            r("name") = Title(ById(k, id))
            If p.Name = "EntityRef" Then r("type") = k
        Next
    End Sub

    ''' <summary>The checks and derived fields of each kind: names, hierarchy, totals, credit-card accounts, bill balances.</summary>
    Private Sub Validate(entity As String, o As JObject, old As JObject)
        Dim parent = o.SelectToken("ParentRef.value")?.ToString
        Select Case entity
            Case "Vendor", "Customer", "Employee"
                Dim n = o.Value(Of String)("DisplayName")
                If String.IsNullOrWhiteSpace(n) OrElse n.Contains(":") Then Throw New Fault("2020", "Required param missing or invalid: DisplayName")
                If {"Vendor", "Customer", "Employee"}.Any(Function(k) List(k).OfType(Of JObject).Any(Function(x) x.Value(Of String)("Id") <> o.Value(Of String)("Id") AndAlso
                                                                                                      String.Equals(x.Value(Of String)("DisplayName"), n, StringComparison.OrdinalIgnoreCase))) Then
                    Throw New Fault("6240", "Duplicate Name Exists Error: The name supplied already exists. : " & n)
                End If
                If entity = "Customer" Then
                    o("FullyQualifiedName") = If(parent Is Nothing, n, Title(ById(entity, parent)) & ":" & n)
                    o("Job") = parent IsNot Nothing
                    o("Level") = o.Value(Of String)("FullyQualifiedName").Count(Function(c) c = ":"c)
                End If
            Case "Account", "Class", "Item", "Department"
                Dim n = o.Value(Of String)("Name")
                If String.IsNullOrWhiteSpace(n) OrElse n.Contains(":") Then Throw New Fault("2020", "Required param missing or invalid: Name")
                If entity = "Account" AndAlso o("AccountType") Is Nothing Then Throw New Fault("2020", "Required param missing: AccountType")
                o("FullyQualifiedName") = If(parent Is Nothing, n, Title(ById(entity, parent)) & ":" & n)
                If List(entity).OfType(Of JObject).Any(Function(x) x.Value(Of String)("Id") <> o.Value(Of String)("Id") AndAlso
                                                           String.Equals(Title(x), o.Value(Of String)("FullyQualifiedName"), StringComparison.OrdinalIgnoreCase)) Then
                    Throw New Fault("6240", "Duplicate Name Exists Error: " & o.Value(Of String)("FullyQualifiedName"))
                End If
            Case "Purchase", "Bill"
                Dim lines = TryCast(o("Line"), JArray)
                If lines Is Nothing OrElse lines.Count = 0 Then Throw New Fault("2020", "Required param missing: Line")
                For i = 0 To lines.Count - 1
                    Dim kind = lines(i).Value(Of String)("DetailType"), d = lines(i)(If(kind, ""))
                    If d Is Nothing OrElse d(If(kind = "ItemBasedExpenseLineDetail", "ItemRef", "AccountRef")) Is Nothing Then Throw New Fault("2020", "Required param missing: Line " & (i + 1) & " detail")
                    lines(i)("Id") = (i + 1).ToString
                Next
                o("TotalAmt") = lines.Sum(Function(l) l.Value(Of Decimal)("Amount"))
                If entity = "Bill" Then
                    If old Is Nothing Then o("Balance") = o("TotalAmt")
                Else
                    If o("AccountRef") Is Nothing OrElse o("PaymentType") Is Nothing Then Throw New Fault("2020", "Required param missing: AccountRef, PaymentType")
                    If o.Value(Of String)("PaymentType") = "CreditCard" Then RequireCreditCardAccount(o.SelectToken("AccountRef.value"))
                    If o("ClearedStatus") Is Nothing Then o("ClearedStatus") = "NotCleared"
                End If
            Case "BillPayment"
                ' Only credit-card bill payments are taken here; QuickBooks Online also accepts
                ' PayType Check.
                If o("VendorRef") Is Nothing OrElse o.Value(Of String)("PayType") <> "CreditCard" OrElse o.SelectToken("CreditCardPayment.CCAccountRef") Is Nothing Then
                    Throw New Fault("2020", "Required param missing: VendorRef, PayType CreditCard, CreditCardPayment.CCAccountRef")
                End If
                RequireCreditCardAccount(o.SelectToken("CreditCardPayment.CCAccountRef.value"))
                If o("ClearedStatus") Is Nothing Then o("ClearedStatus") = "NotCleared"
                ' An update leaves bill balances as they were, whatever its lines now say.
                If old IsNot Nothing Then Return
                Dim pays = o("Line").Select(Function(l) Tuple.Create(ById("Bill", l.SelectToken("LinkedTxn[0].TxnId")?.ToString), l.Value(Of Decimal)("Amount"))).ToList
                For Each b In pays.GroupBy(Function(x) x.Item1)
                    If b.Key Is Nothing OrElse b.Key.SelectToken("VendorRef.value").ToString <> o.SelectToken("VendorRef.value").ToString Then Throw New Fault("2500", "Invalid Reference Id: LinkedTxn bill of this vendor")
                    If b.Any(Function(x) x.Item2 <= 0) OrElse b.Sum(Function(x) x.Item2) > b.Key.Value(Of Decimal)("Balance") Then Throw New Fault("6000", "The payment is more than the bill's balance " & b.Key.Value(Of Decimal)("Balance").ToString(Inv))
                Next
                If pays.Count = 0 Then Throw New Fault("2020", "Required param missing: Line")
                For Each x In pays
                    x.Item1("Balance") = x.Item1.Value(Of Decimal)("Balance") - x.Item2
                Next
                o("TotalAmt") = pays.Sum(Function(x) x.Item2)
        End Select
    End Sub

    Private Sub RequireCreditCardAccount(id As JToken)
        If ById("Account", id?.ToString).Value(Of String)("AccountType") <> "Credit Card" Then Throw New Fault("6000", "The account is not a credit card account.")
    End Sub
#End Region
End Module
