' Sets up and drives the grids of the credit card import form: the import grid gets dropdown
' editors, header tooltips and an "Import?" checkbox column, and each dropdown hides entries that
' don't match the text in the grid's active cell. A mouse press over an import cell stores that
' cell in _ugImportTransMouseCell and relabels the context menu from the row's Amount and Status.
' The split handler later reads that stored cell, so MouseDown must run before it. _InitComplete
' gates the dropdown filters, CCImportUIProcess.CurrentSettings decides which columns are shown,
' and the form's size is saved on close and restored on load.
Imports EVRETIX_Frameworks.CommonClasses.Logger
Imports EVRETIX_Frameworks.CommonClasses
Imports EVRETIX_Frameworks.ZSIUIUtilities
Imports System.Reflection

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolTip


Partial Public Class fmCCImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Context menu for the import grid; its items are relabelled and shown or hidden in
    ''' ugImportTransactions_MouseDown before it is displayed.
    ''' </summary>
    Friend WithEvents cmImportTransactions As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' Visible only when the clicked row has a negative Amount and the accounting provider supports
    ''' bill payments; kept in step with tsmiAssignBill.
    ''' </summary>
    Friend WithEvents tsmAssignInvBill As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Toggled between "Set Matched" and "Clear Match" by the clicked row's Status, together with
    ''' tsmiSetMatch.
    ''' </summary>
    Friend WithEvents tsmSetMatch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSetMatch As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Ties each lookup column to its dropdown control, so typing in a cell raises that dropdown's
    ''' FilterRow handler below.
    ''' </summary>
    Private Sub ugImportTransactions_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugImportTransactions.InitializeLayout
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)

        ' SuggestAppend lets typed text pick and complete an entry from the bound dropdown, whose
        ' visible rows the FilterRow handlers narrow.
        e.Layout.Bands(0).Columns("Payee").AutoCompleteMode = AutoCompleteMode.SuggestAppend
        e.Layout.Bands(0).Columns("Payee").EditorComponent = ucbPayee

        e.Layout.Bands(0).Columns("Account").AutoCompleteMode = AutoCompleteMode.SuggestAppend
        e.Layout.Bands(0).Columns("Account").EditorComponent = ucbAccounts

        e.Layout.Bands(0).Columns("CustomerJob").AutoCompleteMode = AutoCompleteMode.SuggestAppend
        e.Layout.Bands(0).Columns("CustomerJob").EditorComponent = ucbCustomersJobs

        e.Layout.Bands(0).Columns("TranClass").AutoCompleteMode = AutoCompleteMode.SuggestAppend

        e.Layout.Bands(0).Columns("ItemRef").EditorComponent = ucbItems
        e.Layout.Bands(0).Columns("ItemRef").AutoCompleteMode = AutoCompleteMode.SuggestAppend

        e.Layout.Bands(0).Columns("TranClass").EditorComponent = ucbClass

        ' "c" formats Amount as currency in the current culture; ugQBData_InitializeLayout applies
        ' the same format to the other grid.
        e.Layout.Bands(0).Columns("Amount").Format = "c"

        'Set default tooltips for header columns in the Import Transactions grid
        e.Layout.Bands(0).Columns("Memo").Header.ToolTipText = "Transaction Description"
        e.Layout.Bands(0).Columns("TranClass").Header.ToolTipText = "Transaction Class"
        e.Layout.Bands(0).Columns("TranDate").Header.ToolTipText = "Transaction Date"
        e.Layout.Bands(0).Columns("Amount").Header.ToolTipText = "Transaction Amount"
        e.Layout.Bands(0).Columns("RefNo").Header.ToolTipText = "Check or reference number"
        e.Layout.Bands(0).Columns("TranType").Header.ToolTipText = "Set type of transaction to import"
        e.Layout.Bands(0).Columns("Payee").Header.ToolTipText = "Set payee or customer of transaction"
        e.Layout.Bands(0).Columns("Account").Header.ToolTipText = "Set GL account of transaction (REQUIRED)"
        e.Layout.Bands(0).Columns("CustomerJob").Header.ToolTipText = "Set customer/job for transaction"
        e.Layout.Bands(0).Columns("Billable").Header.ToolTipText = "Set whether transaction is billable (requires customer/job set)"
        ' Lists the Status values the rest of this class compares against: "Imported", "Matched"
        ' and "Multi-Matched".
        e.Layout.Bands(0).Columns("Status").Header.ToolTipText = "Status of the  transaction" + vbCrLf +
                                                                 "    Error - Error occurred during import (put mouse on transaction to see details)" + vbCrLf +
                                                                 "    Imported - Transaction imported into QuickBooks" + vbCrLf +
                                                                 "    Matched - Transaction matches a transaction in QuickBooks (matching is configurable in preferences)" + vbCrLf +
                                                                 "    Multi-Matched - Transaction matches two or more transactions in QuickBooks (verify match and manually correct if needed)" + vbCrLf +
                                                                 "    UnMatched - Transaction ready for import"

        Dim objUltraDropDown As New UltraDropDown
        ' ExtendLastColumn stretches the last visible column so the columns fill the grid's width;
        ' it is set on both grids here.
        ugImportTransactions.DisplayLayout.AutoFitStyle = AutoFitStyle.ExtendLastColumn
        ugQBData.DisplayLayout.AutoFitStyle = AutoFitStyle.ExtendLastColumn

        ' A value typed into these four columns that is not in the dropdown list is reverted and
        ' the cell keeps focus, so only listed entries can be committed; ItemRef is not given this
        ' behaviour.
        e.Layout.Bands(0).Columns("Payee").InvalidValueBehavior = InvalidValueBehavior.RevertValueAndRetainFocus
        e.Layout.Bands(0).Columns("Account").InvalidValueBehavior = InvalidValueBehavior.RevertValueAndRetainFocus
        e.Layout.Bands(0).Columns("TranClass").InvalidValueBehavior = InvalidValueBehavior.RevertValueAndRetainFocus
        e.Layout.Bands(0).Columns("CustomerJob").InvalidValueBehavior = InvalidValueBehavior.RevertValueAndRetainFocus

        'Add the import column to the grid
        If Not e.Layout.Bands(0).Columns.Exists("Action") Then
            ' Action is an unbound column, so its checked state lives in the grid and not in the
            ' data source.
            Dim objColumn As UltraGridColumn = e.Layout.Bands(0).Columns.Add("Action")
            objColumn.Header.Caption = "Import?"
            objColumn.Header.ToolTipText = "Import checked transactions into QuickBooks"
            ' VisiblePosition 0 shows the checkbox as the first column.
            objColumn.Header.VisiblePosition = 0
            objColumn.DataType = GetType(System.Boolean)
            ' New rows start checked; SelectTransactions and UnSelectTransactions later set the
            ' value per row.
            objColumn.DefaultCellValue = True
            objColumn.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
            ' Tabbing through a row skips the checkbox.
            objColumn.TabStop = False
            e.Layout.Bands(0).Columns("Action").Header.CheckBoxAlignment = HeaderCheckBoxAlignment.Center
            ' The header checkbox is synchronized with the rows collection, so it checks or clears
            ' every row at once and reflects the rows' state.
            e.Layout.Bands(0).Columns("Action").Header.CheckBoxSynchronization = HeaderCheckBoxSynchronization.RowsCollection
        End If

        log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Runs for each row of the payee dropdown and hides those whose FullName does not contain the
    ''' active import cell's text, ignoring case; for example, typing "sup" keeps "Office Supplies".
    ''' Nothing is filtered before _InitComplete is set.
    ''' </summary>
    Private Sub ucdPayee_FilterRow(sender As Object, e As Infragistics.Win.UltraWinGrid.FilterRowEventArgs) Handles ucbPayee.FilterRow
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)
        If _InitComplete Then
            ' With no active cell there is nothing to compare, so RowFilteredOut is left
            ' unchanged.
            If ugImportTransactions.ActiveCell Is Nothing Then
            ElseIf e.Row.Cells("FullName").Value.ToString.ToUpper.Contains(ugImportTransactions.ActiveCell.Text.ToUpper) Then
                e.RowFilteredOut = False
            Else
                e.RowFilteredOut = True
            End If
        End If
        log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Same filter as the payee dropdown, but when ShowAcctNbr is on a row also stays visible if
    ''' its AccountNumber contains the typed text; typing "60" keeps an account numbered "6000"
    ''' whose name lacks "60".
    ''' </summary>
    Private Sub ucbAccount_FilterRow(sender As Object, e As Infragistics.Win.UltraWinGrid.FilterRowEventArgs) Handles ucbAccounts.FilterRow
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)
        If _InitComplete Then
            If ugImportTransactions.ActiveCell Is Nothing Then
            ElseIf CCImportUIProcess.CurrentSettings.ShowAcctNbr Then
                If e.Row.Cells("FullName").Value.ToString.ToUpper.Contains(ugImportTransactions.ActiveCell.Text.ToUpper) Or
                    e.Row.Cells("AccountNumber").Value.ToString.ToUpper.Contains(ugImportTransactions.ActiveCell.Text.ToUpper) Then
                    e.RowFilteredOut = False
                Else
                    e.RowFilteredOut = True
                End If
            Else
                If e.Row.Cells("FullName").Value.ToString.ToUpper.Contains(ugImportTransactions.ActiveCell.Text.ToUpper) Then
                    e.RowFilteredOut = False
                Else
                    e.RowFilteredOut = True
                End If
            End If
        End If
        log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Same case-insensitive FullName filter as the payee dropdown, applied to the class list.
    ''' </summary>
    Private Sub ucbClass_FilterRow(sender As Object, e As Infragistics.Win.UltraWinGrid.FilterRowEventArgs) Handles ucbClass.FilterRow
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)
        If _InitComplete Then
            If ugImportTransactions.ActiveCell Is Nothing Then
            ElseIf e.Row.Cells("FullName").Value.ToString.ToUpper.Contains(ugImportTransactions.ActiveCell.Text.ToUpper) Then
                e.RowFilteredOut = False
            Else
                e.RowFilteredOut = True
            End If
        End If
        log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)

    End Sub

    ''' <summary>
    ''' Mirrors the account filter: under ShowAcctNbr the customer/job list is also matched on its
    ''' AccountNumber column.
    ''' </summary>
    Private Sub ucbCustomersJobs_FilterRow(sender As Object, e As Infragistics.Win.UltraWinGrid.FilterRowEventArgs) Handles ucbCustomersJobs.FilterRow
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)
        If _InitComplete Then
            If ugImportTransactions.ActiveCell Is Nothing Then
            ElseIf CCImportUIProcess.CurrentSettings.ShowAcctNbr Then
                If e.Row.Cells("FullName").Value.ToString.ToUpper.Contains(ugImportTransactions.ActiveCell.Text.ToUpper) Or
                    e.Row.Cells("AccountNumber").Value.ToString.ToUpper.Contains(ugImportTransactions.ActiveCell.Text.ToUpper) Then
                    e.RowFilteredOut = False
                Else
                    e.RowFilteredOut = True
                End If
            Else
                If e.Row.Cells("FullName").Value.ToString.ToUpper.Contains(ugImportTransactions.ActiveCell.Text.ToUpper) Then
                    e.RowFilteredOut = False
                Else
                    e.RowFilteredOut = True
                End If
            End If
        End If
        log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Scans every row of ugQBData and selects those whose TxnID equals the given import row's
    ''' AcctSoftID, clearing selection on the others. If several rows match, all are selected and
    ''' the view ends scrolled to the last; if none match, nothing is selected and the view does not
    ''' move.
    ''' </summary>
    Private Sub FindTransaction(iDataGridRow As UltraGridRow)
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)

        Dim objDataGridRowIdx As Integer = -1

        'used clearing all the selected rows under quickbooks transactions
        ugQBData.Selected.Rows.Clear()

        For objRowIndex As Integer = 0 To ugQBData.Rows.Count - 1

            If iDataGridRow.Cells("AcctSoftID").Value.ToString.Equals(ugQBData.Rows(objRowIndex).Cells("TxnID").Value.ToString) Then
                ugQBData.ActiveRow = Nothing
                ugQBData.Rows(objRowIndex).Selected = True
                ' Setting FirstRow of the first scroll region brings the matched row to the top of
                ' the visible area.
                ugQBData.DisplayLayout.RowScrollRegions(0).FirstRow = ugQBData.DisplayLayout.Rows(objRowIndex)
            Else
                ugQBData.Rows(objRowIndex).Selected = False

            End If
        Next

        log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Clears selection row by row across all of ugQBData.
    ''' </summary>
    Private Sub ClearSelections()
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)
        For objRowNbr As Integer = 0 To ugQBData.Rows.Count - 1
            ugQBData.Rows(objRowNbr).Selected = False
        Next
        log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Moves an edited row to the place the current sort requires; without this it would stay where
    ''' it was until the grid is sorted again.
    ''' </summary>
    Private Sub ugQBData_AfterRowUpdate(sender As Object, e As Infragistics.Win.UltraWinGrid.RowEventArgs) Handles ugQBData.AfterRowUpdate
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)
        e.Row.RefreshSortPosition()
        log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Formats Amount as currency, matching the import grid.
    ''' </summary>
    Private Sub ugQBData_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugQBData.InitializeLayout
        e.Layout.Bands(0).Columns("Amount").Format = "c"
    End Sub

#Region "Context Menu"

    ''' <summary>
    ''' Hit-tests the point pressed to find the import cell under the mouse. The cell is stored for
    ''' any mouse button, so the last pressed cell is the target of the menu actions; a press
    ''' outside a cell stores Nothing and no menu is shown.
    ''' </summary>
    Private Sub ugImportTransactions_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ugImportTransactions.MouseDown
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)

        'Get information if popup menu is invoked over a cell.
        Dim uiElement As Infragistics.Win.UIElement
        ' MouseEventArgs coordinates are relative to the grid, which is what ElementFromPoint
        ' expects.
        uiElement = ugImportTransactions.DisplayLayout.UIElement.ElementFromPoint(New Point(e.X, e.Y))
        ' GetContext looks for an UltraGridCell on the element or its parents; a header or empty
        ' area yields Nothing.
        _ugImportTransMouseCell = uiElement.GetContext(GetType(UltraGridCell))

        If Not _ugImportTransMouseCell Is Nothing Then
            'process Assign Bill opportunity and manage menu text
            If _ugImportTransMouseCell.Row.Cells("Amount").Value < 0 And
                    CCImportUIProcess.GAcctSoftProvider.SupportsBillPayments Then
                tsmAssignInvBill.Text = "Assign Bill"
                tsmAssignInvBill.ToolTipText = "Assign a bill(s) to selected transaction (will mark as paid in QuickBooks)"
                tsmAssignInvBill.Visible = True
                tsmiAssignBill.Text = "Assign Bill"
                tsmiAssignBill.ToolTipText = "Assign a bill(s) to selected transaction (will mark as paid in QuickBooks)"
                tsmiAssignBill.Visible = True
            Else
                tsmAssignInvBill.Visible = False
                tsmiAssignBill.Visible = False
            End If

            'Set menu options depending on command availability
            If _ugImportTransMouseCell.Row.Cells("Status").Value = "Matched" Then
                tsmSetMatch.Text = "Clear Match"
                tsmSetMatch.ToolTipText = "Clear the match for the selected import transaction"
                tsmiSetMatch.Text = "Clear Match"
                tsmiSetMatch.ToolTipText = "Clear the match for the selected import transaction"
            Else
                tsmSetMatch.Text = "Set Matched"
                tsmSetMatch.ToolTipText = "Set the selected import transaction to match selected QuickBooks transaction"
                tsmiSetMatch.Text = "Set Match"
                tsmiSetMatch.ToolTipText = "Set the selected import transaction to match selected QuickBooks transaction"
            End If

            ' Labels are updated on every press, but the menu opens only on a right-click, at the
            ' pointer converted to screen coordinates.
            If e.Button = MouseButtons.Right Then
                cmImportTransactions.Show(ugImportTransactions.PointToScreen(New Point(e.X, e.Y)))
            End If
        End If

        log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)
    End Sub
