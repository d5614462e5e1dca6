Imports System.Globalization
Imports System.Threading
Imports BankAccount
Imports EVRETIX_Frameworks.CommonClasses.CommonTables

''' <summary>Statement files read as the review step reads them: CCImportUIProcess.InitializeBankAcctImport.</summary>
Public Class BankFileTests

    ''' <summary>Reads a file of tests/data into the Visa Card review with QIF date setting qif (a digit, as Preferences saves it).</summary>
    Friend Shared Function Read(file As String, Optional format As String = "", Optional qif As String = "1") As BankTransactionsDataTable
        ' Only imp is returned; qb and the two dates are passed so the import call has variables
        ' for its other outputs, and nothing here inspects them.
        Dim imp As BankTransactionsDataTable = Nothing, qb As BankTransactionsDataTable = Nothing, s, e As Date
        ' The setting is stored before the import because it decides how QIF dates are parsed
        ' during the read.
        CCImportUIProcess.CurrentSettings.QIFFormat = qif
        ' Only a non-empty format name is joined to the data folder; an empty one stays empty, so
        ' kinds without a layout file (all but the etx case) get no format path.
        CCImportUIProcess.InitializeBankAcctImport(Path.Combine(TestEnv.DataDir, file), "Visa Card", imp, qb, s, e, If(format = "", "", Path.Combine(TestEnv.DataDir, format)))
        Return imp
    End Function

    ''' <summary>Each kind gives its rows (charges negative), the statement period and the totals fmCCImport shows.</summary>
    <Theory>
    <InlineData("sample.qif", "", "2024-01-05 -12.50 Coffee Shop/Latte/101;2024-01-20 1000.00 Payment//", "2024-01-05", "2024-01-20", "-12.50", "1000.00")>
    <InlineData("sample_v1.ofx", "", "2024-01-05 -42.10 Book & Co/Books/;2024-01-15 100.00 Payment//77", "2024-01-01", "2024-01-31", "-42.10", "100.00")>
    <InlineData("sample_v2.qfx", "", "2024-02-03 -7.25 Deli/Lunch/12;2024-02-10 3.00 Refund//", "2024-02-01", "2024-02-29", "-7.25", "3.00")>
    <InlineData("sample.csv", "", "2024-03-01 -19.99 Tunes/Music, monthly/R1;2024-03-04 1200.50 /Payment/", "2024-03-01", "2024-03-04", "-19.99", "1200.50")>
    <InlineData("debitcredit.etx", "debitcredit.evretix", "2024-04-02 -30.00 Fuel/Fuel/;2024-04-09 5.00 Refund fuel/Refund fuel/", "2024-04-02", "2024-04-09", "-30.00", "5.00")>
    <InlineData("sample.xls", "", "2024-05-06 -55.50 Hotel/Hotel/;2024-05-07 12.00 Refund/Refund/", "2024-05-06", "2024-05-07", "-55.50", "12.00")>
    <InlineData("sample.xlsx", "", "2024-05-06 -55.50 Hotel/Hotel/;2024-05-07 12.00 Refund/Refund/", "2024-05-06", "2024-05-07", "-55.50", "12.00")>
    Public Sub EachFileKindIsRead(file As String, format As String, rows As String, first As String, last As String, debit As Decimal, credit As Decimal)
        TestEnv.Fresh()
        TestEnv.RunProgram(Sub()
                               Dim t = Read(file, format)
                               ' Rows are sorted by date so the file's own order does not matter,
                               ' and amounts use the invariant culture so the dot holds in any
                               ' culture; the first QIF row becomes 2024-01-05 -12.50 Coffee
                               ' Shop/Latte/101, and an empty memo or reference leaves an empty
                               ' slot between slashes.
                               Assert.Equal(rows, String.Join(";", t.OrderBy(Function(r) r.TranDate).Select(Function(r) r.TranDate.ToString("yyyy-MM-dd") & " " & r.Amount.ToString("0.00", CultureInfo.InvariantCulture) & " " & r.Payee & "/" & r.Memo & "/" & r.RefNo)))
                               ' Every freshly read row starts as Unmatched.
                               Assert.All(t, Sub(r) Assert.Equal("Unmatched", r.Status))
                               Dim p = CCImportUIProcess.GImportProvider
                               ' The period comes from the provider, not from the rows: in the OFX
                               ' case the rows fall on the 5th and 15th while the period runs
                               ' 2024-01-01 to 2024-01-31.
                               Assert.Equal({first, last}, {p.GetStartDate, p.GetEndDate}.Select(Function(d) d.ToString("yyyy-MM-dd")))
                               ' The debit total keeps the charge's negative sign; debit and
                               ' credit come in as attribute strings that the test framework
                               ' converts to Decimal, since attributes cannot hold Decimal
                               ' constants.
                               Assert.Equal({debit, credit, 1, 1}, {p.DebitAmt, p.CreditAmt, p.DebitNbr, p.CreditNbr})
                               Assert.Equal(2, CCImportUIProcess.GTransactionNbr)
                           End Sub)
    End Sub

    ''' <summary>D03/04/24 under each QIF date setting; "0" follows the machine's culture.</summary>
    <Theory>
    <InlineData("1", "en-GB", "2024-03-04")>
    <InlineData("2", "en-US", "2024-04-03")>
    <InlineData("3", "en-US", "2003-04-24")>
    <InlineData("0", "en-GB", "2024-04-03")>
    <InlineData("0", "en-US", "2024-03-04")>
    Public Sub QifDateSettingOrdersTheDate(setting As String, culture As String, expected As String)
        TestEnv.Fresh()
        TestEnv.RunProgram(Sub()
                               ' The culture is set on the program's thread before the read,
                               ' because setting 0 takes its day and month order from the current
                               ' culture.
                               Thread.CurrentThread.CurrentCulture = New CultureInfo(culture)
                               ' For D03/04/24, setting 1 reads month first (2024-03-04), setting
                               ' 2 day first (2024-04-03), setting 3 year/month/day (2003-04-24);
                               ' setting 0 is day first under en-GB and month first under en-US.
                               Assert.Equal(expected, Read("dates.qif", qif:=setting)(0).TranDate.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture))
                           End Sub)
    End Sub

    ''' <summary>Review of an empty and of an unreadable file from the account window: a message each, no review window.</summary>
    <Fact>
    Public Sub EmptyAndUnreadableFilesAreReported()
        TestEnv.Fresh()
        TestEnv.RunProgram(Sub()
                               ' Read directly, the empty file raises EmptyFileException rather
                               ' than giving an empty table.
                               Assert.Throws(Of BankAcctCommon.EmptyFileException)(Sub() Read("empty.qif"))
                               Dim f = App.Forms.fmAccountSel
                               f.ucbCCAccts.Value = "Visa Card"
                               ' Through the account window's review button each failure becomes a
                               ' message instead of an escaping exception.
                               For Each name In {"empty.qif", "broken.xlsx"}
                                   f.ImportFileTxt.Text = Path.Combine(TestEnv.DataDir, name)
                                   f.ReviewBtn.PerformClick()
                               Next
                               Assert.False(App.Forms.fmCCImport.Visible)
                           End Sub)
        Assert.Equal("The file selected does not contain transactions.", TestEnv.Messages(0))
        Assert.StartsWith("File Import Error" & vbCr & "Reason: ", TestEnv.Messages(1))
        Assert.Contains("The file broken.xlsx could not be read: ", TestEnv.Messages(1))
        ' Three messages are recorded in all, so the total is pinned beyond the two checked by
        ' text.
        Assert.Equal(3, TestEnv.Messages.Count)
    End Sub

End Class
