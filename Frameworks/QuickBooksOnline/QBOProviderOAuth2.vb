Imports System.Globalization
Imports System.Net
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text
Imports System.Xml.Linq
Imports AcctingBaseClass
Imports EVRETIX_Frameworks.CommonClasses
Imports EVRETIX_Frameworks.CommonClasses.CommonTables
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports log4net

Namespace QuickBooksOnline
    ''' <summary>QuickBooks Online through its REST API (JSON), signed in with OAuth 2 (authorization code, loopback redirect).</summary>
    Public Class QBOProviderOAuth2
        Inherits AcctSoftBaseClass

        ''' <summary>
        ''' Shared settings applied to every instance. The client id and secret sign token requests;
        ''' the discovery URI and base URL locate the endpoints; ProvideOAuthSite, when set,
        ''' replaces the discovered authorization page.
        ''' </summary>
        Public Shared ProvidedClientId, ProvidedClientSecret, ProvidedDiscoveryUri, ProvidedBaseURL, ProvideOAuthSite As String
        ''' <summary>When set ("http://host:port"), discovery, the OAuth site, sign-in and the API go to this host, keeping their paths.</summary>
        Public Shared HostOverride As String

        Private Shared ReadOnly log As ILog = LogManager.GetLogger("QuickBooksOnline")
        Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
        ''' <summary>
        ''' One client per provider, released in Dispose. Every call below blocks on .Result.
        ''' </summary>
        Private ReadOnly _http As New HttpClient
        Private ReadOnly _configId As Integer
        ''' <summary>
        ''' expires is stored as UTC ticks so BeginSession can compare it with Date.UtcNow.Ticks.
        ''' </summary>
        Private _tok As JObject ' realmId, access_token, refresh_token, expires (UTC)
        ''' <summary>
        ''' The discovery document is fetched on the first Discovery call and then kept for the
        ''' instance's lifetime.
        ''' </summary>
        Private _disc As JObject

        ''' <summary>Takes the configuration's saved tokens, or signs in when there are none.</summary>
        Public Sub New(configid As Integer)
            ' Must be set first, because TokenFile builds the file name from it.
            _configId = configid
            ' With a saved token file the constructor makes no network call. Without one it runs
            ' the interactive sign-in at once.
            If File.Exists(TokenFile) Then _tok = Json(File.ReadAllText(TokenFile)) Else SignIn()
        End Sub

        Public Overrides Sub Dispose()
            _http.Dispose()
        End Sub

        Public Overrides ReadOnly Property SupportsBillPayments As Boolean
            Get
                Return True
            End Get
        End Property