#End Region

#Region "Select Transactions"

    ''' <summary>
    ''' Resets GMatchNbr to zero, then walks every import row: the first branch checks the row for
    ''' import, the second unchecks it and adds one to GMatchNbr, and a row meeting neither keeps
    ''' its Action value. The count is then shown in MatchedNbrLbl.
    ''' </summary>
    Private Sub SelectTransactions()
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)

        Dim objToolTipInfo As UltraToolTipInfo

        CCImportUIProcess.GMatchNbr = 0
        For objRowIdx As Integer = 0 To ugImportTransactions.Rows.Count - 1
            If Not ugImportTransactions.Rows(objRowIdx).Cells("Status").Value Is "Imported" And
                Not ugImportTransactions.Rows(objRowIdx).Cells("Status").Value Is "Matched" And
                    Not ugImportTransactions.Rows(objRowIdx).Cells("Status").Value Is "Multi-Matched" Then
                ugImportTransactions.Rows(objRowIdx).Cells("Action").Value = True
            ElseIf ugImportTransactions.Rows(objRowIdx).Cells("Status").Value Is "Matched" Or
                    ugImportTransactions.Rows(objRowIdx).Cells("Status").Value Is "Multi-Matched" Then
                ugImportTransactions.Rows(objRowIdx).Cells("Action").Value = False
                CCImportUIProcess.GMatchNbr += 1
            End If
        Next
        ' The label shows only the count from this pass because GMatchNbr was reset before the
        ' loop.
        MatchedNbrLbl.Text = CCImportUIProcess.GMatchNbr.ToString

        ' Turns the button into the "Deselect All" toggle; UnSelectTransactions sets it back.
        btnSelectTransactions.Text = "Deselect All"
        objToolTipInfo = uttCCImport.GetUltraToolTip(btnSelectTransactions)
        objToolTipInfo.ToolTipTextFormatted = "Deselect all transactions for import"
        log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Unchecks every row regardless of Status and leaves GMatchNbr and its label untouched, then
    ''' restores the "Select All" caption and tooltip.
    ''' </summary>
    Private Sub UnSelectTransactions()
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)
        Dim objToolTipInfo As UltraToolTipInfo

        For objRowIdx As Integer = 0 To ugImportTransactions.Rows.Count - 1
            ugImportTransactions.Rows(objRowIdx).Cells("Action").Value = False
        Next
        btnSelectTransactions.Text = "Select All"
        objToolTipInfo = uttCCImport.GetUltraToolTip(btnSelectTransactions)
        objToolTipInfo.ToolTipTextFormatted = "Select all transactions unmatched or with errors for import"
        log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)
    End Sub


#End Region


    ''' <summary>
    ''' After a payee is chosen, looks up a prefill account for that payee and writes it into the
    ''' same row's Account cell. An empty lookup result leaves the existing Account unchanged.
    ''' </summary>
    Private Sub ucbPayee_AfterCloseUp(sender As Object, e As EventArgs) Handles ucbPayee.AfterCloseUp
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)
        Dim objAccount As String

        If ugImportTransactions.ActiveCell.Text.Length > 0 Then
            ' Only a Payee cell triggers the prefill.
            If ugImportTransactions.ActiveCell.Column.Key.Equals("Payee") Then
                objAccount = CCImportUIProcess.GetPrefillAccount(ugImportTransactions.ActiveCell.Text)
                If objAccount.Length > 0 Then
                    ugImportTransactions.ActiveCell.Row.Cells("Account").Value = objAccount
                End If
            End If
        End If
        log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Shows or hides TranClass on both grids from the ShowClasses setting. The guard skips the
    ''' work while the import grid has no columns yet, and only the import grid's column count is
    ''' checked.
    ''' </summary>
    Sub ShowClasses()
        'Hide or show class field depending on global classes tracked
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)

        If ugImportTransactions.DisplayLayout.Bands(0).Columns.Count > 0 Then
            If CCImportUIProcess.CurrentSettings.ShowClasses Then
                ugImportTransactions.DisplayLayout.Bands(0).Columns("TranClass").Hidden = False
                ugQBData.DisplayLayout.Bands(0).Columns("TranClass").Hidden = False
            Else
                ugImportTransactions.DisplayLayout.Bands(0).Columns("TranClass").Hidden = True
                ugQBData.DisplayLayout.Bands(0).Columns("TranClass").Hidden = True
            End If
        End If
        log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Shows or hides CustomerJob and Billable on both grids from the ShowCustomers setting, under
    ''' the same column-count guard as ShowClasses.
    ''' </summary>
    Sub ShowCustomers()
        'Hide or show customer fields depending on global customers tracked
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)

        If ugImportTransactions.DisplayLayout.Bands(0).Columns.Count > 0 Then
            If CCImportUIProcess.CurrentSettings.ShowCustomers Then
                ugImportTransactions.DisplayLayout.Bands(0).Columns("CustomerJob").Hidden = False
                ugImportTransactions.DisplayLayout.Bands(0).Columns("Billable").Hidden = False
                ugQBData.DisplayLayout.Bands(0).Columns("CustomerJob").Hidden = False
                ugQBData.DisplayLayout.Bands(0).Columns("Billable").Hidden = False
            Else
                ugImportTransactions.DisplayLayout.Bands(0).Columns("CustomerJob").Hidden = True
                ugImportTransactions.DisplayLayout.Bands(0).Columns("Billable").Hidden = True
                ugQBData.DisplayLayout.Bands(0).Columns("CustomerJob").Hidden = True
                ugQBData.DisplayLayout.Bands(0).Columns("Billable").Hidden = True
            End If
        End If
        log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Toggles the AccountNumber column of the accounts dropdown. The same ShowAcctNbr setting
    ''' makes the account filter search that column, so a visible number can also be typed to find
    ''' an account.
    ''' </summary>
    Sub ShowAccountNbr()
        'Hide or show account nbr depending on global value set in settings
        If ugImportTransactions.DisplayLayout.Bands(0).Columns.Count > 0 Then
            If CCImportUIProcess.CurrentSettings.ShowAcctNbr Then
                ucbAccounts.DisplayLayout.Bands(0).Columns("AccountNumber").Hidden = False
            Else
                ucbAccounts.DisplayLayout.Bands(0).Columns("AccountNumber").Hidden = True
            End If
        End If
    End Sub

#Region "Split Transactions"
    ''' <summary>
    ''' Acts on the cell stored by the last MouseDown. An imported row can only show an existing
    ''' split; any other row opens the editable split dialog and reads the splits back. A returned
    ''' list marks the row as split, while a null list with ClearSplit set undoes an earlier split.
    ''' </summary>
    Private Sub SplitToolStripMenuItem_Click(sender As Object, e As EventArgs)
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)
        Dim objSplitTransactions As ArrayList

        Try

            If _ugImportTransMouseCell IsNot Nothing Then
                If (_ugImportTransMouseCell.Row.Cells("Status").Value).Equals("Imported") Then
                    If (_ugImportTransMouseCell.Row.Cells("Account").Value).Equals("-split-") Then
                        ' The last argument is True here and False for rows not yet imported.
                        fmSplit.SetDepositInfo(_ugImportTransMouseCell.Row.Cells("TranDate").Value,
                                               _ugImportTransMouseCell.Row.Cells("Amount").Value,
                                               _ugImportTransMouseCell.Row.Cells("TranItems").Value,
                                               True)
                        ' Modal; nothing is read back from the dialog for an imported row.
                        fmSplit.ShowDialog()
                    Else
                        MsgBox("Transaction has already been imported without a split.", MsgBoxStyle.Information)
                    End If
                Else
                    fmSplit.SetDepositInfo(_ugImportTransMouseCell.Row.Cells("TranDate").Value,
                                           _ugImportTransMouseCell.Row.Cells("Amount").Value,
                                           _ugImportTransMouseCell.Row.Cells("TranItems").Value,
                                           False)
                    fmSplit.ShowDialog()

                    Dim sDepositList As String

                    ' A null result means no splits were returned; the ClearSplit branch below
                    ' then decides whether to undo a split.
                    objSplitTransactions = fmSplit.GetSplits()
                    sDepositList = ""

                    If objSplitTransactions IsNot Nothing Then
                        Dim objSplitIdx As Integer

                        sDepositList = "<DEPOSITLIST>"
                        For objSplitIdx = 0 To objSplitTransactions.Count - 1
                            ' Each split's text is followed by a line break, so two splits "a" and
                            ' "b" give "<DEPOSITLIST>a" + CRLF + "b" + CRLF + "</DEPOSITLIST>".
                            sDepositList = sDepositList + objSplitTransactions(objSplitIdx).ToString + vbCrLf
                        Next
                        sDepositList = sDepositList + "</DEPOSITLIST>"

                        _ugImportTransMouseCell.Row.Cells("TranItems").Value = sDepositList
                        ' "-split-" marks the row as split; the split handler checks for it on
                        ' imported rows and in the clear branch, and the cell is disabled so it
                        ' can't be edited away.
                        _ugImportTransMouseCell.Row.Cells("Account").Value = "-split-"
                        _ugImportTransMouseCell.Row.Cells("Account").Activation = Infragistics.Win.UltraWinGrid.Activation.Disabled
                        _ugImportTransMouseCell.Row.Cells("TranClass").Value = "-split-"
                        _ugImportTransMouseCell.Row.Cells("TranClass").Activation = Infragistics.Win.UltraWinGrid.Activation.Disabled
                        ' Payee is locked only for positive amounts; a negative split row keeps
                        ' its Payee editable.
                        If _ugImportTransMouseCell.Row.Cells("Amount").Value > 0 Then
                            _ugImportTransMouseCell.Row.Cells("Payee").Value = "-split-"
                            _ugImportTransMouseCell.Row.Cells("Payee").Activation = Infragistics.Win.UltraWinGrid.Activation.Disabled
                        End If
                    ElseIf fmSplit.ClearSplit Then
                        'see if cleared the split transaction value
                        If _ugImportTransMouseCell.Row.Cells("Account").Value.Equals("-split-") Then
                            _ugImportTransMouseCell.Row.Cells("TranItems").Value = ""
                            _ugImportTransMouseCell.Row.Cells("Account").Value = ""
                            _ugImportTransMouseCell.Row.Cells("Account").Activation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
                            _ugImportTransMouseCell.Row.Cells("TranClass").Value = ""
                            _ugImportTransMouseCell.Row.Cells("TranClass").Activation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
                            If _ugImportTransMouseCell.Row.Cells("Amount").Value > 0 Then
                                _ugImportTransMouseCell.Row.Cells("Payee").Value = ""
                                _ugImportTransMouseCell.Row.Cells("Payee").Activation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
                            End If
                        End If
                    End If
                End If
                ' Returns focus to the form after the modal dialog closes.
                Me.Focus()
            End If
        Catch ex As Exception
            MsgBox("There was an error displaying split transaction form. Exception: " & ex.Message, MsgBoxStyle.Exclamation, "Error")
            log.Error("Error split transaction window.", ex)
        End Try

        log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)
    End Sub


#End Region

#Region "Form Sizing Process"

    ''' <summary>
    ''' Saves the size only in the Normal window state, so a maximized or minimized size never
    ''' replaces the last normal size.
    ''' </summary>
    Private Sub fmCCImport_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)

        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.fmCCImportsize = Me.Size
            My.Settings.Save()
        End If

        log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Restores the size saved by FormClosing; before any save, the setting's default value is
    ''' used.
    ''' </summary>
    Private Sub fmCCImport_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)

        Me.Size = My.Settings.fmCCImportsize

        log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)
    End Sub

#End Region

End Class
