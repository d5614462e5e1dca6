' Drives the credit-card import screen: it applies configured colors and fills the filter and
' account combos, then loads an import file's transactions beside the QuickBooks account's
' transactions in two grids. InitializeData clears the shared ImportTransactions and
' QBAcctTransactions tables and lets CCImportUIProcess fill them and the file date range. It then
' binds both tables through TranDate-sorted DataViews, marks matches, and shows or hides columns
' from the current settings. _InitComplete stays False until all of that finishes. The select
' button toggles selection according to its caption, and SetAlias stamps payee, account and class
' onto rows whose memo holds every given fragment.
Imports EVRETIX_Frameworks.CommonClasses
Imports EVRETIX_Frameworks.CommonClasses.CommonTables
Imports BankAccount.BankAcctCommon
Imports eZ_Credit_Card_Import.AppConfig
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient
Imports AcctSoft.Common
Imports EVRETIX_Frameworks

Partial Public Class fmCCImport
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_CNbr As System.Windows.Forms.Label
    Friend WithEvents Lbl_CA As System.Windows.Forms.Label
    Friend WithEvents Lbl_DN As System.Windows.Forms.Label
    Friend WithEvents Lbl_DA As System.Windows.Forms.Label
    Friend WithEvents ugQBData As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ugImportTransactions As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents tsLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tpnlQuickBooksAcct As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tbpnlImport As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblImportHeader As System.Windows.Forms.Label
    Friend WithEvents btnSelectTransactions As System.Windows.Forms.Button
    Friend WithEvents ucbAccounts As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents lblImportFilter As System.Windows.Forms.Label
    Friend WithEvents ucQBFilter As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip

#Region "Properties"


    ''' <summary>
    ''' View over ImportTransactions, sorted by TranDate and bound to ugImportTransactions;
    ''' InitializeData builds a new one on each load.
    ''' </summary>
    Private _dvImportTrans As DataView
    ''' <summary>
    ''' View over QBAcctTransactions, sorted by TranDate and bound to ugQBData; InitializeData
    ''' builds a new one on each load.
    ''' </summary>
    Private _dvQBTrans As DataView


#End Region

