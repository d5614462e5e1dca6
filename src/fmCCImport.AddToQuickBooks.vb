' Sends the checked, not-yet-imported rows of the ugImportTransactions grid to the accounting
' software through CCImportUIProcess, one row at a time. Each row is first validated (an account
' or item is needed, and a billable row needs a customer), and its grid cells are then marked
' Imported or Error. An ImportStatus window shows running attempt, error and import counts, and
' its Cancel result stops the loop between rows. In demo mode, StartUp.GDemoImportNbr caps imports
' per session. AddAlias copies the values of the row under _ugImportTransMouseCell into
' fmAddAlias, and AliasesChanged re-runs the data mapper over ImportTransactions.
Imports System
Imports System.Web
Imports System.Net.Mail
Imports System.Reflection
Imports System.Threading
Imports System.Xml.XPath
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports EVRETIX_Frameworks.CommonClasses.CommonTables
Imports EVRETIX_Frameworks.CommonClasses
Imports System.Windows.Forms
Imports Infragistics.Documents.Excel
Imports AcctSoftFactory
Partial Public Class fmCCImport
    Inherits System.Windows.Forms.Form

#Region "Route Events"

#Region "Import Transactions"

    ''' <summary>
    ''' Handles the import button by walking the grid rows in order. A row whose Action is checked
    ''' and whose Status is not "Imported" becomes a new BankTransactionsRow that is validated and
    ''' then sent. An unchecked row whose Status is "Matched" can instead have its register entries'
    ''' clearing status set when the ClearMatched setting is on. The status window is kept open and
    ''' switched to a Close button at the end.
    ''' </summary>
    Private Sub AddtoRegisterBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddtoQB.Click
        Dim TransactionsRow As BankTransactionsRow
        Dim AttemptNbr As Integer = 0
        Dim ImportNbr As Integer = 0
        Dim ErrNbr As Integer = 0
        Dim ErrorOccurred As Boolean = False
        Dim ErrRow As Boolean = False
        Dim SuccessRow As Boolean = False
        Dim DeleteRow As Boolean = False
        Dim ImportProcessForm As fmProcessing = New fmProcessing()
        Dim warnNoAcct As Boolean = False
        Dim qbView As DataView = New DataView(QBAcctTransactions)
        Dim clearTran As Boolean = False
        'count items and send a warning if appropriate
        Dim warnForMatch As Boolean = True
        Dim dontShowWarnForMatch As Boolean = True
        Dim doNotExit As Boolean = False

        'For the demo limit how many imports they can do
        If (StartUp.GDemoImportNbr >= 5) And StartUp.ShowDemo Then
            ' Blocks the whole click once the session total reaches 5 in demo mode; the total is
            ' updated after the loop below.
            MsgBox("The demo only allows you to import 5 transactions per session." & ControlChars.Cr &
                       ControlChars.Cr & "Please purchase to import unlimited transaction imports per session.", MsgBoxStyle.Information, "Informational")
            Exit Sub
        End If

        ' The counters are still zero when the status form is built; after each row the form's
        ' labels are rewritten from the local counters.
        Dim ImportStatusForm As ImportStatus = New ImportStatus(AttemptNbr, ImportNbr, ErrNbr)
        ImportStatusForm.FormLbl.Text = "Importing Transactions..."
        ImportStatusForm.Activate()
        ImportStatusForm.Show()
        ImportStatusForm.Refresh()
        ImportStatusForm.CloseBtn.Text = "Cancel"
        Application.DoEvents()
        'pause to all user to see windows progress bar briefly.
        System.Threading.Thread.Sleep(1000)
        ' Reconnects once before the loop, so every row in this click uses the same connection.
        CCImportUIProcess.ReconnectToQB(StartUp.GConfigFileID)
        Dim row As UltraGridRow
        'Loop through each Bank transaction and check to see if it has already been added
        'If the transaction has not been added import it
        Dim trIter As RowEnumerator = Me.ugImportTransactions.Rows.GetEnumerator
        While trIter.MoveNext()
            row = trIter.Current
            ' ErrRow is reset for each row, so validation results never carry over from the
            ' previous row.
            ErrRow = False
            If row.Cells("Action").Value And Not row.Cells("Status").Value.Equals("Imported") Then

                AttemptNbr += 1
                ' The new row stays detached from QBAcctTransactions unless the import succeeds,
                ' when AddBankTransactionsRow attaches it.
                TransactionsRow = QBAcctTransactions.NewBankTransactionsRow
                TransactionsRow.Payee = row.Cells("Payee").Value.ToString
                TransactionsRow.Account = row.Cells("Account").Value.ToString
                TransactionsRow.TranType = row.Cells("TranType").Value.ToString
                TransactionsRow.Billable = CBool(row.Cells("Billable").Value.ToString)
                If CCImportUIProcess.CurrentSettings.ShowCustomers Then
                    TransactionsRow.CustomerJob = row.Cells("CustomerJob").Value.ToString
                End If
                If CCImportUIProcess.CurrentSettings.ShowClasses Then
                    ' A DBNull cell becomes an empty string rather than failing in ToString; a
                    ' hidden column also yields an empty string.
                    If Not IsDBNull(row.Cells("TranClass").Value) Then
                        TransactionsRow.TranClass = row.Cells("TranClass").Value.ToString
                    Else
                        TransactionsRow.TranClass = ""
                    End If
                Else
                    TransactionsRow.TranClass = ""
                End If
                ' ShowLocation and ShowItems are compared to the text "True", while ShowCustomers
                ' and ShowClasses are used as Booleans.
                If CCImportUIProcess.CurrentSettings.ShowLocation.Equals("True") Then
                    If Not IsDBNull(row.Cells("Location").Value) Then
                        TransactionsRow.Location = row.Cells("Location").Value.ToString
                    Else
                        TransactionsRow.Location = ""
                    End If
                Else
                    TransactionsRow.Location = ""
                End If
                If CCImportUIProcess.CurrentSettings.ShowItems.Equals("True") Then
                    If Not IsDBNull(row.Cells("ItemRef").Value) Then
                        TransactionsRow.ItemRef = row.Cells("ItemRef").Value.ToString
                    Else
                        TransactionsRow.ItemRef = ""
                    End If
                Else
                    TransactionsRow.ItemRef = ""
                End If
                'If the transaction is already matched ask the user to import the row
                If row.Cells("Status").Value.Equals("Matched") And warnForMatch Then
                    Dim cont = New ContinueDlg()
                    cont.SetText(My.Resources.WarnForMatched, "Don't show this warning again.")
                    ugImportTransactions.ActiveCell = row.Cells(0)
                    ugImportTransactions.Refresh()
                    If cont.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                        ErrorOccurred = True
                        row.ToolTipText = "This transaction is already matched in the register."
                        row.Cells("Message").Value = "This transaction is already matched in the register."
                        row.Appearance.BackColor2 = Color.Salmon
                        row.Cells("Status").Value = "Error"
                        ErrNbr += 1
                        ErrRow = True
                        cont.Dispose()
                        Exit While
                    Else
                        warnForMatch = Not cont.CheckBox.Checked
                    End If
                    cont.Dispose()
                End If

                'check to make sure at least the account is filled in if not a QBO class
                If String.IsNullOrEmpty(TransactionsRow.Account) And String.IsNullOrEmpty(TransactionsRow.ItemRef) Then
                    'unless the user has requested not to be warned, warn them once
                    If My.Settings.DisplayAcctWarn Then

                        ' The hint appears at most once per click. Its "don't show again" choice
                        ' is saved to My.Settings, so it also stays off in later sessions.
                        If Not warnNoAcct Then
                            Dim dlg = New dlgHint()
                            dlg.SetText("Hint - Missing Account", My.Resources.WarnForNoAccount)

                            dlg.ShowDialog()
                            My.Settings.DisplayAcctWarn = Not dlg.DontShowAgain
                            My.Settings.Save()
                            dlg.Dispose()
                            warnNoAcct = True
                        End If
                    End If
                    ' An item reference alone is enough, so the row fails only when both Account
                    ' and ItemRef are empty.
                    ErrorOccurred = True
                    ErrRow = True
                    ErrNbr += 1
                    row.Appearance.BackColor2 = Color.Salmon
                    row.Cells("Status").Value = "Error"
                    row.Appearance.BackGradientStyle = GradientStyle.Vertical
                    row.ToolTipText = "Account is required field."
                    row.Cells("Message").Value = "Account is required field."
                    row.Update()
                Else
                    ' Only the Account cell's colour is cleared here; the row's own BackColor2
                    ' keeps any earlier error colour until a successful import resets it.
                    row.Cells("Account").Appearance.BackColor2 = Nothing
                    row.Appearance.BackGradientStyle = GradientStyle.None
                End If

                ' A row can fail both checks. For example, an empty account on a billable row with
                ' no customer is counted once in ErrNbr, but the message ends as the customer one,
                ' because it is written last.
                If TransactionsRow.Billable And String.IsNullOrEmpty(TransactionsRow.CustomerJob) Then
                    ErrorOccurred = True
                    ' A row already counted for its missing account is not counted twice.
                    If Not ErrRow Then ErrNbr += 1
                    ErrRow = True
                    row.ToolTipText = "Please set the Customer to Bill.  Customer is required for a billable item."
                    row.Cells("Message").Value = "Please set the Customer to Bill.  Customer is required for a billable item."
                    row.Appearance.BackGradientStyle = GradientStyle.Vertical
                    row.Cells("CustomerJob").Appearance.BackColor2 = Color.Salmon
                    row.Cells("Status").Value = "Error"
                End If

                ' Only rows that passed both checks get their remaining fields filled and are
                ' sent; failed rows keep their Error status for the user to correct.
                If Not ErrRow Then
                    TransactionsRow.Memo = row.Cells("Memo").Value.ToString
                    TransactionsRow.Amount = row.Cells("Amount").Value
                    TransactionsRow.RefNo = row.Cells("RefNo").Value.ToString
                    TransactionsRow.TranDate = row.Cells("TranDate").Value
                    TransactionsRow.BankAcct = ucbCCAccts.Text
                    TransactionsRow.TranItems = row.Cells("TranItems").Value
                    TransactionsRow.AutoApply = CCImportUIProcess.CurrentSettings.AutoApplyPayment
                    TransactionsRow.ToBePrinted = row.Cells("ToBePrinted").Value
                    ' The result is read back from TransactionsRow.Status and Message after the
                    ' call, not from a return value.
                    Try
                        'try to add it tothe accounting software
                        CCImportUIProcess.ImportCCTransactions(TransactionsRow, CCImportUIProcess.CurrentSettings.UseVAT)

                        ' This combined "Status:Message" text is temporary and is overwritten with
                        ' "Imported" or "Error" below.
                        row.Cells("Status").Value = TransactionsRow.Status & ":" & TransactionsRow.Message
                        If TransactionsRow.Status = "Imported" Then
                            'once imported set the status to QB, uncheck the action checkbox and
                            'put in the accounting software transaction ID  
                            TransactionsRow.Status = "QB"
                            ' Unchecking Action, together with the "Imported" status set below,
                            ' keeps the row out of any later click's import pass.
                            row.Cells("Action").Value = False
                            ' Adding the row to QBAcctTransactions makes it visible to qbView,
                            ' which the matched-row branch filters for clearing status.
                            QBAcctTransactions.AddBankTransactionsRow(TransactionsRow)
                            ImportNbr += 1
                            CCImportUIProcess.GImportNbr += 1
                            SuccessRow = True
                            ' Disabling the row stops further edits to a transaction that now
                            ' exists in the accounting software.
                            row.Activation = Activation.Disabled
                            row.ToolTipText = ""
                            row.Cells("AcctSoftID").Value = TransactionsRow.TxnID
                            row.Appearance.BackColor2 = Nothing
                            row.Appearance.BackGradientStyle = GradientStyle.None

                            'If you wish to clear status after importing do so here.
                            If Not String.IsNullOrEmpty(TransactionsRow.AcctSoftID) Then
                                ' The clearing status is set only when the import produced an
                                ' AcctSoftID.
                                CCImportUIProcess.SetClearStatus(TransactionsRow.AcctSoftID, CCImportUIProcess.CurrentSettings.CleaingStatus)
                            End If

                            row.Cells("Status").Value = "Imported"
                            StartUp.G_AuditLog.Write("", My.User.Name, 0, My.Computer.Name, DateTime.Now, "Add " & TransactionsRow.TranType, TransactionsRow.Payee & ":" & TransactionsRow.Account & ":" & TransactionsRow.Amount.ToString("c2"), 0, 0, "", "")
                            QBAcctTransactions.AcceptChanges()
                        Else
                            ErrorOccurred = True
                            ErrNbr += 1
                            row.Cells("Status").Value = "Error"
                            row.ToolTipText = TransactionsRow.Message
                            row.Cells("Message").Value = TransactionsRow.Message
                            row.Appearance.BackColor2 = Color.Salmon
                            row.Appearance.BackGradientStyle = GradientStyle.Vertical
                        End If
                    Catch ex As Exception
                        ErrorOccurred = True
                        ErrNbr += 1
                        row.ToolTipText = ex.Message
                        row.Cells("Status").Value = "Error"
                        row.Appearance.BackColor2 = Color.Salmon
                    End Try
                End If
            ElseIf row.Cells("Status").Value.Equals("Matched") And CCImportUIProcess.CurrentSettings.ClearMatched Then
                ' AcctSoftID can hold several comma-separated IDs. For example, "A1,B2" gives two
                ' lookups, and each is cleared only if its register entry is found with
                ' ClearStatus "NotCleared".
                Dim acctSoftIDList = row.Cells("AcctSoftID").Value.ToString.Split(New [Char]() {","c})
                For i = 0 To acctSoftIDList.Length - 1
                    qbView.RowFilter = "AcctSoftID='" & acctSoftIDList(i) & "'"
                    If qbView.Count > 0 AndAlso qbView(0)("ClearStatus").ToString.Equals("NotCleared") Then
                        Logger.log.Info("Set Cleared status: " & acctSoftIDList(i))
                        CCImportUIProcess.SetClearStatus(acctSoftIDList(i), CCImportUIProcess.CurrentSettings.CleaingStatus)
                    End If
                Next
            End If

            ' The labels are refreshed after every row, including skipped ones, so the counts stay
            ' current while the loop runs.
            ImportStatusForm.AttemptLbl.Text = AttemptNbr.ToString
            ImportStatusForm.ErrLbl.Text = ErrNbr.ToString
            ImportStatusForm.ImportLbl.Text = ImportNbr.ToString
            ImportStatusForm.Refresh()

            'For the demo limit how many imports they can do
            Application.DoEvents()
            ' For example, with 3 demo imports earlier in the session, the second import in this
            ' click gives 2 + 3 = 5 > 4, which shows the limit message and stops the loop.
            If (ImportNbr + StartUp.GDemoImportNbr) > 4 And StartUp.ShowDemo Then
                MsgBox("The demo only allows you to import 5 transactions or set clearing status per session." & ControlChars.Cr &
                               ControlChars.Cr & "Please purchase to import unlimited transactions per session.", MsgBoxStyle.Information, "Informational")
                StartUp.GDemoImportNbr = ImportNbr + StartUp.GDemoImportNbr
                Me.ImportNbrLbl.Text = CCImportUIProcess.GImportNbr
                Exit While
            End If
            ' Application.DoEvents above lets a click in the status window be processed, so a
            ' Cancel result is seen here before the next row starts.
            If ImportStatusForm.DialogResult = DialogResult.Cancel Then
                Exit While
            End If

        End While
        ' Adds this click's imports to the session total that the demo check at the start of the
        ' method reads.
        StartUp.GDemoImportNbr = ImportNbr + StartUp.GDemoImportNbr
        Dim RowCount As Integer = Me.ugImportTransactions.Rows.Count
        Dim RowNbr As Integer = 0
        Dim DelRowNbr As Integer = 0
        Dim DelRowCount As Integer = Me.ugImportTransactions.Rows.Count
        ' Commits every grid row's pending edits. If an Update removes a row, the index stays
        ' where it is, so the row that shifts into that position is handled next. The loop still
        ' runs exactly RowCount times.
        Do Until RowNbr = RowCount
            Me.ugImportTransactions.Rows(DelRowNbr).Update()
            If Me.ugImportTransactions.Rows.Count <> DelRowCount Then
                DelRowCount = Me.ugImportTransactions.Rows.Count
            Else
                DelRowNbr = DelRowNbr + 1
            End If
            RowNbr = RowNbr + 1
        Loop

        ImportNbrLbl.Text = CCImportUIProcess.GImportNbr

        ImportStatusForm.FormLbl.Text = "Import Completed"
        ' Clock.gif is loaded from the application directory; if the file is missing, FromFile
        ' throws here after all rows have been processed.
        ImportStatusForm.PicBox_Drawing.Image = System.Drawing.Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "Clock.gif"))
        ImportStatusForm.CloseBtn.Text = "Close"
        ImportStatusForm.CloseBtn.Visible = True
        ' Clears CCImportUIProcess.Bills once the run is over, and then both grids are repainted
        ' to show the new statuses.
        CCImportUIProcess.Bills = Nothing
        ugQBData.Refresh()
        ugImportTransactions.Refresh()
    End Sub
#End Region

#End Region

#Region "Aliases"

    ''' <summary>
    ''' Re-applies the data mapper to ImportTransactions after aliases change, so the rows are
    ''' mapped again under the new aliases.
    ''' </summary>
    Public Sub AliasesChanged()
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        StartUp.GDataMapper.MapTransactions(ImportTransactions)
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub
#Region "Add Alias"
    ''' <summary>
    ''' Holds the grid cell used by AddAlias to find the row to prefill; AddAlias only reads it.
    ''' </summary>
    Private _ugImportTransMouseCell As UltraGridCell

    ''' <summary>
    ''' When a cell is held, that row's Memo, Payee, Account, TranClass and CustomerJob values are
    ''' added to fmAddAlias before the form is shown. With no cell, the form opens without a new
    ''' row.
    ''' </summary>
    Private Sub AddAlias()
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        Try

            If _ugImportTransMouseCell IsNot Nothing Then
                Dim memo As String = _ugImportTransMouseCell.Row.Cells("Memo").Value.ToString
                Dim payee As String = _ugImportTransMouseCell.Row.Cells("Payee").Value.ToString
                Dim account As String = _ugImportTransMouseCell.Row.Cells("Account").Value.ToString
                Dim tClass As String = _ugImportTransMouseCell.Row.Cells("TranClass").Value.ToString
                Dim cust As String = _ugImportTransMouseCell.Row.Cells("CustomerJob").Value.ToString
                fmAddAlias.AddRow(memo, payee, account, tClass, cust)
            End If

            fmAddAlias.Show()
        Catch ex As Exception
            ' Any failure while reading the cells or showing the form is reported to the user and
            ' logged, rather than thrown out of the method.
            MsgBox("There was an error alias add form. Exception: " & ex.Message, MsgBoxStyle.Exclamation, "Error")
            Logger.log.Error("Error displaying alias add window.", ex)

        End Try
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub


#End Region

#End Region

End Class
