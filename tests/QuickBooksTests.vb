Imports EVRETIX_Frameworks.CommonClasses.CommonTables

''' <summary>QuickBooks Desktop through the provider the program's start takes from AcctSoftFactory.</summary>
Public Class QuickBooksTests

    ''' <summary>
    ''' The default dates cover one month. The brackets let "to" serve as a parameter name.
    ''' </summary>
    Private Shared Function Txns(account As String, Optional from As Date = #1/1/2024#, Optional [to] As Date = #1/31/2024#) As BankTransactionsDataTable
        Return CCImportUIProcess.GetQBTransactions(account, from, [to])
    End Function

    ''' <summary>
    ''' Reads one column of every row as strings. CStr throws on a DBNull value.
    ''' </summary>
    Private Shared Function Names(t As DataTable, Optional col As String = "FullName") As String()
        Return t.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(col))).ToArray
    End Function

    ''' <summary>The lists the forms bind load from the company; a date-range query keeps to its account and dates.</summary>
    <Fact>
    Public Sub ListsLoadAndAQueryKeepsToItsAccountAndDates()
        TestEnv.Fresh()
        TestEnv.RunProgram(Sub()
                               ' The start chose the Desktop provider.
                               Assert.IsType(Of QBClass.QBProvider)(CCImportUIProcess.GAcctSoftProvider)
                               Assert.Contains("Utilities:Telephone", Names(CCImportUIProcess.AcctList))
                               Assert.Equal("Automobile:Fuel", CCImportUIProcess.GetPrefillAccount("Shell Oil"))
                               Assert.Contains("Baker Construction:Warehouse", Names(CCImportUIProcess.CustomerList))
                               Assert.Equal({"New Construction", "Overhead", "Remodel"}, Names(CCImportUIProcess.ClassList).OrderBy(Function(n) n))
                               Dim payees = Names(CCImportUIProcess.PayeeList)
                               ' Each name is mapped to Contains, so a failure shows which of the
                               ' four is missing.
                               Assert.Equal({"Corner Cafe", "Baker Construction", "Dan T. Miller", "Owner Draw"}.Select(Function(n) payees.Contains(n)), {True, True, True, True})
                               ' A customer's job appears in the customer list but not among the
                               ' payees.
                               Assert.DoesNotContain("Baker Construction:Warehouse", payees)
                               ' The two open Office Depot bills are returned by RefNo.
                               Assert.Equal({"OD-1001", "OD-1002"}, Names(CCImportUIProcess.GAcctSoftProvider.GetBills("Office Depot", ""), "RefNo"))
                               Assert.Equal({"1001 -45.67", "1002 -112.30", "1003 -389.00", "1004 20.00"},
                                            Txns("Visa Card").Select(Function(r) r.RefNo & " " & r.Amount.ToString("0.00")).OrderBy(Function(x) x))
                           End Sub)
    End Sub

    ''' <summary>A charge, a credit, a split and a bill payment from the review land in QuickBooks, and a new review matches every one.</summary>
    <Fact>
    Public Sub ImportsLandAndAreMatchedAfterwards()
        TestEnv.Fresh()
        TestEnv.RunProgram(Sub()
                               Dim t = BankFileTests.Read("visa.qif")
                               Dim qb = Txns("Visa Card", #12/1/2023#, #2/28/2024#)
                               ' Of the four visa.qif rows, only the first matches an existing
                               ' transaction.
                               Assert.Equal({True, False, False, False}, t.Select(Function(r) CCImportUIProcess.CheckforQBMatch(r, qb)))
                               t(1).Account = "Meals and Entertainment" : t(1).CustomerJob = "Baker Construction:Warehouse" : t(1).Billable = True
                               t(2).Account = "-split-"
                               ' The split holds two DEPOSIT entries of -40 and -20, a total of
                               ' -60. The second has an empty Class.
                               t(2).TranItems = "<DEPOSITLIST><DEPOSIT><Amount>-40</Amount><FromAccount>Office Supplies</FromAccount><ReceivedFrom>Staples</ReceivedFrom><Class>Overhead</Class><Memo>paper</Memo></DEPOSIT>" & vbNewLine &
                                                "<DEPOSIT><Amount>-20</Amount><FromAccount>Meals and Entertainment</FromAccount><ReceivedFrom>Staples</ReceivedFrom><Class /><Memo>snacks</Memo></DEPOSIT>" & vbNewLine & "</DEPOSITLIST>"
                               t(3).Account = "Refunds Received" : t(3).Payee = "Staples"
                               Dim pay = t.NewBankTransactionsRow
                               ' The payment of -370.50 applies two bills, 250.00 + 120.50 =
                               ' 370.50, so both are paid in full and GetBills later returns none.
                               pay.TranDate = #1/25/2024# : pay.Amount = -370.5D : pay.Payee = "Office Depot" : pay.TranType = "Bill Payment" : pay.Status = "Unmatched"
                               pay.Account = "---Bills Applied---" : pay.Memo = "OFFICE DEPOT"
                               pay.TranItems = "<BillList>" & vbNewLine & "<Bill><TxnID>123-1704067200</TxnID><Vendor>Office Depot</Vendor><BillDate>2024-01-03</BillDate><AMT>250.00</AMT></Bill>" & vbNewLine &
                                               "<Bill><TxnID>125-1704067200</TxnID><Vendor>Office Depot</Vendor><BillDate>2024-01-10</BillDate><AMT>120.50</AMT></Bill>" & vbNewLine & "</BillList>"
                               t.AddBankTransactionsRow(pay)
                               ' ToList takes a snapshot of the unmatched rows, because importing
                               ' changes each row's Status.
                               For Each r In t.Where(Function(x) x.Status = "Unmatched").ToList
                                   r.BankAcct = "Visa Card"
                                   CCImportUIProcess.ImportCCTransactions(r, False)
                                   ' A successful import sets Status to Imported and leaves
                                   ' Message empty.
                                   Assert.Equal(r.Payee & " Imported|", r.Payee & " " & r.Status & "|" & r.Message)
                               Next

                               qb = Txns("Visa Card", #12/1/2023#, #2/28/2024#)
                               Dim again = BankFileTests.Read("visa.qif")
                               ' ImportRow copies the payment together with the Imported status
                               ' set by the import. It is reset to Unmatched so the match check
                               ' treats it like the file rows.
                               again.ImportRow(pay)
                               again(4).Status = "Unmatched"
                               Assert.All(again, Sub(r) Assert.True(CCImportUIProcess.CheckforQBMatch(r, qb), r.Payee))
                               ' Row by row, each new match id equals the id given at import,
                               ' including the first row, which was matched from the start.
                               Assert.Equal(t.Select(Function(r) r.AcctSoftID), again.Select(Function(r) r.AcctSoftMatchID))
                               ' Skip(1) drops the first row, which was never imported, and looks
                               ' up the other rows' landed transactions by id.
                               Dim landed = t.Skip(1).Select(Function(r) qb.First(Function(q) q.TxnID = r.AcctSoftID))
                               Assert.Equal({"Corner Cafe|Meals and Entertainment|Baker Construction:Warehouse|True", "Staples|-split-||False", "Staples|Refunds Received||False", "Office Depot|---Bills Applied---||False"},
                                            landed.Select(Function(q) q.Payee & "|" & q.Account & "|" & q.CustomerJob & "|" & q.Billable))
                               Assert.Equal(0, CCImportUIProcess.GAcctSoftProvider.GetBills("Office Depot", "").Rows.Count)
                               ' The payment was written to Visa Card only, so MasterCard has no
                               ' transaction of that amount.
                               Assert.Equal(0, Txns("MasterCard", #12/1/2023#, #2/28/2024#).Select("Amount = -370.5").Length)
                           End Sub)
    End Sub

    ''' <summary>A clearing status set by the program, as a digit or a name, is read back from QuickBooks.</summary>
    <Fact>
    Public Sub ClearingStatusChangeIsReadBack()
        TestEnv.Fresh()
        TestEnv.RunProgram(Sub()
                               ' A digit and a name are both accepted. As read back, "2" gives
                               ' Cleared and "0" gives NotCleared.
                               CCImportUIProcess.SetClearStatus("12D-1704067200", "2")
                               CCImportUIProcess.SetClearStatus("131-1704067200", "Pending")
                               CCImportUIProcess.SetClearStatus("12B-1704067200", "0")
                               ' Each transaction is found by the prefix of its TxnID.
                               Assert.Equal({"Cleared", "Pending", "NotCleared"}, {"12D", "131", "12B"}.Select(Function(id) Txns("Visa Card").First(Function(r) r.TxnID.StartsWith(id)).ClearStatus))
                           End Sub)
    End Sub

    ''' <summary>A vendor and a customer added through the program show in the payee list, also when it is loaded again from QuickBooks.</summary>
    <Fact>
    Public Sub AddedVendorAndCustomerAppearInThePayeeList()
        TestEnv.Fresh()
        TestEnv.RunProgram(Sub()
                               ' The rows come from new tables and are never added to them; they
                               ' only carry the values passed to AddVendor and AddCustomer.
                               Dim v = New VendorsDataTable().NewVendorsRow
                               v.Name = "Acme Tools" : v.FullName = "Acme Tools"
                               Dim c = New CustomersDataTable().NewCustomersRow
                               c.Name = "Lee Homes" : c.FullName = "Lee Homes"
                               Assert.True(CCImportUIProcess.AddVendor(v))
                               Assert.True(CCImportUIProcess.AddCustomer(c))
                               ' The first pass checks the cached lists right after the additions.
                               ' The second clears all three so they load again from the company.
                               For Each reload In {False, True}
                                   If reload Then
                                       CCImportUIProcess.VendorList = Nothing : CCImportUIProcess.CustomerList = Nothing : CCImportUIProcess.PayeeList = Nothing
                                   End If
                                   Dim p = CCImportUIProcess.PayeeList.Rows.Cast(Of DataRow).Select(Function(r) r("FullName") & "|" & r("DataType")).ToList
                                   Assert.Contains("Acme Tools|Vendors", p)
                                   Assert.Contains("Lee Homes|Customers", p)
                               Next
                           End Sub)
        ' The audit log holds exactly these two entries, in the order they were added.
        Assert.Equal({"Add Vendor Acme Tools", "Add Customer Lee Homes"}, StartUp.G_AuditLog.Read().Rows.Cast(Of DataRow).Select(Function(r) r("Action") & " " & r("Title")))
    End Sub

End Class
