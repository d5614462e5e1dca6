Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports Infragistics.Win.UltraWinGrid

''' <summary>The QuickBooks Online jobs and the licence refusal, against stubs/OnlineServices run for each test.</summary>
Public Class OnlineTests
    Implements IDisposable

    ''' <summary>
    ''' The server process is kept so that Dispose can stop it after each test.
    ''' </summary>
    Private ReadOnly _server As Process
    Private ReadOnly _company As String

    ''' <summary>The stand-in on a free port, which a copy of the program's configuration names; a fresh Online company configuration.</summary>
    Public Sub New()
        ' Port 0 lets the system pick a free port. The listener is stopped at once so the server
        ' can bind the same port.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        AppConfig.ConfigFile = Path.GetTempFileName
        ' The temp copy of the configuration swaps the configured host and port for the chosen
        ' port, so the program's online calls reach the server started below.
        File.WriteAllText(AppConfig.ConfigFile, File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AppConfig.xml")).Replace("127.0.0.1:8765", "127.0.0.1:" & port))
        TestEnv.Fresh("QuickBooks Online Edition")
        AppSettings.Settings.ShareQBO = True
        ' Each test gets its own copy of the company JSON. The server writes to it, and the
        ' assertions later parse the same file.
        _company = Path.Combine(TestEnv.Folder, "qbo.json")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "QBOCompany.json"), _company)
        ' Runs the server under mono with the port and the company path as arguments, quoted in
        ' case the paths contain spaces. Output is redirected.
        _server = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "OnlineServices.exe") & """ " & port & " """ & _company & """") With {
                                .UseShellExecute = False, .RedirectStandardOutput = True})
        ' Reading output asynchronously keeps a full output pipe from stalling the server.
        _server.BeginOutputReadLine()
        ' Polls up to 100 times, 100 ms apart, for about ten seconds. A WebException means the
        ' server is not listening yet. If it never answers, the loop simply ends.
        For i = 1 To 100
            Try
                Using c As New WebClient
                    c.DownloadString(AppConfig.GFIConfig.QBOHost & "/.well-known/openid_configuration")
                End Using
                Exit For
            Catch ex As WebException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' The server is killed only if it is still running, and its exit is awaited. The original
    ''' configuration path is then restored and read again, so later tests use the normal
    ''' configuration.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not _server.HasExited Then _server.Kill()
        _server.WaitForExit()
        AppConfig.ConfigFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AppConfig.xml")
        Call New AppConfig().GetConfiguration()
    End Sub

    ''' <summary>
    ''' Finds a row by exact Payee. First throws if no row matches.
    ''' </summary>
    Private Shared Function Row(grid As UltraGrid, payee As String) As UltraGridRow
        Return grid.Rows.Cast(Of UltraGridRow).First(Function(r) CStr(r.Cells("Payee").Value) = payee)
    End Function

    ''' <summary>Presses the mouse on a row's cell, as a user does before a context menu command.</summary>
    Private Shared Sub Press(grid As UltraGrid, r As UltraGridRow)
        Dim v = grid.Controls.OfType(Of DataGridView).First
        ' Targets the first visible column's cell of the row, using the row's own Index. The press
        ' is raised on the grid itself.
        Dim rc = v.GetCellDisplayRectangle(v.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index, r.Index, False)
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New MouseEventArgs(MouseButtons.Left, 1, rc.X + 2, rc.Y + 2, 0)})
    End Sub

    ''' <summary>
    ''' Reviews online.qif and returns each row's status keyed by payee. ToDictionary throws if two
    ''' rows share a payee.
    ''' </summary>
    Private Shared Function Review() As Dictionary(Of String, String)
        TestEnv.Review("online.qif")
        Return App.Forms.fmCCImport.ugImportTransactions.Rows.Cast(Of UltraGridRow).ToDictionary(Function(r) CStr(r.Cells("Payee").Value), Function(r) CStr(r.Cells("Status").Value))
    End Function

    <Fact>
    Public Sub LicenceCheckOfTheStartIsRefused()
        ' Runs on a pool thread and waits for the result. Nothing means the subscription check was
        ' refused.
        Assert.Null(Task.Run(Function() CCImportUIProcess.GetSubscriptionStatus("7", StartUp._SoftwareKey.SoftwareKey, "eZ Credit Card Import", False)).Result)
        Assert.Equal("", StartUp.GQBOId)
        ' Verifying the key is refused as well, with InvalidKeys.
        Assert.Equal(RegCommon.wsEVRETIX.SubscriptionStatus.InvalidKeys, StartUp._SoftwareKey.VerifyKeyAndMachine(1, 7, "eZ Credit Card Import", "", "", "", ""))
    End Sub

    <Fact>
    Public Sub OnlineCompanyListsReviewsImportsAndAddsAVendorAndKeepsItsTokens()
        ' These locals are filled inside the run's lambda and checked after the program has
        ' closed.
        Dim accounts As New List(Of String), first, second As Dictionary(Of String, String), imported As String = ""
        TestEnv.RunProgram(Sub()
                               For Each r As UltraGridRow In App.Forms.fmAccountSel.ucbCCAccts.Rows
                                   accounts.Add(CStr(r.Cells("FullName").Value))
                               Next
                               first = Review()
                               Dim f = App.Forms.fmCCImport, g = f.ugImportTransactions
                               Row(g, "Corner Cafe").Cells("Account").Value = "Meals and Entertainment"
                               Press(g, Row(g, "Skyline Airlines"))
                               ' Registered before the Split command because the split dialog is
                               ' modal. The first line is given -70 and Travel, and the second
                               ' only an account.
                               WhenShown(Of fmSplit)(Sub(d)
                                                        Dim t = CType(d.ugSplits.DataSource, DataTable)
                                                        d.btnAdd.PerformClick()
                                                        t.Rows(0)("Amount") = -70D : t.Rows(0)("Account") = "Travel"
                                                        d.btnAdd.PerformClick()
                                                        t.Rows(1)("Account") = "Meals and Entertainment"
                                                        d.btnOK.PerformClick()
                                                    End Sub)
                               f.tsmiSplit.PerformClick()
                               Press(g, Row(g, "Paper Supply Co"))
                               ' Marks bill INV-1001 to be paid from the Paper Supply Co row.
                               WhenShown(Of fmBill)(Sub(d)
                                                       CType(d.ugBills.DataSource, DataTable).Select("RefNo = 'INV-1001'")(0)("Apply") = True
                                                       d.btnOK.PerformClick()
                                                   End Sub)
                               f.tsmiAssignBill.PerformClick()
                               ' The three prepared rows are imported: Corner Cafe with an
                               ' account, Skyline Airlines as a split, and Paper Supply Co paying
                               ' a bill.
                               f.btnAddtoQB.PerformClick()
                               imported = f.ImportNbrLbl.Text
                               f.tsmiAddVendorCust.PerformClick()
                               App.Forms.fmAddVendorCust.tbName.Text = "Harbor Books"
                               App.Forms.fmAddVendorCust.cbIncludeAlias.Checked = False
                               App.Forms.fmAddVendorCust.AddBtn.PerformClick()
                               ' After New File, the same file is reviewed again. Every row now
                               ' finds its imported counterpart and shows Matched.
                               f.tsmiNewFile.PerformClick()
                               second = Review()
                           End Sub)
        Assert.Equal({"MasterCard", "Visa Card"}, accounts.OrderBy(Function(a) a).ToArray)
        Assert.Equal("Matched Unmatched Unmatched Unmatched", String.Join(" ", first.Values))
        Assert.Equal("3", imported)
        Assert.All(second.Values, Sub(v) Assert.Equal("Matched", v))
        Dim co = Newtonsoft.Json.Linq.JObject.Parse(File.ReadAllText(_company))
        ' Only purchases with Id 100 or above are counted, which are the ones written during the
        ' test. Each is shown as its lines' account names joined by colons.
        Assert.Equal("Meals and Entertainment Travel:Meals and Entertainment", String.Join(" ", co("Purchase").Where(Function(p) p.Value(Of Integer)("Id") >= 100).Select(Function(p) String.Join(":", p("Line").Select(Function(l) l.SelectToken("AccountBasedExpenseLineDetail.AccountRef.name"))))))
        ' The applied bill's balance is 0 after the payment.
        Assert.Equal(0D, co("Bill").Children.First(Function(b) b.Value(Of String)("DocNumber") = "INV-1001").Value(Of Decimal)("Balance"))
        Assert.Contains(co("Vendor"), Function(v) v.Value(Of String)("DisplayName") = "Harbor Books")
        ' A restart takes the saved tokens: the stand-in signs no one in again.
        CCImportUIProcess.GAcctSoftProvider = Nothing
        accounts.Clear()
        TestEnv.RunProgram(Sub() accounts.AddRange(CCImportUIProcess.CCAcctList.Select(Function(a) a.FullName)))
        Assert.Equal(2, accounts.Count)
        ' The company file holds exactly one refresh token after the restart.
        Assert.Single(Newtonsoft.Json.Linq.JObject.Parse(File.ReadAllText(_company))("OAuthTokens").Children(Of Newtonsoft.Json.Linq.JProperty), Function(t) t.Value.Value(Of String)("kind") = "refresh")
    End Sub

End Class
