Imports System.Globalization
Imports System.Security
Imports AcctingBaseClass
Imports EVRETIX_Frameworks.CommonClasses
Imports EVRETIX_Frameworks.CommonClasses.CommonTables
Imports log4net

Namespace QBClass
    ''' <summary>
    ''' Logger shared by this namespace; QBProvider writes its errors through Common.log and has no
    ''' logger field of its own.
    ''' </summary>
    Public Class Common
        Public Shared log As ILog = LogManager.GetLogger("QBClass")
    End Class

    ''' <summary>QuickBooks Desktop through the qbXML request processor of its SDK.</summary>
    Public Class QBProvider
        Inherits AcctSoftBaseClass

        ''' <summary>
        ''' Invariant culture keeps dates as yyyy-MM-dd and amounts with a period as the decimal
        ''' separator, whatever the machine's regional settings are.
        ''' </summary>
        Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
        Private ReadOnly _appName As String
        Private ReadOnly _country As String
        ''' <summary>
        ''' Late-bound request processor, so its calls resolve at run time. It is created once in
        ''' BeginSession and set back to Nothing only in Dispose.
        ''' </summary>
        Private _rp As Object
        ''' <summary>
        ''' Session ticket from BeginSession. Nothing means no session is open. Every ProcessRequest
        ''' call passes it, and Dispose passes it to EndSession.
        ''' </summary>
        Private _ticket As String

        Public Sub New(appName As String, country As String)
            ' An empty or Nothing appName falls back to "Credit Card Import". The connection is
            ' opened under this name.
            _appName = If(String.IsNullOrEmpty(appName), "Credit Card Import", appName)
            ' A Nothing country becomes "". InsertCreditCardTransaction treats "" like "US" and
            ' sends no IsTaxIncluded element.
            _country = If(country, "")
        End Sub

        Public Overrides Sub BeginSession()
            ' Returns at once while a ticket is held. Send can therefore call this before every
            ' request without opening further sessions.
            If _ticket IsNot Nothing Then Return
            ' The connection is opened only when no processor exists. After Dispose clears _rp, a
            ' later call creates and connects a new one.
            If _rp Is Nothing Then
                _rp = CreateObject("QBXMLRP2.RequestProcessor")
                _rp.OpenConnection2("", _appName, 1)
            End If
            ' The ticket is kept for every later request until Dispose ends the session.
            _ticket = _rp.BeginSession("", 2)
        End Sub

        Public Overrides Sub Dispose()
            ' Nothing to close when BeginSession never ran or Dispose already ran.
            If _rp Is Nothing Then Return
            Try
                ' The session is ended before the connection is closed, and only when a session
                ' was begun.
                If _ticket IsNot Nothing Then _rp.EndSession(_ticket)
                _rp.CloseConnection()
            Catch ex As Exception
                ' Closing errors are logged and not rethrown, so Dispose does not throw from here.
                Common.log.Error("Error closing QuickBooks.", ex)
            Finally
                ' Both fields are cleared even when closing failed, so the next BeginSession
                ' starts with a new processor and a new session.
                _rp = Nothing
                _ticket = Nothing
            End Try
        End Sub

        Public Overrides ReadOnly Property SupportsBillPayments As Boolean
            Get
                Return True
            End Get
        End Property

#Region "qbXML"
        ''' <summary>Sends one request and returns its response element; an error status throws.</summary>
        Private Function Send(rq As String) As XmlElement
            ' Opens the connection and session on first use. Later calls return at once because
            ' the ticket is already held.
            BeginSession()
            Dim doc As New XmlDocument()
            ' Wraps the single request in the qbXML 13.0 envelope with onError="stopOnError". The
            ' response text is then parsed into a DOM.
            doc.LoadXml(_rp.ProcessRequest(_ticket, "<?xml version=""1.0"" encoding=""utf-8""?><?qbxml version=""13.0""?><QBXML><QBXMLMsgsRq onError=""stopOnError"">" & rq & "</QBXMLMsgsRq></QBXML>"))
            ' The first child of QBXMLMsgsRs is the response to the one request sent; its
            ' attributes carry the status.
            Dim rs = CType(doc.SelectSingleNode("/QBXML/QBXMLMsgsRs/*"), XmlElement)
            ' Only the severity "Error" throws. Any other severity returns the element, so callers
            ' read whatever children it has.
            If rs.GetAttribute("statusSeverity") = "Error" Then
                Common.log.Error("QuickBooks error " & rs.GetAttribute("statusCode") & ": " & rs.GetAttribute("statusMessage"))
                Throw New Exception(rs.GetAttribute("statusMessage"))
            End If
            Return rs
        End Function

        Private Function Query(kind As String, Optional filter As String = "") As XmlNodeList
            ' For example, Query("Vendor") sends <VendorQueryRq></VendorQueryRq> and returns every
            ' child element of the response. The filter is inserted as raw XML, so its values must
            ' already be escaped, as Tag does.
            Return Send("<" & kind & "QueryRq>" & filter & "</" & kind & "QueryRq>").SelectNodes("*")
        End Function

        Private Function AddRq(kind As String, body As String) As XmlElement
            ' AddRq("Vendor", body) sends <VendorAddRq><VendorAdd>body</VendorAdd></VendorAddRq>.
            ' It returns the response's first child, from which Store and
            ' InsertCreditCardTransaction read the assigned IDs.
            Return CType(Send("<" & kind & "AddRq><" & kind & "Add>" & body & "</" & kind & "Add></" & kind & "AddRq>").FirstChild, XmlElement)
        End Function

        Private Shared Function Tag(name As String, value As String) As String
            ' Empty or Nothing values produce no element, so optional fields are left out instead
            ' of sent empty. Escaping turns Tag("Memo", "A&B") into <Memo>A&amp;B</Memo>.
            Return If(String.IsNullOrEmpty(value), "", "<" & name & ">" & SecurityElement.Escape(value) & "</" & name & ">")
        End Function

        Private Shared Function RefTag(name As String, fullName As String) As String
            ' RefTag("Customer", "Smith:Job1") gives
            ' <CustomerRef><FullName>Smith:Job1</FullName></CustomerRef>. An empty full name
            ' leaves the reference out entirely.
            Return If(String.IsNullOrEmpty(fullName), "", "<" & name & "Ref>" & Tag("FullName", fullName) & "</" & name & "Ref>")
        End Function

        Private Shared Function Txt(e As XmlNode, path As String) As String
            Dim n = e.SelectSingleNode(path)
            ' A missing node gives "" rather than Nothing, so callers can compare with "" and pass
            ' the text to Dec and DateOrNull.
            Return If(n Is Nothing, "", n.InnerText)
        End Function

        Private Shared Function Dt(d As Date) As String
            Return d.ToString("yyyy-MM-dd", Inv)
        End Function

        Private Shared Function Money(v As Decimal) As String
            ' Always two decimals with a period: 12.5 gives "12.50" and -3 gives "-3.00".
            Return v.ToString("0.00", Inv)
        End Function

        Private Shared Function Dec(s As String) As Decimal
            ' "" gives 0. Any other text is parsed with the invariant culture, and non-numeric
            ' text throws a FormatException.
            Return If(s = "", 0D, Decimal.Parse(s, Inv))
        End Function

        Private Shared Function DateOrNull(s As String) As Object
            ' "" gives DBNull, which leaves the DataRow date empty. Other text must match
            ' yyyy-MM-dd exactly or ParseExact throws.
            Return If(s = "", CObj(DBNull.Value), Date.ParseExact(s, "yyyy-MM-dd", Inv))
        End Function
