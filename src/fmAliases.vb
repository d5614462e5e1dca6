Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' The aliases of the current configuration in a grid, with the account, payee, class and
''' customer/job lists as drop-downs. Edits are made on a copy and reach the data map on Save.
''' </summary>
Public Class fmAliases

    Private _Aliases As DataTable

    Public Sub New()
        InitializeComponent()
        InitializeConfig()
    End Sub

    Private Sub InitializeConfig()
        lblPnl.ForeColor = Color.FromArgb(AppConfig.GFIConfig.SectionLblFontColor)
        lblPnl.BackColor = Color.FromArgb(AppConfig.GFIConfig.SectionLblBGColor)
        BindLists(ucbAccount, ucbPayee, ucbClass, ucCustomerJob)
        LoadAliases()
    End Sub

    Private Sub LoadAliases()
        _Aliases = StartUp.GDataMapper.DataMap_TB.Copy
        ' RowKey is a hidden key, so Delete finds the data row behind the active grid row.
        Dim key As DataColumn = _Aliases.Columns.Add("RowKey", GetType(Integer))
        For i As Integer = 0 To _Aliases.Rows.Count - 1
            _Aliases.Rows(i)("RowKey") = i
        Next
        key.AutoIncrement = True
        key.AutoIncrementSeed = _Aliases.Rows.Count
        _Aliases.PrimaryKey = {key}
        ugAliases.DataSource = _Aliases
        With ugAliases.DisplayLayout.Bands(0)
            For Each col As UltraGridColumn In .Columns
                col.Hidden = True
            Next
            .Columns("Memo").Hidden = False
            .Columns("Memo").Width = 200
            .Columns("Payee").Hidden = False
            .Columns("Payee").EditorComponent = ucbPayee
            .Columns("Account").Hidden = False
            .Columns("Account").EditorComponent = ucbAccount
            .Columns("TranClass").EditorComponent = ucbClass
            .Columns("CustomerJob").EditorComponent = ucCustomerJob
        End With
        ShowClasses()
        ShowCustomerJobs()
    End Sub

    Private Sub fmAliases_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then LoadAliases()
    End Sub

#Region "Lists"

    ''' <summary>Binds a drop-down to a list by FullName, showing only the named columns.</summary>
    Friend Shared Sub BindList(ucb As UltraCombo, list As DataTable, sort As String, ParamArray shown() As String)
        Dim dv As New DataView(list)
        dv.Sort = sort
        ucb.SetDataBinding(dv, Nothing)
        ucb.ValueMember = "FullName"
        ucb.DisplayMember = "FullName"
        ucb.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        ucb.DisplayLayout.Bands(0).ColHeadersVisible = False
        For Each col As UltraGridColumn In ucb.DisplayLayout.Bands(0).Columns
            col.Hidden = True
        Next
        For Each name As String In shown
            ucb.DisplayLayout.Bands(0).Columns(name).Hidden = False
        Next
    End Sub

    ''' <summary>Binds the account, payee, class and (when given) customer/job drop-downs.</summary>
    Friend Shared Sub BindLists(account As UltraCombo, payee As UltraCombo, tranClass As UltraCombo, customer As UltraCombo)
        BindList(account, CCImportUIProcess.AcctList, "AcctType,FullName", "AccountNumber", "DisplayName", "AcctType")
        ShowAcctNbr(account)
        BindList(payee, CCImportUIProcess.PayeeList, "SortOrder,FullName", "DisplayName", "DataType")
        BindList(tranClass, CCImportUIProcess.ClassList, "FullName", "DisplayName")
        If customer IsNot Nothing Then BindList(customer, CCImportUIProcess.CustomerList, "FullName", "DisplayName")
    End Sub

    Friend Shared Sub ShowAcctNbr(account As UltraCombo)
        account.DisplayLayout.Bands(0).Columns("AccountNumber").Hidden = Not CCImportUIProcess.CurrentSettings.ShowAcctNbr
    End Sub

#End Region

#Region "Public Methods"

    Public Sub ShowClasses()
        ugAliases.DisplayLayout.Bands(0).Columns("TranClass").Hidden = Not CCImportUIProcess.CurrentSettings.ShowClasses
    End Sub

    Public Sub ShowAccountNbr()
        ShowAcctNbr(ucbAccount)
    End Sub

    Public Sub ShowCustomerJobs()
        ugAliases.DisplayLayout.Bands(0).Columns("CustomerJob").Hidden = Not CCImportUIProcess.CurrentSettings.ShowCustomers
    End Sub

    Public Sub ResetQBData()
        BindLists(ucbAccount, ucbPayee, ucbClass, ucCustomerJob)
    End Sub

#End Region

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        ' A new alias matches by "Contains", the column's default.
        _Aliases.Rows.Add(_Aliases.NewRow)
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If ugAliases.ActiveRow IsNot Nothing Then
            _Aliases.Rows.Find(ugAliases.ActiveRow.Cells("RowKey").Value).Delete()
        End If
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        _Aliases.AcceptChanges()
        With StartUp.GDataMapper
            .DataMap_TB.Clear()
            For Each r As DataRow In _Aliases.Rows
                ' A row left without its keyword would match every memo.
                If r("Memo").ToString.Trim.Length > 0 Then .DataMap_TB.ImportRow(r)
            Next
            .SaveDataMap()
        End With
        ' Opened from the account selection, there is no import window to tell yet.
        If Application.OpenForms.OfType(Of fmCCImport).Any Then fmCCImport.AliasesChanged()
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub
End Class