#Region "Sign-in"
        Private ReadOnly Property TokenFile As String
            Get
                ' TokenLocation from the base class wins when set. Otherwise the folder is the
                ' company and product folder under the user's application data.
                Dim dir = If(String.IsNullOrEmpty(TokenLocation), Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData),
                             Windows.Forms.Application.CompanyName, Windows.Forms.Application.ProductName), TokenLocation)
                ' CreateDirectory does nothing when the folder already exists, so the property can
                ' be read repeatedly.
                Directory.CreateDirectory(dir)
                ' One file per configuration: configuration 7 uses QBOTokens_7.json.
                Return Path.Combine(dir, "QBOTokens_" & _configId & ".json")
            End Get
        End Property

        Private Shared Function Host(url As String) As String
            ' A value without a scheme gets https.
            If Not url.Contains("://") Then url = "https://" & url
            If String.IsNullOrEmpty(HostOverride) Then Return url
            ' With an override, only the path and query of the original URL are kept. The
            ' override's trailing slash is trimmed so the two do not join with a double slash.
            Return HostOverride.TrimEnd("/"c) & New Uri(url).PathAndQuery
        End Function

        Private Function Discovery(key As String) As String
            If _disc Is Nothing Then _disc = Json(_http.GetStringAsync(Host(ProvidedDiscoveryUri)).Result)
            ' Discovered endpoints also pass through Host, so the override reaches them too.
            Return Host(_disc.Value(Of String)(key))
        End Function

        Private Shared Function Esc(s As String) As String
            ' EscapeDataString does not accept Nothing, so Nothing is escaped as "".
            Return Uri.EscapeDataString(If(s, ""))
        End Function

        Public Overrides Sub BeginSession()
            ' With no tokens the user must sign in first; SignIn fills _tok.
            If _tok Is Nothing Then SignIn()
            ' A token still before its expiry is used as it is.
            If _tok.Value(Of Long)("expires") > Date.UtcNow.Ticks Then Return
            Try
                ' Refreshes with the stored refresh token and keeps the same realm. Token saves
                ' the new pair to the file.
                Token("grant_type=refresh_token&refresh_token=" & Esc(_tok.Value(Of String)("refresh_token")), _tok.Value(Of String)("realmId"))
            Catch ex As Exception
                log.Warn("QuickBooks Online refresh refused; signing in again.", ex)
                ' A refused refresh falls back to the full interactive sign-in.
                SignIn()
            End Try
        End Sub

        ''' <summary>Sends the user to the authorization page with a loopback redirect and exchanges the code it brings back.</summary>
        Private Sub SignIn()
            ' Binding port 0 lets the system pick a free loopback port. The probe is stopped so
            ' the HttpListener below can use that port.
            Dim portProbe As New Sockets.TcpListener(IPAddress.Loopback, 0)
            portProbe.Start()
            ' This same text is the listener prefix and the redirect_uri in both the authorization
            ' URL and the code exchange; OAuth 2 requires the two redirect_uri values to match.
            Dim redirect = "http://127.0.0.1:" & CType(portProbe.LocalEndpoint, IPEndPoint).Port & "/"
            portProbe.Stop()
            ' A random state value is sent out and checked on return, so a callback that does not
            ' carry it is rejected.
            Dim state = Guid.NewGuid.ToString("N")
            ' Uses the discovered authorization endpoint unless ProvideOAuthSite names another
            ' page.
            Dim url = If(String.IsNullOrEmpty(ProvideOAuthSite), Discovery("authorization_endpoint"), Host(ProvideOAuthSite)) &
                      "?client_id=" & Esc(ProvidedClientId) & "&response_type=code&scope=com.intuit.quickbooks.accounting&redirect_uri=" & Esc(redirect) & "&state=" & state
            Using lis As New HttpListener
                lis.Prefixes.Add(redirect)
                lis.Start()
                ' Listening starts before the browser opens, so an early redirect is still
                ' received.
                Dim wait = lis.BeginGetContext(Nothing, Nothing)
                Dim opened = True
                Try
                    ' Hands the URL to the shell, which opens it in the default browser.
                    Process.Start(url)
                Catch ex As Exception
                    log.Warn("No browser for the QuickBooks Online sign-in.", ex)
                    opened = False
                End Try
                ' Machines without a browser (Process.Start fails or shows nothing): request the page here.
                ' An authorization page that consents at once redirects to the loopback address, which the listener receives.
                If Not (opened AndAlso wait.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(30))) Then _http.GetAsync(url)
                ' After any earlier wait, up to five more minutes are allowed for the redirect to
                ' arrive.
                If Not wait.AsyncWaitHandle.WaitOne(TimeSpan.FromMinutes(5)) Then Throw New Exception("QuickBooks Online sign-in timed out.")
                Dim ctx = lis.EndGetContext(wait), q = ctx.Request.QueryString
                ' The browser gets a closing page before the result is checked, so it shows this
                ' page even when sign-in then fails.
                Dim page = Encoding.UTF8.GetBytes("<html><body>QuickBooks Online sign-in finished. You may close this window.</body></html>")
                ctx.Response.ContentType = "text/html"
                ctx.Response.OutputStream.Write(page, 0, page.Length)
                ctx.Response.Close()
                ' Rejects a mismatched state or a missing code. The error parameter carries the
                ' reason when the authorization page sent one.
                If q("state") <> state OrElse String.IsNullOrEmpty(q("code")) Then Throw New Exception("QuickBooks Online sign-in failed: " & q("error"))
                ' The realm comes from the callback's realmId parameter and is saved with the
                ' tokens.
                Token("grant_type=authorization_code&code=" & Esc(q("code")) & "&redirect_uri=" & Esc(redirect), q("realmId"))
            End Using
        End Sub

        ''' <summary>Asks the token endpoint for tokens and keeps them with the realm in the configuration's file.</summary>
        Private Sub Token(form As String, realm As String)
            Dim rq As New HttpRequestMessage(HttpMethod.Post, Discovery("token_endpoint"))
            ' Basic authentication with "clientId:clientSecret" in Base64.
            rq.Headers.Authorization = New AuthenticationHeaderValue("Basic", Convert.ToBase64String(Encoding.UTF8.GetBytes(ProvidedClientId & ":" & ProvidedClientSecret)))
            rq.Headers.Accept.ParseAdd("application/json")
            rq.Content = New StringContent(form, Encoding.UTF8, "application/x-www-form-urlencoded")
            Dim rs = _http.SendAsync(rq).Result
            ' The body is parsed before the status check, so a refusal can report the endpoint's
            ' error field.
            Dim j = Json(rs.Content.ReadAsStringAsync.Result)
            If Not rs.IsSuccessStatusCode Then Throw New Exception("QuickBooks Online sign-in refused: " & j.Value(Of String)("error"))
            ' The expiry is set 60 seconds early: an expires_in of 3600 gives 59 minutes, so a
            ' token is refreshed before the server would reject it.
            _tok = New JObject From {{"realmId", realm}, {"access_token", j("access_token")}, {"refresh_token", j("refresh_token")},
                                     {"expires", Date.UtcNow.AddSeconds(j.Value(Of Double)("expires_in") - 60).Ticks}}
            ' Each new token pair, including every refresh, overwrites the configuration's file.
            File.WriteAllText(TokenFile, _tok.ToString)
        End Sub
