Imports System.Xml.Linq

''' <summary>
''' Splits one transaction into lines (amount, account, payee, class, memo) whose total must equal
''' the transaction's amount. Each line goes back as a DEPOSIT element of the row's DEPOSITLIST:
''' Amount (same sign as the transaction), FromAccount, ReceivedFrom, Class, Memo.
''' </summary>
Public Class fmSplit

    ''' <summary>
    ''' The grid edits these rows directly; Total sums them against the amount, and btnOK turns them
    ''' into XML elements.
    ''' </summary>
    Private _Lines As New DataTable("DEPOSIT")
    Private _Amount As Decimal
    ''' <summary>
    ''' Filled only by a successful OK, so it stays Nothing after Cancel or Remove Split.
    ''' </summary>
    Private _Splits As ArrayList
    Private _ClearSplit As Boolean

    Public Sub New()
        InitializeComponent()
        InitializeConfig()
    End Sub

    Private Sub InitializeConfig()
        lblPnl.ForeColor = Color.FromArgb(AppConfig.GFIConfig.SectionLblFontColor)
        lblPnl.BackColor = Color.FromArgb(AppConfig.GFIConfig.SectionLblBGColor)
        ' Line is a hidden key, so Delete finds the data row behind the active grid row.
        Dim key As DataColumn = _Lines.Columns.Add("Line", GetType(Integer))
        ' Rows.Add is given Nothing for Line, and the counter fills in a unique key.
        key.AutoIncrement = True
        _Lines.PrimaryKey = {key}
        _Lines.Columns.Add("Amount", GetType(Decimal)).DefaultValue = 0D
        For Each c As String In {"Account", "Payee", "Class", "Memo"}
            _Lines.Columns.Add(c).DefaultValue = ""
        Next
        ugSplits.DataSource = _Lines
        With ugSplits.DisplayLayout.Bands(0)
            .Columns("Line").Hidden = True
            .Columns("Account").EditorComponent = ucbAccount
            .Columns("Payee").EditorComponent = ucbPayee
            .Columns("Class").EditorComponent = ucbClass
            .Columns("Memo").Width = 200
        End With
        ' The lists are bound before ShowClasses reads the current settings.
        ResetQBData()
        ShowClasses()
    End Sub

    Private Shared Function LineAmount(r As DataRow) As Decimal
        ' A cleared amount cell holds DBNull and counts as 0, so Total and the OK check never fail
        ' on it.
        Return If(IsDBNull(r("Amount")), 0D, CDec(r("Amount")))
    End Function

    Private Function Total() As Decimal
        Total = 0
        For Each r As DataRow In _Lines.Rows
            Total += LineAmount(r)
        Next
    End Function

#Region "Public Methods"

    ''' <summary>
    ''' Shows a transaction and the split lines already in its TranItems. An imported split is only
    ''' shown: nothing can be saved.
    ''' </summary>
    Public Sub SetDepositInfo(ByVal tranDate As Date, ByVal amount As Decimal, ByVal tranItems As Object, ByVal isReadOnly As Boolean)
        ' The result fields are reset on every call, so one form instance can serve transaction
        ' after transaction.
        _Amount = amount
        _Splits = Nothing
        _ClearSplit = False
        lblInfo.Text = "Date: " & tranDate.ToShortDateString & "     Amount: " & amount.ToString("N2")
        _Lines.Clear()
        Dim items As String = Convert.ToString(tranItems)
        ' Any other text, including the empty string Convert.ToString gives for Nothing, leaves
        ' the grid empty. Amounts are parsed with the invariant culture, matching how btnOK writes
        ' them.
        If items.StartsWith("<DEPOSITLIST>") Then
            For Each el As XElement In XElement.Parse(items).Elements
                _Lines.Rows.Add(Nothing, Decimal.Parse(el.<Amount>.Value, Globalization.CultureInfo.InvariantCulture),
                                el.<FromAccount>.Value, el.<ReceivedFrom>.Value, el.<Class>.Value, el.<Memo>.Value)
            Next
        End If
        ' Cancel stays enabled, so a read-only split can still be closed.
        btnAdd.Enabled = Not isReadOnly
        btnDelete.Enabled = Not isReadOnly
        btnClear.Enabled = Not isReadOnly
        btnOK.Enabled = Not isReadOnly
    End Sub

    ''' <summary>The saved lines (each ToString gives its XML element), or Nothing when none were saved.</summary>
    Public Function GetSplits() As ArrayList
        Return _Splits
    End Function

    Public ReadOnly Property ClearSplit As Boolean
        Get
            Return _ClearSplit
        End Get
    End Property

    Public Sub ShowClasses()
        ugSplits.DisplayLayout.Bands(0).Columns("Class").Hidden = Not CCImportUIProcess.CurrentSettings.ShowClasses
    End Sub

    Public Sub ShowAccountNbr()
        fmAliases.ShowAcctNbr(ucbAccount)
    End Sub

    Public Sub ResetQBData()
        fmAliases.BindLists(ucbAccount, ucbPayee, ucbClass, Nothing)
    End Sub

#End Region

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        ' A new line starts with what is still to be split.
        _Lines.Rows.Add(Nothing, _Amount - Total())
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If ugSplits.ActiveRow IsNot Nothing Then
            ' The hidden Line value locates the data row behind the active grid row.
            _Lines.Rows.Find(ugSplits.ActiveRow.Cells("Line").Value).Delete()
        End If
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If _Lines.Rows.Count = 0 Then
            MsgBox("Please add the split lines, or use Remove Split.", MsgBoxStyle.Information, "Informational")
            Exit Sub
        End If
        ' The comparison is exact, so lines totalling 99.99 against 100.00 are rejected.
        If Total() <> _Amount Then
            MsgBox("The split lines total " & Total().ToString("N2") & ". They must equal the transaction amount of " & _Amount.ToString("N2") & ".", MsgBoxStyle.Information, "Informational")
            Exit Sub
        End If
        Dim splits As New ArrayList
        For Each r As DataRow In _Lines.Rows
            ' Checking inside the loop means one line without an account cancels the whole save,
            ' and _Splits keeps its earlier value.
            If r("Account").ToString.Length = 0 Then
                MsgBox("Every split line needs an account.", MsgBoxStyle.Information, "Informational")
                Exit Sub
            End If
            splits.Add(<DEPOSIT>
                           <Amount><%= LineAmount(r).ToString(Globalization.CultureInfo.InvariantCulture) %></Amount>
                           <FromAccount><%= r("Account").ToString %></FromAccount>
                           <ReceivedFrom><%= r("Payee").ToString %></ReceivedFrom>
                           <Class><%= r("Class").ToString %></Class>
                           <Memo><%= r("Memo").ToString %></Memo>
                       </DEPOSIT>)
        Next
        ' Set only after every line has passed, so a caller never sees a partial list.
        _Splits = splits
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        ' Remove Split also returns OK, with GetSplits left as Nothing, so callers must read
        ' ClearSplit to tell it apart from a save.
        _ClearSplit = True
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