#Region "Methods"


    ''' <summary>
    ''' Colors come from GFIConfig as ARGB integers; the title joins the service name with the major
    ''' and minor version only, so version 3.2.x gives "&lt;ServiceName&gt; v3.2".
    ''' </summary>
    Private Sub InitializeConfig()
        Me.Text = GCCImpConfig.ServiceName & " v" & My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString

        tsMain.BackColor = Color.FromArgb(AppConfig.GFIConfig.FormLblBGColor)
        tsMain.ForeColor = Color.FromArgb(AppConfig.GFIConfig.FormLblFontColor)
        tsLabel.BackColor = Color.FromArgb(AppConfig.GFIConfig.FormLblBGColor)
        tsLabel.ForeColor = Color.FromArgb(AppConfig.GFIConfig.FormLblFontColor)
        tpnlQuickBooksAcct.BackColor = Color.FromArgb(AppConfig.GFIConfig.SectionLblBGColor)
        tbpnlImport.BackColor = Color.FromArgb(AppConfig.GFIConfig.SectionLblBGColor)
        lblQBAcct.ForeColor = Color.FromArgb(AppConfig.GFIConfig.SectionLblFontColor)
        lblImportHeader.ForeColor = Color.FromArgb(AppConfig.GFIConfig.SectionLblFontColor)

        tsmiAbout.Text = GFIConfig.FIURLLabel

        ' The match filter combo is bound to a one-column table holding three fixed choices, and
        ' "None" is shown at start.
        Dim ComboDT As New DataTable
        ComboDT.Columns.Add("Name")
        ComboDT.Rows.Add("None")
        ComboDT.Rows.Add("Transaction Amount")
        ComboDT.Rows.Add("Exact Match")

        ucQBFilter.DataSource = ComboDT
        ucQBFilter.Text = "None"

        ' The account combo's member, text, value and selection are cleared before binding
        ' CCAcctList, so nothing from an earlier binding stays selected; entries display their
        ' FullName.
        ucbCCAccts.ValueMember = ""
        ucbCCAccts.Text = ""
        ucbCCAccts.Value = ""
        ucbCCAccts.SelectedRow = Nothing
        ucbCCAccts.ResetDisplayMember()
        ucbCCAccts.DataSource = CCImportUIProcess.CCAcctList
        ucbCCAccts.DisplayMember = "FullName"
        ucbCCAccts.ResetDropDownSearchMethod()

        ' The Purchase menu item appears only when demo mode and the PurchaseButton setting are
        ' both true.
        If StartUp.ShowDemo And GCCImpConfig.PurchaseButton Then
            tsmiPurchase.Visible = True
        Else
            tsmiPurchase.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Loads one file against one QuickBooks account and lays out both grids; the account name
    ''' fills both account combos and _BankAccount, and any load failure is passed on to the caller.
    ''' </summary>
    Public Sub InitializeData(ByVal iQIFFileName As String, ByVal iQBAcctName As String, ByVal csvexcelfileformat As String)

        Logger.log.Info("Enter:" & Reflection.MethodInfo.GetCurrentMethod.Name)

        ' _InitComplete is set True only after the grids are fully set up, so it stays False
        ' whenever an exception leaves this method early.
        _InitComplete = False
        GNewFile = False

        lblQBAcct.Text = "Transactions in QuickBooks Account:"

        ucbCCAccts.Text = iQBAcctName
        _BankAccount = iQBAcctName

        lblFileName.Text = iQIFFileName

        ' Each table is created on first use and cleared on later loads, so a second file never
        ' mixes with rows from the first.
        If ImportTransactions Is Nothing Then
            ImportTransactions = New BankTransactionsDataTable
        Else
            ImportTransactions.Clear()
        End If

        If QBAcctTransactions Is Nothing Then
            QBAcctTransactions = New BankTransactionsDataTable
        Else
            QBAcctTransactions.Clear()
        End If

        Try

            ' Fills both tables, and the FileStartDate and FileEndDate values that are logged and
            ' displayed next are read after this call.
            CCImportUIProcess.InitializeBankAcctImport(iQIFFileName, iQBAcctName, ImportTransactions, QBAcctTransactions, FileStartDate, FileEndDate, csvexcelfileformat)
            Logger.log.Info("Got bank information: " & FileStartDate.ToShortDateString & "," & FileEndDate.ToShortDateString & " ImportNbr: " & ImportTransactions.Count & " QBNbr:" & QBAcctTransactions.Count)
            MatchedNbrLbl.Text = CCImportUIProcess.GMatchNbr
            TransNbrLbl.Text = CCImportUIProcess.GTransactionNbr
            ImportNbrLbl.Text = CCImportUIProcess.GImportNbr

            'Set Filter Label Info

            lblenddate.Text = FileEndDate.ToShortDateString
            lblstartdate.Text = FileStartDate.ToShortDateString

            'Set Summary Label Info

            Lbl_CA.Text = CCImportUIProcess.GImportProvider.CreditAmt.ToString("C2")
            Lbl_CNbr.Text = CCImportUIProcess.GImportProvider.CreditNbr
            Lbl_DA.Text = CCImportUIProcess.GImportProvider.DebitAmt.ToString("C2")
            Lbl_DN.Text = CCImportUIProcess.GImportProvider.DebitNbr
            ucbAccounts.Text = iQBAcctName

            ' The QuickBooks window is the file's date range widened by MatchRange days on each
            ' side; Val turns non-numeric text into 0 and Max clamps negatives to 0. For example,
            ' a file spanning 1–31 March with MatchRange "5" gives 24 February to 5 April, while
            ' "-3" leaves the range unchanged.
            QBEndDate = FileEndDate.AddDays(Max(0, Val(CCImportUIProcess.CurrentSettings.MatchRange)))
            QBStartDate = FileStartDate.AddDays(-Max(0, Val(CCImportUIProcess.CurrentSettings.MatchRange)))

            MatchedNbrLbl.Text = CCImportUIProcess.GMatchNbr

            ' The view is sorted by TranDate, and any grid sort is cleared so that the ascending
            ' indicator set next matches the row order.
            _dvQBTrans = New DataView(QBAcctTransactions)
            _dvQBTrans.Sort = "TranDate"

            ugQBData.DataSource = _dvQBTrans
            ugQBData.DisplayLayout.Bands(0).SortedColumns.Clear()
            ugQBData.DisplayLayout.Bands(0).Columns("TranDate").SortIndicator = SortIndicator.Ascending
            '------------------------------------
            _dvImportTrans = New DataView(ImportTransactions)
            _dvImportTrans.Sort = "TranDate"

            ugImportTransactions.DataSource = _dvImportTrans
            ugImportTransactions.DisplayLayout.Bands(0).SortedColumns.Clear()
            ugImportTransactions.DisplayLayout.Bands(0).Columns("TranDate").SortIndicator = SortIndicator.Ascending
            '--------------------------------------------
            ugImportTransactions.DisplayLayout.Bands(0).Columns("EditSequence").Hidden = True
            ugQBData.DisplayLayout.Bands(0).Columns("EditSequence").Hidden = True
            ugImportTransactions.DisplayLayout.Bands(0).Columns("PayeeAcctNbr").Hidden = True
            ugQBData.DisplayLayout.Bands(0).Columns("PayeeAcctNbr").Hidden = True
            ugQBData.DisplayLayout.Bands(0).Columns("Quantity").Hidden = True
            ugImportTransactions.DisplayLayout.Bands(0).Columns("Quantity").Hidden = True
            If ugImportTransactions.DisplayLayout.Bands(0).Columns.Contains("Quantity") Then
                ugImportTransactions.DisplayLayout.Bands(0).Columns("PayeeAcctNbr").Hidden = True
            End If

            If ugQBData.DisplayLayout.Bands(0).Columns.Contains("Quantity") Then
                ugQBData.DisplayLayout.Bands(0).Columns("PayeeAcctNbr").Hidden = True
            End If

            ' Every import row is checked against the QuickBooks table once both grids are bound
            ' and before SetupImportUDG and SelectTransactions run.
            For Each qRow As BankTransactionsRow In ImportTransactions
                CCImportUIProcess.CheckforQBMatch(qRow, QBAcctTransactions)
            Next

            SetupImportUDG()

            SelectTransactions()
            '-------------------------

            If CCImportUIProcess.CurrentSettings.ShowClasses Then
                ugImportTransactions.DisplayLayout.Bands(0).Columns("TranClass").Hidden = False
                ugQBData.DisplayLayout.Bands(0).Columns("TranClass").Hidden = False
            Else
                ugImportTransactions.DisplayLayout.Bands(0).Columns("TranClass").Hidden = True
                ugQBData.DisplayLayout.Bands(0).Columns("TranClass").Hidden = True
            End If

            If CCImportUIProcess.CurrentSettings.ShowLocation.Equals("True") Then
                ugImportTransactions.DisplayLayout.Bands(0).Columns("Location").Hidden = False
                ugQBData.DisplayLayout.Bands(0).Columns("Location").Hidden = False
            Else
                ugImportTransactions.DisplayLayout.Bands(0).Columns("Location").Hidden = True
                ugQBData.DisplayLayout.Bands(0).Columns("Location").Hidden = True
            End If

            If CCImportUIProcess.CurrentSettings.ShowItems.Equals("True") Then
                ugImportTransactions.DisplayLayout.Bands(0).Columns("ItemRef").Hidden = False
                ugQBData.DisplayLayout.Bands(0).Columns("ItemRef").Hidden = False
            Else
                ugImportTransactions.DisplayLayout.Bands(0).Columns("ItemRef").Hidden = True
                ugQBData.DisplayLayout.Bands(0).Columns("ItemRef").Hidden = True
            End If

            ' The Locations value list is added only if the grid does not already have one, so
            ' repeated loads do not add it twice; it is skipped when Locations is Nothing. Each
            ' item uses FullName as both value and text, and the Location column becomes a
            ' validating dropdown with suggest-style autocomplete.
            If Not ugImportTransactions.DisplayLayout.ValueLists.Exists("Locations") And Not CCImportUIProcess.Locations Is Nothing Then
                Dim LocVList As Infragistics.Win.ValueList = ugImportTransactions.DisplayLayout.ValueLists.Add("Locations")
                For Each loc As ComboDisplayRow In CCImportUIProcess.Locations
                    LocVList.ValueListItems.Add(loc.FullName, loc.FullName)
                Next
                ugImportTransactions.DisplayLayout.Bands(0).Columns("Location").ValueList = ugImportTransactions.DisplayLayout.ValueLists("Locations")
                ugImportTransactions.DisplayLayout.Bands(0).Columns("Location").Style = ColumnStyle.DropDownValidate
                ugImportTransactions.DisplayLayout.Bands(0).Columns("Location").AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
            End If

            ' ShowCustomers controls the CustomerJob and Billable columns together in both grids.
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

            ' Adds TranDate as an ascending sort column that is not grouped, so each grid opens
            ' ordered by date.
            ugImportTransactions.DisplayLayout.Bands(0).SortedColumns.Add(ugImportTransactions.DisplayLayout.Bands(0).Columns("TranDate"), False, False)
            ugQBData.DisplayLayout.Bands(0).SortedColumns.Add(ugQBData.DisplayLayout.Bands(0).Columns("TranDate"), False, False)

            _InitComplete = True


            ' Resets the filter indicator to "No" in regular black text, because a fresh load
            ' starts unfiltered.
            lblImportFilter.Text = "No"
            lblImportFilter.ForeColor = Color.Black
            lblImportFilter.Font = New Font(lblImportFilter.Font, FontStyle.Regular)

        Catch blankExc As BankAccount.BankAcctCommon.EmptyFileException

            Throw blankExc

        Catch ex As Exception

            MsgBox("File Import Error" & vbCr & "Reason: " & ex.Message, MsgBoxStyle.Exclamation, "Error Message")
            Throw ex
        End Try


        Logger.log.Debug("Exit:" & Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' The button's caption picks the action: when it reads "Deselect All" the rows are unselected,
    ''' and any other caption selects them.
    ''' </summary>
    Private Sub SelectBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectTransactions.Click
        Logger.log.Debug("Enter:" & Reflection.MethodInfo.GetCurrentMethod.Name)

        If btnSelectTransactions.Text = "Deselect All" Then
            UnSelectTransactions()
        Else
            SelectTransactions()
        End If

        Logger.log.Debug("Exit:" & Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Closing the form ends the application unless GNewFile is set; in that case only the flag is
    ''' cleared and the application keeps running.
    ''' </summary>
    Private Sub fmCCImport_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Logger.log.Debug("Enter:" & Reflection.MethodInfo.GetCurrentMethod.Name)
        If Not GNewFile Then
            Application.Exit()
        Else
            GNewFile = False
        End If
        Logger.log.Debug("Exit:" & Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub


    ''' <summary>
    ''' For each import row whose memo contains every "%"-separated fragment of iMemo, ignoring
    ''' case, sets Payee, Account and TranClass to the given values. For example, "amazon%mktp"
    ''' matches the memo "AMAZON MKTP US" but not "AMAZON PRIME".
    ''' </summary>
    Public Sub SetAlias(iMemo As String, iPayee As String, iAccount As String, iClass As String)

        'iMemo can have more than one match data space seperated so would need to parse Imemo to see if any match to Search text
        Dim i As Int32
        Dim x As Integer
        Dim xMemo As String

        Dim iMemoArray() As String
        Dim MemoMatch As Boolean

        Dim SepChar As String = "%"

        ' With no rows in the grid there is nothing to stamp.
        If ugImportTransactions.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim colIndex As New ArrayList

        For i = 0 To ugImportTransactions.Rows.Count - 1
            xMemo = Convert.ToString(ugImportTransactions.Rows(i).Cells("Memo").Value)

            ' Both memos are uppercased so that the Contains test below ignores case.
            iMemo = iMemo.ToUpper
            xMemo = xMemo.ToUpper

            iMemoArray = Split(iMemo, SepChar)
            x = 0

            ' A row counts as a match until one fragment is missing, so all fragments must appear,
            ' in any order and anywhere in the memo.
            MemoMatch = True
            Do While x < iMemoArray.Length
                If Not xMemo.Contains(iMemoArray(x)) Then
                    MemoMatch = False
                    Exit Do
                End If
                x = x + 1
            Loop

            ' Rows that do not match keep their existing Payee, Account and TranClass values.
            If MemoMatch Then

                ugImportTransactions.Rows(i).Cells("Payee").Value = iPayee
                ugImportTransactions.Rows(i).Cells("Account").Value = iAccount
                ugImportTransactions.Rows(i).Cells("TranClass").Value = iClass

            End If

        Next


    End Sub
#End Region

End Class
