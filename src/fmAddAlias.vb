''' <summary>
''' Adds one alias: import rows whose memo contains the keyword get its payee, account, class and
''' customer/job.
''' </summary>
Public Class fmAddAlias

    Public Sub New()
        InitializeComponent()
        InitializeConfig()
    End Sub

    Private Sub InitializeConfig()
        lblPnl.ForeColor = Color.FromArgb(AppConfig.GFIConfig.SectionLblFontColor)
        lblPnl.BackColor = Color.FromArgb(AppConfig.GFIConfig.SectionLblBGColor)
        fmAliases.BindLists(ucbAccount, ucbPayee, ucbClass, ucCustomerJob)
    End Sub

    ''' <summary>Prefills the alias from an import row.</summary>
    Public Sub AddRow(ByVal memo As String, ByVal payee As String, ByVal account As String, ByVal tranClass As String, ByVal customer As String)
        tbMemo.Text = memo.Trim
        ucbPayee.Text = payee
        ' A split or bills marker ("-split-", "---Bills Applied---") is no account.
        ucbAccount.Text = If(account.StartsWith("-"), "", account)
        ucbClass.Text = tranClass
        ucCustomerJob.Text = customer
    End Sub

    Private Sub fmAddAlias_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' The settings may have changed while the window was hidden.
        ucbClass.Enabled = CCImportUIProcess.CurrentSettings.ShowClasses
        ucCustomerJob.Enabled = CCImportUIProcess.CurrentSettings.ShowCustomers
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If tbMemo.Text.Trim.Length = 0 Then
            MsgBox("Keyword is required for aliases.")
            Exit Sub
        End If
        ' AddAlias saves the data map and has the import window apply the new alias.
        CCImportUIProcess.AddAlias(tbMemo.Text.Trim, ucbPayee.Text, ucCustomerJob.Text, ucbAccount.Text, ucbClass.Text)
        Me.Hide()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Hide()
    End Sub
End Class