#End Region

#Region "REST"
        ''' <summary>Calls /v3/company/{realm}/rel; a refused token is refreshed once; a fault throws its message.</summary>
        Private Function Api(rel As String, body As JObject, Optional retry As Boolean = True) As JObject
            ' Refreshes or signs in as needed before the token is read below.
            BeginSession()
            ' A body makes the call a POST; Nothing makes it a GET. minorversion=65 is joined with
            ' "&" when rel already has a query, as "query?query=..." does, and with "?" otherwise,
            ' as "purchase?minorversion=65".
            Dim rq As New HttpRequestMessage(If(body Is Nothing, HttpMethod.Get, HttpMethod.Post),
                                             Host(ProvidedBaseURL).TrimEnd("/"c) & "/v3/company/" & _tok.Value(Of String)("realmId") & "/" & rel & If(rel.Contains("?"), "&", "?") & "minorversion=65")
            rq.Headers.Authorization = New AuthenticationHeaderValue("Bearer", _tok.Value(Of String)("access_token"))
            rq.Headers.Accept.ParseAdd("application/json")
            If body IsNot Nothing Then rq.Content = New StringContent(body.ToString, Encoding.UTF8, "application/json")
            Dim rs = _http.SendAsync(rq).Result
            If rs.StatusCode = HttpStatusCode.Unauthorized AndAlso retry Then
                ' Zeroing the expiry forces the nested call's BeginSession to refresh. retry False
                ' allows only one repeat, and a second 401 falls through to the error handling
                ' below.
                _tok("expires") = 0
                Return Api(rel, body, False)
            End If
            Dim j = Json(rs.Content.ReadAsStringAsync.Result)
            If rs.IsSuccessStatusCode Then Return j
            Dim f = j.SelectToken("Fault.Error[0]")
            ' The message is the first fault error's Detail, else its Message, else the HTTP
            ' reason phrase.
            Throw New Exception(If(f Is Nothing, rs.ReasonPhrase, If(f.Value(Of String)("Detail"), f.Value(Of String)("Message"))))
        End Function

        Private Function Query(entity As String, Optional where As String = "") As List(Of JObject)
            ' Query("Bill", "Balance > '0'") sends "select * from Bill where Balance > '0'
            ' maxresults 1000", escaped into the URL. One call returns at most 1000 entries.
            Dim a = Api("query?query=" & Esc("select * from " & entity & If(where = "", "", " where " & where) & " maxresults 1000"), Nothing).SelectToken("QueryResponse." & entity)
            ' With no matches the response has no array under the entity's name, and an empty list
            ' is returned.
            Return If(a Is Nothing, New List(Of JObject), a.Cast(Of JObject).ToList)
        End Function

        Private Function Create(entity As String, o As JObject) As JObject
            ' POSTs to the lower-case entity path, so "BillPayment" goes to "billpayment". It
            ' returns the object the response holds under the entity's own name.
            Return Api(entity.ToLowerInvariant, o)(entity)
        End Function

        ''' <summary>Dates stay text and amounts decimal.</summary>
        Private Shared Function Json(s As String) As JObject
            ' Without these settings, Json.NET would turn date-like strings into DateTime and
            ' numbers into Double, changing the text and the decimal amounts.
            Return JObject.Load(New JsonTextReader(New StringReader(s)) With {.DateParseHandling = DateParseHandling.None, .FloatParseHandling = FloatParseHandling.Decimal})
        End Function

        ''' <summary>A quoted query value.</summary>
        Private Shared Function Quoted(s As String) As String
            ' Backslashes are doubled first so the ones added before quotes stay single: O'Brien
            ' becomes 'O\'Brien'.
            Return "'" & s.Replace("\", "\\").Replace("'", "\'") & "'"
        End Function

        Private Shared Function Txt(e As JToken, path As String) As String
            ' The ?. operator lets e be Nothing, as the line detail is for bill payments, and
            ' gives "" in that case.
            Dim v = e?.SelectToken(path)
            Return If(v Is Nothing, "", v.ToString)
        End Function

        ''' <summary>An object of the name/value pairs whose value is not Nothing or "".</summary>
        Private Shared Function Obj(ParamArray kv() As Object) As JObject
            Dim o As New JObject
            ' Even positions hold names and odd positions their values, so Obj("a", 1, "b", "")
            ' gives {"a":1}.
            For i = 0 To kv.Length - 1 Step 2
                Dim v = kv(i + 1)
                ' Only Nothing and "" are skipped; False and 0 are kept, so "Credit" false is
                ' still sent.
                If v Is Nothing OrElse (TypeOf v Is String AndAlso v = "") Then Continue For
                ' JToken values are used as they are; anything else is converted with
                ' JToken.FromObject.
                o(kv(i)) = If(TypeOf v Is JToken, v, JToken.FromObject(v))
            Next
            Return o
        End Function

        Private Shared Function FullOf(e As JObject) As String
            Dim f = Txt(e, "FullyQualifiedName")
            ' Prefers FullyQualifiedName, then DisplayName, then Name.
            Return If(f <> "", f, If(Txt(e, "DisplayName") <> "", Txt(e, "DisplayName"), Txt(e, "Name")))
        End Function

        Private Function Find(entity As String, fullName As String) As JObject
            ' Vendors and employees are matched on DisplayName, everything else on
            ' FullyQualifiedName. The first match is returned, or Nothing.
            Return Query(entity, If(entity = "Vendor" OrElse entity = "Employee", "DisplayName", "FullyQualifiedName") & " = " & Quoted(fullName)).FirstOrDefault
        End Function

        ''' <summary>The reference {value, name} to a list entry by full name; Nothing for "".</summary>
        Private Function Ref(entity As String, fullName As String) As JObject
            If String.IsNullOrEmpty(fullName) Then Return Nothing
            Dim e = Find(entity, fullName)
            ' Throws for an unknown name, so a wrong account or class stops an insert and its
            ' message lands on the row.
            If e Is Nothing Then Throw New Exception(entity & " '" & fullName & "' is not in QuickBooks Online.")
            Return Obj("value", e("Id"), "name", fullName)
        End Function

        Private Function PayeeRef(name As String) As JObject
            If String.IsNullOrEmpty(name) Then Return Nothing
            ' Vendors, then customers, then employees are tried. The first match wins, and its
            ' kind goes into the reference's type.
            For Each k In {"Vendor", "Customer", "Employee"}
                Dim e = Find(k, name)
                If e IsNot Nothing Then Return Obj("value", e("Id"), "name", name, "type", k)
            Next
            Throw New Exception("Payee '" & name & "' is not in QuickBooks Online.")
        End Function

        Private Shared Function Dt(d As Date) As String
            Return d.ToString("yyyy-MM-dd", Inv)
        End Function

        Private Shared Function Dec(s As String) As Decimal
            ' Nothing and "" both give 0.
            Return If(String.IsNullOrEmpty(s), 0D, Decimal.Parse(s, Inv))
        End Function

        Private Shared Function DateOrNull(s As String) As Object
            Return If(s = "", CObj(DBNull.Value), Date.ParseExact(s, "yyyy-MM-dd", Inv))
        End Function
#End Region

#Region "Lists"
        ''' <summary>Fills the list columns (ID, Name, FullName, SubLevel, DisplayName) and any extra ones.</summary>
        Private Function Fill(Of T As DataTable)(tbl As T, entity As String, Optional where As String = "", Optional extra As Action(Of DataRow, JObject) = Nothing) As T
            ' Sorting by full name without regard to case puts children right after their parent:
            ' "Fuel", "Fuel:Diesel", "Meals".
            For Each e In Query(entity, where).OrderBy(Function(x) FullOf(x), StringComparer.OrdinalIgnoreCase)
                ' The level is the number of colons, so "Fuel:Diesel" has level 1 and the name
                ' "Diesel".
                Dim r = tbl.NewRow(), full = FullOf(e), lvl = full.Count(Function(c) c = ":"c)
                r("ID") = Txt(e, "Id")
                r("Name") = full.Split(":"c).Last
                r("FullName") = full
                r("SubLevel") = lvl
                r("DisplayName") = CreateDisplayName(r("Name"), lvl, entity)
                If extra IsNot Nothing Then extra(r, e)
                tbl.Rows.Add(r)
            Next
            Return tbl
        End Function

        Private Function Accounts(where As String) As AccountsDataTable
            Return Fill(New AccountsDataTable, "Account", where,
                        Sub(r, e)
                            r("AcctType") = Txt(e, "AccountType")
                            r("AccountNumber") = Txt(e, "AcctNum")
                        End Sub)
        End Function

        Public Overrides Function GetCreditCardAccts() As AccountsDataTable
            ' Restricts the query to accounts of type 'Credit Card'.
            Return Accounts("AccountType = 'Credit Card'")
        End Function

        Public Overrides Function GetAllAccounts() As AccountsDataTable
            Return Accounts("")
        End Function

        Public Overrides Function GetVendors() As VendorsDataTable
            Return Fill(New VendorsDataTable, "Vendor", "",
                        Sub(r, e)
                            r("AccountNumber") = Txt(e, "AcctNum")
                            r("Company") = Txt(e, "CompanyName")
                            r("Phone") = Txt(e, "PrimaryPhone.FreeFormNumber")
                            r("Email") = Txt(e, "PrimaryEmailAddr.Address")
                        End Sub)
        End Function

        Public Overrides Function GetCustomerJobs(includeJobs As Boolean) As CustomersDataTable
            ' Without jobs, the query itself filters Job = false instead of removing rows
            ' afterwards.
            Return Fill(New CustomersDataTable, "Customer", If(includeJobs, "", "Job = false"),
                        Sub(r, e)
                            r("AccountNumber") = Txt(e, "AcctNum")
                            r("Company") = Txt(e, "CompanyName")
                            r("Phone") = Txt(e, "PrimaryPhone.FreeFormNumber")
                            r("Email") = Txt(e, "PrimaryEmailAddr.Address")
                            r("BillAddr1") = Txt(e, "BillAddr.Line1")
                            r("BillAddr2") = Txt(e, "BillAddr.Line2")
                            r("BillCity") = Txt(e, "BillAddr.City")
                            r("BillState") = Txt(e, "BillAddr.CountrySubDivisionCode")
                            r("BillPostalCode") = Txt(e, "BillAddr.PostalCode")
                            r("Country") = Txt(e, "BillAddr.Country")
                        End Sub)
        End Function

        Public Overrides Function GetEmployees() As EmployeesDataTable
            Return Fill(New EmployeesDataTable, "Employee")
        End Function

        ''' <summary>QuickBooks Online has no other names.</summary>
        Public Overrides Function GetOtherNames() As OtherNamesDataTable
            ' Returns an empty table that still has its columns, so callers can bind it.
            Return New OtherNamesDataTable
        End Function

        Public Overrides Function GetClasses() As ClassesDataTable
            Return Fill(New ClassesDataTable, "Class")
        End Function

        Public Overrides Function GetItems() As ComboDisplayDataTable
            Return Fill(New ComboDisplayDataTable, "Item", "", Sub(r, e) r("DataType") = "Items")
        End Function

        Public Overrides Function GetLocations() As ComboDisplayDataTable
            ' Departments serve as locations. InsertCreditCardTransaction sends tran.Location back
            ' as the DepartmentRef.
            Return Fill(New ComboDisplayDataTable, "Department", "", Sub(r, e) r("DataType") = "Locations")
        End Function

        ''' <summary>Vendors (sort 1), customers and jobs (2) and employees (3) in one list.</summary>
        Public Overrides Function GetCheckPayees() As ComboDisplayDataTable
            Dim t As New ComboDisplayDataTable
            For Each k In {"Vendor", "Customer", "Employee"}
                ' order is declared inside the loop, so each lambda captures its own value: 1, 2
                ' or 3.
                Dim order = Array.IndexOf({"Vendor", "Customer", "Employee"}, k) + 1
                ' All three kinds are appended to the same table t.
                Fill(t, k, "", Sub(r, e)
                                   ' DataType becomes "Vendors", "Customers" or "Employees".
                                   r("DataType") = k & "s"
                                   r("SortOrder") = order
                               End Sub)
            Next
            Return t
        End Function

        Public Overrides Function GetBills(vendor As String, apAccount As String) As BillsDataTable
            Dim t As New BillsDataTable
            ' Only bills with a remaining balance are listed.
            Dim w = "Balance > '0'"
            ' The vendor and AP account names are first turned into Ids; Ref throws when a name is
            ' not found.
            If Not String.IsNullOrEmpty(vendor) Then w &= " and VendorRef = " & Quoted(Ref("Vendor", vendor)("value"))
            If Not String.IsNullOrEmpty(apAccount) Then w &= " and APAccountRef = " & Quoted(Ref("Account", apAccount)("value"))
            For Each e In Query("Bill", w)
                ' Values are added by position in the BillsDataTable column order. TotalAmt and
                ' Balance are read as decimals.
                t.Rows.Add(Txt(e, "Id"), Txt(e, "VendorRef.name"), Txt(e, "DocNumber"), DateOrNull(Txt(e, "TxnDate")), DateOrNull(Txt(e, "DueDate")),
                           e.Value(Of Decimal)("TotalAmt"), e.Value(Of Decimal)("Balance"), Txt(e, "PrivateNote"), Txt(e, "SyncToken"))
            Next
            Return t
        End Function

        Public Overrides Sub GetCompanyInfo(ByRef busRegInfo As CommonStructs.BusinessRegInfo, ByRef addr As Address)
            ' First throws an InvalidOperationException when the query returns nothing.
            Dim c = Query("CompanyInfo").First
            busRegInfo.BusinessName = Txt(c, "CompanyName")
            busRegInfo.Email = Txt(c, "Email.Address")
            busRegInfo.PhoneNbr = Txt(c, "PrimaryPhone.FreeFormNumber")
            If addr Is Nothing Then addr = New Address
            addr.SetFullAddress(Txt(c, "CompanyAddr.Line1"), Txt(c, "CompanyAddr.Line2"), Txt(c, "CompanyAddr.City"),
                                Txt(c, "CompanyAddr.CountrySubDivisionCode"), Txt(c, "CompanyAddr.PostalCode"), Txt(c, "CompanyAddr.Country"))
        End Sub

        ''' <summary>Adds a name; a "Parent:Name" customer becomes a job under its parent.</summary>
        Private Function AddName(entity As String, fullName As String) As JObject
            Dim i = fullName.LastIndexOf(":"c), o As New JObject
            ' Classes take the name in Name; other kinds take it in DisplayName.
            o(If(entity = "Class", "Name", "DisplayName")) = fullName.Substring(i + 1).Trim
            If i >= 0 Then
                ' The parent must already exist, because Ref throws otherwise. "Smith:Job1" sends
                ' DisplayName "Job1" with ParentRef "Smith" and Job true.
                o("ParentRef") = Ref(entity, fullName.Substring(0, i))
                ' Classes are flagged with SubClass; other kinds with Job.
                o(If(entity = "Class", "SubClass", "Job")) = True
            End If
            Return Create(entity, o)
        End Function

        Private Sub Store(r As ListRow, e As JObject, kind As String)
            r.ID = Txt(e, "Id")
            ' The full name, name and level are taken from the created entity rather than from the
            ' request.
            r.FullName = FullOf(e)
            r.Name = r.FullName.Split(":"c).Last
            r.SubLevel = r.FullName.Count(Function(c) c = ":"c)
            r.DisplayName = CreateDisplayName(r.Name, r.SubLevel, kind)
        End Sub

        Public Overrides Sub AddVendor(vendor As VendorsRow)
            Store(vendor, AddName("Vendor", If(vendor.FullName = "", vendor.Name, vendor.FullName)), "Vendors")
        End Sub

        Public Overrides Sub AddCustomer(customer As CustomersRow)
            Store(customer, AddName("Customer", If(customer.FullName = "", customer.Name, customer.FullName)), "Customers")
        End Sub

        ''' <summary>Other names have no list in QuickBooks Online; they are added as vendors.</summary>
        Public Overrides Function QuickAdd(name As String, type As AcctSoftCommon.QuickAddTypes) As Boolean
            Try
                ' The OtherName kind is created as a vendor; every other kind uses its enum name
                ' as the entity.
                AddName(If(type = AcctSoftCommon.QuickAddTypes.OtherName, "Vendor", type.ToString), name)
                Return True
            Catch ex As Exception
                log.Error("QuickAdd " & type.ToString & " " & name, ex)
                Return False
            End Try
        End Function
