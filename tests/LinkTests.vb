''' <summary>Help, home, bank site and purchase links; getting-started pages and the QuickBooks error page with retry.</summary>
Public Class LinkTests

    ''' <summary>No browser opens here (Mono), so each link's message names the address it tried.</summary>
    <Fact>
    Public Sub LinksOpenTheConfiguredAddresses()
        TestEnv.Fresh()
        TestEnv.RunProgram(Sub()
                               ' The clicks run in an order that fixes the order of messages:
                               ' vendor site, help index, purchase, then the import window's home
                               ' page.
                               App.Forms.fmAccountSel.tsmAbout.PerformClick()
                               App.Forms.fmAccountSel.tsmIndex.PerformClick()
                               App.Forms.fmAccountSel.Button1.PerformClick()
                               Review("visa.qif")
                               App.Forms.fmCCImport.tsmiAbout.PerformClick()
                           End Sub)
        ' The account selection's site item opens the site alone; the import window's opens the home page.
        Assert.Equal({"Unable to open link to Software Vendor (http://127.0.0.1:8765/)",
                      "Unable to open link to help: http://127.0.0.1:8765/Help_eZ_Credit_Card_Import.aspx?Subject=AccountSel&FSPID=0001&BusinessID=0007&Type=Home"},
                     TestEnv.Messages.Take(2))
        ' The purchase message puts the address after the prompt, separated by vbCr.
        Assert.EndsWith("go to the following site:" & vbCr & "http://127.0.0.1:8765/Purchase.aspx", TestEnv.Messages(2))
        Assert.Equal("Unable to open link to the home page: http://127.0.0.1:8765/?product=eZCreditCardImport&FSPID=0001&BusinessID=0007", TestEnv.Messages.Last)
    End Sub

    ''' <summary>QuickBooks is not running at the start: the error page offers Try Again, which connects once it runs.</summary>
    <Fact>
    Public Sub QuickBooksErrorPageRetriesAndGettingStartedPagesShow()
        TestEnv.Fresh()
        ' The company path is kept so the page handler can restore it. The suffix makes the start
        ' fail to reach the company, which opens the error page.
        Dim company = Environment.GetEnvironmentVariable("QB_COMPANY_FILE"), pages As New List(Of String), accounts = 0, guide = False
        Environment.SetEnvironmentVariable("QB_COMPANY_FILE", company & ".missing")
        AppSettings.Settings.DisplayAcctSelect = True
        AppSettings.Settings.DisplaygsReview = True
        ' HashSet.Add returns False for a form it already holds, so each web page is handled only
        ' once, although the timer fires every 100 ms.
        Dim seen As New HashSet(Of Form)
        ' The timer callback runs on a pool thread. BeginInvoke moves the work onto the form's own
        ' UI thread, where setting DialogResult closes the modal page.
        Using tm As New Threading.Timer(Sub()
                                            For Each f In Application.OpenForms.OfType(Of Form).ToList.Where(Function(x) x.Name.StartsWith("web") AndAlso x.Visible AndAlso seen.Add(x))
                                                f.BeginInvoke(Sub()
                                                                  pages.Add(f.Name)
                                                                  ' Restoring the variable before OK lets the retry
                                                                  ' connect.
                                                                  Environment.SetEnvironmentVariable("QB_COMPANY_FILE", company)
                                                                  f.DialogResult = DialogResult.OK
                                                              End Sub)
                                            Next
                                        End Sub, Nothing, 100, 100)
            TestEnv.RunProgram(Sub()
                                   accounts = App.Forms.fmAccountSel.ucbCCAccts.Rows.Count
                                   App.Forms.fmAccountSel.ImportFileTxt.Text = Path.Combine(TestEnv.DataDir, "visa.qif")
                                   App.Forms.fmAccountSel.ucbCCAccts.Text = "Visa Card"
                                   App.Forms.fmAccountSel.ReviewBtn.PerformClick()
                                   guide = App.Forms.webGSImport.Visible
                               End Sub)
        End Using
        ' Only two pages are closed: the error page first, then the account-selection guide.
        Assert.Equal({"webQBError", "webGSAcctSel"}, pages)
        ' Two accounts are listed once the retry has connected.
        Assert.Equal(2, accounts)
        Assert.True(guide)
        Assert.Empty(TestEnv.Messages)
    End Sub

End Class
