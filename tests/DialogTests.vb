Imports System.Xml
Imports Infragistics.Win.UltraWinGrid

''' <summary>Split, bill payment, alias and vendor/customer dialogs of the import window.</summary>
Public Class DialogTests

    ''' <summary>The import row whose memo starts so, after a right mouse press on it (as before its context menu).</summary>
    Private Shared Function Press(memo As String) As UltraGridRow
        ' Finds the first import row whose memo starts with the given text (First throws if none
        ' does), then raises a right-button mouse-down over one of its cells so the grid's own
        ' handling runs as it would before its context menu opens.
        Dim grid = App.Forms.fmCCImport.ugImportTransactions
        Dim row = grid.Rows.Cast(Of UltraGridRow).First(Function(r) CStr(r.Cells("Memo").Value).StartsWith(memo))
        ' The grid hosts a DataGridView child; its cell rectangles give real screen positions for
        ' the press.
        Dim view = grid.Controls.OfType(Of DataGridView).First
        ' The first visible column whose cell has a non-zero display rectangle is used, since a
        ' cell not on screen yields an empty one; row.Index is passed as the view's row index, so
        ' the two must list rows in the same order.
        Dim rect = view.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).
            Select(Function(c) view.GetCellDisplayRectangle(c.Index, row.Index, False)).First(Function(r) r.Width > 0)
        ' OnMouseDown is protected, so it is called by reflection; the press lands two pixels
        ' inside the cell's corner so it falls within the cell and not on its border.
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(grid, {New MouseEventArgs(MouseButtons.Right, 1, rect.X + 2, rect.Y + 2, 0)})
        Return row
    End Function

    ''' <summary>Imports this row alone.</summary>
    Private Shared Sub ImportOnly(row As UltraGridRow)
        ' Action is set True for the given row and False for every other one, so the add button
        ' imports exactly that row.
        For Each r As UltraGridRow In App.Forms.fmCCImport.ugImportTransactions.Rows
            r.Cells("Action").Value = r Is row
        Next
        App.Forms.fmCCImport.btnAddtoQB.PerformClick()
    End Sub

    ''' <summary>The company file's records of a kind (CreditCardCharge, Bill, Vendor...).</summary>
    Private Shared Function Company(kind As String) As XmlNodeList
        ' The company file is reloaded on each call so it shows whatever the import has just
        ' written; only direct children of the root named kind plus Ret are returned, so Vendor
        ' selects VendorRet elements.
        Dim d As New XmlDocument
        d.Load(Path.Combine(TestEnv.Folder, "company.xml"))
        Return d.DocumentElement.SelectNodes(kind & "Ret")
    End Function

    ''' <summary>
    ''' A split with one line of -40 and a second without an amount imports as a single 60.00 charge
    ''' of two expense lines.
    ''' </summary>
    <Fact>
    Public Sub SplitRowImportsAsOneChargeWithItsLines()
        TestEnv.Fresh()
        ' The status is read while the program runs and checked after it ends, together with the
        ' company file.
        Dim status As String = Nothing
        TestEnv.RunProgram(Sub()
                               Review("visa.qif")
                               Dim row = Press("STAPLES")
                               ' The handler is registered before the split menu item is clicked,
                               ' so it is in place when that click shows the dialog.
                               WhenShown(Of fmSplit)(
                                         Sub(d)
                                             With App.Forms.fmSplit
                                                 .btnAdd.PerformClick()
                                                 ' The first split line is entered negative, as
                                                 ' charges are in the grid, and is written to the
                                                 ' company file as 40.00.
                                                 .ugSplits.Rows(0).Cells("Amount").Value = -40D
                                                 .ugSplits.Rows(0).Cells("Account").Value = "Office Supplies"
                                                 .btnAdd.PerformClick()
                                                 ' This line gets no amount; the expected lines show
                                                 ' it takes the remainder, 60.00 - 40.00 = 20.00.
                                                 .ugSplits.Rows(1).Cells("Account").Value = "Meals and Entertainment"
                                                 .ugSplits.Rows(1).Cells("Memo").Value = "lunch"
                                                 .btnOK.PerformClick()
                                             End With
                                         End Sub)
                               App.Forms.fmCCImport.tsmSplit.PerformClick()
                               ' After the split the row's account shows the -split- marker
                               ' instead of a single account.
                               Assert.Equal("-split-", row.Cells("Account").Value)
                               ImportOnly(row)
                               status = CStr(row.Cells("Status").Value)
                           End Sub)
        Assert.Equal("Imported", status)
        Dim charge = Company("CreditCardCharge").Cast(Of XmlNode).Single(Function(c) c("Memo").InnerText = "STAPLES #91")
        Assert.Equal("60.00", charge("Amount").InnerText)
        Assert.Equal("Staples", charge.SelectSingleNode("PayeeEntityRef/FullName").InnerText)
        ' Expense lines are compared in order, each as account name and amount.
        Assert.Equal({"Office Supplies 40.00", "Meals and Entertainment 20.00"},
                     charge.SelectNodes("ExpenseLineRet").Cast(Of XmlNode).Select(Function(l) l.SelectSingleNode("AccountRef/FullName").InnerText & " " & l("Amount").InnerText))
    End Sub

    ''' <summary>
    ''' A row whose payee has open bills can be applied to one chosen bill, and only that bill's
    ''' open amount changes.
    ''' </summary>
    <Fact>
    Public Sub BillPaymentImportsAppliedToTheChosenBill()
        TestEnv.Fresh()
        Dim status As String = Nothing
        TestEnv.RunProgram(Sub()
                               Review("visa.qif")
                               ' The row is pressed once to change its payee, then pressed again
                               ' so the context menu reflects the new payee.
                               Press("STAPLES").Cells("Payee").Value = "Office Depot"
                               Dim row = Press("STAPLES")
                               ' The bill item of the context menu shows for this payee.
                               Assert.True(App.Forms.fmCCImport.tsmAssignInvBill.Visible)
                               WhenShown(Of fmBill)(
                                         Sub(d)
                                             With App.Forms.fmBill
                                                 ' The bill is picked by its reference number, not by
                                                 ' its position in the bill grid.
                                                 Dim bill = .ugBills.Rows.Cast(Of UltraGridRow).Single(Function(r) CStr(r.Cells("RefNo").Value) = "OD-1002")
                                                 bill.Cells("Apply").Value = True
                                                 bill.Cells("AmountToApply").Value = 60D
                                                 .btnOK.PerformClick()
                                             End With
                                         End Sub)
                               App.Forms.fmCCImport.tsmAssignInvBill.PerformClick()
                               ' Applying a bill changes the row's transaction type to Bill
                               ' Payment.
                               Assert.Equal("Bill Payment", row.Cells("TranType").Value)
                               ImportOnly(row)
                               status = CStr(row.Cells("Status").Value)
                           End Sub)
        Assert.Equal("Imported", status)
        ' Single asserts that exactly one bill payment record was written.
        Dim pay = Company("BillPaymentCreditCard").Cast(Of XmlNode).Single
        ' The payment is checked by the TxnID of the bill it was applied to and the 60.00 applied.
        Assert.Equal("125-1704067200 60.00", pay.SelectSingleNode("AppliedToTxnRet/TxnID").InnerText & " " & pay.SelectSingleNode("AppliedToTxnRet/PaymentAmount").InnerText)
        Dim open = Company("Bill").Cast(Of XmlNode).ToDictionary(Function(b) b("RefNumber").InnerText, Function(b) b("OpenAmount").InnerText)
        ' OD-1002 keeps 60.50 open after the 60.00 payment, while OD-1001, not chosen, stays at
        ' 250.00.
        Assert.Equal("60.50", open("OD-1002"))
        Assert.Equal("250.00", open("OD-1001"))
    End Sub

    ''' <summary>
    ''' Each snapshot shows payee and account of every grid row but the first, taken after adding,
    ''' after editing, and after deleting an alias in a later start.
    ''' </summary>
    <Fact>
    Public Sub AliasesAddedChangedAndDeletedFillTheMatchingRows()
        TestEnv.Fresh()
        ' Skip(1) drops the first grid row, so only the other rows' payee/account pairs are
        ' compared.
        Dim rows As Func(Of String) = Function() String.Join(";", App.Forms.fmCCImport.ugImportTransactions.Rows.Cast(Of UltraGridRow).
                                                      Skip(1).Select(Function(r) r.Cells("Payee").Value & "/" & r.Cells("Account").Value))
        Dim seen As New List(Of String)
        TestEnv.RunProgram(Sub()
                               Review("visa.qif")
                               ' Pressing the row makes it the one the alias dialog is filled
                               ' from, which is why the payee box already holds that row's payee.
                               Press("CORNER")
                               App.Forms.fmCCImport.tsmAddAlias.PerformClick()
                               With App.Forms.fmAddAlias
                                   Assert.Equal("Corner Cafe", .ucbPayee.Text)
                                   ' The memo pattern uses % between two words; the first snapshot
                                   ' shows the matching row taking the alias's account.
                                   .tbMemo.Text = "corner%cafe"
                                   .ucbAccount.Text = "Meals and Entertainment"
                                   .btnSave.PerformClick()
                               End With
                               seen.Add(rows())
                               App.Forms.fmCCImport.tsmEditAlias.PerformClick()
                               With App.Forms.fmAliases
                                   ' Changing the first alias's account and adding a second one,
                                   ' matched on memo RETURNED, gives the second snapshot: the
                                   ' first row's account changes and the last row takes the new
                                   ' alias's payee and account.
                                   .ugAliases.Rows(0).Cells("Account").Value = "Office Supplies"
                                   .btnAdd.PerformClick()
                                   .ugAliases.Rows(1).Cells("Memo").Value = "RETURNED"
                                   .ugAliases.Rows(1).Cells("Payee").Value = "Staples"
                                   .ugAliases.Rows(1).Cells("Account").Value = "Refunds Received"
                                   .btnSave.PerformClick()
                               End With
                               seen.Add(rows())
                           End Sub)
        ' The next start (a new provider, as in a new process) reads the saved aliases; one is
        ' deleted from the account selection's menu.
        CCImportUIProcess.GAcctSoftProvider = Nothing
        TestEnv.RunProgram(Sub()
                               App.Forms.fmAccountSel.tsmiManageAlaises.PerformClick()
                               With App.Forms.fmAliases
                                   ' The first alias is made the active row so the delete button
                                   ' removes it; saving writes the change before the next review.
                                   .ugAliases.ActiveRow = .ugAliases.Rows(0)
                                   .btnDelete.PerformClick()
                                   .btnSave.PerformClick()
                               End With
                               Review("visa.qif")
                               seen.Add(rows())
                           End Sub)
        ' In the third snapshot the first row keeps its payee but has no account once its alias is
        ' gone, while the RETURNED alias still fills the last row.
        Assert.Equal({"Corner Cafe/Meals and Entertainment;Staples/;Refund/",
                      "Corner Cafe/Office Supplies;Staples/;Staples/Refunds Received",
                      "Corner Cafe/;Staples/;Staples/Refunds Received"}, seen)
    End Sub

    ''' <summary>
    ''' A vendor added from a row goes into the payee list and the company file, and its alias fills
    ''' the row at once.
    ''' </summary>
    <Fact>
    Public Sub AddedVendorIsInThePayeeListAndQuickBooks()
        TestEnv.Fresh()
        Dim status As String = Nothing
        TestEnv.RunProgram(Sub()
                               Review("visa.qif")
                               Dim row = Press("CORNER")
                               App.Forms.fmCCImport.tsmiAddVendorCust.PerformClick()
                               With App.Forms.fmAddVendorCust
                                   ' The dialog opens with the vendor choice already selected.
                                   Assert.True(.VendorRB.Checked)
                                   ' Spaces around the name are trimmed for the vendor and its alias alike.
                                   .tbName.Text = " Corner Bakery "
                                   .tbmemo.Text = "CORNER CAFE"
                                   .ucbAccount.Text = "Meals and Entertainment"
                                   .AddBtn.PerformClick()
                               End With
                               ' The payee list holds the trimmed name with the Vendors data type.
                               Assert.Contains(CCImportUIProcess.PayeeList, Function(p) p.FullName = "Corner Bakery" AndAlso p.DataType = "Vendors")
                               ' The row takes the new name and the account given in the dialog,
                               ' through the alias made from the memo text.
                               Assert.Equal("Corner Bakery/Meals and Entertainment", row.Cells("Payee").Value & "/" & row.Cells("Account").Value)
                               ImportOnly(row)
                               status = CStr(row.Cells("Status").Value)
                           End Sub)
        Assert.Equal("Imported", status)
        ' Single asserts that exactly one vendor of that name exists in the company file.
        Assert.Single(Company("Vendor").Cast(Of XmlNode), Function(v) v("Name").InnerText = "Corner Bakery")
        Assert.Equal("Corner Bakery", Company("CreditCardCharge").Cast(Of XmlNode).Single(Function(c) c("Memo").InnerText = "CORNER CAFE 77").SelectSingleNode("PayeeEntityRef/FullName").InnerText)
    End Sub

    ''' <summary>
    ''' An alias saved from a row with bills applied does not change that row's payee or its bill
    ''' marker.
    ''' </summary>
    <Fact>
    Public Sub AliasFromABillPaymentRowLeavesItsBillsAndMarkerAlone()
        TestEnv.Fresh()
        Dim status As String = Nothing
        TestEnv.RunProgram(Sub()
                               Review("visa.qif")
                               Press("STAPLES").Cells("Payee").Value = "Office Depot"
                               Dim row = Press("STAPLES")
                               WhenShown(Of fmBill)(Sub(d)
                                                               ' Here the bill is picked by position, the second
                                                               ' row of the bill grid.
                                                               App.Forms.fmBill.ugBills.Rows(1).Cells("Apply").Value = True
                                                               App.Forms.fmBill.ugBills.Rows(1).Cells("AmountToApply").Value = 60D
                                                               App.Forms.fmBill.btnOK.PerformClick()
                                                           End Sub)
                               App.Forms.fmCCImport.tsmAssignInvBill.PerformClick()
                               App.Forms.fmCCImport.tsmAddAlias.PerformClick()
                               With App.Forms.fmAddAlias
                                   ' The row's marker is no account to give other rows.
                                   Assert.Equal("", .ucbAccount.Text)
                                   .tbMemo.Text = "STAPLES"
                                   .ucbPayee.Text = "Staples"
                                   .ucbAccount.Text = "Office Supplies"
                                   .btnSave.PerformClick()
                               End With
                               ' The alias's memo would match this row, yet the row keeps the
                               ' payee it had when the bill was applied and still shows the
                               ' ---Bills Applied--- marker.
                               Assert.Equal("Office Depot/---Bills Applied---", row.Cells("Payee").Value & "/" & row.Cells("Account").Value)
                               ImportOnly(row)
                               status = CStr(row.Cells("Status").Value)
                           End Sub)
        Assert.Equal("Imported", status)
    End Sub

End Class