#End Region

#Region "Lists"
        ''' <summary>Fills the list columns (ID, Name, FullName, SubLevel, DisplayName) and any extra ones.</summary>
        Private Function Fill(Of T As DataTable)(tbl As T, kind As String, Optional filter As String = "", Optional extra As Action(Of DataRow, XmlNode) = Nothing) As T
            ' Each element the list query returns becomes one row. The table must have the ID,
            ' Name, FullName, SubLevel and DisplayName columns.
            For Each e As XmlNode In Query(kind, filter)
                Dim r = tbl.NewRow()
                ' Val of a missing Sublevel ("") is 0, so entries without one count as top level.
                Dim name = Txt(e, "Name"), lvl = CInt(Val(Txt(e, "Sublevel")))
                r("ID") = Txt(e, "ListID")
                r("Name") = name
                ' Falls back to Name when the entry has no FullName.
                r("FullName") = If(Txt(e, "FullName") = "", name, Txt(e, "FullName"))
                r("SubLevel") = lvl
                r("DisplayName") = CreateDisplayName(name, lvl, kind)
                ' The caller's extra columns are filled before Rows.Add, so the row enters the
                ' table complete.
                If extra IsNot Nothing Then extra(r, e)
                tbl.Rows.Add(r)
            Next
            Return tbl
        End Function

        Private Function Accounts(filter As String) As AccountsDataTable
            Return Fill(New AccountsDataTable, "Account", filter,
                        Sub(r, e)
                            r("AcctType") = Txt(e, "AccountType")
                            r("AccountNumber") = Txt(e, "AccountNumber")
                        End Sub)
        End Function

        Public Overrides Function GetCreditCardAccts() As AccountsDataTable
            ' Restricts the account query to credit card accounts.
            Return Accounts("<AccountType>CreditCard</AccountType>")
        End Function

        Public Overrides Function GetAllAccounts() As AccountsDataTable
            ' No filter, so the query returns accounts of every type.
            Return Accounts("")
        End Function

        Public Overrides Function GetVendors() As VendorsDataTable
            Return Fill(New VendorsDataTable, "Vendor", "",
                        Sub(r, e)
                            r("AccountNumber") = Txt(e, "AccountNumber")
                            ' Reads the full name inside the vendor's PrefillAccountRef element.
                            r("PrefillAccount") = Txt(e, "PrefillAccountRef/FullName")
                            r("Company") = Txt(e, "CompanyName")
                            r("Phone") = Txt(e, "Phone")
                            r("Email") = Txt(e, "Email")
                        End Sub)
        End Function

        Public Overrides Function GetCustomerJobs(includeJobs As Boolean) As CustomersDataTable
            Dim t = Fill(New CustomersDataTable, "Customer", "",
                         Sub(r, e)
                             r("AccountNumber") = Txt(e, "AccountNumber")
                             r("Company") = Txt(e, "CompanyName")
                             r("Phone") = Txt(e, "Phone")
                             r("Email") = Txt(e, "Email")
                             r("BillAddr1") = Txt(e, "BillAddress/Addr1")
                             r("BillAddr2") = Txt(e, "BillAddress/Addr2")
                             r("BillCity") = Txt(e, "BillAddress/City")
                             r("BillState") = Txt(e, "BillAddress/State")
                             r("BillPostalCode") = Txt(e, "BillAddress/PostalCode")
                             r("Country") = Txt(e, "BillAddress/Country")
                         End Sub)
            ' Customers and jobs come from one query. Jobs are the rows with SubLevel above 0, so
            ' dropping those leaves only top-level customers.
            If Not includeJobs Then
                ' Select returns an array copy, so removing rows inside this loop does not disturb
                ' the iteration.
                For Each r In t.Select("SubLevel > 0")
                    t.Rows.Remove(r)
                Next
            End If
            Return t
        End Function

        Public Overrides Function GetEmployees() As EmployeesDataTable
            Return Fill(New EmployeesDataTable, "Employee")
        End Function

        Public Overrides Function GetOtherNames() As OtherNamesDataTable
            Return Fill(New OtherNamesDataTable, "OtherName")
        End Function

        Public Overrides Function GetClasses() As ClassesDataTable
            Return Fill(New ClassesDataTable, "Class")
        End Function

        Public Overrides Function GetItems() As ComboDisplayDataTable
            ' Marks every row as an item in the shared combo table.
            Return Fill(New ComboDisplayDataTable, "Item", "", Sub(r, e) r("DataType") = "Items")
        End Function

        Public Overrides Function GetBills(vendor As String, apAccount As String) As BillsDataTable
            Dim t As New BillsDataTable
            ' Always asks only for unpaid bills. The entity and account filters are added only
            ' when given; with vendor "V1" and no account, the filter is EntityFilter with
            ' FullName "V1", then PaidStatus.
            Dim f = If(String.IsNullOrEmpty(vendor), "", "<EntityFilter>" & Tag("FullName", vendor) & "</EntityFilter>") &
                    If(String.IsNullOrEmpty(apAccount), "", "<AccountFilter>" & Tag("FullName", apAccount) & "</AccountFilter>") &
                    "<PaidStatus>NotPaidOnly</PaidStatus>"
            For Each e As XmlNode In Query("Bill", f)
                ' Values are added by position, so their order must match the BillsDataTable
                ' columns: ID, vendor, ref number, dates, amount due, open amount, memo, edit
                ' sequence.
                t.Rows.Add(Txt(e, "TxnID"), Txt(e, "VendorRef/FullName"), Txt(e, "RefNumber"), DateOrNull(Txt(e, "TxnDate")), DateOrNull(Txt(e, "DueDate")),
                           Dec(Txt(e, "AmountDue")), Dec(Txt(e, "OpenAmount")), Txt(e, "Memo"), Txt(e, "EditSequence"))
            Next
            Return t
        End Function

        Public Overrides Sub GetCompanyInfo(ByRef busRegInfo As CommonStructs.BusinessRegInfo, ByRef addr As Address)
            ' The company query is read from its first returned element.
            Dim c = Query("Company")(0)
            busRegInfo.BusinessName = Txt(c, "CompanyName")
            busRegInfo.Email = Txt(c, "Email")
            busRegInfo.PhoneNbr = Txt(c, "Phone")
            ' addr is ByRef, so a Nothing address is replaced by a new one that the caller
            ' receives filled.
            If addr Is Nothing Then addr = New Address
            addr.SetFullAddress(Txt(c, "Address/Addr1"), Txt(c, "Address/Addr2"), Txt(c, "Address/City"),
                                Txt(c, "Address/State"), Txt(c, "Address/PostalCode"), Txt(c, "Address/Country"))
        End Sub

        ''' <summary>Adds a list entry; a "Parent:Name" full name adds it under its parent.</summary>
        Private Function AddName(kind As String, fullName As String) As XmlElement
            ' With "Smith:Job1", i is 5: the name sent is "Job1" under parent "Smith". "A:B:C"
            ' gives "C" under "A:B". Without a colon i is -1, so the whole name is sent with no
            ' parent reference.
            Dim i = fullName.LastIndexOf(":"c)
            Return AddRq(kind, Tag("Name", fullName.Substring(i + 1).Trim) & If(i < 0, "", RefTag("Parent", fullName.Substring(0, i))))
        End Function

        ''' <summary>
        ''' Copies the entry QuickBooks returns back into the caller's row, so the row carries the
        ''' new ListID and the stored full name and level.
        ''' </summary>
        Private Sub Store(r As ListRow, e As XmlElement, kind As String)
            r.ID = Txt(e, "ListID")
            r.Name = Txt(e, "Name")
            r.FullName = Txt(e, "FullName")
            r.SubLevel = CInt(Val(Txt(e, "Sublevel")))
            r.DisplayName = CreateDisplayName(r.Name, r.SubLevel, kind)
        End Sub

        Public Overrides Sub AddVendor(vendor As VendorsRow)
            ' Uses FullName when set, so a "Parent:Name" path creates a child entry. Otherwise it
            ' uses Name.
            Store(vendor, AddName("Vendor", If(vendor.FullName = "", vendor.Name, vendor.FullName)), "Vendors")
        End Sub

        Public Overrides Sub AddCustomer(customer As CustomersRow)
            Store(customer, AddName("Customer", If(customer.FullName = "", customer.Name, customer.FullName)), "Customers")
        End Sub

        Public Overrides Function QuickAdd(name As String, type As AcctSoftCommon.QuickAddTypes) As Boolean
            Try
                ' The enum value's name is used directly as the list kind, so a value named Vendor
                ' sends a VendorAddRq.
                AddName(type.ToString, name)
                Return True
            Catch ex As Exception
                ' Failures are logged and reported as False rather than thrown.
                Common.log.Error("QuickAdd " & type.ToString & " " & name, ex)
                Return False
            End Try
        End Function
