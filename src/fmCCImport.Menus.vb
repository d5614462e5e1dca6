' Menu and context-menu handlers for the import grid ugImportTransactions: splitting a
' transaction, assigning bills, matching import rows against rows in ugQBData, filtering a combo
' dropdown and exporting the grid to Excel. Most actions work on the row under
' _ugImportTransMouseCell, which is set elsewhere. They show a modal dialog (fmSplit or fmBill)
' and write its result back into the row's TranItems, Account, Payee and TranType cells, then lock
' or unlock those cells. SetMatch adds one to the shared counter GMatchNbr when an Unmatched row
' becomes Matched, ClearMatch subtracts one, and both show the count in MatchedNbrLbl.
' cmImportTransactions_Opening relabels context-menu items each time the menu opens, and
' tsmiSetMatch_Click reads that label to choose between SetMatch and ClearMatch.
Imports AcctSoftBaseClass
Imports log4net
Imports System.Net.Http
Imports EVRETIX_Frameworks.CommonClasses

Partial Public Class fmCCImport
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Handles three cases for the row under the mouse. With no cell it only prompts. An Imported
    ''' row can only be viewed, and only if it was already split. Any other row is split through
    ''' fmSplit, and the result is stored back into the row.
    ''' </summary>
    Private Sub SplitTransaction()
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        Try
            Dim dDeposit As Date
            Dim sAmt As String
            Dim sDepositItems As String
            Dim alNewDeposits As ArrayList
            Dim i As Integer
            Dim sDepositList As String

            If _ugImportTransMouseCell Is Nothing Then
                MessageBox.Show("Please select a transaction to split.")
                Me.TopLevel = True
            Else

                ' An imported row is not re-split. fmSplit opens with True as the last argument,
                ' and nothing is read back from it afterwards.
                If _ugImportTransMouseCell.Row.Cells("Status").Value.Equals("Imported") Then
                    If _ugImportTransMouseCell.Row.Cells("Account").Value.Equals("-split-") Then
                        dDeposit = _ugImportTransMouseCell.Row.Cells("TranDate").Value
                        sAmt = _ugImportTransMouseCell.Row.Cells("Amount").Value
                        sDepositItems = _ugImportTransMouseCell.Row.Cells("TranItems").Value
                        fmSplit.SetDepositInfo(dDeposit, sAmt, sDepositItems, True)
                        fmSplit.ShowDialog()
                    Else
                        MsgBox("Transaction has already been imported without a split.", MsgBoxStyle.Information)
                    End If
                Else

                    dDeposit = _ugImportTransMouseCell.Row.Cells("TranDate").Value
                    sAmt = _ugImportTransMouseCell.Row.Cells("Amount").Value
                    sDepositItems = _ugImportTransMouseCell.Row.Cells("TranItems").Value
                    fmSplit.SetDepositInfo(dDeposit, sAmt, sDepositItems, False)
                    fmSplit.ShowDialog()

                    ' GetSplits returning Nothing means no new split was made, and ClearSplit then
                    ' decides whether an existing split is removed. For example, two splits whose
                    ' ToString values are A and B give "<DEPOSITLIST>A", newline, "B", newline,
                    ' "</DEPOSITLIST>" in TranItems.
                    alNewDeposits = fmSplit.GetSplits
                    Dim sDepositSourceName, sDefaultCategory As String
                    sDepositSourceName = ""
                    sDefaultCategory = ""
                    If Not alNewDeposits Is Nothing Then
                        sDepositList = "<DEPOSITLIST>"
                        For i = 0 To alNewDeposits.Count - 1
                            sDepositList = sDepositList & alNewDeposits.Item(i).ToString & vbNewLine
                        Next
                        sDepositList = sDepositList & "</DEPOSITLIST>"
                        _ugImportTransMouseCell.Row.Cells("TranItems").Value = sDepositList
                        ' The "-split-" marker is the value this method tests to recognise a split
                        ' row, both for imported and for not-yet-imported rows. Locking Account
                        ' keeps the user from replacing the marker with a single account.
                        _ugImportTransMouseCell.Row.Cells("Account").Value = "-split-"
                        _ugImportTransMouseCell.Row.Cells("Account").Activation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

                    ElseIf fmSplit.ClearSplit Then
                        ' Only a row already marked as split is reset. Clearing on an unsplit row
                        ' leaves the account the user chose.
                        If _ugImportTransMouseCell.Row.Cells("Account").Value.Equals("-split-") Then
                            _ugImportTransMouseCell.Row.Cells("TranItems").Value = ""
                            _ugImportTransMouseCell.Row.Cells("Account").Value = ""
                            _ugImportTransMouseCell.Row.Cells("Account").Activation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
                        End If

                    End If
                End If
                ' Returns focus to this form after the modal split dialog closes.
                Me.Focus()
            End If
        Catch ex As Exception
            ' Any failure reading the cells or showing the dialog is reported and logged, and the
            ' row keeps whatever values were already written.
            MsgBox("There was an error displaying split transaction form. Exception: " & ex.Message, MsgBoxStyle.Exclamation, "Error")
            Logger.log.Error("Error split transaction window.", ex)
        End Try

        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Matches the active import row to ugQBData rows by amount. With no selected rows, the active
    ''' ugQBData row must have exactly the same Amount, and its AcctSoftID is copied. With selected
    ''' rows, their Amounts are summed and must equal the import Amount, and their AcctSoftIDs are
    ''' joined with commas.
    ''' </summary>
    Private Sub SetMatch()
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        If ugQBData.Selected.Rows.Count = 0 Then
            If ugQBData.ActiveRow Is Nothing Then
                MessageBox.Show("Please select QuickBooks Transaction(s) to match.", "Missing Required Element", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else

                ' Equality is exact, so 100.00 against 99.99 shows the totals message and changes
                ' nothing.
                If ugQBData.ActiveRow.Cells("Amount").Value = ugImportTransactions.ActiveRow.Cells("Amount").Value Then
                    ugImportTransactions.ActiveRow.Cells("AcctSoftID").Value = ugQBData.ActiveRow.Cells("AcctSoftID").Value
                    ' A row that is already Matched keeps its status and count, even though its
                    ' AcctSoftID has just been overwritten. A Multi-Matched row is already counted.
                    If ugImportTransactions.ActiveRow.Cells("Status").Value = "Unmatched" Or ugImportTransactions.ActiveRow.Cells("Status").Value = "Multi-Matched" Then

                        If ugImportTransactions.ActiveRow.Cells("Status").Value = "Unmatched" Then GMatchNbr = GMatchNbr + 1
                        ugImportTransactions.ActiveRow.Cells("Status").Value = "Matched"
                        ugImportTransactions.ActiveRow.Cells("Action").Value = False
                        MatchedNbrLbl.Text = GMatchNbr.ToString
                    End If
                Else
                    MsgBox("The total of the import transaction must equal the total of all selected QuickBooks Transactions.", MsgBoxStyle.Information)
                End If
            End If

        Else

            ' Example: selected rows of 40.00 and 60.00 against an import Amount of 100.00 give a
            ' total of 100.00, which matches, and AcctSoftID becomes "X,Y" for IDs X and Y.
            Dim dTotal As Decimal = 0.0
            For Each dr As Infragistics.Win.UltraWinGrid.UltraGridRow In ugQBData.Selected.Rows
                dTotal = dTotal + dr.Cells("Amount").Value
            Next
            If dTotal = ugImportTransactions.ActiveRow.Cells("Amount").Value Then
                Dim sAcctSoftIDs As String
                sAcctSoftIDs = ""
                For Each dr As Infragistics.Win.UltraWinGrid.UltraGridRow In ugQBData.Selected.Rows
                    sAcctSoftIDs = sAcctSoftIDs + dr.Cells("AcctSoftID").Value + ","
                Next
                ' Removes the trailing comma. This branch runs only when at least one row is
                ' selected, so the string has at least one character.
                sAcctSoftIDs = sAcctSoftIDs.Substring(0, sAcctSoftIDs.Length - 1)
                ugImportTransactions.ActiveRow.Cells("AcctSoftID").Value = sAcctSoftIDs
                If ugImportTransactions.ActiveRow.Cells("Status").Value = "Unmatched" Or ugImportTransactions.ActiveRow.Cells("Status").Value = "Multi-Matched" Then
                    If ugImportTransactions.ActiveRow.Cells("Status").Value = "Unmatched" Then
                        GMatchNbr = GMatchNbr + 1
                    End If
                    ugImportTransactions.ActiveRow.Cells("Status").Value = "Matched"
                    ' Action is set False on a match and set back to True by ClearMatch.
                    ugImportTransactions.ActiveRow.Cells("Action").Value = False
                    MatchedNbrLbl.Text = GMatchNbr.ToString
                End If
            Else
                MsgBox("The total of the import transaction must equal the total of all selected QuickBooks Transactions.", MsgBoxStyle.Information)
            End If

        End If
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Puts the active import row back to Unmatched with an empty AcctSoftID and subtracts one from
    ''' GMatchNbr without checking the previous Status. It is reached from tsmiSetMatch_Click when
    ''' the context-menu item reads "Clear Match". cmImportTransactions_Opening sets that label only
    ''' for rows whose Status is Matched.
    ''' </summary>
    Private Sub ClearMatch()
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        ugImportTransactions.ActiveRow.Cells("AcctSoftID").Value = ""
        ugImportTransactions.ActiveRow.Cells("Status").Value = "Unmatched"
        ugImportTransactions.ActiveRow.Cells("Action").Value = True
        GMatchNbr = GMatchNbr - 1
        MatchedNbrLbl.Text = GMatchNbr.ToString
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Adjusts context-menu labels for the row under the mouse just before the menu is shown. If no
    ''' cell is under the mouse, both items keep their previous text.
    ''' </summary>
    Private Sub cmImportTransactions_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmImportTransactions.Opening
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        If Not _ugImportTransMouseCell Is Nothing Then
            ' A negative Amount is money going out, so the item offers bills. Zero or positive
            ' offers invoices; for example, -25.00 shows "Assign Bill".
            If _ugImportTransMouseCell.Row.Cells("Amount").Value < 0 Then
                tsmAssignInvBill.Text = "Assign Bill"
                tsmAssignInvBill.ToolTipText = "Assign a bill(s) to transaction (will mark as paid in QuickBooks)"
            Else
                tsmAssignInvBill.Text = "Assign Invoice"
                tsmAssignInvBill.ToolTipText = "Assign an invoice to transaction (will mark invoice as paid in QuickBooks)"
            End If


            ' tsmiSetMatch_Click reads this label, so the menu decides whether a click matches or
            ' clears.
            If _ugImportTransMouseCell.Row.Cells("Status").Value = "Matched" Then
                tsmSetMatch.Text = "Clear Match"
            Else
                tsmSetMatch.Text = "Set Matched"
            End If
        End If
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Forwards to PurchaseNow with entry and exit logging.
    ''' </summary>
    Private Sub PurchaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)


        PurchaseNow()

        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    Private Sub miMatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub msMain_MenuActivate(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim sText As String = ""
    End Sub

    Private Sub tsmiNewFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiNewFile.Click
        SelectNewFile()
    End Sub

    Private Sub tsmiExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiExit.Click

        ' CloseApplication runs first, then Application.Exit closes the forms and ends the message
        ' loop.
        CloseApplication()
        Application.Exit()
    End Sub

    Private Sub tsmiHelpHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiHelpHome.Click
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' Opens the help topic "Home" in the "CCImport" section.
        ShowHelp("CCImport", "Home")

        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    Private Sub tsmiRegInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiRegInfo.Click
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        fmRegInfo.Show()

        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    Private Sub tsmiAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAbout.Click
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        ShowHome()

        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    Private Sub tsmiAuditLog_Click(sender As System.Object, e As System.EventArgs) Handles tsmiAuditLog.Click
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        fmauditlog.Show()
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    Private Sub tsmiAddAlias_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiAddAlias.Click
        AddAlias()
    End Sub

    Private Sub tsmiManageAlaises_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiManageAlaises.Click
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        fmAliases.Show()

        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' The choice is made from tsmSetMatch's text, and both menu items are relabelled before the
    ''' action runs, so they offer the opposite action next. The opening handler recomputes
    ''' tsmSetMatch from Status every time the context menu opens.
    ''' </summary>
    Private Sub tsmiSetMatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSetMatch.Click
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        If tsmSetMatch.Text = "Set Matched" Then
            tsmiSetMatch.Text = "Clear Match"
            tsmSetMatch.Text = "Clear Match"
            SetMatch()
        Else
            tsmiSetMatch.Text = "Set Matched"
            tsmSetMatch.Text = "Set Matched"
            ClearMatch()
        End If
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    Private Sub tsmiReloadQB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiReloadQB.Click
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        ' The processing form is shown modeless so the reload can run while it stays on screen.
        Using fmP As New fmProcessing
            fmP.SetText(GCCImpConfig.ServiceName, "Reading Data...     Please Wait.")
            fmP.Activate()
            fmP.Show()
            ' Refresh paints the processing form before ReloadQBData runs on the UI thread; the
            ' form is closed at End Using, also when the reload fails.
            fmP.Refresh()
            ReloadQBData()
        End Using
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    Private Sub tsmiSetPreferences_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSetPreferences.Click
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        fmPreferences.Show()

        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    Private Sub tsmiAddVendorCust_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiAddVendorCust.Click
        AddVendor()
    End Sub

    Private Sub tsmiSplit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiSplit.Click
        SplitTransaction()
    End Sub

    Private Sub tsmAssignInvBill_Click(sender As Object, e As EventArgs) Handles tsmAssignInvBill.Click
        AssignBill()
    End Sub

    ''' <summary>
    ''' Works like SplitTransaction, but through fmBill. An Imported row is reopened only if bills
    ''' were applied to it. Any other row needs a Payee first. The bills chosen are then stored in
    ''' TranItems, and the row becomes a Bill Payment. With no cell under the mouse, nothing happens
    ''' and no message is shown.
    ''' </summary>
    Private Sub AssignBill()
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        Try
            Dim decAmt As Decimal
            Dim dDeposit As Date
            Dim sDepositItems As String
            Dim sSelectedBills As String


            If Not _ugImportTransMouseCell Is Nothing Then

                If _ugImportTransMouseCell.Row.Cells("Status").Value.Equals("Imported") Then
                    ' "---Bills Applied---" in Account marks a row whose bills were assigned. This
                    ' method sets it and tests it in both branches.
                    If _ugImportTransMouseCell.Row.Cells("Account").Value.Equals("---Bills Applied---") Then
                        decAmt = _ugImportTransMouseCell.Row.Cells("Amount").Value
                        dDeposit = _ugImportTransMouseCell.Row.Cells("TranDate").Value
                        sDepositItems = _ugImportTransMouseCell.Row.Cells("TranItems").Value
                        fmBill.ShowDialog(decAmt, dDeposit, sDepositItems, _ugImportTransMouseCell.Row.Cells("Payee").Value.ToString)
                    Else
                        MsgBox("Transaction has already been imported without applying an bill.", MsgBoxStyle.Information)
                    End If
                Else

                    ' A Payee value whose text is empty, for example a blank cell, stops here,
                    ' because fmBill is given the payee to list bills for.
                    If String.IsNullOrEmpty(_ugImportTransMouseCell.Row.Cells("Payee").Value.ToString) Then
                        MsgBox("Please select a payee before proceeding.", MsgBoxStyle.Information, "Informational")
                    Else
                        decAmt = _ugImportTransMouseCell.Row.Cells("Amount").Value
                        dDeposit = _ugImportTransMouseCell.Row.Cells("TranDate").Value
                        sDepositItems = _ugImportTransMouseCell.Row.Cells("TranItems").Value
                        fmBill.ShowDialog(decAmt, dDeposit, sDepositItems, _ugImportTransMouseCell.Row.Cells("Payee").Value.ToString)
                        Me.TopLevel = True
                        ' An empty or Nothing result means no bills were chosen. That clears an
                        ' earlier assignment only if the row carried the bills marker.
                        sSelectedBills = fmBill.GetSelectedBills
                        Dim SourceName As String
                        Dim DefaultCategory As String
                        Dim invList As ArrayList = Nothing

                        If Not String.IsNullOrEmpty(sSelectedBills) Then
                            _ugImportTransMouseCell.Row.Cells("TranItems").Value = "<BillList>" & vbNewLine & sSelectedBills & vbNewLine & "</BillList>"
                            _ugImportTransMouseCell.Row.Cells("Account").Value = "---Bills Applied---"
                            _ugImportTransMouseCell.Row.Cells("Account").Activation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                            ' fmBill listed bills for this payee, so Payee is locked together with
                            ' Account to keep the row consistent with the chosen bills.
                            _ugImportTransMouseCell.Row.Cells("Payee").Activation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                            _ugImportTransMouseCell.Row.Cells("TranType").Value = "Bill Payment"


                        Else
                            ' Reverts a bill assignment: the marker and items are cleared, both
                            ' cells become editable again and TranType goes back to "Check".
                            If _ugImportTransMouseCell.Row.Cells("Account").Value.Equals("---Bills Applied---") Then
                                _ugImportTransMouseCell.Row.Cells("TranItems").Value = ""
                                _ugImportTransMouseCell.Row.Cells("Account").Value = ""
                                _ugImportTransMouseCell.Row.Cells("Account").Activation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
                                _ugImportTransMouseCell.Row.Cells("Payee").Activation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
                                _ugImportTransMouseCell.Row.Cells("TranType").Value = "Check"

                            End If

                        End If
                    End If
                End If

                ' Restores focus and top-level state after the modal fmBill dialog.
                Me.Focus()
                Me.TopLevel = True


            End If


        Catch ex As Exception
            MsgBox("There was an error displaying invoice form. Exception: " & ex.Message, MsgBoxStyle.Exclamation, "Error")
            Logger.log.Error("Error apply invoice window.", ex)
        End Try

        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    Private Sub ucbItems_FilterRow(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.FilterRowEventArgs) Handles ucbItems.FilterRow
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' _InitComplete guards against filtering while the form is still loading. Before that,
        ' rows keep their default filter state.
        If _InitComplete Then

            'Normally if the user is in the ComboBox portion, then the text in the row
            'is replaced by what the user types. ugImportTransactions.ActiveCell retains
            'what the user typed and we use this to filter the results.
            If Not ugImportTransactions.ActiveCell Is Nothing Then
                ' Case-insensitive substring test. Typing "sup" keeps a FullName of "Office
                ' Supplies" and hides "Rent".
                If e.Row.Cells("FullName").Value.ToString.ToUpper.Contains(ugImportTransactions.ActiveCell.Text.ToUpper) Then
                    e.RowFilteredOut = False
                Else
                    e.RowFilteredOut = True
                End If
            End If
        End If
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Exports ugImportTransactions to a workbook the user names. Cancelling the dialog writes
    ''' nothing.
    ''' </summary>
    Private Sub tsmiExportImport_Click(sender As Object, e As EventArgs) Handles tsmiExportImport.Click
        Dim sdFile As New SaveFileDialog

        sdFile.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
        sdFile.FilterIndex = 1
        sdFile.DefaultExt = ".xlsx"

        Dim bOk As Boolean = False

        Try
            If sdFile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' Excel2007 writes the .xlsx format offered by the dialog. A failure is logged and
                ' shown to the user.
                ugExporter.Export(ugImportTransactions, sdFile.FileName, Infragistics.Documents.Excel.WorkbookFormat.Excel2007)
            End If

        Catch ex As Exception
            Logger.log.Error("Error saving vendors to excel.", ex)
            MsgBox("There was an error exporting the file: " & ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub

    Private Sub ugExporter_ExportEnded(sender As Object, e As Infragistics.Win.UltraWinGrid.ExcelExport.ExportEndedEventArgs) Handles ugExporter.ExportEnded


    End Sub

    ''' <summary>
    ''' Unhides five columns in the layout used for the export, so they are written to the workbook
    ''' even when they are hidden.
    ''' </summary>
    Private Sub ugExporter_ExportedStarted(sender As Object, e As Infragistics.Win.UltraWinGrid.ExcelExport.ExportStartedEventArgs) Handles ugExporter.ExportStarted
        e.Layout.Bands(0).Columns("CustomerJob").Hidden = False
        e.Layout.Bands(0).Columns("Billable").Hidden = False
        e.Layout.Bands(0).Columns("ItemRef").Hidden = False
        e.Layout.Bands(0).Columns("TranClass").Hidden = False
        e.Layout.Bands(0).Columns("Location").Hidden = False
    End Sub

    ''' <summary>
    ''' Main-menu route to the same AssignBill as the context-menu item tsmAssignInvBill.
    ''' </summary>
    Private Sub tsmiAssignBill_Click(sender As Object, e As EventArgs) Handles tsmiAssignBill.Click
        Call AssignBill()
    End Sub

    ''' <summary>
    ''' Main-menu route to PurchaseNow, without the logging done by PurchaseToolStripMenuItem_Click.
    ''' </summary>
    Private Sub tsmiPurchase_Click(sender As Object, e As EventArgs) Handles tsmiPurchase.Click
        Call PurchaseNow()
    End Sub

    Private Sub btnAddtoQB_CursorChanged(sender As Object, e As EventArgs)

    End Sub
End Class