#End Region

#Region "Transactions"
        Public Overrides Function GetCreditCardTransactions(account As String, fromDate As Date, toDate As Date) As BankTransactionsDataTable
            Dim t As New BankTransactionsDataTable
            ' The account name is resolved to its Id once. Both date bounds are inclusive.
            Dim acct = Quoted(Ref("Account", account)("value")), dates = "TxnDate >= " & Quoted(Dt(fromDate)) & " and TxnDate <= " & Quoted(Dt(toDate))
            ' Purchases paid from the card come first, then bill payments charged to the same
            ' card.
            For Each e In Query("Purchase", dates & " and PaymentType = 'CreditCard' and AccountRef = " & acct).Concat(
                          Query("BillPayment", dates & " and PayType = 'CreditCard' and CreditCardPayment.CCAccountRef = " & acct))
                ' Only bill payments carry PayType, so a non-empty PayType marks a bill payment.
                Dim pay = Txt(e, "PayType") <> "", r = t.NewBankTransactionsRow()
                ' For purchases, only lines whose DetailType ends in ExpenseLineDetail count,
                ' whether account based or item based.
                Dim lines = If(pay, New List(Of JToken), e("Line").Where(Function(x) Txt(x, "DetailType").EndsWith("ExpenseLineDetail")).ToList)
                ' l is the detail object named by the first line's DetailType, such as its
                ' AccountBasedExpenseLineDetail. For bill payments it is Nothing, so the line
                ' reads below give "".
                Dim l = If(lines.Count > 0, lines(0)(Txt(lines(0), "DetailType")), Nothing)
                r.TxnID = Txt(e, "Id")
                r.AcctSoftID = r.TxnID
                r.EditSequence = Txt(e, "SyncToken")
                r.TranDate = DateOrNull(Txt(e, "TxnDate"))
                ' Credit true gives a positive amount. Bill payments have no Credit, read as
                ' False, so they are negative like charges.
                r.Amount = If(e.Value(Of Boolean)("Credit"), 1D, -1D) * e.Value(Of Decimal)("TotalAmt")
                r.TranType = If(pay, "Bill Payment", If(r.Amount < 0, "Charge", "Credit"))
                r.Payee = Txt(e, If(pay, "VendorRef.name", "EntityRef.name"))
                ' Bill payments get a fixed label and multi-line purchases "-split-". Otherwise
                ' the last segment of the line's account name is used.
                r.Account = If(pay, "---Bills Applied---", If(lines.Count > 1, "-split-", Txt(l, "AccountRef.name").Split(":"c).Last))
                r.ItemRef = Txt(l, "ItemRef.name")
                r.Memo = Txt(e, "PrivateNote")
                r.RefNo = Txt(e, "DocNumber")
                ' The API has no cleared flag; the extension field ClearedStatus holds it where the service keeps one.
                r.ClearStatus = If(Txt(e, "ClearedStatus") = "", "NotCleared", Txt(e, "ClearedStatus"))
                r.TranClass = Txt(l, "ClassRef.name")
                r.CustomerJob = Txt(l, "CustomerRef.name")
                r.Billable = Txt(l, "BillableStatus") = "Billable"
                ' The department becomes the row's Location.
                r.Location = Txt(e, "DepartmentRef.name")
                r.BankAcct = account
                r.Status = "QB"
                t.AddBankTransactionsRow(r)
            Next
            Return t
        End Function

        Private Function Line(account As String, item As String, amount As Decimal, memo As String, customer As String, cls As String, billable As Boolean) As JObject
            ' Lines with an item are item based; lines without one are account based.
            Dim kind = If(String.IsNullOrEmpty(item), "AccountBasedExpenseLineDetail", "ItemBasedExpenseLineDetail")
            ' The detail object sits under the property named by DetailType. An AccountRef is sent
            ' only without an item; empty names give Nothing from Ref, and Obj drops them.
            Return Obj("Amount", amount, "Description", memo, "DetailType", kind,
                       kind, Obj("AccountRef", If(item = "", Ref("Account", account), Nothing), "ItemRef", Ref("Item", item), "CustomerRef", Ref("Customer", customer),
                                 "ClassRef", Ref("Class", cls), "BillableStatus", If(billable AndAlso customer <> "", "Billable", Nothing)))
        End Function

        Public Overrides Sub InsertCreditCardTransaction(ByRef tran As BankTransactionsRow, vatIncluded As Boolean)
            Try
                Dim ti = tran.TranItems.Trim, ret As JObject, lines As New JArray
                ' Leading zeros are dropped, and a reference longer than 21 characters keeps its
                ' last 21.
                Dim refNo = tran.RefNo.Trim.TrimStart("0"c)
                If refNo.Length > 21 Then refNo = refNo.Substring(refNo.Length - 21)
                ' Date, number and memo are shared by both branches and get the rest merged in.
                Dim common = Obj("TxnDate", Dt(tran.TranDate), "DocNumber", refNo, "PrivateNote", tran.Memo)
                If tran.TranType = "Bill Payment" OrElse ti.StartsWith("<BillList>") Then
                    Dim total = 0D
                    For Each b In XElement.Parse(ti).Elements
                        ' Each bill is paid by the absolute value of its AMT, and the total sums
                        ' them: -40 and 60 give lines of 40 and 60 with TotalAmt 100.
                        Dim amt = Math.Abs(Dec(b.<AMT>.Value))
                        total += amt
                        lines.Add(Obj("Amount", amt, "LinkedTxn", New JArray(Obj("TxnId", b.<TxnID>.Value, "TxnType", "Bill"))))
                    Next
                    ' Merge adds the bill payment fields to the shared ones.
                    common.Merge(Obj("VendorRef", Ref("Vendor", tran.Payee), "PayType", "CreditCard", "CreditCardPayment", Obj("CCAccountRef", Ref("Account", tran.BankAcct)),
                                     "TotalAmt", total, "Line", lines))
                    ret = Create("BillPayment", common)
                Else
                    ' A negative amount makes a charge, anything else a credit.
                    Dim sign = If(tran.Amount < 0, -1D, 1D), payee = tran.Payee
                    If ti.StartsWith("<DEPOSITLIST>") Then
                        For Each sp In XElement.Parse(ti).Elements
                            ' Each deposit split becomes an account-based line whose amount is
                            ' multiplied by sign.
                            lines.Add(Line(sp.<FromAccount>.Value, "", sign * Dec(sp.<Amount>.Value), sp.<Memo>.Value, "", sp.<Class>.Value, False))
                            ' The payee comes from the first split with a non-empty ReceivedFrom,
                            ' but only while the row's own payee is empty or "-split-".
                            If payee = "" OrElse payee = "-split-" Then payee = sp.<ReceivedFrom>.Value
                        Next
                    Else
                        ' A single line is sent with the absolute amount; the Credit flag carries
                        ' the direction.
                        lines.Add(Line(tran.Account, tran.ItemRef, Math.Abs(tran.Amount), tran.Memo, tran.CustomerJob, tran.TranClass, tran.Billable))
                    End If
                    ' "-split-" is a display placeholder. Clearing it makes PayeeRef return
                    ' Nothing, so no EntityRef is sent.
                    If payee = "-split-" Then payee = ""
                    ' GlobalTaxCalculation is sent only when vatIncluded; otherwise Obj drops the
                    ' Nothing. An empty Location sends no DepartmentRef.
                    common.Merge(Obj("PaymentType", "CreditCard", "Credit", sign > 0, "AccountRef", Ref("Account", tran.BankAcct), "EntityRef", PayeeRef(payee),
                                     "DepartmentRef", Ref("Department", tran.Location), "GlobalTaxCalculation", If(vatIncluded, "TaxInclusive", Nothing), "Line", lines))
                    ret = Create("Purchase", common)
                End If
                ' Writes the new Id and SyncToken back to the row, so SetClearStatus can find it
                ' by Id later.
                tran.TxnID = Txt(ret, "Id")
                tran.AcctSoftID = tran.TxnID
                tran.EditSequence = Txt(ret, "SyncToken")
                tran.ClearStatus = If(Txt(ret, "ClearedStatus") = "", "NotCleared", Txt(ret, "ClearedStatus"))
                tran.Status = "Imported"
                tran.Message = ""
            Catch ex As Exception
                ' Any failure, including an unknown name from Ref or an API fault, is logged and
                ' recorded on the row instead of propagating.
                log.Error("Error adding transaction " & tran.Payee & " " & tran.Amount.ToString, ex)
                tran.Status = "Error"
                tran.Message = ex.Message
            End Try
        End Sub

        ''' <summary>Sets the extension field ClearedStatus by a sparse update of the purchase or bill payment.</summary>
        Public Overrides Sub SetClearStatus(txnId As String, status As AcctSoftCommon.ClearStatus)
            ' The enum name NonCleared becomes "NotCleared"; other enum names are sent unchanged.
            Dim st = If(status = AcctSoftCommon.ClearStatus.NonCleared, "NotCleared", status.ToString)
            For Each k In {"Purchase", "BillPayment"}
                ' A sparse update needs the current SyncToken, so the transaction is read first.
                ' It is looked up as a purchase, then as a bill payment.
                Dim e = Query(k, "Id = " & Quoted(txnId)).FirstOrDefault
                If e Is Nothing Then Continue For
                ' Posting to the entity's own endpoint with sparse true changes only the fields
                ' sent.
                Create(k, Obj("Id", txnId, "SyncToken", e("SyncToken"), "sparse", True, "ClearedStatus", st))
                Return
            Next
            ' Reached only when neither kind has the Id.
            Throw New Exception("Transaction " & txnId & " is not in QuickBooks Online.")
        End Sub
#End Region
    End Class
End Namespace
