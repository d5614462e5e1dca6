Imports System.ComponentModel
Imports System.Reflection
Imports Infragistics.Win.UltraWinGrid
Imports EVRETIX_Frameworks.CommonClasses

''' <summary>The import window: review, import, filters, matches by hand, clearing status, new file.</summary>
Public Class ImportTests

    ''' <summary>
    ''' Reads App.Forms.fmCCImport on every access instead of caching it, so each call sees
    ''' whichever import window instance is current at that moment.
    ''' </summary>
    Private Shared ReadOnly Property Import As fmCCImport
        Get
            Return App.Forms.fmCCImport
        End Get
    End Property

    ''' <summary>
    ''' Copies the grid's top-level rows into a list so callers can use LINQ and IndexOf; the list
    ''' keeps the order of the grid's Rows collection.
    ''' </summary>
    Private Shared Function Rows(grid As UltraGridBase) As List(Of UltraGridRow)
        Return grid.Rows.Cast(Of UltraGridRow).ToList
    End Function

    ''' <summary>
    ''' Finds an import row by exact Memo text. First throws when no row has that memo, which fails
    ''' the test at once, and returns the earliest row when several share it.
    ''' </summary>
    Private Shared Function Row(memo As String) As UltraGridRow
        Return Rows(Import.ugImportTransactions).First(Function(r) CStr(r.Cells("Memo").Value) = memo)
    End Function

    ''' <summary>
    ''' Joins the Memo cells with "|" so that one Assert.Equal checks both which rows are shown and
    ''' their order, for example "SHELL OIL 1234|CORNER CAFE 77|RETURNED GOODS".
    ''' </summary>
    Private Shared Function Memos(grid As UltraGrid) As String
        Return String.Join("|", Rows(grid).Select(Function(r) r.Cells("Memo").Value))
    End Function

    ''' <summary>Presses a mouse button over a row's date cell, as a user does.</summary>
    Private Shared Sub Press(grid As UltraGrid, r As UltraGridRow, button As MouseButtons)
        ' The click goes to the DataGridView the grid hosts. The row's position in Rows(grid) is
        ' used as the view's row index, which assumes that both list the rows in the same order.
        Dim view = grid.Controls.OfType(Of DataGridView).First
        ' With cutOverflow False, the rectangle is the whole TranDate cell. A row scrolled out of
        ' view gives an empty rectangle, and the click would land near the view's corner.
        Dim cell = view.GetCellDisplayRectangle(view.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.HeaderText = "TranDate").Index, Rows(grid).IndexOf(r), False)
        ' Moving 3 pixels in from the cell's top-left corner keeps the point inside the cell
        ' rather than on its border.
        Dim args As New MouseEventArgs(button, 1, cell.X + 3, cell.Y + 3, 0)
        ' Both events are raised in order, down then up, so handlers that act on either one see a
        ' complete click. They are called by reflection because they are protected members of
        ' Control.
        For Each name In {"OnMouseDown", "OnMouseUp"}
            GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(view, {args})
        Next
    End Sub

    ''' <summary>
    ''' Queries the Visa Card transactions through the program's own reader and returns the
    ''' ClearStatus of the one with this id. First throws if the id lies outside the queried window.
    ''' </summary>
    Private Shared Function QBClearStatus(txnId As String) As String
        Return CCImportUIProcess.GetQBTransactions("Visa Card", #1/1/2024#, #2/28/2024#).First(Function(t) t.TxnID = txnId).ClearStatus
    End Function

    <Fact>
    Public Sub ReviewsACsvFileInThePickedFormat()
        TestEnv.Fresh()
        ' The start installs the standard format beside the program's shared data.
        Dim formats = Path.Combine(Directory.GetParent(FileIO.SpecialDirectories.AllUsersApplicationData).FullName, "formats")
        Directory.CreateDirectory(formats)
        ' Overwrite is True so the copy still succeeds when an earlier test has already placed the
        ' file there.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "formats", "_EVRETIX-Standard_Format_N.evretix"), Path.Combine(formats, "_EVRETIX-Standard_Format_N.evretix"), True)
        TestEnv.RunProgram(Sub()
                               Dim sel = App.Forms.fmAccountSel
                               ' BeginInvoke queues the format choice until the UI thread pumps
                               ' messages again. A modal dialog opened by the file-OK step does
                               ' that, so the choice is made inside that dialog and then closes
                               ' it.
                               sel.BeginInvoke(Sub()
                                                   App.Forms.GettingStarted_XLS_CVS.ucFileFormat.Text = "EVRETIX-Standard Format"
                                                   App.Forms.GettingStarted_XLS_CVS.CloseBtn.PerformClick()
                                               End Sub)
                               sel.OpenImportFileDlg.FileName = Path.Combine(TestEnv.DataDir, "visa.csv")
                               ' OnFileOk is protected on FileDialog. Invoking it by reflection
                               ' runs the same handler that pressing OK in the dialog would run,
                               ' without the dialog being shown.
                               GetType(FileDialog).GetMethod("OnFileOk", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(sel.OpenImportFileDlg, {New CancelEventArgs})
                               sel.ucbCCAccts.Value = "Visa Card"
                               ' Date matching off ("-1") still fetches the statement's first day.
                               CCImportUIProcess.CurrentSettings.MatchRange = "-1"
                               sel.ReviewBtn.PerformClick()
                               Assert.True(Import.Visible)
                               ' visa.csv yields three rows, kept in file order.
                               Assert.Equal("SHELL OIL 1234|CORNER CAFE 77|RETURNED GOODS", Memos(Import.ugImportTransactions))
                               Assert.Equal("Matched", Row("SHELL OIL 1234").Cells("Status").Value)
                               Assert.Equal("Unmatched", Row("CORNER CAFE 77").Cells("Status").Value)
                               ' The three labels are the total, matched and imported counts:
                               ' three rows, SHELL OIL 1234 matched, and nothing imported yet.
                               Assert.Equal({"3", "1", "0"}, {Import.TransNbrLbl.Text, Import.MatchedNbrLbl.Text, Import.ImportNbrLbl.Text})
                               ' There is one credit of 150 and two debits totalling -1069.07.
                               ' Both amounts are formatted with "C2" in the current culture, so
                               ' the expected text follows whatever culture the test runs under.
                               Assert.Equal({"1", 150D.ToString("C2"), "2", (-1069.07D).ToString("C2")}, {Import.Lbl_CNbr.Text, Import.Lbl_CA.Text, Import.Lbl_DN.Text, Import.Lbl_DA.Text})
                               ' The start-date label is compared as the current culture's short
                               ' date string, not as a fixed text.
                               Assert.Equal(#1/4/2024#.ToShortDateString, Import.lblstartdate.Text)
                           End Sub)
        ' TestEnv.Messages gathers the messages shown during the run, so an empty list means the
        ' review raised no message.
        Assert.Empty(TestEnv.Messages)
    End Sub

    <Fact>
    Public Sub ImportsCheckedRowsWithThePreferredClearingStatusAndAnAuditEntry()
        TestEnv.Fresh()
        TestEnv.RunProgram(Sub()
                               ' The preference is saved before the review, so the later import
                               ' reads "Cleared" as the status to give new transactions.
                               App.Forms.fmPreferences.Show()
                               App.Forms.fmPreferences.Cleared_CB.Text = "Cleared"
                               App.Forms.fmPreferences.ubSave.PerformClick()
                               Review("visa.qif")
                               Row("CORNER CAFE 77").Cells("Account").Value = "Meals and Entertainment"
                               Row("STAPLES #91").Cells("Account").Value = "Office Supplies"
                               ' Clearing Action leaves RETURNED GOODS out of the import. It
                               ' therefore stays Unmatched, while the two rows given accounts are
                               ' imported.
                               Row("RETURNED GOODS").Cells("Action").Value = False
                               Import.btnAddtoQB.PerformClick()
                               Assert.Equal("Matched", Row("SHELL OIL 1234").Cells("Status").Value)
                               Assert.Equal("Imported", Row("CORNER CAFE 77").Cells("Status").Value)
                               Assert.Equal("Imported", Row("STAPLES #91").Cells("Status").Value)
                               Assert.Equal("Unmatched", Row("RETURNED GOODS").Cells("Status").Value)
                               ' Two rows are imported, CORNER CAFE 77 and STAPLES #91. SHELL OIL
                               ' 1234 was already matched and is not added again.
                               Assert.Equal("2", Import.ImportNbrLbl.Text)
                               Dim added = Rows(Import.ugQBData).First(Function(r) CStr(r.Cells("Memo").Value) = "CORNER CAFE 77")
                               ' The import writes the new transaction's id into the row's
                               ' AcctSoftID, and the same id appears as TxnID in the reloaded
                               ' accounting-side grid.
                               Assert.Equal(Row("CORNER CAFE 77").Cells("AcctSoftID").Value, added.Cells("TxnID").Value)
                               ' The new transaction's clearing status is read back from the
                               ' company, which shows that the saved preference reached it.
                               Assert.Equal("Cleared", QBClearStatus(CStr(added.Cells("TxnID").Value)))
                               Dim audit = StartUp.G_AuditLog.Read()
                               Assert.Equal(2, audit.Rows.Count)
                               ' The title joins payee, account and amount with colons, and the
                               ' amount goes through ToString("c2") so that it matches under the
                               ' current culture.
                               Assert.Equal("Corner Cafe:Meals and Entertainment:" & (-23.4D).ToString("c2"), audit.Rows(0)("Title"))
                           End Sub)
    End Sub

    <Fact>
    Public Sub ARowWithoutAccountIsRefusedAfterAHintThatLeavesTheWindowUsable()
        TestEnv.Fresh()
        ' The setting is changed before the program starts, so the import shows dlgHint when a row
        ' has no account.
        AppSettings.Settings.DisplayAcctWarn = True
        TestEnv.RunProgram(Sub()
                               Review("visa.qif")
                               Dim hinted = False
                               ' The handler is registered before the click because the hint is
                               ' modal and would otherwise block PerformClick until it is closed.
                               WhenShown(Of dlgHint)(Sub(f)
                                                         hinted = True
                                                         f.OK_Button.PerformClick()
                                                     End Sub)
                               Import.btnAddtoQB.PerformClick()
                               Assert.True(hinted)
                               ' Checks that the import window is enabled again once the hint has
                               ' closed.
                               Assert.True(Import.Enabled)
                               ' CORNER CAFE 77 has no account, so the import marks that row Error
                               ' with this message instead of adding it.
                               Assert.Equal({"Error", "Account is required field."}, {Row("CORNER CAFE 77").Cells("Status").Value, Row("CORNER CAFE 77").Cells("Message").Value})
                           End Sub)
    End Sub

    <Fact>
    Public Sub TheDemoStopsAtFiveImportsASession()
        TestEnv.Fresh()
        StartUp.ShowDemo = True
        ' With the counter at 4 and a limit of 5, only one more import is allowed. CORNER CAFE 77
        ' goes in and STAPLES #91 is refused.
        StartUp.GDemoImportNbr = 4
        TestEnv.RunProgram(Sub()
                               Review("visa.qif")
                               Row("CORNER CAFE 77").Cells("Account").Value = "Meals and Entertainment"
                               Row("STAPLES #91").Cells("Account").Value = "Office Supplies"
                               Import.btnAddtoQB.PerformClick()
                               Assert.Equal("Imported", Row("CORNER CAFE 77").Cells("Status").Value)
                               Assert.Equal("Unmatched", Row("STAPLES #91").Cells("Status").Value)
                               ' A second attempt is refused again and leaves the row unchanged.
                               Import.btnAddtoQB.PerformClick()
                               Assert.Equal("Unmatched", Row("STAPLES #91").Cells("Status").Value)
                           End Sub)
        ' Each refused attempt adds one message, so the two clicks give two messages.
        Assert.Equal(2, TestEnv.Messages.Count)
        Assert.All(TestEnv.Messages, Sub(m) Assert.StartsWith("The demo only allows you to import 5 transactions", m))
    End Sub

    <Fact>
    Public Sub FiltersTheListsAndSwitchesTheAccount()
        TestEnv.Fresh()
        TestEnv.RunProgram(Sub()
                               ' A user whose culture writes a decimal comma (-45,67); the file's dates are US.
                               Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
                               CCImportUIProcess.CurrentSettings.QIFFormat = "1"
                               Review("visa.qif")
                               ' The debit total is kept before filtering, so the later check
                               ' shows that clearing the filter brings back the same figure.
                               Dim debits = Import.Lbl_DA.Text
                               Import.btnFilterImport.PerformClick()
                               Dim filter = App.Forms.fmFilterTransactions
                               ' Terms are separated by commas. The lowercase terms match the
                               ' uppercase memos, and a row is shown if it contains either term.
                               filter.tbDescription.Text = "shell,staples"
                               filter.btnFilter.PerformClick()
                               Assert.Equal("SHELL OIL 1234|STAPLES #91", Memos(Import.ugImportTransactions))
                               ' Two rows are shown, SHELL OIL 1234 is the only matched one, and
                               ' the filter label reads Yes.
                               Assert.Equal({"2", "1", "Yes"}, {Import.TransNbrLbl.Text, Import.MatchedNbrLbl.Text, Import.lblImportFilter.Text})
                               Import.btnFilterImport.PerformClick()
                               filter.btnClearFilter.PerformClick()
                               ' All four rows of visa.qif return, the label reads No, and the
                               ' debit total equals the one read before filtering.
                               Assert.Equal({"4", "No", debits}, {Import.TransNbrLbl.Text, Import.lblImportFilter.Text, Import.Lbl_DA.Text})

                               ' Pressing the row makes it the current import row, which the
                               ' accounting-side filter compares against.
                               Press(Import.ugImportTransactions, Row("SHELL OIL 1234"), MouseButtons.Left)
                               ' The "Transaction Amount" filter leaves only the accounting-side
                               ' rows with the selected row's amount, here its own counterpart.
                               Import.ucQBFilter.Value = "Transaction Amount"
                               Assert.Equal("SHELL OIL 1234", Memos(Import.ugQBData))
                               Import.ucQBFilter.Value = "None"
                               ' "None" brings back all five accounting-side rows of the review
                               ' window.
                               Assert.Equal(5, Import.ugQBData.Rows.Count)

                               ' Switching the account reloads the accounting side with the
                               ' MasterCard transactions and matches again. SHELL OIL 1234 loses
                               ' its match because its counterpart belongs to the Visa account.
                               Import.ucbCCAccts.Value = "MasterCard"
                               Assert.Equal("SHELL OIL 5678|CITY TEL AUTOPAY|CORNER CAFE REFUND", Memos(Import.ugQBData))
                               Assert.Equal({"0", "Unmatched"}, {Import.MatchedNbrLbl.Text, Row("SHELL OIL 1234").Cells("Status").Value})
                           End Sub)
    End Sub

    <Fact>
    Public Sub SetsAndClearsAMatchByHandAndSetsClearingStatus()
        TestEnv.Fresh()
        TestEnv.RunProgram(Sub()
                               Review("visa.qif")
                               Dim shell = Row("SHELL OIL 1234")
                               ' The left press selects the row and the right press opens its
                               ' context menu.
                               Press(Import.ugImportTransactions, shell, MouseButtons.Left)
                               Press(Import.ugImportTransactions, shell, MouseButtons.Right)
                               ' With no accounting-side row chosen, Set Match removes the row's
                               ' existing match: the status becomes Unmatched and the matched
                               ' count drops to 0.
                               Import.tsmSetMatch.PerformClick()
                               Assert.Equal({"Unmatched", "0"}, {shell.Cells("Status").Value, Import.MatchedNbrLbl.Text})
                               ' Choosing the accounting-side counterpart first makes the next Set
                               ' Match link the two rows.
                               Press(Import.ugQBData, Rows(Import.ugQBData).First(Function(r) CStr(r.Cells("Memo").Value) = "SHELL OIL 1234"), MouseButtons.Left)
                               Press(Import.ugImportTransactions, shell, MouseButtons.Right)
                               Import.tsmSetMatch.PerformClick()
                               ' The row becomes Matched, and its AcctSoftID takes the chosen
                               ' transaction's TxnID.
                               Assert.Equal({"Matched", "1", "12B-1704067200"}, {shell.Cells("Status").Value, Import.MatchedNbrLbl.Text, shell.Cells("AcctSoftID").Value})

                               ' Clearing status is applied to the matched transaction and then
                               ' read back from the company as Pending. The run's only message
                               ' reports one transaction set.
                               Import.btnClearingStatus.PerformClick()
                               Assert.Equal("Pending", QBClearStatus("12B-1704067200"))
                           End Sub)
        Assert.Equal({"1 transactions had clearing status set."}, TestEnv.Messages)
    End Sub

    <Fact>
    Public Sub ANewFileAsksForTheCompanyAgainWhenThereAreSeveral()
        TestEnv.Fresh()
        Dim companies = Configuration.ReadQBSettings(TestEnv.Folder)
        Dim second = companies.NewCompanyFilesRow
        ' ItemArray is copied before ConfigID is set; the other order would let the copy overwrite
        ' ConfigID with the first row's value.
        second.ItemArray = companies(0).ItemArray
        second.ConfigID = 2
        companies.AddCompanyFilesRow(second)
        Configuration.SaveQBSettings(TestEnv.Folder, companies)
        Dim maps As New EVRETIX.DataMap.DataMapper(TestEnv.Folder)
        ' A data-map group with the same id, 2, gives the second configuration a display name.
        Dim group = maps.DataMapFile_TB.NewDMGroupsRow
        group.GroupID = 2 : group.DisplayName = "Company 2"
        maps.DataMapFile_TB.AddDMGroupsRow(group)
        maps.SaveDataMapFile()
        ' With two configurations the start asks for a company. Pressing OK keeps the preselected
        ' one, so GConfigFileID is 1 afterwards.
        WhenShown(Of fmcompanyselect)(Sub(f) f.OK_Button.PerformClick())
        TestEnv.RunProgram(Sub()
                               Assert.Equal(1, StartUp.GConfigFileID)
                               Review("visa.qif")
                               ' Registered before New File, because New File asks for the company
                               ' again. This time configuration 2 is chosen.
                               WhenShown(Of fmcompanyselect)(Sub(f)
                                                                 f.cbCompanyFile.SelectedValue = 2
                                                                 f.OK_Button.PerformClick()
                                                             End Sub)
                               ' The second configuration's company is open in QuickBooks now.
                               Dim other = Path.Combine(TestEnv.Folder, "other.xml")
                               ' The copy renames the Visa Card account to Amex Card, so a
                               ' connection to it can be told apart from the first company.
                               File.WriteAllText(other, File.ReadAllText(Path.Combine(TestEnv.Folder, "company.xml")).Replace("Visa Card", "Amex Card"))
                               Environment.SetEnvironmentVariable("QB_COMPANY_FILE", other)
                               ' New File takes the chosen configuration, closes the import window
                               ' and returns to account selection with an empty file box.
                               Import.tsmiNewFile.PerformClick()
                               Assert.Equal({2, 2}, {StartUp.GConfigFileID, CCImportUIProcess.CurrentSettings.ConfigID})
                               Assert.False(Import.Visible)
                               Assert.True(App.Forms.fmAccountSel.Visible)
                               Assert.Equal("", App.Forms.fmAccountSel.ImportFileTxt.Text)
                               ' The transactions in the renamed copy are otherwise unchanged, so
                               ' reviewing against Amex Card still finds the same four rows and
                               ' one match.
                               Review("visa.qif", "Amex Card")
                               Assert.Equal({"4", "1"}, {Import.TransNbrLbl.Text, Import.MatchedNbrLbl.Text})
                               Assert.Contains("Amex Card", Rows(Import.ucbCCAccts).Select(Function(r) CStr(r.Cells("FullName").Value)))
                           End Sub)
    End Sub

End Class
