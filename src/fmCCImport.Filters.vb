' Partial form code that filters the imported transaction grid and the QB transaction view,
' recomputes the count and amount labels, and handles several menu and button actions.
' FilterTranactions and ClearTransactionFilter both rebuild the counters GMatchNbr, GImportNbr and
' GTransactionNbr, then refresh the labels. Both end by calling SelectTransactions;
' FilterTranactions and ucbCCAccts_RowSelected also call FilterQBTransactions first, so the QB
' view follows the active import row. Most handlers do nothing until _InitComplete is set.
' SelectNewFile clears both transaction tables, and with several config files it reloads settings
' and calls ResetQBData before reopening the account selection form.
Imports Infragistics.Win.UltraWinGrid
Imports EVRETIX_Frameworks.CommonClasses.CommonTables
Imports EVRETIX_Frameworks.CommonClasses
Imports QBClass
Imports AuditLog
Imports System.Reflection
Imports log4net
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports EVRETIX_Frameworks.CommonClasses.CommonFucntions.CommonFunctions


Partial Public Class fmCCImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the payee, account, item, customer/job and class views from the lists
    ''' CCImportUIProcess currently holds, and binds each view to its combo. It is called again
    ''' after a company switch, so it creates new DataViews rather than reusing old ones.
    ''' ValueMember and DisplayMember are set to FullName only for payees, customers/jobs and
    ''' classes.
    ''' </summary>
    Public Sub ResetQBData()
        log.Debug("Enter:" + MethodBase.GetCurrentMethod().Name)

        _dvPayees = New DataView(CCImportUIProcess.PayeeList)
        ' Payees are ordered by SortOrder first, so FullName only orders entries that share a
        ' SortOrder value.
        _dvPayees.Sort = "SortOrder,FullName asc"
        Dim index As Integer = 1
        Dim bsPayee As New BindingSource(_dvPayees, "")
        ucbPayee.SetDataBinding(bsPayee, Nothing)
        ucbPayee.ValueMember = "FullName"
        ucbPayee.DisplayMember = "FullName"

        _dvAccounts = New DataView(CCImportUIProcess.AcctList)
        _dvAccounts.Sort = "AcctType,FullName"
        ucbAccounts.SetDataBinding(_dvAccounts, Nothing)

        _dvItems = New DataView(CCImportUIProcess.ItemList)
        _dvItems.Sort = "FullName"
        ucbItems.SetDataBinding(_dvItems, Nothing)

        _dvCustomerJobs = New DataView(CCImportUIProcess.CustomerList)
        _dvCustomerJobs.Sort = "FullName"
        ucbCustomersJobs.SetDataBinding(_dvCustomerJobs, Nothing)
        ucbCustomersJobs.ValueMember = "FullName"
        ucbCustomersJobs.DisplayMember = "FullName"

        _dvClasses = New DataView(CCImportUIProcess.ClassList)
        _dvClasses.Sort = "FullName"
        ucbClass.SetDataBinding(_dvClasses, Nothing)
        ucbClass.ValueMember = "FullName"
        ucbClass.DisplayMember = "FullName"
        log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Has the same branches as FilterQBTransactions, with one difference: when the import grid has
    ''' no active row, the Exact Match and Transaction Amount cases leave the current RowFilter
    ''' unchanged.
    ''' </summary>
    Private Sub cbMatchFilter_SelectedValueChanged(sender As Object, e As EventArgs)
        log.Debug("Enter:" + MethodBase.GetCurrentMethod().Name)
        If _InitComplete Then
            Select Case ucQBFilter.Text
                Case "None"
                    _dvQBTrans.RowFilter = ""
                Case "Exact Match"
                    If Not ugImportTransactions.ActiveRow Is Nothing Then
                        ' The value is placed between the quotes with no % added, so the like only
                        ' matches the whole ID.
                        _dvQBTrans.RowFilter = "AcctSoftID like '" & ugImportTransactions.ActiveRow.Cells("AcctSoftID").Value.ToString & "'"
                    End If
                Case "Transaction Amount"
                    If Not ugImportTransactions.ActiveRow Is Nothing Then
                        ' Invariant culture makes the amount's decimal separator a period, which
                        ' the DataView expression parser reads on any machine locale.
                        _dvQBTrans.RowFilter = "Amount=" & Convert.ToString(ugImportTransactions.ActiveRow.Cells("Amount").Value, Globalization.CultureInfo.InvariantCulture)
                    End If
                Case Else
                    _dvQBTrans.RowFilter = ""
            End Select
        End If
        log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Sets the configured clearing status on the QB side for every import grid row whose Status is
    ''' Matched, and then reports how many IDs were updated.
    ''' </summary>
    Private Sub btnClearingStatus_Click(sender As Object, e As EventArgs) Handles btnClearingStatus.Click
        log.Debug("Enter:" + MethodBase.GetCurrentMethod().Name)
        Dim AcctSoftIDS() As String

        Dim UpdateCNbr As Integer = 0
        For Each QBRow As UltraGridRow In ugImportTransactions.Rows
            If QBRow.Cells("Status").Value.ToString.Equals("Matched") Then
                ' One AcctSoftID cell can hold several comma-separated IDs, so one grid row can
                ' update more than one transaction.
                AcctSoftIDS = QBRow.Cells("AcctSoftID").Value.ToString.Split(","c)
                For n As Integer = 0 To AcctSoftIDS.Length - 1
                    CCImportUIProcess.SetClearStatus(AcctSoftIDS(n), CurrentSettings.CleaingStatus)
                    ' Both counters grow once per ID, not once per row: a row holding "A1,B2" adds
                    ' 2 to each.
                    GDemoImportNbr += 1
                    UpdateCNbr += 1
                Next
            End If
        Next
        MessageBox.Show(UpdateCNbr.ToString & " transactions had clearing status set.")
        log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name)
    End Sub


    ''' <summary>
    ''' Builds a RowFilter for _dvImportTrans from a date range, comma-separated memo terms and the
    ''' chosen statuses. It then recounts totals, marks the filter as active in the labels,
    ''' refilters the QB view and rebuilds the selection.
    ''' </summary>
    Public Sub FilterTranactions(startdate As Date, enddate As Date, description As String, matched As Boolean, unmatched As Boolean, imported As Boolean, errors As Boolean, multimatch As Boolean)
        log.Info("Enter:" + MethodBase.GetCurrentMethod().Name)

        Dim filter As New ArrayList

        Dim memoFilter As String = ""
        Dim dateFilter As String = ""
        Dim statusfilter As String = ""

        filter.Add("TranDate > '" & startdate.ToShortDateString & "'")
        ' Both ends of the range are inclusive, and each date is written in short date form.
        dateFilter = "TranDate >= '" & startdate.ToShortDateString & "' AND TranDate <= '" & enddate.ToShortDateString & "'"

        Dim memoTerms() As String
        Dim AddAmt As Decimal
        Dim subAmt As Decimal
        Dim CreditNbr As Integer
        Dim DebitNbr As Integer
        ' With description "fuel,cafe", the loop gives " OR  Memo like '%fuel%' OR  Memo like
        ' '%cafe%'". Each term goes through FilterSafeString before it is embedded. An empty
        ' description adds no memo clause.
        If description.Length > 0 Then
            memoTerms = description.Split(","c)
            For n As Integer = 0 To memoTerms.Length - 1
                memoFilter += " OR  Memo like '%" & FilterSafeString(memoTerms(n)) & "%'"
            Next
            ' Substring(5) removes the leading " OR  " (five characters), which gives " AND (Memo
            ' like '%fuel%' OR  Memo like '%cafe%') ".
            memoFilter = " AND (" & memoFilter.Substring(5, memoFilter.Length - 5) & ") "

        End If


        ' Each checked status adds one OR clause, so any mix of the five statuses can be combined.
        statusfilter = ""
        If unmatched Then
            statusfilter += " OR Status like 'Unmatched' "
        End If
        If matched Then
            statusfilter += " OR Status like 'Matched' "
        End If
        If multimatch Then
            statusfilter += " OR Status like 'Multi-Matched' "
        End If
        If imported Then
            statusfilter += " OR Status like 'Imported' "
        End If
        If errors Then
            statusfilter += " OR Status like 'Error' "
        End If
        ' Returning here leaves the previous RowFilter, counters and labels as they were.
        If statusfilter.Length = 0 Then
            MessageBox.Show("None of the transaction statuses were selected.  Please select at least one status.")
            Exit Sub
        End If
        ' Substring(4) removes the first " OR ", so matched alone gives "AND (Status like
        ' 'Matched' ) ".
        statusfilter = "AND (" & statusfilter.Substring(4, statusfilter.Length - 4) & ") "

        _dvImportTrans.RowFilter = dateFilter & memoFilter & statusfilter

        GMatchNbr = 0
        GImportNbr = 0
        ' The transaction count is the number of rows the DataView holds after the new filter is
        ' applied.
        GTransactionNbr = _dvImportTrans.Count()


        AddAmt = 0
        subAmt = 0
        CreditNbr = 0
        DebitNbr = 0
        ' Totals are taken over the rows of the import grid. A positive amount counts as a credit;
        ' zero or a negative amount goes into the debit sum and count.
        For Each importRow As UltraGridRow In ugImportTransactions.Rows
            If importRow.Cells("Amount").Value > 0 Then
                AddAmt += importRow.Cells("Amount").Value
                CreditNbr += 1
            Else
                subAmt += importRow.Cells("Amount").Value
                DebitNbr += 1
            End If

            ' Matched and Multi-Matched both count as matched. Error rows are not counted, but
            ' they get their Message as a tooltip and a salmon vertical gradient.
            If importRow.Cells("Status").Value.Equals("Matched") = True Or importRow.Cells("Status").Value.Equals("Multi-Matched") = True Then
                GMatchNbr += 1
            ElseIf importRow.Cells("Status").Value.Equals("Imported") = True Then
                GImportNbr += 1
            ElseIf importRow.Cells("Status").Value.Equals("Error") = True Then
                importRow.ToolTipText = importRow.Cells("Message").Value
                importRow.Appearance.BackColor2 = Color.Salmon
                importRow.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
            End If
        Next
        MatchedNbrLbl.Text = GMatchNbr
        TransNbrLbl.Text = GTransactionNbr
        ImportNbrLbl.Text = GImportNbr

        lblenddate.Text = enddate.ToShortDateString
        lblstartdate.Text = startdate.ToShortDateString

        Lbl_CA.Text = AddAmt.ToString("C2")
        Lbl_CNbr.Text = CreditNbr.ToString
        Lbl_DA.Text = subAmt.ToString("C2")
        Lbl_DN.Text = DebitNbr.ToString
        ' The bold red "Yes" shows that an import filter is in effect; ClearTransactionFilter sets
        ' it back to a regular black "No".
        lblImportFilter.Text = "Yes"
        lblImportFilter.ForeColor = Color.Red
        lblImportFilter.Font = New Font(lblImportFilter.Font, FontStyle.Bold)

        ' The QB view is refiltered before SelectTransactions runs, so the selection is rebuilt on
        ' the newly filtered data.
        FilterQBTransactions()

        'Build selected/filtered array
        SelectTransactions()
        log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name)
        Exit Sub

    End Sub


    Private Sub btnFilterImport_Click(sender As Object, e As EventArgs) Handles btnFilterImport.Click
        log.Debug("Enter:" + MethodBase.GetCurrentMethod().Name)
        fmFilterTransactions.TopLevel = True
        fmFilterTransactions.Show()
        log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Removes the filters on both views and recomputes the counts, amount totals and the displayed
    ''' date range from every row in _dvImportTrans.
    ''' </summary>
    Public Sub ClearTransactionFilter()
        log.Debug("Enter:" + MethodBase.GetCurrentMethod().Name)
        _dvImportTrans.RowFilter = ""
        _dvQBTrans.RowFilter = ""

        GMatchNbr = 0
        GImportNbr = 0
        GTransactionNbr = _dvImportTrans.Count()

        Dim AddAmt As Decimal
        Dim subAmt As Decimal
        Dim CreditNbr As Integer
        Dim DebitNbr As Integer
        ' These starting values are replaced by the earliest and latest TranDate found. When the
        ' view has no rows, the labels show them as they are.
        Dim lastTranDate As Date = New Date(1900, 1, 1)
        Dim firstTranDate As Date = New Date(2400, 1, 1)

        AddAmt = 0
        subAmt = 0
        CreditNbr = 0
        DebitNbr = 0
        ' Unlike FilterTranactions, this loop reads the DataView rows directly instead of the grid
        ' rows. Error rows get no special styling here.
        For Each dataRow As DataRowView In _dvImportTrans
            If dataRow("Amount") > 0 Then
                AddAmt += dataRow("Amount")
                CreditNbr += 1
            Else
                subAmt += dataRow("Amount")
                DebitNbr += 1
            End If

            If dataRow("Status").Equals("Matched") = True Or dataRow("Status").Equals("Multi-Matched") = True Then
                GMatchNbr += 1
            ElseIf dataRow("Status").Equals("Imported") = True Then
                GImportNbr += 1
            End If
            'Get start and end date for display
            If firstTranDate > dataRow("TranDate") Then
                firstTranDate = dataRow("TranDate")
            End If
            If lastTranDate < dataRow("TranDate") Then
                lastTranDate = dataRow("TranDate")
            End If
        Next
        MatchedNbrLbl.Text = GMatchNbr
        TransNbrLbl.Text = GTransactionNbr
        ImportNbrLbl.Text = GImportNbr

        lblenddate.Text = lastTranDate.ToShortDateString
        lblstartdate.Text = firstTranDate.ToShortDateString

        Lbl_CA.Text = AddAmt.ToString("C2")
        Lbl_CNbr.Text = CreditNbr.ToString
        Lbl_DA.Text = subAmt.ToString("C2")
        Lbl_DN.Text = DebitNbr.ToString
        lblImportFilter.Text = "No"
        lblImportFilter.ForeColor = Color.Black
        lblImportFilter.Font = New Font(lblImportFilter.Font, FontStyle.Regular)

        SelectTransactions()
        log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' ExtendLastColumn stretches the last column of the account dropdown so it fills the remaining
    ''' width.
    ''' </summary>
    Private Sub ucbCCAccts_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles ucbCCAccts.InitializeLayout
        ucbCCAccts.DisplayLayout.AutoFitStyle = AutoFitStyle.ExtendLastColumn
    End Sub

    ''' <summary>
    ''' When a credit card account is picked, it reloads that account's QB transactions for
    ''' QBStartDate to QBEndDate and binds a fresh view, sorted by TranDate, to ugQBData.
    ''' </summary>
    Private Sub ucbCCAccts_RowSelected(sender As Object, e As RowSelectedEventArgs) Handles ucbCCAccts.RowSelected
        log.Debug("Enter:" + MethodBase.GetCurrentMethod().Name)
        If _InitComplete Then
            QBAcctTransactions = CCImportUIProcess.GetQBTransactions(ucbCCAccts.Text, QBStartDate, QBEndDate)
            _dvQBTrans = New DataView(QBAcctTransactions)
            _dvQBTrans.RowFilter = ""
            _dvQBTrans.Sort = "TranDate"
            ugQBData.DataSource = _dvQBTrans

            ' The matched count is rebuilt by asking CheckforQBMatch about each import row against
            ' the newly loaded transactions.
            GMatchNbr = 0
            For Each dataRow As DataRowView In _dvImportTrans
                Dim BTRow As BankTransactionsRow = dataRow.Row
                If CCImportUIProcess.CheckforQBMatch(BTRow, QBAcctTransactions) = True Then
                    GMatchNbr += 1
                End If
            Next

        End If
        ' These steps also run before _InitComplete is set; FilterQBTransactions then makes no
        ' change, but the label and SelectTransactions still do.
        MatchedNbrLbl.Text = GMatchNbr.ToString
        FilterQBTransactions()
        'Build selected/filtered array
        SelectTransactions()
        log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub ucQBFilter_RowSelected(sender As Object, e As RowSelectedEventArgs) Handles ucQBFilter.RowSelected
        log.Debug("Enter:" + MethodBase.GetCurrentMethod().Name)
        If _InitComplete Then
            FilterQBTransactions()
        End If
        log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Applies the filter picked in ucQBFilter to the QB view, using the active import row's
    ''' AcctSoftID or Amount.
    ''' </summary>
    Private Sub FilterQBTransactions()
        log.Debug("Enter:" + MethodBase.GetCurrentMethod().Name)
        If _InitComplete Then
            Select Case ucQBFilter.Text
                Case "None"
                    _dvQBTrans.RowFilter = ""
                Case "Exact Match"
                    If Not ugImportTransactions.ActiveRow Is Nothing Then
                        _dvQBTrans.RowFilter = "AcctSoftID like '" & ugImportTransactions.ActiveRow.Cells("AcctSoftID").Value.ToString & "'"
                    Else
                        ' With no active import row, a fixed literal filter is applied in place of
                        ' an empty one. Exact Match and Transaction Amount both use the same
                        ' literal.
                        _dvQBTrans.RowFilter = "AcctSoftID like '2313212312kjl;j;p'"
                    End If

                Case "Transaction Amount"
                    If Not ugImportTransactions.ActiveRow Is Nothing Then
                        _dvQBTrans.RowFilter = "Amount=" & Convert.ToString(ugImportTransactions.ActiveRow.Cells("Amount").Value, Globalization.CultureInfo.InvariantCulture)
                    Else
                        _dvQBTrans.RowFilter = "AcctSoftID like '2313212312kjl;j;p'"
                    End If

                Case Else
                    _dvQBTrans.RowFilter = ""

            End Select
        End If
        log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Resets the account selection form and clears both transaction tables so that a new import
    ''' file can be chosen.
    ''' </summary>
    Private Sub SelectNewFile()
        log.Debug("Enter:" + MethodBase.GetCurrentMethod().Name)

        GNewFile = True
        fmAccountSel.ImportFileTxt.Text = ""
        fmAccountSel.ucbCCAccts.ValueMember = ""
        fmAccountSel.ucbCCAccts.Text = ""
        fmAccountSel.ucbCCAccts.Value = ""
        fmAccountSel.ucbCCAccts.SelectedRow = Nothing
        fmAccountSel.ucbCCAccts.ResetDisplayMember()
        fmAccountSel.ucbCCAccts.DataSource = CCImportUIProcess.CCAcctList
        fmAccountSel.ucbCCAccts.DisplayMember = "FullName"
        fmAccountSel.ucbCCAccts.ResetDropDownSearchMethod()

        ' The tables are cleared in place, not replaced, so the views built on them stay attached
        ' but hold no rows.
        QBAcctTransactions.Clear()
        ImportTransactions.Clear()
        Me.Hide()
        Me.Hide()

        ' With more than one config file, the current accounting connection is closed and the user
        ' picks a company in a modal dialog.
        If StartUp.GConfigFileNbr > 1 Then
            Dim AcctList As New AccountsDataTable
            CCImportUIProcess.CloseAcctSoftware()
            Dim fm As New fmcompanyselect(StartUp.GDataMapper.DataMapFile_TB)
            fm.ShowDialog()
            ' A GConfigFileID of -1 after the dialog makes the app exit by setting
            ' StartUp.ExitApp.
            If StartUp.GConfigFileID = -1 Then
                StartUp.ExitApp = True
            Else
                CCImportUIProcess.InitializeSettings(StartUp.GConfigFileID)
                ' The review window's lists come from the company now chosen.
                ResetQBData()
                ucbCCAccts.DataSource = CCImportUIProcess.CCAcctList
                AcctList = CCImportUIProcess.GetCCAccts
                fmAccountSel.ucbCCAccts.DataSource = AcctList
                ' When the company has exactly one credit card account, its name is entered in the
                ' combo ahead of time.
                If AcctList.Count = 1 Then
                    fmAccountSel.ucbCCAccts.Text = AcctList.Rows(0)("FullName")
                End If
                fmAccountSel.ucbCCAccts.DisplayMember = "FullName"
                fmAccountSel.Show(Nothing)
                Application.DoEvents()
                fmAccountSel.Activate()
                fmAccountSel.Focus()
                fmAccountSel.TopLevel = True
            End If
        Else
            ' With one config file, the company stays the same, so the selection form is only
            ' cleared and shown again.
            fmAccountSel.Clear()
            fmAccountSel.Show()
            fmAccountSel.TopLevel = True
        End If
        log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name)
    End Sub


    Private Sub tsmSplit_Click(sender As Object, e As EventArgs) Handles tsmSplit.Click
        SplitTransaction()
    End Sub

    Private Sub tsmAddAlias_Click(sender As Object, e As EventArgs) Handles tsmAddAlias.Click
        AddAlias()
    End Sub


    ''' <summary>
    ''' Any exception while the alias form opens is shown to the user and logged, and is not
    ''' rethrown.
    ''' </summary>
    Private Sub tsmEditAlias_Click(sender As Object, e As EventArgs) Handles tsmEditAlias.Click
        log.Debug("Enter:" + MethodBase.GetCurrentMethod().Name)
        Try
            fmAliases.Show()
        Catch ex As Exception
            MsgBox("There was an error alias edit form. Exception: " & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
            log.Error("Error displaying edit alias window.", ex)
        End Try
        log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' The menu item's own text holds the toggle state: "Set Matched" calls SetMatch and changes
    ''' the text to "Clear Match", and any other text calls ClearMatch.
    ''' </summary>
    Private Sub tsmSetMatch_Click(sender As Object, e As EventArgs) Handles tsmSetMatch.Click
        log.Debug("Enter:" + MethodBase.GetCurrentMethod().Name)
        If tsmSetMatch.Text = "Set Matched" Then
            tsmSetMatch.Text = "Clear Match"
            SetMatch()
        Else
            tsmSetMatch.Text = "Set Matched"
            ClearMatch()
        End If
        log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name)
    End Sub


    ''' <summary>
    ''' Opens the add vendor/customer form. When a cell was under the mouse, the form is first
    ''' filled with that row's memo and a type chosen by the sign of the amount.
    ''' </summary>
    Private Sub AddVendor()
        log.Debug("Enter:" + MethodBase.GetCurrentMethod().Name)
        Dim Memo As String
        Dim Amount As Decimal
        Dim Type As String
        Try
            If Not _ugImportTransMouseCell Is Nothing Then
                Memo = _ugImportTransMouseCell.Row.Cells("Memo").Value
                Amount = _ugImportTransMouseCell.Row.Cells("Amount").Value
                'line item name will start with Payee on return
                If Amount > 0 Then
                    ' Only a strictly positive amount gives Customer, so zero and negative amounts
                    ' give Vendor.
                    Type = "Customer"
                Else
                    Type = "Vendor"
                End If
                fmAddVendorCust.SetInfo(Memo, Type)
            End If
            ' The form is shown even when there is no mouse cell; in that case SetInfo is not
            ' called.
            fmAddVendorCust.Show()
        Catch ex As Exception
            MsgBox("There was an error displaying vendor add form. Exception: " & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
            log.Error("Error displaying vendor/customer add window.", ex)
        End Try
        log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name)

    End Sub


End Class
