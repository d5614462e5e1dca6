Imports EVRETIX_Frameworks.CommonClasses
Imports Infragistics.Win.UltraWinGrid

''' <summary>Company configurations, preferences, reload, audit log, export, registration info and exit.</summary>
Public Class SettingsTests

    ''' <summary>Answers the next save file dialog (Mono's own form) with file.</summary>
    Private Shared Sub SaveAs(file As String)
        ' Arms a one-shot watcher before the click that opens the save dialog. It must be armed
        ' first because the modal dialog blocks the step that opens it. The watcher matches the
        ' form by its runtime type name, fills the editable combo box with the path, and clicks
        ' the button whose caption, with its mnemonic "&" removed, is "Save".
        WhenShown(Of Form)(Sub(f)
                               Dim all = Descendants(f)
                               all.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                               all.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
                           End Sub, Function(f) f.GetType.Name = "DialogForm")
    End Sub

    ''' <summary>
    ''' Walks the control tree depth first, adding each child and then that child's own descendants.
    ''' The starting control itself is not included, and a control with no children gives an empty
    ''' list.
    ''' </summary>
    Private Shared Function Descendants(c As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each child As Control In c.Controls
            all.Add(child)
            all.AddRange(Descendants(child))
        Next
        Return all
    End Function

    ''' <summary>Adds an active configuration (no company yet) to the data map.</summary>
    Private Shared Sub AddConfiguration(id As Integer, name As String)
        ' Writes a DMGroups row into the data map file under TestEnv.Folder, so Fresh must run
        ' first to set that folder. No company row is saved for this id, unlike ConfigID 1, which
        ' Fresh saves through SaveQBSettings.
        Dim dm As New EVRETIX.DataMap.DataMapper(TestEnv.Folder)
        Dim g = dm.DataMapFile_TB.NewDMGroupsRow
        g.GroupID = id : g.DisplayName = name
        dm.DataMapFile_TB.AddDMGroupsRow(g)
        dm.SaveDataMapFile()
    End Sub

    ' The second configuration used first has settings row 0, found by its ConfigID.
    <Fact>
    Public Sub SecondConfigurationUsedFirstAsksItsCompanyAndGetsItsOwnSettings()
        TestEnv.Fresh()
        AddConfiguration(2, "Second")
        ' Both watchers are armed before RunProgram. They poll every 100 ms and fire once each, so
        ' the company choice is made and then the new company is entered during start, before the
        ' account selection window runs the steps.
        WhenShown(Of fmcompanyselect)(Sub(f)
                                          f.cbCompanyFile.SelectedValue = 2
                                          f.OK_Button.PerformClick()
                                      End Sub)
        WhenShown(Of fmAddModQBFile)(Sub(f)
                                         ' The assertions below expect the first value to come
                                         ' back as CompanyName and the fifth as Year.
                                         f.SetData("Second Co", "Second Co", "", "QuickBooks Pro", "2022", "US")
                                         f.OK_Button.PerformClick()
                                     End Sub)
        Dim configId As Integer
        ' configId is written on the program's UI thread and read only after RunUI has joined that
        ' thread.
        TestEnv.RunProgram(Sub() configId = CCImportUIProcess.CurrentSettings.ConfigID)
        Assert.Equal(2, configId)
        ' Single fails if the company for ConfigID 2 was saved twice or not at all.
        Dim company = Configuration.ReadQBSettings(TestEnv.Folder).Single(Function(r) r.ConfigID = 2)
        Assert.Equal({"Second Co", "2022"}, {company.CompanyName, company.Year})
        ' Answer stays OK from Fresh, and exactly one message box is expected during the whole
        ' run.
        Assert.StartsWith("We are about to access QuickBooks.", TestEnv.Messages.Single)
    End Sub

    ' Fault: under Mono the Cancel button's DialogResult closed the dialog before "No" could keep it.
    <Fact>
    Public Sub CompanySelectionKeptOnNoAndEndsTheProgramOnYes()
        TestEnv.Fresh()
        AddConfiguration(2, "Second")
        Dim keptOpen As Boolean
        ' The message box raised by each Cancel click is answered by the UI thread's 100 ms timer
        ' inside the box's own modal loop. It uses whatever Answer holds at that moment, so No
        ' must be set before the first click and Yes before the second.
        WhenShown(Of fmcompanyselect)(Sub(f)
                                          TestEnv.Answer = DialogResult.No
                                          f.Cancel_Button.PerformClick()
                                          keptOpen = f.Visible
                                          TestEnv.Answer = DialogResult.Yes
                                          f.Cancel_Button.PerformClick()
                                      End Sub)
        ' shown stays False because steps run only once the account selection window appears, and
        ' answering Yes ends the program before that.
        Dim shown = False
        TestEnv.RunProgram(Sub() shown = True)
        Assert.True(keptOpen)
        Assert.False(shown)
        Assert.Equal(-1, StartUp.GConfigFileID)
    End Sub

    ' Fault: cancelling the new configuration's company left no provider and the start crashed.
    <Fact>
    Public Sub CancellingTheNewCompanyEndsTheProgramWithoutSavingIt()
        TestEnv.Fresh()
        AddConfiguration(2, "Second")
        WhenShown(Of fmcompanyselect)(Sub(f)
                                          f.cbCompanyFile.SelectedValue = 2
                                          f.OK_Button.PerformClick()
                                      End Sub)
        ' Cancelling the company form must end the start rather than continue without a provider.
        WhenShown(Of fmAddModQBFile)(Sub(f) f.Cancel_Button.PerformClick())
        Dim shown = False
        TestEnv.RunProgram(Sub() shown = True)
        Assert.False(shown)
        ' Neither the company row for ConfigID 2 nor the import settings file may be written after
        ' the cancel.
        Assert.DoesNotContain(Configuration.ReadQBSettings(TestEnv.Folder), Function(r) r.ConfigID = 2)
        Assert.False(File.Exists(Path.Combine(TestEnv.Folder, Configuration.ImportSettingsFile)))
    End Sub

    ' Every setting saved survives a reopen and a restart, and the date order reads the file.
    <Fact>
    Public Sub PreferencesSurviveReopenAndRestartAndSetTheDateOrder()
        TestEnv.Fresh()
        TestEnv.RunProgram(Sub()
                               App.Forms.fmAccountSel.tsmiSetPreferences.PerformClick()
                               With App.Forms.fmPreferences
                                   Assert.Equal({"Company 1"}, .ugdCompanyFiles.Rows.Cast(Of UltraGridRow).Select(Function(r) CStr(r.Cells("DisplayName").Value)))
                                   ' A data folder that cannot be written is reported; a writable one then saves.
                                   .utabPreferences.SelectedTab = .utabPreferences.Tabs(4)
                                   ' /proc comes first, so the first save fails and its report is
                                   ' message 0. The test folder comes second and is saved, which
                                   ' the reload check after the restart confirms. A fresh watcher
                                   ' is armed for each Browse click because each one fires only
                                   ' once.
                                   For Each folder In {"/proc", TestEnv.Folder}
                                       .DataMapFolderDlg.SelectedPath = folder
                                       WhenShown(Of Form)(Sub(f) Descendants(f).OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick(), Function(f) f.GetType.Name = "DialogForm")
                                       .ImportBrowseBtn.PerformClick()
                                       .ubSave.PerformClick()
                                   Next
                                   Assert.StartsWith("Your settings could not be saved:", TestEnv.Messages(0))
                                   ' A successful save hides the window, as the final save checks,
                                   ' so it is shown again before it is edited.
                                   .Show()
                                   .UKFormatRB.Checked = True
                                   .Cleared_CB.SelectedIndex = 2
                                   .MatchDays.Value = 10
                                   .nudQBDays.Value = 45
                                   .rbRefNo.Checked = True
                                   .rbPayeeYes.Checked = True
                                   .rbClassYes.Checked = True
                                   .VAT_YES_RB.Checked = True
                                   .payeecbox.Checked = True
                                   .ucbPayee.Text = "Staples"
                                   .ubSave.PerformClick()
                                   Assert.False(.Visible)
                               End With
                           End Sub)
        Assert.Contains("Your settings have been saved.", TestEnv.Messages)
        Dim saved = Configuration.ReadImportSettings(TestEnv.Folder).Single
        ' UKFormatRB stores QIFFormat "2", and Cleared_CB index 2 stores "2". MatchDays 10,
        ' nudQBDays 45 and the payee text follow as typed.
        Assert.Equal({"2", "2", "10", "45", "Staples"}, {saved.QIFFormat, saved.CleaingStatus, saved.MatchRange, saved.QBPrevDays, saved.DefaultPayee})
        ' A restart: settings read again from disk, no QuickBooks connection yet.
        AppSettings.Settings.Reload()
        Assert.Equal(TestEnv.Folder, AppSettings.Settings.SharedDataPath)
        ' Clearing the provider makes the second run connect again, as a real restart would.
        CCImportUIProcess.GAcctSoftProvider = Nothing
        Dim firstDate As Date
        TestEnv.RunProgram(Sub()
                               ' A new instance must load its values from the saved files, not
                               ' from the window edited in the first run. Index 2 of Cleared_CB
                               ' reads back as "Cleared".
                               Using f As New fmPreferences
                                   Assert.True(f.UKFormatRB.Checked)
                                   Assert.Equal("Cleared", f.Cleared_CB.Text)
                                   Assert.Equal({10D, 45D}, {f.MatchDays.Value, f.nudQBDays.Value})
                                   Assert.True(f.rbRefNo.Checked AndAlso f.rbPayeeYes.Checked AndAlso f.rbClassYes.Checked AndAlso f.VAT_YES_RB.Checked)
                                   Assert.Equal("Staples", f.ucbPayee.Text)
                               End Using
                               Review("dates.qif")
                               firstDate = CDate(App.Forms.fmCCImport.ugImportTransactions.Rows(0).Cells("TranDate").Value)
                           End Sub)
        ' The expected 3 April 2024 follows from the day-first order chosen with UKFormatRB on the
        ' first run.
        Assert.Equal(New Date(2024, 4, 3), firstDate)
    End Sub

    ' A vendor added in QuickBooks meanwhile shows in the payee list after Reload QuickBooks Data.
    <Fact>
    Public Sub ReloadBringsAVendorAddedInQuickBooks()
        TestEnv.Fresh()
        Dim before, after As Boolean
        TestEnv.RunProgram(Sub()
                               Review("visa.qif")
                               ' QuickBooks itself adds the vendor to the company file.
                               Dim company As New Xml.XmlDocument
                               company.Load(Environment.GetEnvironmentVariable("QB_COMPANY_FILE"))
                               ' The vendor is appended directly to the copied company file that
                               ' Fresh points QB_COMPANY_FILE at, outside the program.
                               company.DocumentElement.InnerXml &= "<VendorRet><ListID>200-1</ListID><EditSequence>1</EditSequence><Name>Acme Fuel</Name><FullName>Acme Fuel</FullName><IsActive>true</IsActive><Sublevel>0</Sublevel></VendorRet>"
                               company.Save(Environment.GetEnvironmentVariable("QB_COMPANY_FILE"))
                               Dim listed = Function() App.Forms.fmCCImport.ucbPayee.Rows.Cast(Of UltraGridRow).Any(Function(r) CStr(r.Cells("FullName").Value) = "Acme Fuel")
                               ' before is read after the file changed but before the reload, so
                               ' it is False only if the payee list still holds the earlier data.
                               before = listed()
                               App.Forms.fmCCImport.tsmiReloadQB.PerformClick()
                               after = listed()
                           End Sub)
        Assert.False(before)
        Assert.True(after)
    End Sub

    ' The log shows the last 30 days, a wider filter shows more, and the export writes them.
    <Fact>
    Public Sub AuditLogFiltersByDateAndExportsCsv()
        TestEnv.Fresh()
        Dim log As New AuditLog.AuditLogFile(TestEnv.Folder)
        ' One entry is 2 days old and one is 40 days old, so the default 30-day window shows 1 row
        ' and a 60-day start shows 2. The split XML of T1 is exported as its own "Split for Check"
        ' line.
        log.Write("", "me", 0, "pc", Date.Now.AddDays(-2), "Add Check", "Staples:Office Supplies:$12.00", 0, 0, "T1",
                  "<CHECKLIST><Split><Amount>12.00</Amount><Customer>Baker Construction</Customer><ExpAccount>Office Supplies</ExpAccount><Memo>paper</Memo></Split></CHECKLIST>")
        log.Write("", "me", 0, "pc", Date.Now.AddDays(-40), "Add Check", "Shell Oil:Automobile:Fuel:$5.00", 0, 0, "T2", "")
        Dim csv = Path.Combine(TestEnv.Folder, "audit.csv")
        Dim counts As New List(Of Integer)
        TestEnv.RunProgram(Sub()
                               App.Forms.fmAccountSel.tsmAudit.PerformClick()
                               With App.Forms.fmauditlog
                                   counts.Add(.AuditLog_DGV.Rows.Count)
                                   .Start_DTP.Value = Date.Now.AddDays(-60)
                                   .Filter_Btn.PerformClick()
                                   counts.Add(.AuditLog_DGV.Rows.Count)
                                   Assert.Equal({"TimeStamp", "Action", "Summary"}, .AuditLog_DGV.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.HeaderText))
                                   ' The save dialog watcher must be armed before Export is
                                   ' clicked, because the dialog is modal.
                                   SaveAs(csv)
                                   .Export_Btn.PerformClick()
                               End With
                           End Sub)
        Assert.Equal({1, 2}, counts)
        Dim lines = File.ReadAllLines(csv)
        ' The exported header begins with a space before "TimeStamp".
        Assert.StartsWith(" ""TimeStamp"", ""TxnID""", lines(0))
        Assert.Contains(lines, Function(l) l.Contains("""T1"",""Add Check"",""Split for Check"",""12.00"",""See Parent"",""Baker Construction"",""Office Supplies"",""paper"""))
        Assert.Contains(lines, Function(l) l.EndsWith("""T2"",""Add Check"",""Shell Oil:Automobile:Fuel:$5.00"""))
    End Sub

    ' The import list exported to a workbook reads back with its rows.
    <Fact>
    Public Sub ImportListExportsToAWorkbook()
        TestEnv.Fresh()
        Dim book = Path.Combine(TestEnv.Folder, "import.xlsx")
        Dim rows As Integer
        TestEnv.RunProgram(Sub()
                               Review("visa.qif")
                               rows = App.Forms.fmCCImport.ugImportTransactions.Rows.Count
                               SaveAs(book)
                               App.Forms.fmCCImport.tsmiExportImport.PerformClick()
                           End Sub)
        Using s = File.OpenRead(book)
            Dim sheet = New NPOI.XSSF.UserModel.XSSFWorkbook(s).GetSheetAt(0)
            Dim header = sheet.GetRow(0).Cells.Select(Function(c) c.StringCellValue).ToList
            Assert.Contains("CustomerJob", header)
            ' LastRowNum is zero-based and row 0 is the header, so it equals the grid's row count
            ' when each grid row becomes one sheet row.
            Assert.Equal(rows, sheet.LastRowNum)
            Dim payee = header.IndexOf("Payee")
            ' The payee column is found by its header. The ?. operator skips rows whose cell is
            ' missing.
            Assert.Contains(Enumerable.Range(1, rows), Function(i) sheet.GetRow(i).GetCell(payee)?.ToString = "Shell Oil")
        End Using
    End Sub

    ' A key is refused (licensing service refuses or is unreachable); the demo goes on.
    <Fact>
    Public Sub RegistrationInfoRefusesAKeyAndContinuesTheDemo()
        TestEnv.Fresh()
        ' With ShowDemo set, the registration window opens in demo mode and reports the days left.
        StartUp.ShowDemo = True
        Dim status As String = Nothing
        TestEnv.RunProgram(Sub()
                               App.Forms.fmAccountSel.tsmRegInfo.PerformClick()
                               With App.Forms.fmRegInfo
                                   status = .lblStatus.Text
                                   .tbKey1.Text = "ABCD" : .tbKey2.Text = "1234" : .tbKey3.Text = "EFGH" : .tbKey4.Text = "5678"
                                   ' The refused key leaves the window open. Only the demo button
                                   ' closes it.
                                   .btnRegister.PerformClick()
                                   Assert.True(.Visible)
                                   .btnDemo.PerformClick()
                                   Assert.False(.Visible)
                               End With
                           End Sub)
        Assert.Equal("Demo, 30 days left", status)
        Assert.True(StartUp.ShowDemo)
        ' The refused key must not be stored in the software key.
        Assert.Equal("", StartUp._SoftwareKey.SoftwareKey)
        ' The second message is the demo notice shown when the demo continues.
        Assert.Equal(2, TestEnv.Messages.Count)
        Assert.Contains("You have 30 days left.", TestEnv.Messages(1))
    End Sub

    ' Exit ends the program and closes the QuickBooks session.
    <Fact>
    Public Sub ExitClosesQuickBooksAndEndsTheProgram()
        TestEnv.Fresh()
        Dim provider As AcctingBaseClass.AcctSoftBaseClass = Nothing
        Dim open As Boolean
        TestEnv.RunProgram(Sub()
                               ' The provider is captured before exit, so its private session
                               ' field can be inspected after the program has ended.
                               provider = CCImportUIProcess.GAcctSoftProvider
                               App.Forms.fmAccountSel.CancelBtn.PerformClick()
                               ' Every form must be hidden right after the click.
                               open = Application.OpenForms.Cast(Of Form).Any(Function(f) f.Visible)
                           End Sub)
        Assert.False(open)
        ' The private _ticket field is read by reflection, and Nothing there means the session was
        ' closed.
        Assert.Null(provider.GetType.GetField("_ticket", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(provider))
    End Sub

End Class
