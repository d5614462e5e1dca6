Imports System.Globalization
Imports System.Text.RegularExpressions
Imports EVRETIX_Frameworks.CommonClasses
Imports NPOI.SS.UserModel

Namespace BankAccount
    ''' <summary>
    ''' Reads a statement file by its extension (QIF, OFX/QFX/QBO, CSV/ETX, XLS/XLSX) into a transactions
    ''' table: charges negative, payments positive, Status "Unmatched".
    ''' </summary>
    Public Class BankAccountTransactions
        ''' <summary>
        ''' Every reader appends to this one table through AddTran, and GetBankTran_TB hands out
        ''' this field itself.
        ''' </summary>
        Private ReadOnly _tb As New CommonTables.BankTransactionsDataTable
        Private ReadOnly _dateFormat As BankAcctCommon.QIFDateFormat
        ''' <summary>
        ''' Only an OFX file's DTSTART and DTEND set these; otherwise the start and end dates come
        ''' from the transactions.
        ''' </summary>
        Private _start, _end As Date?

        Public ReadOnly Property CreditAmt As Decimal
        Public ReadOnly Property CreditNbr As Integer
        ''' <summary>Total of the charges, negative as the charges are.</summary>
        Public ReadOnly Property DebitAmt As Decimal
        Public ReadOnly Property DebitNbr As Integer

        Public Sub New(acctName As String, fileName As String, importType As CommonStructs.ImportType, dateFormat As BankAcctCommon.QIFDateFormat, csvExcelFormatFile As String, creditCard As Boolean)
            _dateFormat = dateFormat
            Try
                Select Case Path.GetExtension(fileName).ToLowerInvariant
                    Case ".qif" : ReadQif(File.ReadAllLines(fileName))
                    Case ".ofx", ".qfx", ".qbo" : ReadOfx(File.ReadAllText(fileName))
                    Case ".csv", ".etx", ".txt" : ReadRows(ReadDelimited(File.ReadAllLines(fileName)), csvExcelFormatFile)
                    Case ".xls", ".xlsx" : ReadRows(ReadSheet(fileName), csvExcelFormatFile)
                    Case Else : Throw New NotSupportedException("Unknown statement file type: " & Path.GetExtension(fileName))
                End Select
            Catch ex As Exception When Not TypeOf ex Is NotSupportedException
                Throw New InvalidDataException("The file " & Path.GetFileName(fileName) & " could not be read: " & ex.Message, ex)
            End Try
            ' A zero amount falls into the else branch and counts as a credit. Amounts -10, 0 and
            ' 25 give DebitAmt -10 over 1 charge and CreditAmt 25 over 2 rows.
            For Each r As CommonTables.BankTransactionsRow In _tb
                If r.Amount < 0 Then
                    _DebitAmt += r.Amount : _DebitNbr += 1
                Else
                    _CreditAmt += r.Amount : _CreditNbr += 1
                End If
            Next
        End Sub

        Public Function GetBankTran_TB() As CommonTables.BankTransactionsDataTable
            Return _tb
        End Function

        Public Function GetStartDate() As Date
            ' An empty table yields today for both start and end.
            Return If(_start, If(_tb.Count = 0, Date.Today, _tb.AsEnumerable.Min(Function(r) r.TranDate)))
        End Function

        Public Function GetEndDate() As Date
            Return If(_end, If(_tb.Count = 0, Date.Today, _tb.AsEnumerable.Max(Function(r) r.TranDate)))
        End Function

        Private Sub AddTran(d As Date, amt As Decimal, payee As String, memo As String, refNo As String, Optional account As String = "")
            Dim r = _tb.NewBankTransactionsRow
            ' Only the date part is kept. Account is filled only by QIF records that have an L
            ' line.
            r.TranDate = d.Date : r.Amount = amt : r.Payee = payee : r.Memo = memo : r.RefNo = refNo : r.Account = account
            ' The type follows the sign alone, so a zero amount becomes a deposit.
            r.TranType = If(amt < 0, "Check", "Deposit")
            r.Status = "Unmatched"
            _tb.AddBankTransactionsRow(r)
        End Sub

        Private Sub ReadQif(lines() As String)
            Dim use = True, d As Date?, amt As Decimal, payee = "", memo = "", refNo = "", acct = ""
            For Each raw In lines
                Dim l = raw.Trim
                If l = "" Then Continue For
                If l.StartsWith("!Type:", StringComparison.OrdinalIgnoreCase) Then
                    ' Only bank-like sections are read: Bank, CCard, Cash, and Oth A or Oth L with
                    ' or without the space. Any other !Type switches reading off until the next
                    ' matching header.
                    use = Regex.IsMatch(l, "^!Type:(Bank|CCard|Cash|Oth ?[AL])\s*$", RegexOptions.IgnoreCase)
                ElseIf l.StartsWith("!Account", StringComparison.OrdinalIgnoreCase) Then
                    ' An !Account header starts an account list, whose records must not be read as
                    ' transactions.
                    use = False
                End If
                If Not use OrElse l(0) = "!"c Then Continue For
                Dim v = l.Substring(1).Trim
                Select Case l(0)
                    Case "D"c : d = ParseDate(v)
                    ' T and U both carry the amount, and whichever comes later in the record wins.
                    Case "T"c, "U"c : amt = ParseAmount(v)
                    Case "P"c : payee = v
                    Case "M"c : memo = v
                    Case "N"c : refNo = v
                    Case "L"c : acct = v
                    Case "^"c
                        ' A record without a D line is dropped, but its fields are still cleared
                        ' so they cannot leak into the next record. Lines after the last "^" are
                        ' never added.
                        If d.HasValue Then AddTran(d.Value, amt, payee, memo, refNo, acct)
                        d = Nothing : amt = 0 : payee = "" : memo = "" : refNo = "" : acct = ""
                End Select
            Next
        End Sub

        ''' <summary>OFX 1 (SGML, elements unclosed) and OFX 2 (XML) alike.</summary>
        Private Sub ReadOfx(text As String)
            If text.IndexOf("<OFX>", StringComparison.OrdinalIgnoreCase) < 0 Then Throw New InvalidDataException("Not an OFX file: no <OFX> element.")
            ' The lazy, multi-line match takes each transaction up to its own closing tag; a block
            ' without one is not matched.
            For Each m As Match In Regex.Matches(text, "<STMTTRN>(.*?)</STMTTRN>", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
                Dim f = OfxTags(m.Groups(1).Value)
                ' A missing DTPOSTED reads "", so OfxDate throws on Substring and the constructor
                ' rewraps the error. The reference is CHECKNUM, or REFNUM when there is none.
                AddTran(OfxDate(f("DTPOSTED")), ParseAmount(f("TRNAMT")), f("NAME"), f("MEMO"), If(f("CHECKNUM") <> "", f("CHECKNUM"), f("REFNUM")))
            Next
            ' The transaction blocks are removed first, so the period dates come only from
            ' statement-level tags.
            Dim t = OfxTags(Regex.Replace(text, "<STMTTRN>.*?</STMTTRN>", "", RegexOptions.Singleline Or RegexOptions.IgnoreCase))
            If t("DTSTART") <> "" Then _start = OfxDate(t("DTSTART"))
            If t("DTEND") <> "" Then _end = OfxDate(t("DTEND"))
        End Sub

        ''' <summary>First value of each element; a missing one reads "".</summary>
        Private Shared Function OfxTags(s As String) As Dictionary(Of String, String)
            Dim f As New Dictionary(Of String, String)
            For Each tag In {"DTPOSTED", "TRNAMT", "NAME", "MEMO", "CHECKNUM", "REFNUM", "DTSTART", "DTEND"}
                ' The value runs to the next "<" or the line end, so it reads both an unclosed
                ' "<TRNAMT>-12.50" and "<NAME>Shop</NAME>". Only the first occurrence counts.
                Dim m = Regex.Match(s, "<" & tag & ">([^<\r\n]*)", RegexOptions.IgnoreCase)
                f(tag) = Net.WebUtility.HtmlDecode(m.Groups(1).Value).Trim
            Next
            Return f
        End Function

        Private Shared Function OfxDate(s As String) As Date
            ' Only the leading yyyyMMdd is read, and any time or zone after it is dropped. A value
            ' shorter than eight characters throws.
            Return Date.ParseExact(s.Substring(0, 8), "yyyyMMdd", CultureInfo.InvariantCulture)
        End Function

        Private Shared Function ReadDelimited(lines() As String) As List(Of String())
            Dim first = lines.FirstOrDefault(Function(l) l.Trim <> "")
            ' The separator is whichever of comma, tab, semicolon and pipe occurs most in the
            ' first non-blank line. Ties go to the earlier one in this list, and a file of blank
            ' lines gets a comma. For "a;b;c,d", ";" (two) beats "," (one).
            Dim sep = {","c, ControlChars.Tab, ";"c, "|"c}.OrderByDescending(Function(c) If(first, "").Count(Function(x) x = c)).First
            Return lines.Select(Function(l) SplitLine(l, sep)).ToList
        End Function

        Private Shared Function SplitLine(l As String, sep As Char) As String()
            Dim res As New List(Of String), sb As New Text.StringBuilder, q = False
            For i = 0 To l.Length - 1
                Dim c = l(i)
                ' Inside quotes, a doubled quote stands for one literal quote. Other quotes only
                ' toggle quoting and are not kept, and a separator inside quotes stays in the
                ' field: "Smith, J",12 splits into Smith, J and 12.
                If c = """"c AndAlso q AndAlso i + 1 < l.Length AndAlso l(i + 1) = """"c Then
                    sb.Append(c) : i += 1
                ElseIf c = """"c Then
                    q = Not q
                ElseIf c = sep AndAlso Not q Then
                    res.Add(sb.ToString) : sb.Clear()
                Else
                    sb.Append(c)
                End If
            Next
            ' The last field is always added, so an empty line gives one empty field and a
            ' trailing separator gives a trailing empty field.
            res.Add(sb.ToString)
            Return res.ToArray
        End Function

        ''' <summary>The first sheet as text; date cells as yyyy-MM-dd.</summary>
        Private Shared Function ReadSheet(fileName As String) As List(Of String())
            Dim rows As New List(Of String())
            Using fs = File.OpenRead(fileName)
                ' Only the first sheet is read; WorkbookFactory opens both .xls and .xlsx.
                Dim sh = WorkbookFactory.Create(fs).GetSheetAt(0)
                For i = 0 To sh.LastRowNum
                    Dim r = sh.GetRow(i)
                    ' A missing row becomes an empty array rather than being skipped. LastCellNum
                    ' is one past the last cell and -1 for a row with no cells, hence the Max.
                    rows.Add(If(r Is Nothing, {}, Enumerable.Range(0, Math.Max(0, r.LastCellNum)).Select(Function(j) CellText(r.GetCell(j))).ToArray))
                Next
            End Using
            Return rows
        End Function

        Private Shared Function CellText(c As ICell) As String
            If c Is Nothing Then Return ""
            ' A formula cell is read by its cached result, and nothing is recalculated.
            Dim t = If(c.CellType = CellType.Formula, c.CachedFormulaResultType, c.CellType)
            ' Dates are written year first, so ParseDate's four-digit rule reads them as
            ' year-month-day whatever the date setting.
            If t = CellType.Numeric AndAlso DateUtil.IsCellDateFormatted(c) Then Return CDate(c.DateCellValue).ToString("yyyy-MM-dd")
            If t = CellType.Numeric Then Return c.NumericCellValue.ToString(CultureInfo.InvariantCulture)
            ' Boolean, error and blank cells all read as "".
            Return If(t = CellType.String, c.StringCellValue, "")
        End Function

        ''' <summary>Maps the rows of a delimited file or sheet through the format file (empty: the standard one).</summary>
        Private Sub ReadRows(rows As List(Of String()), formatFile As String)
            ' Blank rows are dropped before HeaderRow is applied, so HeaderRow counts non-blank
            ' rows only.
            rows = rows.Where(Function(r) r.Any(Function(x) x.Trim <> "")).ToList
            Dim m As New TranMappings(formatFile)
            Dim hr = CInt(m.Field("HeaderRow"))
            ' With HeaderRow 0, or a HeaderRow beyond the row count, the header is empty and every
            ' column given by name resolves to -1.
            Dim hdr = If(hr > 0 AndAlso rows.Count >= hr, rows(hr - 1), {})
            ' A column setting resolves to a 0-based index. Empty gives -1 (not used), a number n
            ' gives n - 1 ("3" gives 2), and text is looked up in the header, trimmed and
            ' case-insensitive, giving -1 when absent.
            Dim col = Function(n As String) As Integer
                          Dim s = m.Field(n)
                          If s = "" Then Return -1
                          If IsNumeric(s) Then Return CInt(s) - 1
                          Return Array.FindIndex(hdr, Function(h) h.Trim.Equals(s, StringComparison.OrdinalIgnoreCase))
                      End Function
            Dim dc = col("DateCol"), ac = col("AmountCol"), dbc = col("DebitCol"), crc = col("CreditCol")
            Dim desc = col("DescriptionCol"), pc = col("PayeeCol"), rc = col("RefNoCol")
            If dc < 0 OrElse (ac < 0 AndAlso dbc < 0 AndAlso crc < 0) Then Throw New InvalidDataException("The file has no date or amount column of the format """ & m.Field("Description") & """.")
            ' Rows up to and including the header are skipped; Max guards against a negative
            ' HeaderRow.
            For Each r In rows.Skip(Math.Max(hr, 0))
                ' An unused (-1) or out-of-range column reads "" instead of throwing on short
                ' rows.
                Dim v = Function(i As Integer) If(i >= 0 AndAlso i < r.Length, r(i).Trim, "")
                ' Rows with an empty date cell, such as totals lines, are skipped.
                If v(dc) = "" Then Continue For
                ' An amount column wins. Otherwise the amount is credit minus debit by magnitude,
                ' so signs in the file do not matter: debit "12.50" with no credit column gives 0
                ' - 12.50 = -12.50.
                Dim amt = If(ac >= 0, ParseAmount(v(ac)), Math.Abs(ParseAmount(v(crc))) - Math.Abs(ParseAmount(v(dbc))))
                ' The payee falls back to the description column, and the memo is always the
                ' description.
                AddTran(ParseDate(v(dc), m.Field("DateFormat")), amt, If(pc >= 0, v(pc), v(desc)), v(desc), v(rc))
            Next
        End Sub

        ''' <summary>
        ''' A date in the given .NET format, else in the setting's order (a four-digit first part is a year);
        ''' two-digit and "'" years (1/5'24) are read too.
        ''' </summary>
        Private Function ParseDate(s As String, Optional fmt As String = "") As Date
            Dim d As Date
            ' If the explicit format fails, the generic rules below still apply.
            If fmt <> "" AndAlso Date.TryParseExact(s, fmt, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) Then Return d
            Dim p = Regex.Split(s.Replace(" ", ""), "[/\-.']")
            ' Anything other than exactly three all-digit parts, such as text with a month name,
            ' goes to Date.Parse in the current culture, which throws FormatException when it
            ' cannot read it.
            If p.Length <> 3 OrElse Not p.All(Function(x) x <> "" AndAlso x.All(AddressOf Char.IsDigit)) Then
                Return Date.Parse(s, CultureInfo.CurrentCulture)
            End If
            Dim order As String
            Select Case _dateFormat
                Case BankAcctCommon.QIFDateFormat.US : order = "mdy"
                Case BankAcctCommon.QIFDateFormat.UK : order = "dmy"
                Case BankAcctCommon.QIFDateFormat.ZA : order = "ymd"
                Case Else
                    Dim pat = CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern.ToLowerInvariant
                    ' The d, m and y letters are ordered by where they appear in the lowercased
                    ' short date pattern: "m/d/yyyy" gives mdy and "dd.mm.yyyy" gives dmy.
                    order = New String("dmy".OrderBy(Function(c) pat.IndexOf(c)).ToArray)
            End Select
            If p(0).Length = 4 Then order = "ymd"
            Dim y = CInt(p(order.IndexOf("y"c)))
            ' Years below 100 go through the calendar's two-digit-year window.
            If y < 100 Then y = CultureInfo.CurrentCulture.Calendar.ToFourDigitYear(y)
            ' Parts read in the wrong order, such as a month above 12, make the Date constructor
            ' throw ArgumentOutOfRangeException.
            Return New Date(y, CInt(p(order.IndexOf("m"c))), CInt(p(order.IndexOf("d"c))))
        End Function

        ''' <summary>Currency signs and spaces dropped; "-" or "(..)" is negative; the last separator is the
        ''' decimal point unless three digits follow it.</summary>
        Private Shared Function ParseAmount(s As String) As Decimal
            ' The sign is decided before cleaning. A "-" or "(" anywhere makes the amount
            ' negative, so "(12.50)" and "12.50-" both give -12.50.
            Dim neg = s.Contains("-") OrElse s.Contains("(")
            s = Regex.Replace(s, "[^\d.,]", "")
            Dim i = s.LastIndexOfAny({"."c, ","c})
            ' The last dot or comma is the decimal point unless exactly three digits follow it,
            ' and every other separator is removed. "1.234,56" gives 1234.56, "1,234" gives 1234,
            ' "1.5" gives 1.5, and "1.234" gives 1234.
            s = If(i >= 0 AndAlso s.Length - i - 1 <> 3, s.Substring(0, i) & "|" & s.Substring(i + 1), s).Replace(".", "").Replace(",", "").Replace("|", ".")
            ' Text with no digits, such as an empty cell, reads 0.
            Dim v = If(s = "", 0D, Decimal.Parse(s, CultureInfo.InvariantCulture))
            Return If(neg, -v, v)
        End Function
    End Class
End Namespace
