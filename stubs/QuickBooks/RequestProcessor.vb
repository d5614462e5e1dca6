' Stand-in for QuickBooks Desktop's qbXML request processor (QBXMLRP2.RequestProcessor).
' One company lives in an XML file of qbXML "...Ret" elements, named by the environment variable
' QB_COMPANY_FILE (or the .xml file passed to BeginSession). Queries are filtered, adds get new IDs and
' edit sequences, and every change is saved to the file. A file written by another since it was read
' (QuickBooks itself, say) is read again before the next request is answered.
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Runtime.InteropServices
Imports System.Xml

Namespace QBXMLRP2Lib

    <ComVisible(True), ProgId("QBXMLRP2.RequestProcessor")>
    Public Class RequestProcessor2
        Private Shared ReadOnly TxnKinds As String() = {"CreditCardCharge", "CreditCardCredit", "BillPaymentCreditCard", "Bill"}
        Private Shared ReadOnly Entities As String() = {"Vendor", "Customer", "Employee", "OtherName"}
        Private _file As String
        Private _doc As XmlDocument
        Private _stamp As Date
        Private _ticket As String

        Private Class QBError
            Inherits Exception
            Public Code As Integer
            Public Sub New(code As Integer, msg As String)
                MyBase.New(msg)
                Me.Code = code
            End Sub
        End Class

        ''' <summary>
        ''' The body is empty, so nothing is opened or checked here; in QuickBooks this call
        ''' connects the application to the running program.
        ''' </summary>
        Public Sub OpenConnection2(appID As String, appName As String, connType As Integer)
        End Sub

        ''' <summary>
        ''' reqFileMode is ignored and only an XML company file can be opened, never a real
        ''' QuickBooks company file.
        ''' </summary>
        Public Function BeginSession(qbFileName As String, reqFileMode As Integer) As String
            Dim f = Environment.GetEnvironmentVariable("QB_COMPANY_FILE")
            If String.IsNullOrEmpty(f) AndAlso qbFileName IsNot Nothing AndAlso qbFileName.EndsWith(".xml", StringComparison.OrdinalIgnoreCase) Then f = qbFileName
            If String.IsNullOrEmpty(f) OrElse Not File.Exists(f) Then Throw New COMException("Could not start QuickBooks.", &H80040408)
            _doc = New XmlDocument()
            _doc.Load(f)
            _file = f
            _stamp = File.GetLastWriteTimeUtc(f)
            _ticket = Guid.NewGuid().ToString("B")
            Return _ticket
        End Function

        ''' <summary>
        ''' The ticket argument is ignored and whatever session is open ends; in QuickBooks the
        ''' ticket names the session to end.
        ''' </summary>
        Public Sub EndSession(ticket As String)
            _ticket = Nothing
        End Sub

        Public Sub CloseConnection()
            _doc = Nothing
        End Sub

        Public Function ProcessRequest(ticket As String, inputRequest As String) As String
            If _ticket Is Nothing OrElse ticket <> _ticket Then Throw New COMException("The ticket parameter is invalid.", &H80040401)
            If File.GetLastWriteTimeUtc(_file) <> _stamp Then _doc.Load(_file) : _stamp = File.GetLastWriteTimeUtc(_file)
            Dim req As New XmlDocument()
            ' The qbXML version in the request's processing instruction is never read, so no
            ' version is refused here.
            req.LoadXml(inputRequest)
            Dim msgs = CType(req.SelectSingleNode("/QBXML/QBXMLMsgsRq"), XmlElement)
            Dim resp As New XmlDocument()
            resp.LoadXml("<?xml version=""1.0"" ?><QBXML><QBXMLMsgsRs/></QBXML>")
            Dim rs = resp.DocumentElement.FirstChild
            Dim changed = False
            For Each r In msgs.ChildNodes.OfType(Of XmlElement)().ToList()
                Dim name = r.Name.Substring(0, r.Name.Length - 2)
                Dim res = resp.CreateElement(name & "Rs")
                If r.HasAttribute("requestID") Then res.SetAttribute("requestID", r.GetAttribute("requestID"))
                rs.AppendChild(res)
                Try
                    Dim rets = Handle(name, r, changed)
                    If rets.Count = 0 Then
                        Status(res, 1, "Info", "A query request did not find a matching object in QuickBooks")
                    Else
                        Status(res, 0, "Info", "Status OK")
                    End If
                    For Each e In rets
                        res.AppendChild(resp.ImportNode(e, True))
                    Next
                Catch ex As QBError
                    Status(res, ex.Code, "Error", ex.Message)
                    ' rollbackOnError acts as stopOnError here: changes made by earlier requests
                    ' in the batch stay and are saved, whereas QuickBooks undoes them.
                    If msgs.GetAttribute("onError") <> "continueOnError" Then Exit For
                End Try
            Next
            If changed Then _doc.Save(_file) : _stamp = File.GetLastWriteTimeUtc(_file)
            Return resp.OuterXml
        End Function

        Private Shared Sub Status(res As XmlElement, code As Integer, severity As String, msg As String)
            res.SetAttribute("statusCode", code.ToString())
            res.SetAttribute("statusSeverity", severity)
            res.SetAttribute("statusMessage", msg)
        End Sub

        Private Function Handle(name As String, r As XmlElement, ByRef changed As Boolean) As List(Of XmlElement)
            If name.EndsWith("Query") Then Return Query(name.Substring(0, name.Length - 5), r)
            Dim body = CType(r.SelectSingleNode(name), XmlElement)
            If body Is Nothing Then Throw New QBError(3000, "The request " & r.Name & " has no " & name & " element.")
            changed = True
            If name = "ClearedStatusMod" Then Return New List(Of XmlElement) From {ClearedStatusMod(body)}
            If name.EndsWith("Add") Then Return New List(Of XmlElement) From {Add(name.Substring(0, name.Length - 3), body)}
            changed = False
            ' A Mod request other than ClearedStatusMod ends here with 3250, and requests with no
            ' child of their own name, such as deletes, fail earlier with 3000, though QuickBooks
            ' supports many of both.
            Throw New QBError(3250, "This feature is not enabled or not available in this version of QuickBooks: " & name)
        End Function

        Private Function Records(kind As String) As IEnumerable(Of XmlElement)
            Return _doc.DocumentElement.ChildNodes.OfType(Of XmlElement)().Where(
                Function(e) e.Name = kind & "Ret" OrElse (kind = "Item" AndAlso e.Name.StartsWith("Item") AndAlso e.Name.EndsWith("Ret")))
        End Function

        Private Shared Function Txt(e As XmlNode, path As String) As String
            Dim n = e.SelectSingleNode(path)
            Return If(n Is Nothing, "", n.InnerText)
        End Function

        Private Shared Function Vals(e As XmlNode, path As String) As List(Of String)
            Return e.SelectNodes(path).Cast(Of XmlNode)().Select(Function(n) n.InnerText.ToUpperInvariant()).ToList()
        End Function

        ' True when the filter (ListID/FullName children) is absent or names one of the refs given.
        Private Shared Function RefMatches(filter As XmlNode, e As XmlElement, ParamArray refs As String()) As Boolean
            If filter Is Nothing Then Return True
            Dim ids = Vals(filter, "ListID"), names = Vals(filter, "FullName")
            Return refs.Any(Function(rf) ids.Contains(Txt(e, rf & "/ListID").ToUpperInvariant()) OrElse names.Contains(Txt(e, rf & "/FullName").ToUpperInvariant()))
        End Function

        Private Function Query(kind As String, r As XmlElement) As List(Of XmlElement)
            ' Only the filters read below are applied; others that QuickBooks honours, such as
            ' MaxReturned, ActiveStatus, NameFilter, iterators or modified-date ranges, are
            ' ignored here.
            Dim ids = Vals(r, "ListID|TxnID"), names = Vals(r, "FullName"), refs = Vals(r, "RefNumber")
            Dim acctType = Txt(r, "AccountType"), paid = Txt(r, "PaidStatus")
            Dim fromD = Txt(r, "TxnDateRangeFilter/FromTxnDate"), toD = Txt(r, "TxnDateRangeFilter/ToTxnDate")
            Dim lines = Txt(r, "IncludeLineItems") = "true"
            Dim out As New List(Of XmlElement)
            For Each e In Records(kind)
                Dim d = Txt(e, "TxnDate")
                If ids.Count > 0 AndAlso Not ids.Contains(Txt(e, "ListID|TxnID").ToUpperInvariant()) Then Continue For
                If names.Count > 0 AndAlso Not names.Contains(Txt(e, "FullName").ToUpperInvariant()) Then Continue For
                If refs.Count > 0 AndAlso Not refs.Contains(Txt(e, "RefNumber").ToUpperInvariant()) Then Continue For
                If acctType <> "" AndAlso Txt(e, "AccountType") <> acctType Then Continue For
                If (fromD <> "" AndAlso String.CompareOrdinal(d, fromD) < 0) OrElse (toD <> "" AndAlso String.CompareOrdinal(d, toD) > 0) Then Continue For
                If paid = "NotPaidOnly" AndAlso Txt(e, "IsPaid") = "true" OrElse paid = "PaidOnly" AndAlso Txt(e, "IsPaid") <> "true" Then Continue For
                If Not RefMatches(r.SelectSingleNode("AccountFilter"), e, "AccountRef", "CreditCardAccountRef", "APAccountRef") Then Continue For
                If Not RefMatches(r.SelectSingleNode("EntityFilter"), e, "PayeeEntityRef", "VendorRef") Then Continue For
                Dim c = CType(e.CloneNode(True), XmlElement)
                If Not lines Then
                    For Each l In c.ChildNodes.OfType(Of XmlElement)().Where(Function(x) x.Name.EndsWith("LineRet")).ToList()
                        c.RemoveChild(l)
                    Next
                End If
                out.Add(c)
            Next
            If TxnKinds.Contains(kind) Then Return out
            Return out.OrderBy(Function(e) Txt(e, "FullName"), StringComparer.OrdinalIgnoreCase).ToList()
        End Function

        Private Function NewId() As String
            Dim root = _doc.DocumentElement
            Dim n = If(root.HasAttribute("NextID"), Integer.Parse(root.GetAttribute("NextID")), 1000)
            root.SetAttribute("NextID", (n + 1).ToString())
            Return n.ToString("X") & "-" & DateTimeOffset.UtcNow.ToUnixTimeSeconds().ToString()
        End Function

        Private Shared Function EditSeq() As String
            Return DateTimeOffset.UtcNow.ToUnixTimeMilliseconds().ToString()
        End Function

        Private Function El(name As String, value As String) As XmlElement
            Dim e = _doc.CreateElement(name)
            e.InnerText = value
            Return e
        End Function

        Private Shared Function Money(v As Decimal) As String
            Return v.ToString("0.00", CultureInfo.InvariantCulture)
        End Function

        Private Shared Function Sum(e As XmlElement, path As String) As Decimal
            Return e.SelectNodes(path).Cast(Of XmlNode)().Sum(Function(n) Decimal.Parse(n.InnerText, CultureInfo.InvariantCulture))
        End Function

        ' Looks the reference up in the lists it can point to and returns it with both ListID and FullName.
        Private Function ResolveRef(src As XmlElement, kind As String) As XmlElement
            Dim kinds As String()
            Select Case src.Name
                Case "AccountRef", "CreditCardAccountRef", "APAccountRef", "PrefillAccountRef" : kinds = {"Account"}
                Case "PayeeEntityRef", "EntityRef" : kinds = Entities
                Case "ParentRef" : kinds = {kind}
                Case "CustomerRef", "VendorRef", "ClassRef", "ItemRef" : kinds = {src.Name.Substring(0, src.Name.Length - 3)}
                Case Else : Return CType(src.CloneNode(True), XmlElement)
            End Select
            Dim id = Txt(src, "ListID"), fn = Txt(src, "FullName")
            Dim hit = kinds.SelectMany(Function(k) Records(k)).FirstOrDefault(
                Function(e) (id <> "" AndAlso Txt(e, "ListID") = id) OrElse (id = "" AndAlso String.Equals(Txt(e, "FullName"), fn, StringComparison.OrdinalIgnoreCase)))
            If hit Is Nothing Then Throw New QBError(3140, "There is an invalid reference to QuickBooks " & kinds(0) & " """ & If(id = "", fn, id) & """ in the " & kind & ". QuickBooks error message: Invalid argument. The specified record does not exist in the list.")
            Dim d = _doc.CreateElement(src.Name)
            d.AppendChild(El("ListID", Txt(hit, "ListID")))
            d.AppendChild(El("FullName", Txt(hit, "FullName")))
            Return d
        End Function

        ' Turns an "...Add" element into its "...Ret" form, resolving references on the way.
        Private Function Conv(src As XmlElement, kind As String) As XmlElement
            If src.Name.EndsWith("Ref") Then Return ResolveRef(src, kind)
            Dim nm = If(src.Name.EndsWith("Add"), src.Name.Substring(0, src.Name.Length - 3) & "Ret", src.Name)
            Dim d = _doc.CreateElement(nm)
            If nm.EndsWith("LineRet") Then d.AppendChild(El("TxnLineID", NewId()))
            For Each c As XmlNode In src.ChildNodes
                d.AppendChild(If(TypeOf c Is XmlElement, Conv(CType(c, XmlElement), kind), _doc.ImportNode(c, True)))
            Next
            Return d
        End Function

        Private Function Add(kind As String, body As XmlElement) As XmlElement
            Dim isTxn = TxnKinds.Contains(kind)
            Dim ret = Conv(body, kind)
            ret.PrependChild(El("EditSequence", EditSeq()))
            ret.PrependChild(El(If(isTxn, "TxnID", "ListID"), NewId()))
            If isTxn Then
                If Txt(ret, "TxnDate") = "" Then ret.AppendChild(El("TxnDate", Date.Today.ToString("yyyy-MM-dd")))
                Select Case kind
                    Case "BillPaymentCreditCard"
                        ret.AppendChild(El("Amount", Money(ApplyToBills(ret))))
                    Case "Bill"
                        Dim t = Money(Sum(ret, "*[contains(name(),'LineRet')]/Amount"))
                        ret.AppendChild(El("AmountDue", t))
                        ret.AppendChild(El("OpenAmount", t))
                        ret.AppendChild(El("IsPaid", "false"))
                    Case Else
                        If Txt(ret, "AccountRef") = "" Then Throw New QBError(3120, "Object AccountRef is missing in the " & kind & ".")
                        ret.AppendChild(El("Amount", Money(Sum(ret, "*[contains(name(),'LineRet')]/Amount"))))
                End Select
                If kind <> "Bill" Then ret.AppendChild(El("ClearedStatus", "NotCleared"))
            Else
                Dim name = Txt(ret, "Name")
                If kind = "Employee" AndAlso name = "" Then name = String.Join(" ", {Txt(ret, "FirstName"), Txt(ret, "LastName")}.Where(Function(s) s <> ""))
                If name = "" Then Throw New QBError(3120, "Object Name is missing in the " & kind & ".")
                Dim parent = Txt(ret, "ParentRef/FullName")
                Dim full = If(parent = "", name, parent & ":" & name)
                Dim same = If(Entities.Contains(kind), Entities, {kind})
                If same.SelectMany(Function(k) Records(k)).Any(Function(e) String.Equals(Txt(e, "FullName"), full, StringComparison.OrdinalIgnoreCase)) Then
                    Throw New QBError(3100, "The name """ & full & """ of the list element is already in use.")
                End If
                If Txt(ret, "Name") = "" Then ret.AppendChild(El("Name", name))
                ret.AppendChild(El("FullName", full))
                ret.AppendChild(El("IsActive", "true"))
                ret.AppendChild(El("Sublevel", If(parent = "", 0, full.Split(":"c).Length - 1).ToString()))
            End If
            _doc.DocumentElement.AppendChild(ret)
            Return ret
        End Function

        Private Function ApplyToBills(pay As XmlElement) As Decimal
            Dim vendor = Txt(pay, "PayeeEntityRef/ListID")
            If Txt(pay, "CreditCardAccountRef") = "" Then Throw New QBError(3120, "Object CreditCardAccountRef is missing in the BillPaymentCreditCard.")
            Dim total As Decimal = 0
            For Each a As XmlElement In pay.SelectNodes("AppliedToTxnRet")
                Dim billId = Txt(a, "TxnID")
                Dim bill = Records("Bill").FirstOrDefault(Function(b) Txt(b, "TxnID") = billId)
                If bill Is Nothing OrElse Txt(bill, "VendorRef/ListID") <> vendor Then Throw New QBError(3140, "There is an invalid reference to QuickBooks Bill """ & billId & """ in the BillPaymentCreditCard.")
                Dim amt = Decimal.Parse(Txt(a, "PaymentAmount"), CultureInfo.InvariantCulture)
                Dim open = Decimal.Parse(Txt(bill, "OpenAmount"), CultureInfo.InvariantCulture)
                If amt <= 0 OrElse amt > open Then Throw New QBError(3175, "The payment amount " & Money(amt) & " is more than the open amount " & Money(open) & " of bill " & billId & ".")
                bill.SelectSingleNode("OpenAmount").InnerText = Money(open - amt)
                bill.SelectSingleNode("IsPaid").InnerText = If(open = amt, "true", "false")
                bill.SelectSingleNode("EditSequence").InnerText = EditSeq()
                a.AppendChild(El("TxnType", "Bill"))
                total += amt
            Next
            If total = 0 Then Throw New QBError(3120, "Object AppliedToTxnAdd is missing in the BillPaymentCreditCard.")
            Return total
        End Function

        Private Function ClearedStatusMod(body As XmlElement) As XmlElement
            Dim id = Txt(body, "TxnID"), st = Txt(body, "ClearedStatus")
            If Not {"Cleared", "NotCleared", "Pending"}.Contains(st) Then Throw New QBError(3020, "There was an error when converting the ClearedStatus """ & st & """.")
            ' Only charges, credits and credit-card bill payments that hold a ClearedStatus can be
            ' changed here; QuickBooks also allows it on other transactions such as checks and
            ' deposits.
            Dim txn = TxnKinds.SelectMany(Function(k) Records(k)).FirstOrDefault(Function(e) Txt(e, "TxnID") = id)
            If txn Is Nothing OrElse txn.SelectSingleNode("ClearedStatus") Is Nothing Then Throw New QBError(3120, "Object """ & id & """ specified in the request cannot be found.")
            txn.SelectSingleNode("ClearedStatus").InnerText = st
            txn.SelectSingleNode("EditSequence").InnerText = EditSeq()
            Dim ret = _doc.CreateElement("ClearedStatusRet")
            ret.AppendChild(El("TxnID", id))
            ret.AppendChild(El("ClearedStatus", st))
            Return ret
        End Function
    End Class
End Namespace
