' Lets the user pick an import file and a bank account, then hands both to fmCCImport for review.
' The constructor applies shared AppConfig settings to the window and may drop the purchase-button
' column. Choosing a spreadsheet, CSV or .etx file opens GettingStarted_XLS_CVS, and the format
' picked there is kept in csvExcelFileFormat until ReviewBtn_Click sends it on. The account combo
' box is filled from CCImportUIProcess.CCAcctList by ResetQBData, narrowed by the FilterRow
' handler as the user types, and checked against that list when it loses focus.
Option Explicit On
Option Strict On

Imports System.IO
Imports BankAccount
Imports EVRETIX_Frameworks.CommonClasses

Partial Public Class fmAccountSel

    Private Shared GGettingQBData As Boolean
    Private Shared GProcessingDlg As fmProcessing
    ''' <summary>
    ''' Format picked for spreadsheet-like files; empty for other extensions. Passed to
    ''' fmCCImport.InitializeData.
    ''' </summary>
    Private csvExcelFileFormat As String
    Public GIsDemo As Boolean = False
    Private CB_LoadComplete As Boolean = False


    Public Sub New()
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs after InitializeComponent because it sets colours and text on designer-created
        ' controls such as tsMenu and tblpButtons.
        InitializeConfig()

        ' Add any initialization after the InitializeComponent() call.
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    Private Sub InitializeConfig()
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim fiConfig As AppConfig

        'load form properties
        fiConfig = New AppConfig
        ' Loads the shared configuration first; the AppConfig.GCCImpConfig and AppConfig.GFIConfig
        ' values read below come from this call.
        fiConfig.GetConfiguration()
        Me.Text = AppConfig.GCCImpConfig.ServiceName & " v" & My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString
        tsMenu.BackColor = System.Drawing.Color.FromArgb(AppConfig.GFIConfig.FormLblBGColor)
        tsMenu.ForeColor = System.Drawing.Color.FromArgb(AppConfig.GFIConfig.FormLblFontColor)
        lbFilePnl.ForeColor = System.Drawing.Color.FromArgb(AppConfig.GFIConfig.SectionLblFontColor)
        lblQBAcctPnl.ForeColor = System.Drawing.Color.FromArgb(AppConfig.GFIConfig.SectionLblFontColor)
        tsmAbout.Text = AppConfig.GFIConfig.FIURLLabel

        ' The purchase column stays only when both the demo flag and the configured PurchaseButton
        ' are set; otherwise column 0 is removed.
        If StartUp.ShowDemo And AppConfig.GCCImpConfig.PurchaseButton Then
            'enable purchase button
        Else
            'remove purchase button
            For Each control As Control In Me.tblpButtons.Controls
                If Me.tblpButtons.GetColumn(control) = 0 Then Me.tblpButtons.Controls.Remove(control)
            Next
            ' After column 0's style is removed, each remaining control moves one column left so
            ' the layout has no gap; buttons in columns 1 and 2 end up in 0 and 1.
            tblpButtons.ColumnStyles.RemoveAt(0)
            'move remaining buttons
            For Each control As Control In Me.tblpButtons.Controls
                Dim x = tblpButtons.GetColumn(control)
                Me.tblpButtons.SetColumn(control, x - 1)
            Next
        End If
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Runs after the user accepts a file in OpenImportFileDlg, so FileName is already set here.
    ''' </summary>
    Private Sub OpenImportFileDlg_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenImportFileDlg.FileOk
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ImportFileTxt.Text = OpenImportFileDlg.FileName
        ' Lower-casing the extension lets ".CSV" or ".Xlsx" match the comparisons below.
        Dim testexten As String = IO.Path.GetExtension(OpenImportFileDlg.FileName).ToLower()
        ' Clears any "select a file" error left by an earlier failed Review click.
        If ImportFileTxt.TextLength > 0 Then ImportFileEP.SetError(ImportFileTxt, "")

        If testexten.Equals(".xls") Or testexten.Equals(".csv") Or testexten.Equals(".xlsx") Or testexten.Equals(".etx") Then
            ' Shown modally, so SelectedFormat is read only after the user closes the format
            ' dialog.
            GettingStarted_XLS_CVS.ShowDialog()
            csvExcelFileFormat = GettingStarted_XLS_CVS.SelectedFormat
        Else
            ' Any other extension resets the format, so a format from an earlier spreadsheet
            ' choice is not carried over to this file.
            csvExcelFileFormat = ""
        End If
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub ImportBrowseBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportBrowseBtn.Click
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        OpenImportFileDlg.ShowDialog()
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub CancelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' Exits the whole application, not just this form.
        System.Windows.Forms.Application.Exit()
    End Sub

    ''' <summary>
    ''' Checks both inputs, shows a progress dialog while fmCCImport loads the file, and then
    ''' switches to the review form. On failure it closes the progress dialog and shows this form
    ''' again.
    ''' </summary>
    Private Sub ReviewBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReviewBtn.Click
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim ImportProcessingDlg As fmProcessing
        ImportProcessingDlg = New fmProcessing

        Try
            ' Errors are cleared first so only the marks for the current problem remain.
            ImportFileEP.SetError(ImportFileTxt, "")
            ImportFileEP.SetError(ucbCCAccts, "")
            ' When both inputs are empty, one message names both, instead of three separate
            ' messages.
            If ImportFileTxt.TextLength = 0 And ucbCCAccts.Text.Length = 0 Then
                ImportFileEP.SetError(ImportFileTxt, "Please select a File for import.")
                ImportFileEP.SetError(ucbCCAccts, "Please select a QuickBooks Bank Account for import.")
                MsgBox("Please select a Import File and QuickBooks Bank Account for import.", MsgBoxStyle.Exclamation, "Required Data Missing")
                Exit Sub
            ElseIf ImportFileTxt.TextLength = 0 Then
                ImportFileEP.SetError(ImportFileTxt, "Please select a File for import.")
                MsgBox("Please select a File for import.", MsgBoxStyle.Exclamation, "Required Data Missing")
                Exit Sub
            ElseIf ucbCCAccts.Text.Length = 0 Then
                ImportFileEP.SetError(ucbCCAccts, "Please select a QuickBooks Bank Account for import.")
                MsgBox("Please select a QuickBooks Bank Account for import.", MsgBoxStyle.Exclamation, "Required Data Missing")
                Exit Sub
            End If

            'Progress Meter
            ImportProcessingDlg.SetText(AppConfig.GCCImpConfig.ServiceName, "Reading Data...     Please Wait.")
            ImportProcessingDlg.Activate()
            ImportProcessingDlg.Show()
            ' Refresh makes the progress dialog paint before the blocking load call below holds
            ' the UI thread.
            ImportProcessingDlg.Refresh()
            Me.UseWaitCursor = True
            Me.Hide()

            ' There is a wait cursor generated by QBFC
            fmCCImport.InitializeData(ImportFileTxt.Text, CStr(ucbCCAccts.Value), csvExcelFileFormat)

            Me.UseWaitCursor = False
            fmCCImport.Focus()
            ImportProcessingDlg.Close()
            fmCCImport.Show()

            ' The review guide page opens only when the DisplaygsReview user setting is on.
            If My.Settings.DisplaygsReview Then
                webGSImport.SetURL()
                webGSImport.Show()
                webGSImport.Focus()
            End If
            Me.Hide()


        Catch ex As BankAcctCommon.EmptyFileException
            Me.UseWaitCursor = False
            Me.TopLevel = True
            ImportProcessingDlg.Close()
            MsgBox("The file selected does not contain transactions.", MsgBoxStyle.Information)
            Me.Focus()
            Me.Show()
        Catch ex As Exception
            Me.UseWaitCursor = False
            ImportProcessingDlg.Close()
            MsgBox("There was the following error processing your file:  " & ex.Message)
            Me.Show()
        End Try
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub


    Private Sub fmAccountSel_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' Closing this form ends the program through CCImportUIProcess, not just this window.
        CCImportUIProcess.CloseApplication()
    End Sub


    ''' <summary>
    ''' Keeps rows whose FullName contains the typed text, ignoring case; typing "visa" keeps
    ''' "Business Visa". When ShowAcctNbr is set, a match on AccountNumber also keeps the row.
    ''' </summary>
    Private Sub ucbCCAccts_FilterRow(sender As Object, e As Infragistics.Win.UltraWinGrid.FilterRowEventArgs) Handles ucbCCAccts.FilterRow
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        If CCImportUIProcess.CurrentSettings.ShowAcctNbr Then
            If e.Row.Cells("FullName").Value.ToString.ToUpper.Contains(ucbCCAccts.Text.ToUpper) Or _
                e.Row.Cells("AccountNumber").Value.ToString.ToUpper.Contains(ucbCCAccts.Text.ToUpper) Then
                e.RowFilteredOut = False
            Else
                e.RowFilteredOut = True
            End If
        Else
            If e.Row.Cells("FullName").Value.ToString.ToUpper.Contains(ucbCCAccts.Text.ToUpper) Then
                e.RowFilteredOut = False
            Else
                e.RowFilteredOut = True
            End If
        End If
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub ucbCCAccts_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ucbCCAccts.InitializeLayout
        ' Every column is hidden and then only DisplayName is shown; ExtendLastColumn stretches
        ' that one column to the dropdown's width.
        ucbCCAccts.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        For Each column As Infragistics.Win.UltraWinGrid.UltraGridColumn In ucbCCAccts.DisplayLayout.Bands(0).Columns
            column.Hidden = True
        Next
        ucbCCAccts.DisplayLayout.Bands(0).Columns("DisplayName").Hidden = False
    End Sub

    Sub Clear()
        Me.ucbCCAccts.Text = ""
        Me.ImportFileTxt.Text = ""
    End Sub

    ''' <summary>
    ''' Rejects free-typed text unless it matches exactly one FullName in CCAcctList. The LIKE
    ''' pattern gets no wildcards, so a partial name such as "Visa" matches nothing and is cleared.
    ''' </summary>
    Private Sub ucbCCAccts_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ucbCCAccts.LostFocus
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim filterView As DataView
        filterView = New DataView(CCImportUIProcess.CCAcctList)

        ' The typed text goes through FilterSafeString before being placed inside the quoted
        ' filter expression.
        filterView.RowFilter = "FullName like '" + CommonFucntions.CommonFunctions.FilterSafeString(Me.ucbCCAccts.Text) + "'"
        ' Empty text is allowed here and left for ReviewBtn_Click to report. Zero matches and
        ' duplicate names both count as invalid.
        If filterView.Count <> 1 And Me.ucbCCAccts.Text.Length > 0 Then
            MessageBox.Show("Credit Card Account, '" & Me.ucbCCAccts.Text & "' does not exist.  Please select from the list.", "Invalid Data")
            Me.ucbCCAccts.Text = ""
            Me.ucbCCAccts.Focus()
        End If
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub fmAccountSel_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        CCImportUIProcess.ShowHelp("AccountSel", "Home")
        ' Cancelling stops the standard help-cursor mode, so the help click only opens the
        ' AccountSel help page.
        e.Cancel = True
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub AuditLogToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsmAudit.Click
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' Uses the default form instance, so repeated clicks show the same audit window.
        fmauditlog.Show()
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    ''' <summary>
    ''' tsmAbout shows FIURLLabel, so it opens the institution's site.
    ''' </summary>
    Private Sub tsmContext_Click(sender As Object, e As EventArgs) Handles tsmAbout.Click
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        CCImportUIProcess.GotoFISite()
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub tsmIndex_Click(sender As Object, e As EventArgs) Handles tsmIndex.Click
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        CCImportUIProcess.ShowHelp("AccountSel", "Home")
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub tsmRegInfo_Click(sender As Object, e As EventArgs) Handles tsmRegInfo.Click
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        fmRegInfo.Show()
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub tsmAbout_Click(sender As Object, e As EventArgs)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        CCImportUIProcess.ShowHome()
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub ConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        fmPreferences.Show()
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        CCImportUIProcess.PurchaseNow()
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub ReloadQuickBooksDataToolStripMenuItem_Click(sender As Object, e As EventArgs)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        CCImportUIProcess.ReloadQBData()
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Binds the combo box to the current account list. When that list has exactly one row, its
    ''' FullName is preselected so the user need not choose.
    ''' </summary>
    Public Sub ResetQBData()
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ucbCCAccts.DataSource = CCImportUIProcess.CCAcctList
        If CCImportUIProcess.CCAcctList.Count = 1 Then ucbCCAccts.Text = CStr(CCImportUIProcess.CCAcctList.Rows(0)("FullName"))
        ' The box shows FullName, which is also the column the LostFocus check matches against.
        ucbCCAccts.DisplayMember = "FullName"
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub tsmiManageAlaises_Click(sender As Object, e As EventArgs) Handles tsmiManageAlaises.Click
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' Opened modeless, so this form stays usable while aliases are edited.
        fmAliases.Show()
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub tsmiSetPreferences_Click(sender As Object, e As EventArgs) Handles tsmiSetPreferences.Click
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        fmPreferences.Show()
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
End Class