#End Region

#Region "Transactions"
        Public Overrides Function GetCreditCardTransactions(account As String, fromDate As Date, toDate As Date) As BankTransactionsDataTable
            Dim t As New BankTransactionsDataTable
            ' One date range and account filter serves all three query kinds.
            Dim f = "<TxnDateRangeFilter>" & Tag("FromTxnDate", Dt(fromDate)) & Tag("ToTxnDate", Dt(toDate)) & "</TxnDateRangeFilter>" &
                    "<AccountFilter>" & Tag("FullName", account) & "</AccountFilter>"
            ' The three kinds are queried in turn, and their rows are appended to the table in
            ' this order.
            For Each kind In {"CreditCardCharge", "CreditCardCredit", "BillPaymentCreditCard"}
                Dim pay = kind = "BillPaymentCreditCard"
                ' Line items are requested only for charges and credits; bill payment queries go
                ' without IncludeLineItems.
                For Each e As XmlNode In Query(kind, f & If(pay, "", "<IncludeLineItems>true</IncludeLineItems>"))
                    Dim r = t.NewBankTransactionsRow()
                    ' Expense lines and item lines are both counted when deciding between a single
                    ' account and a split.
                    Dim lines = e.SelectNodes("ExpenseLineRet|ItemLineRet")
                    ' With no lines, l falls back to the transaction itself, so the line-level Txt
                    ' reads below yield "" instead of failing.
                    Dim l = If(lines.Count > 0, lines(0), e)
                    r.TxnID = Txt(e, "TxnID")
                    r.AcctSoftID = r.TxnID
                    r.EditSequence = Txt(e, "EditSequence")
                    r.TranDate = DateOrNull(Txt(e, "TxnDate"))
                    ' Credits are positive; charges and bill payments are negative. A charge of
                    ' 25.00 is stored as -25.00.
                    r.Amount = If(kind = "CreditCardCredit", 1, -1) * Dec(Txt(e, "Amount"))
                    r.TranType = If(pay, "Bill Payment", If(r.Amount < 0, "Charge", "Credit"))
                    r.Payee = Txt(e, "PayeeEntityRef/FullName")
                    ' Bill payments get a fixed label and multi-line transactions "-split-".
                    ' Otherwise the last segment of the single line's account is used, so
                    ' "Expenses:Fuel" becomes "Fuel".
                    r.Account = If(pay, "---Bills Applied---", If(lines.Count > 1, "-split-", Txt(l, "AccountRef/FullName").Split(":"c).Last))
                    r.ItemRef = Txt(l, "ItemRef/FullName")
                    r.Memo = Txt(e, "Memo")
                    r.RefNo = Txt(e, "RefNumber")
                    r.ClearStatus = Txt(e, "ClearedStatus")
                    r.TranClass = Txt(l, "ClassRef/FullName")
                    r.CustomerJob = Txt(l, "CustomerRef/FullName")
                    ' Billable is True only when the status text is exactly "Billable".
                    r.Billable = Txt(l, "BillableStatus") = "Billable"
                    r.BankAcct = account
                    ' "QB" marks rows read from QuickBooks. InsertCreditCardTransaction sets
                    ' "Imported" or "Error" instead.
                    r.Status = "QB"
                    t.AddBankTransactionsRow(r)
                Next
            Next
            Return t
        End Function

        Private Shared Function Line(account As String, item As String, amount As Decimal, memo As String, customer As String, cls As String, billable As Boolean) As String
            ' The BillableStatus element is sent only when the line is billable and has a
            ' customer.
            Dim common = Tag("Amount", Money(amount)) & Tag("Memo", memo) & RefTag("Customer", customer) & RefTag("Class", cls) &
                         If(billable AndAlso Not String.IsNullOrEmpty(customer), "<BillableStatus>Billable</BillableStatus>", "")
            ' Without an item the line is an expense line against the account.
            If String.IsNullOrEmpty(item) Then Return "<ExpenseLineAdd>" & RefTag("Account", account) & common & "</ExpenseLineAdd>"
            ' With an item the line references the item and no account, and the memo travels as
            ' Desc by renaming the Memo tags.
            Return "<ItemLineAdd>" & RefTag("Item", item) & common.Replace("<Memo>", "<Desc>").Replace("</Memo>", "</Desc>") & "</ItemLineAdd>"
        End Function

        ''' <summary>The elements between the row's TranItems tags (DEPOSITLIST splits or BillList bills).</summary>
        Private Shared Function Items(tranItems As String) As XmlNodeList
            Dim d As New XmlDocument()
            ' TranItems must be well-formed XML with a single root, or LoadXml throws.
            ' InsertCreditCardTransaction then catches that and marks the row as Error.
            d.LoadXml(tranItems)
            Return d.DocumentElement.SelectNodes("*")
        End Function

        Public Overrides Sub InsertCreditCardTransaction(ByRef tran As BankTransactionsRow, vatIncluded As Boolean)
            Try
                Dim ti = tran.TranItems.Trim, ret As XmlElement
                ' RefNumber holds 11 characters; keep the part the matching compares.
                Dim refNo = tran.RefNo.Trim.TrimStart("0"c)
                ' A 15-character reference keeps only its last 11 characters.
                If refNo.Length > 11 Then refNo = refNo.Substring(refNo.Length - 11)
                ' Taken as a bill payment when the type says so or when the items are a bill list.
                If tran.TranType = "Bill Payment" OrElse ti.StartsWith("<BillList>") Then
                    Dim applied = ""
                    For Each b As XmlNode In Items(ti)
                        ' Each bill is paid by the absolute value of its AMT, so -40 is applied as
                        ' 40.00 against that bill's TxnID.
                        applied &= "<AppliedToTxnAdd>" & Tag("TxnID", Txt(b, "TxnID")) & Tag("PaymentAmount", Money(Math.Abs(Dec(Txt(b, "AMT"))))) & "</AppliedToTxnAdd>"
                    Next
                    ret = AddRq("BillPaymentCreditCard", RefTag("PayeeEntity", tran.Payee) & Tag("TxnDate", Dt(tran.TranDate)) & RefTag("CreditCardAccount", tran.BankAcct) &
                                Tag("RefNumber", refNo) & Tag("Memo", tran.Memo) & applied)
                Else
                    ' The sign of the amount chooses a charge (negative) or a credit (zero or
                    ' positive).
                    Dim sign = If(tran.Amount < 0, -1D, 1D), payee = tran.Payee, lines = ""
                    If ti.StartsWith("<DEPOSITLIST>") Then
                        For Each s As XmlNode In Items(ti)
                            ' Each deposit split becomes an expense line whose amount is
                            ' multiplied by sign. With sign -1, a split of 10 is sent as -10.00.
                            lines &= Line(Txt(s, "FromAccount"), "", sign * Dec(Txt(s, "Amount")), Txt(s, "Memo"), "", Txt(s, "Class"), False)
                            ' The payee comes from the first split with a non-empty ReceivedFrom,
                            ' but only while the row's own payee is empty or "-split-".
                            If payee = "" OrElse payee = "-split-" Then payee = Txt(s, "ReceivedFrom")
                        Next
                    Else
                        ' A single line is sent with the absolute amount; the transaction kind
                        ' chosen by sign carries the direction.
                        lines = Line(tran.Account, tran.ItemRef, Math.Abs(tran.Amount), tran.Memo, tran.CustomerJob, tran.TranClass, tran.Billable)
                    End If
                    ' "-split-" is a display placeholder, not a name. Clearing it makes RefTag
                    ' leave out PayeeEntityRef.
                    If payee = "-split-" Then payee = ""
                    ret = AddRq(If(sign < 0, "CreditCardCharge", "CreditCardCredit"),
                                RefTag("Account", tran.BankAcct) & RefTag("PayeeEntity", payee) & Tag("TxnDate", Dt(tran.TranDate)) & Tag("RefNumber", refNo) & Tag("Memo", tran.Memo) &
                                If(_country = "US" OrElse _country = "", "", Tag("IsTaxIncluded", vatIncluded.ToString.ToLower)) & lines)
                End If
                ' Writing back TxnID and EditSequence ties the row to the new transaction, so
                ' SetClearStatus can later address it by TxnID.
                tran.TxnID = Txt(ret, "TxnID")
                tran.AcctSoftID = tran.TxnID
                tran.EditSequence = Txt(ret, "EditSequence")
                tran.ClearStatus = Txt(ret, "ClearedStatus")
                tran.Status = "Imported"
                tran.Message = ""
            Catch ex As Exception
                ' Any failure, including an error status thrown by Send, is logged and recorded on
                ' the row instead of propagating.
                Common.log.Error("Error adding transaction " & tran.Payee & " " & tran.Amount.ToString, ex)
                tran.Status = "Error"
                tran.Message = ex.Message
            End Try
        End Sub

        Public Overrides Sub SetClearStatus(txnId As String, status As AcctSoftCommon.ClearStatus)
            ' The enum name NonCleared becomes "NotCleared"; other enum names are sent unchanged.
            Dim st = If(status = AcctSoftCommon.ClearStatus.NonCleared, "NotCleared", status.ToString)
            ' The response is not used beyond Send's check of its status.
            Send("<ClearedStatusModRq><ClearedStatusMod>" & Tag("TxnID", txnId) & Tag("ClearedStatus", st) & "</ClearedStatusMod></ClearedStatusModRq>")
        End Sub
#End Region
    End Class
End Namespace
