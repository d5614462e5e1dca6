Imports System.Net
Imports EVRETIX_Frameworks.CommonClasses
Imports EVRETIX_Frameworks.CommonClasses.CommonFucntions.CommonFunctions
Imports RegCommon.wsEVRETIX

''' <summary>The Frameworks library's rules as the program uses them.</summary>
Public Class FrameworksTests

    ''' <summary>Aliases added by the program apply on review (all memo pieces, later alias wins), then the defaults by sign; imported rows are left alone; the aliases are kept.</summary>
    <Fact>
    Public Sub AliasesThenDefaultsFillTheReviewRows()
        TestEnv.Fresh()
        TestEnv.RunProgram(Sub()
                               ' The two defaults apply by sign: the expense account to charges
                               ' without an alias, the income account to credits.
                               CCImportUIProcess.CurrentSettings.DefaultAccount = "Office Supplies"
                               CCImportUIProcess.CurrentSettings.DefaultIncAccount = "Refunds Received"
                               CCImportUIProcess.AddAlias("OIL", "Oil Co", "", "Utilities", "")
                               ' The second alias adds a class as well; the expected first row
                               ' shows its payee, account and class, as the summary says the later
                               ' matching alias wins.
                               CCImportUIProcess.AddAlias("shell%1234", "Shell Oil", "", "Automobile:Fuel", "Overhead")
                               CCImportUIProcess.AddAlias("CAFE%99", "Cafe", "", "Travel Expense", "")
                               Dim t = BankFileTests.Read("visa.qif")
                               ' The cafe row takes the default expense account because the cafe
                               ' alias's pattern does not match it, and the refund row, a credit,
                               ' takes the default income account.
                               Assert.Equal({"Shell Oil|Automobile:Fuel|Overhead", "Corner Cafe|Office Supplies|", "Staples|Office Supplies|", "Refund|Refunds Received|"},
                                            t.Select(Function(r) r.Payee & "|" & r.Account & "|" & r.TranClass))
                               ' Marking the first row Imported and mapping again checks that
                               ' imported rows keep their account.
                               t(0).Status = "Imported" : t(0).Account = "Visa Card"
                               StartUp.GDataMapper.MapTransactions(t)
                               Assert.Equal("Visa Card", t(0).Account)
                           End Sub)
        ' A new mapper over the test folder reads group 1 from disk and finds the three memos in
        ' the order they were added.
        Dim m As New EVRETIX.DataMap.DataMapper(TestEnv.Folder)
        m.ReadDataMapFile("1")
        Assert.Equal({"OIL", "shell%1234", "CAFE%99"}, m.DataMap_TB.Rows.Cast(Of DataRow).Select(Function(r) r("Memo")))
    End Sub

    ''' <summary>Quotes and like wildcards in a DataView filter match only themselves.</summary>
    <Theory>
    <InlineData("O'Brien")>
    <InlineData("50% off")>
    <InlineData("a*b")>
    <InlineData("[x]")>
    <InlineData("it's [50%]*")>
    Public Sub FilterSafeStringMatchesLiterally(text As String)
        Dim t As New DataTable
        t.Columns.Add("FullName")
        ' The table holds each text next to near matches: a doubled quote, another character where
        ' % stands, the text without * or with another character for it, and the bare x without
        ' brackets.
        For Each v In {"O'Brien", "O''Brien", "50% off", "50X off", "a*b", "ab", "axb", "[x]", "x", "it's [50%]*", "it's 50"}
            t.Rows.Add(v)
        Next
        ' Each text must match only itself, both as a whole-value like and inside %...%; with the
        ' raw text, for example, 50% off would also match 50X off.
        Dim dv As New DataView(t) With {.RowFilter = "FullName like '" & FilterSafeString(text) & "'"}
        Assert.Equal({text}, dv.Cast(Of DataRowView).Select(Function(r) r("FullName")))
        dv.RowFilter = "FullName like '%" & FilterSafeString(text) & "%'"
        Assert.Equal({text}, dv.Cast(Of DataRowView).Select(Function(r) r("FullName")))
    End Sub

    ''' <summary>Import settings, company configurations and each one's aliases read back as saved.</summary>
    <Fact>
    Public Sub SettingsAndConfigurationsRoundTrip()
        ' A fresh temporary folder per run means no settings file exists yet, so the first read
        ' must fail with FileNotFoundException.
        Dim dir = Path.Combine(Path.GetTempPath(), "ccimport-" & Guid.NewGuid.ToString("N"))
        Assert.Throws(Of FileNotFoundException)(Function() Configuration.ReadImportSettings(dir))
        Dim s As New CommonTables.ImportSettingsDataTable
        Dim r = s.NewImportSettingsRow
        r.ConfigID = 2 : r.QIFFormat = "2" : r.CleaingStatus = "2" : r.MatchRange = "-1" : r.MatchPayee = True : r.MatchRefNo = False : r.DefaultAccount = "Automobile:Fuel"
        s.AddImportSettingsRow(r)
        Configuration.SaveImportSettings(dir, s)
        Dim back = Configuration.ReadImportSettings(dir)(0)
        ' Comparing ItemArray checks every column of the row read back, not only the ones set
        ' above.
        Assert.Equal(r.ItemArray, back.ItemArray)

        Dim m As New EVRETIX.DataMap.DataMapper(dir)
        ' Describing group 2 creates it; the group list read back later also holds a group 1 named
        ' Company 1, both active.
        m.UpdateDescription(2, "Second Co")
        m.ReadDataMapFile("2")
        m.DataMap_TB.AddDataMapsRow("DELTA", "Delta Air Lines", "Travel Expense", "", "", "Contains", "", "", "", "", "")
        m.SaveDataMap()
        m = New EVRETIX.DataMap.DataMapper(dir)
        Assert.Equal({"1 Company 1 True", "2 Second Co True"}, m.DataMapFile_TB.Select(Function(g) g.GroupID & " " & g.DisplayName & " " & g.Active))
        m.ReadDataMapFile("1")
        ' Group 1 has no aliases, while group 2 keeps the one saved above.
        Assert.Equal(0, m.DataMap_TB.Count)
        m.ReadDataMapFile("2")
        Assert.Equal("Delta Air Lines", m.DataMap_TB.Rows(0)("Payee"))
    End Sub

    ''' <summary>Audit entries come back in order, numbered, with their values.</summary>
    <Fact>
    Public Sub AuditLogWritesAndReads()
        Dim dir = Path.Combine(Path.GetTempPath(), "ccimport-" & Guid.NewGuid.ToString("N"))
        ' Both entries share the same folder and start time; the second is a minute later.
        Dim log As New AuditLog.AuditLogFile(dir), at = New Date(2024, 1, 4, 15, 30, 12)
        log.Write("s1", "ann", 0, "pc", at, "Import", "Shell Oil", 7, 0, "12B", "-45.67")
        log.Write("s1", "ann", 2, "pc", at.AddMinutes(1), "Add Vendor", "Acme", 7, 0, "", "")
        Dim t = New AuditLog.AuditLogFile(dir).Read()
        ' IDs come out 1 and 2 in write order, and the third argument shows up as Severity; the
        ' second entry's empty reference and details leave three spaces between its title and its
        ' severity of 2.
        Assert.Equal({"1 Import Shell Oil 12B -45.67 0 " & at.ToString("s"), "2 Add Vendor Acme   2 " & at.AddMinutes(1).ToString("s")},
                     t.Rows.Cast(Of DataRow).Select(Function(x) String.Join(" ", x("ID"), x("Action"), x("Title"), x("FK_TRNID"), x("Details"), x("Severity"), CDate(x("TimeStamp")).ToString("s"))))
    End Sub

    ''' <summary>A key of the right form is still refused when the licensing service is unreachable or refuses; nothing is saved.</summary>
    <Fact>
    Public Sub LicenceKeysAreRefused()
        TestEnv.Fresh()
        Dim keys = StartUp._SoftwareKey
        ' The format check accepts these five parts; the refused third parts below have two
        ' characters, a hyphen, no value, or nine characters.
        Assert.True(keys.ValidateKeys("p", "ABCD", "1234", "EFGH", "5678A"))
        For Each bad In {"AB", "EF-H", Nothing, "123456789"}
            Assert.False(keys.ValidateKeys("p", "ABCD", "1234", bad, "5678"))
        Next
        ' The port was free a moment earlier and nothing listens on it, so the check cannot reach
        ' a service and returns ServiceError.
        keys.ServiceUrl = "http://127.0.0.1:" & FreePort() & "/"
        Assert.Equal(SubscriptionStatus.ServiceError, keys.VerifyKeyAndMachine(0, 7, "p", "ABCD", "1234", "EFGH", "5678"))
        ' Each Refusing call answers only one request, so a new one is made for each check.
        keys.ServiceUrl = Refusing("InvalidKeys4Used")
        Assert.Equal(SubscriptionStatus.InvalidKeys4Used, keys.VerifyKeyAndMachine(0, 7, "p", "ABCD", "1234", "EFGH", "5678"))
        keys.ServiceUrl = Refusing("InvalidKeys")
        Dim ok = True
        ' The check through the UI shows one message and returns False, and no key file is
        ' created.
        TestEnv.RunUI(Sub() ok = CCImportUIProcess.VerifyKeys(0, 7, "p", "1.0", "ABCD", "1234", "EFGH", "5678"))
        Assert.False(ok)
        Assert.Single(TestEnv.Messages)
        Assert.False(File.Exists(keys.FileName))
    End Sub

    Private Shared Function FreePort() As Integer
        ' Port 0 makes the system pick a free loopback port; the listener is stopped right after
        ' so the port can be used by the caller.
        Dim l As New Sockets.TcpListener(IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function

    ''' <summary>A service on 127.0.0.1 that refuses the next key check (403) with status; returns its URL.</summary>
    Private Shared Function Refusing(status As String) As String
        ' The URL is returned at once; a background task answers the first request on it with 403
        ' and a JSON body holding the status, then stops the listener, so later requests get no
        ' answer.
        Dim url = "http://127.0.0.1:" & FreePort() & "/", l As New HttpListener
        l.Prefixes.Add(url)
        l.Start()
        Threading.Tasks.Task.Run(Sub()
                                     Dim c = l.GetContext()
                                     Dim b = Text.Encoding.UTF8.GetBytes("{""Status"":""" & status & """}")
                                     c.Response.StatusCode = 403
                                     c.Response.OutputStream.Write(b, 0, b.Length)
                                     c.Response.Close()
                                     l.Stop()
                                 End Sub)
        Return url
    End Function

End Class
