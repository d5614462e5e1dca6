' Shows the stored preferences in a form and writes the user's edits back. Construction builds the
' controls and then calls InitializeConfig, which fills the combo boxes and runs SetData to copy
' CurrentSettings and My.Settings into the controls. ubSave_Click reverses that mapping, saves
' My.Settings and the import settings file, saves the data map, refreshes several displays and
' hides the form. Close only hides the form, so nothing in CurrentSettings changes. Enum-valued
' settings are stored as the numeric text of the enum member, which SetData compares against with
' ToString("D").
#Region " Imports "
Imports EVRETIX_Frameworks.CommonClasses
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Documents.Excel
Imports BankAccount


Imports System.Xml.Serialization
Imports System.IO
#End Region


Partial Public Class fmPreferences
    Inherits System.Windows.Forms.Form

    Private WithEvents Label31 As System.Windows.Forms.Label
    Private WithEvents Label14 As System.Windows.Forms.Label
    Private WithEvents Label17 As System.Windows.Forms.Label

#Region " Methods "
    ''' <summary>
    ''' InitializeComponent must run first because InitializeConfig reads and writes controls that
    ''' it creates.
    ''' </summary>
    Sub New()
        'Required for Windows Form Designer Support
        InitializeComponent()

        'InitializeConfig should set up config tabs for all tabs
        InitializeConfig()

    End Sub

    ''' <summary>
    ''' LoadComboBoxes runs before SetData, so SetData can set text and a selected index in boxes
    ''' that have already been filled.
    ''' </summary>
    Sub InitializeConfig()
        Logger.log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)

        LoadComboBoxes()
        SetData()


        Logger.log.Debug("Exit:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    Private Sub ubClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubClose.Click
        Logger.log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        ' Hides without copying anything back, so edits made before Close leave CurrentSettings
        ' unchanged but stay visible in the controls of this instance.
        Me.Hide()
        Logger.log.Debug("Exit:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    Private Sub ubSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubSave.Click
        Logger.log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Try
            'save date format
            If DefaultDateRB.Checked Then
                CurrentSettings.QIFFormat = BankAcctCommon.QIFDateFormat.NoSpecialFormat
            ElseIf USFormatRB.Checked Then
                CurrentSettings.QIFFormat = BankAcctCommon.QIFDateFormat.USFormat
            ElseIf UKFormatRB.Checked Then
                CurrentSettings.QIFFormat = BankAcctCommon.QIFDateFormat.UKFormat
            ElseIf SAFormatRB.Checked Then
                CurrentSettings.QIFFormat = BankAcctCommon.QIFDateFormat.SAFormat
            End If

            'save cleared status
            If Cleared_CB.Text.Equals("Pending") Then
                CurrentSettings.CleaingStatus = BankAcctCommon.CCTransactionStatus.NotCleared
            ElseIf Cleared_CB.Text.Equals("Cleared") Then
                CurrentSettings.CleaingStatus = BankAcctCommon.CCTransactionStatus.Cleared
            Else
                CurrentSettings.CleaingStatus = BankAcctCommon.CCTransactionStatus.New_T_Status
            End If
            CurrentSettings.ShowClasses = rbClassYes.Checked
            CurrentSettings.UseVAT = VAT_YES_RB.Checked
            CurrentSettings.ShowCustomers = rb_cust_yes.Checked
            CurrentSettings.ShowAcctNbr = rbAcctNbrYes.Checked
            CurrentSettings.ShowLocation = rbLocationYes.Checked
            CurrentSettings.ClearMatched = rbYesSetMatched.Checked
            CurrentSettings.ShowItems = rbItemsYes.Checked
            ' This value goes to My.Settings rather than CurrentSettings, so My.Settings.Save
            ' below is what persists it.
            My.Settings.QBMapping = rb_QBFind_Yes.Checked
            ' save other values
            If payeecbox.Checked Then
                ' An empty string stands for "no default payee". SetData reads it back as an
                ' unchecked box with a disabled combo, so the setting round-trips.
                CurrentSettings.DefaultPayee = ucbPayee.Text
            Else
                CurrentSettings.DefaultPayee = ""
            End If

            'account
            If cbIncAccount.Checked Then
                CurrentSettings.DefaultIncAccount = ucbIncAccount.Text
            Else
                CurrentSettings.DefaultIncAccount = ""
            End If

            'account
            If cbExpAccount.Checked Then
                CurrentSettings.DefaultAccount = ucbExpAccount.Text
            Else
                CurrentSettings.DefaultAccount = ""
            End If

            'class
            If classchbox.Checked Then
                CurrentSettings.DefaultClass = ucbClass.Text
            Else
                CurrentSettings.DefaultClass = ""
            End If

            'autoapply
            If rbYesAuto.Checked Then
                CurrentSettings.AutoApplyPayment = True
            Else
                CurrentSettings.AutoApplyPayment = False
            End If

            'new data direction
            My.Settings.SharedDataPath = TB_DataMapLoc.Text
            My.Settings.ShareQBO = QBOShareYes.Checked
            ' My.Settings is persisted here, before the match values are assigned. If a later step
            ' throws, the path, share and mapping choices are already saved.
            My.Settings.Save()

            CurrentSettings.MatchAccount = rbAcctYes.Checked
            CurrentSettings.MatchMemo = rbDescYes.Checked
            CurrentSettings.MatchPayee = rbPayeeYes.Checked
            CurrentSettings.MatchRefNo = rbRefYes.Checked

            ' Decimal values are stored as text, for example 7 becomes "7". SetData parses them
            ' back with Decimal.Parse and CDec under the same culture.
            CurrentSettings.MatchRange = MatchDays.Value.ToString()
            CurrentSettings.QBPrevDays = nudQBDays.Value.ToString()

            'save the qbo settings
            EVRETIX_Frameworks.CommonClasses.Configuration.SaveImportSettings(My.Settings.SharedDataPath, StartUp.GSettingsFile)
            ' The settings file is written first, then the data map. The three Set calls after it
            ' run only if both writes succeed.
            StartUp.GDataMapper.SaveDataMapFile()
            SetClassesDisplays()
            SetAccountNbrDisplays()
            SetCustomerJobs()
            MsgBox("Your settings have been saved.", MsgBoxStyle.Information, "Informational")
            ' The form is hidden only on success. The catch block keeps it open.
            Me.Hide()

        Catch ex As Exception
            ' The form stays open and the user is told. Values assigned to CurrentSettings before
            ' the failure stay changed in memory.
            Logger.log.Error("Error saving preferences. ", ex)
            MsgBox("Your settings could not be saved: " & ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
        Logger.log.Debug("Exit:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Copies each stored setting into its controls in turn inside one Try. If any step throws, the
    ''' remaining controls keep whatever state they already had. For example, a MatchRange of "abc"
    ''' makes Decimal.Parse fail, so the cleared status, match options, grid and My.Settings fields
    ''' are not loaded.
    ''' </summary>
    Sub SetData()
        Logger.log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Try


            ' Set use of VAT 
            If CurrentSettings.UseVAT = True Then
                VAT_No_RB.Checked = False
                VAT_YES_RB.Checked = True
            Else
                VAT_No_RB.Checked = True
                VAT_YES_RB.Checked = False
            End If

            'Set whether to use customers
            If CurrentSettings.ShowCustomers = True Then
                rb_cust_yes.Checked = True
                rb_cust_no.Checked = False
            Else
                rb_cust_yes.Checked = False
                rb_cust_no.Checked = True
            End If

            'Added this parameter as part of issue #11 from the Codeplex database
            'Set whether to use Classes
            If CurrentSettings.ShowClasses = True Then
                rbClassYes.Checked = True
            Else
                rbClassYes.Checked = False
            End If

            'Set whether to use account numbers
            If CurrentSettings.ShowAcctNbr = True Then
                rbAcctNbrYes.Checked = True
            Else
                rbAcctNbrYes.Checked = False
            End If

            'Set whether to use locations
            If CurrentSettings.ShowLocation.Equals("True") Then
                rbLocationYes.Checked = True
            Else
                rbLocationYes.Checked = False
            End If

            'Set whether to use products and services
            If CurrentSettings.ShowItems.Equals("True") Then
                rbItemsYes.Checked = True
            Else
                rbItemsYes.Checked = False
            End If

            'Set apply payment field
            If CurrentSettings.AutoApplyPayment = True Then
                rbYesAuto.Checked = True
            Else
                rbYesAuto.Checked = False
            End If

            ' Unlike the class, account-number and location settings above, both outcomes here
            ' check a button explicitly, so one of the pair is always selected.
            If CurrentSettings.ClearMatched = True Then
                rbYesSetMatched.Checked = True
            Else
                rbNoSetMatch.Checked = True
            End If

            'Payee - autoset the value manually
            If Not String.IsNullOrEmpty(CurrentSettings.DefaultPayee) Then
                payeecbox.Checked = True
                ucbPayee.Text = CurrentSettings.DefaultPayee
                ucbPayee.Enabled = True
            Else
                payeecbox.Checked = False
                ucbPayee.Text = ""
                ucbPayee.Enabled = False
            End If

            'Expense account - autoset the value manually
            If Not String.IsNullOrEmpty(CurrentSettings.DefaultAccount) Then
                cbExpAccount.Checked = True
                ucbExpAccount.Text = CurrentSettings.DefaultAccount
                ucbExpAccount.Enabled = True
            Else
                cbExpAccount.Checked = False
                ucbExpAccount.Text = ""
                ucbExpAccount.Enabled = False
            End If

            'Inc account - autoset the value manually
            If Not String.IsNullOrEmpty(CurrentSettings.DefaultIncAccount) Then
                cbIncAccount.Checked = True
                ucbIncAccount.Text = CurrentSettings.DefaultIncAccount
                ucbIncAccount.Enabled = True
            Else
                cbIncAccount.Checked = False
                ucbIncAccount.Text = ""
                ucbIncAccount.Enabled = False
            End If

            'Class - autoset the value manually
            If Not String.IsNullOrEmpty(CurrentSettings.DefaultClass) Then
                classchbox.Checked = True
                ucbClass.Text = CurrentSettings.DefaultClass
                ucbClass.Enabled = True
            Else
                classchbox.Checked = False
                ucbClass.Text = ""
                ucbClass.Enabled = False
            End If

            'date format
            If CurrentSettings.QIFFormat = BankAcctCommon.QIFDateFormat.NoSpecialFormat.ToString("D") Then
                DefaultDateRB.Checked = True
            ElseIf CurrentSettings.QIFFormat = BankAcctCommon.QIFDateFormat.USFormat.ToString("D") Then
                USFormatRB.Checked = True
            ElseIf CurrentSettings.QIFFormat = BankAcctCommon.QIFDateFormat.UKFormat.ToString("D") Then
                UKFormatRB.Checked = True
            ElseIf CurrentSettings.QIFFormat = BankAcctCommon.QIFDateFormat.SAFormat.ToString("D") Then
                SAFormatRB.Checked = True
            End If

            'get the data for the days selection
            MatchDays.Value = Decimal.Parse(CurrentSettings.MatchRange)

            'default the cleared status to Pending for now
            If CurrentSettings.CleaingStatus = BankAcctCommon.CCTransactionStatus.NotCleared.ToString("D") Or String.IsNullOrEmpty(CurrentSettings.CleaingStatus) Then
                ' An empty status is treated as NotCleared. The indices assume item 1 is "Pending"
                ' and item 2 is "Cleared", the texts ubSave_Click maps to NotCleared and Cleared.
                ' Item 0 falls to New_T_Status on save.
                Cleared_CB.SelectedIndex = 1
            ElseIf CurrentSettings.CleaingStatus = BankAcctCommon.CCTransactionStatus.New_T_Status.ToString("D") Then
                Cleared_CB.SelectedIndex = 0
            ElseIf CurrentSettings.CleaingStatus = BankAcctCommon.CCTransactionStatus.Cleared.ToString("D") Then
                Cleared_CB.SelectedIndex = 2
            End If

            'match options
            If CurrentSettings.MatchRefNo Then
                rbRefYes.Checked = True
            Else
                rbRefNo.Checked = True
            End If

            'show the data map file in the grid
            ugdCompanyFiles.DataSource = StartUp.GDataMapper.DataMapFile_TB

            If CurrentSettings.MatchPayee Then
                rbPayeeYes.Checked = True
            Else
                rbPayeeNo.Checked = True
            End If

            If CurrentSettings.MatchMemo Then
                rbDescYes.Checked = True
            Else
                rbDescNo.Checked = True
            End If

            If CurrentSettings.MatchAccount Then
                rbAcctYes.Checked = True
            Else
                rbAcctNo.Checked = True
            End If

            ' If the converted number lies outside the control's Minimum and Maximum, setting
            ' Value throws. The catch then skips the My.Settings fields below.
            nudQBDays.Value = CDec(CurrentSettings.QBPrevDays)

            'new data directions
            rb_QBFind_Yes.Checked = My.Settings.QBMapping
            QBOShareYes.Checked = My.Settings.ShareQBO

            ' The folder dialog opens at the saved shared path, and the text box shows the same
            ' path.
            DataMapFolderDlg.SelectedPath = My.Settings.SharedDataPath

            TB_DataMapLoc.Text = My.Settings.SharedDataPath
        Catch ex As Exception
            Logger.log.Error("Error setting preference data.", ex)
        End Try

        Logger.log.Debug("Exit:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub


    ''' <summary>
    ''' Opens the Preferences help topic. Setting e.Cancel to True stops the form from entering its
    ''' default context-help mode after the button is clicked.
    ''' </summary>
    Private Sub fmPreferences_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        Logger.log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        ShowHelp("Preferences", "Window")
        e.Cancel = True
        Logger.log.Debug("Exit:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub
    Private Sub ImportBrowseBtn_Click(sender As Object, e As EventArgs) Handles ImportBrowseBtn.Click
        Logger.log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        ' The path is copied only when the user confirms the dialog. It reaches My.Settings only
        ' when Save is clicked.
        If (DataMapFolderDlg.ShowDialog() = DialogResult.OK) Then
            TB_DataMapLoc.Text = DataMapFolderDlg.SelectedPath
        End If
        Logger.log.Debug("Exit:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Clearing the text on uncheck means the combo cannot keep a stale payee, and Save stores ""
    ''' for an unchecked box in any case.
    ''' </summary>
    Private Sub payeecbox_CheckedChanged(sender As Object, e As EventArgs) Handles payeecbox.CheckedChanged
        If payeecbox.Checked Then
            ucbPayee.Enabled = True
        Else
            ucbPayee.Text = ""
            ucbPayee.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Follows the same rule as the payee box for the default income account: unchecking clears and
    ''' disables the combo, and checking only re-enables it.
    ''' </summary>
    Private Sub cbIncAccount_CheckedChanged(sender As Object, e As EventArgs) Handles cbIncAccount.CheckedChanged
        If cbIncAccount.Checked Then
            ucbIncAccount.Enabled = True
        Else
            ucbIncAccount.Text = ""
            ucbIncAccount.Enabled = False
        End If
    End Sub

#End Region


End Class
