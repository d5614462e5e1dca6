Imports System.Xml.Linq
Imports System.Globalization
Imports EVRETIX_Frameworks.CommonClasses

''' <summary>
''' Lists the payee's open bills with the amount to apply to each. The checked bills, whose amounts
''' must total the payment, go back as Bill elements for the row's BillList: TxnID, Vendor,
''' BillDate (yyyy-MM-dd) and AMT.
''' </summary>
Public Class fmBill

    ''' <summary>
    ''' Holds one row per bill shown in the grid. TxnID is its primary key, so Rows.Find can check
    ''' whether a bill is already listed.
    ''' </summary>
    Private _Bills As New DataTable("Bill")
    Private _Amount As Decimal
    ''' <summary>
    ''' Holds the text that GetSelectedBills returns. ShowDialog presets it to the row's existing
    ''' Bill elements, and OK replaces it.
    ''' </summary>
    Private _Selected As String = ""

    Public Sub New()
        InitializeComponent()
        InitializeConfig()
    End Sub

    Private Sub InitializeConfig()
        lblPnl.ForeColor = Color.FromArgb(AppConfig.GFIConfig.SectionLblFontColor)
        lblPnl.BackColor = Color.FromArgb(AppConfig.GFIConfig.SectionLblBGColor)
        _Bills.Columns.Add("Apply", GetType(Boolean)).DefaultValue = False
        ' Keying on TxnID lets the open-bill loop skip bills that the row already applies.
        _Bills.PrimaryKey = {_Bills.Columns.Add("TxnID")}
        _Bills.Columns.Add("RefNo")
        _Bills.Columns.Add("BillDate", GetType(Date))
        _Bills.Columns.Add("OpenAmount", GetType(Decimal))
        _Bills.Columns.Add("AmountToApply", GetType(Decimal)).DefaultValue = 0D
        _Bills.Columns.Add("Vendor")
        ugBills.DataSource = _Bills
        ugBills.DisplayLayout.Bands(0).Columns("TxnID").Hidden = True
        ugBills.DisplayLayout.Bands(0).Columns("Vendor").Hidden = True
    End Sub

    ''' <summary>
    ''' Shows the bills already applied to the row (its BillList) checked, then the payee's other
    ''' open bills. Cancel keeps the bills already applied.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal amount As Decimal, ByVal tranDate As Date, ByVal tranItems As Object, ByVal payee As String) As DialogResult
        ' A negative payment is made positive here so it can be compared with the total of
        ' positive applied amounts.
        _Amount = Math.Abs(amount)
        ' The form can be shown more than once, so the result and the grid are reset on each
        ' showing.
        _Selected = ""
        _Bills.Clear()
        lblInfo.Text = "Payee: " & payee & "     Date: " & tranDate.ToShortDateString & "     Amount: " & _Amount.ToString("N2")
        Dim items As String = Convert.ToString(tranItems)
        ' Only a BillList is parsed here; any other TranItems content shows just the payee's open
        ' bills.
        If items.StartsWith("<BillList>") Then
            Dim applied = XElement.Parse(items).Elements
            ' Because the prior bills are stored now, closing with Cancel hands back the same
            ' bills unchanged.
            _Selected = String.Join(vbNewLine, applied)
            For Each el As XElement In applied
                ' Parsing with InvariantCulture matches the format that btnOK writes AMT in, so
                ' the value round-trips on any locale.
                Dim amt As Decimal = Decimal.Parse(el.<AMT>.Value, CultureInfo.InvariantCulture)
                ' An applied bill shows its AMT as both the open amount and the amount to apply.
                ' Its RefNo is left blank.
                _Bills.Rows.Add(True, el.<TxnID>.Value, "", Date.Parse(el.<BillDate>.Value, CultureInfo.InvariantCulture), amt, amt, el.<Vendor>.Value)
            Next
        End If
        For Each b As CommonTables.BillsRow In CCImportUIProcess.Bills
            If b.Vendor = payee AndAlso _Bills.Rows.Find(b.TxnID) Is Nothing Then
                _Bills.Rows.Add(False, b.TxnID, b.RefNo, b.BillDate, b.OpenAmount, b.OpenAmount, b.Vendor)
            End If
        Next
        Return ShowDialog()
    End Function

    ''' <summary>The chosen bills, one XML element a line, or "" for none.</summary>
    Public Function GetSelectedBills() As String
        Return _Selected
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim total As Decimal = 0
        Dim lines As New List(Of XElement)
        For Each r As DataRow In _Bills.Rows
            If r("Apply").Equals(True) Then
                ' An emptied amount cell counts as 0, both in the total and in the written AMT.
                Dim amt As Decimal = If(IsDBNull(r("AmountToApply")), 0D, r("AmountToApply"))
                total += amt
                lines.Add(<Bill>
                              <TxnID><%= r("TxnID") %></TxnID>
                              <Vendor><%= r("Vendor") %></Vendor>
                              <BillDate><%= CDate(r("BillDate")).ToString("yyyy-MM-dd") %></BillDate>
                              <AMT><%= amt.ToString(CultureInfo.InvariantCulture) %></AMT>
                          </Bill>)
            End If
        Next
        ' Checking no bills is accepted and clears the selection. For example, on a payment of
        ' 100, bills of 60 and 30 total 90, so the message shows and the dialog stays open.
        If lines.Count > 0 AndAlso total <> _Amount Then
            MsgBox("The amounts applied total " & total.ToString("N2") & ". They must equal the payment of " & _Amount.ToString("N2") & ".", MsgBoxStyle.Information, "Informational")
            Exit Sub
        End If
        _Selected = String.Join(vbNewLine, lines)
        ' Setting DialogResult closes the modal dialog and returns OK to the caller of ShowDialog.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
