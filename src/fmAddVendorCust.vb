' Form for adding one vendor or customer by its trimmed name through CCImportUIProcess, and
' optionally an alias that maps a keyword to that payee with an account and class. A caller fills
' it with SetInfo and then shows it. The class, account and customer combos are bound to lists
' held by CCImportUIProcess; LoadComboBoxes binds them and sets their layout, and ResetQBData
' rebinds class and account after those lists change. CurrentSettings decides whether the class
' and customer-job combos are enabled and whether account numbers are shown; ShowClasses,
' ShowAccountNbr and ShowCustomerJob reapply those settings to the open form. Add and Cancel hide
' the form rather than closing it, so field values carry over into the next showing unless they
' are cleared.
Imports QBClass.Quickbooks
Imports QBClass.Vendor
Imports QBClass.Customer
Imports QBClass.Utilities
Imports EVRETIX_Frameworks.CommonClasses
Imports EVRETIX_Frameworks.CommonClasses.CommonFucntions

Public Class fmAddVendorCust

    ''' <summary>
    ''' InitializeConfig reads and binds controls, so it has to run after InitializeComponent has
    ''' created them.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeConfig()
    End Sub

#Region "Private Methods"

    ''' <summary>
    ''' Applies configured label colours, enables the class and customer-job combos from the
    ''' settings alone without looking at the alias checkbox, then binds all three combos.
    ''' </summary>
    Private Sub InitializeConfig()
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        lblVendorPnl.ForeColor = Color.FromArgb(AppConfig.GFIConfig.SectionLblFontColor)
        lblVendorPnl.BackColor = Color.FromArgb(AppConfig.GFIConfig.SectionLblBGColor)
        lblAliasPnl.ForeColor = Color.FromArgb(AppConfig.GFIConfig.SectionLblFontColor)
        lblAliasPnl.BackColor = Color.FromArgb(AppConfig.GFIConfig.SectionLblBGColor)

        If CCImportUIProcess.CurrentSettings.ShowClasses Then
            ucbClass.Enabled = True
        Else
            ucbClass.Enabled = False
        End If

        If CCImportUIProcess.CurrentSettings.ShowCustomers Then
            ucCustomerJob.Enabled = True
        Else
            ucCustomerJob.Enabled = False
        End If

        LoadComboBoxes()
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Only hides the form, so whatever was typed stays in the fields until SetInfo or the next add
    ''' overwrites it.
    ''' </summary>
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Me.Hide()
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Validates the form, adds the vendor or customer, then adds the alias if asked, and hides the
    ''' form. Any exception shows a message and leaves the form open with its inputs intact. A
    ''' vendor or customer that was already added stays added even if the alias call then throws.
    ''' </summary>
    Private Sub AddBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddBtn.Click
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try

            '=================================================================================
            'Check for all required data.

            If tbName.TextLength = 0 Then
                MsgBox("Vendor/Customer name is required.")
                Exit Sub
            End If

            ' The keyword lives in tbmemo. SetInfo and checking the alias box prefill it from the
            ' name, so it is empty only if the user cleared it.
            If cbIncludeAlias.Checked And tbmemo.TextLength = 0 Then
                MsgBox("Keyword is required for aliases.")
                Exit Sub
            End If
            '=================================================================================

            If VendorRB.Checked Then

                AddVendorItem()
            Else
                AddCustomerItem()
            End If


            '=================================================================================
            'Add the alias and load.

            If cbIncludeAlias.Checked Then
                ' The payee is the trimmed name, as the vendor or customer was added. Account and
                ' class go as typed; their LostFocus handlers have already cleared any value that
                ' does not match exactly one list entry.
                CCImportUIProcess.AddAlias(tbmemo.Text, tbName.Text.Trim, "", ucbAccount.Text, ucbClass.Text)

                ' Called only after AddAlias has returned, so fmCCImport is told only about an
                ' alias that was actually added.
                fmCCImport.AliasesChanged()
            End If



            '=================================================================================
            tbName.Text = ""
            ' The name is cleared before hiding so the next showing starts empty unless SetInfo
            ' refills it. With the alias box checked, the clear also empties tbPayee through
            ' tbName_TextChanged.
            Me.Hide()
        Catch ex As Exception
            MsgBox("There was an error adding the QuickBooks Item. Error: " & ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Same checks and adds as AddBtn_Click, but the form stays open and the inputs are cleared so
    ''' another entry can follow. The alias checkbox, vendor/customer choice and customer-job combo
    ''' keep their state. Unlike the other handlers, it logs only on exit.
    ''' </summary>
    Private Sub AddMultiple(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddMultipleBtn.Click
        Try

            '=================================================================================
            'Check for all required data.

            If tbName.TextLength = 0 Then
                MsgBox("Vendor/Customer name is required.")
                Exit Sub
            End If

            If cbIncludeAlias.Checked And tbmemo.TextLength = 0 Then
                MsgBox("Keyword is required for aliases.")
                Exit Sub
            End If
            '=================================================================================

            If VendorRB.Checked Then

                AddVendorItem()
            Else
                AddCustomerItem()
            End If


            '=================================================================================
            'Add the alias and load.

            If cbIncludeAlias.Checked Then
                ' Same arguments as the single add: the payee is the trimmed name, not the text
                ' shown in tbPayee.
                CCImportUIProcess.AddAlias(tbmemo.Text, tbName.Text.Trim, "", ucbAccount.Text, ucbClass.Text)

                fmCCImport.AliasesChanged()
            End If



            '=================================================================================
            tbName.Text = ""
            ' Clearing tbmemo means the next alias entry needs a keyword typed again, or
            ' validation rejects it.
            tbmemo.Text = ""
            tbPayee.Text = ""
            ucbAccount.Text = ""
            ucbClass.Text = ""

        Catch ex As Exception
            MsgBox("There was an error adding the QuickBooks Item. Error: " & ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Builds a vendor row from the trimmed name, using it for both Name and FullName, and hands it
    ''' to CCImportUIProcess.AddVendor. Exceptions from AddVendor reach the calling click handler's
    ''' Catch. Callers ignore the Boolean result.
    ''' </summary>
    Private Function AddVendorItem() As Boolean
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' The table serves only to create a row with the vendor schema. NewVendorsRow returns a
        ' row that is not added to this table.
        Dim vendors As New EVRETIX_Frameworks.CommonClasses.CommonTables.VendorsDataTable
        Dim vendorRow As EVRETIX_Frameworks.CommonClasses.CommonTables.VendorsRow = vendors.NewVendorsRow
        vendorRow.Name = tbName.Text.Trim
        vendorRow.FullName = tbName.Text.Trim


        CCImportUIProcess.AddVendor(vendorRow)

        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Function


    ''' <summary>
    ''' Customer counterpart of AddVendorItem. Name and FullName are both the trimmed name, and
    ''' SubLevel is also set, to the string "0", which the vendor row does not get.
    ''' </summary>
    Private Function AddCustomerItem() As Boolean
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim customers As New EVRETIX_Frameworks.CommonClasses.CommonTables.CustomersDataTable
        Dim customerRow As EVRETIX_Frameworks.CommonClasses.CommonTables.CustomersRow = customers.NewCustomersRow
        customerRow.FullName = tbName.Text.Trim
        customerRow.Name = tbName.Text.Trim
        customerRow.SubLevel = "0"

        CCImportUIProcess.AddCustomer(customerRow)
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Function

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Prefills the form before it is shown: name and keyword both become the trimmed name, and a
    ''' Nothing name clears both. Account and class are cleared, and the alias box is checked. The
    ''' name is set before the checkbox, so if checking it fires CheckedChanged, that handler copies
    ''' the new name into the keyword and payee. If the box was already checked, no event fires and
    ''' the values set here stand.
    ''' </summary>
    Public Sub SetInfo(ByVal name As String, ByVal type As String)
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        If name Is Nothing Then
            tbName.Text = ""
            tbmemo.Text = ""
        Else
            tbName.Text = name.Trim
            tbmemo.Text = name.Trim
        End If

        ucbAccount.Text = ""
        ucbAccount.UpdateData()
        ucbClass.Text = ""
        ucbClass.UpdateData()


        cbIncludeAlias.Checked = True


        ' Case-sensitive match. A type other than "Customer" or "Vendor" leaves the radio buttons
        ' as they were, and a Nothing type throws at this call.
        If type.Equals("Customer") Then
            CustRB.Checked = True
        ElseIf type.Equals("Vendor") Then
            VendorRB.Checked = True
        End If
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Binds the class, account and customer-job combos to new DataViews over the CCImportUIProcess
    ''' lists and sets their visible columns. The column keys named here must exist in those lists'
    ''' tables.
    ''' </summary>
    Public Sub LoadComboBoxes()
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' Used only to order the account columns.
        Dim intColPos As Integer = 0
        Dim dv As New DataView(CCImportUIProcess.ClassList)
        ucbClass.DataSource = dv
        ucbClass.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        ucbClass.DisplayLayout.Bands(0).ColHeadersVisible = False
        ucbClass.DisplayMember = "Fullname"
        ucbClass.DisplayLayout.Bands(0).Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        ucbClass.DisplayLayout.Bands(0).Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        ucbClass.DisplayLayout.Bands(0).Columns("ID").Width = 200
        ucbClass.DisplayLayout.Bands(0).Columns("ID").Hidden = True
        ucbClass.DisplayLayout.Bands(0).Columns("FullName").Hidden = True
        ucbClass.DisplayLayout.Bands(0).Columns("SubLevel").Hidden = True
        ucbClass.DisplayLayout.Bands(0).Columns("Name").Hidden = True

        'Account
        Dim dv1 As New DataView(CCImportUIProcess.AcctList)
        ' Groups accounts by type, alphabetically within each type.
        dv1.Sort = "AcctType,FullName"
        ucbAccount.DataSource = dv1
        ucbAccount.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        ucbAccount.DisplayLayout.Bands(0).ColHeadersVisible = False
        ucbAccount.DisplayLayout.Bands(0).Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        ucbAccount.DisplayLayout.Bands(0).Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        ucbAccount.DisplayMember = "Fullname"
        ucbAccount.DisplayLayout.Bands(0).Columns("ID").Hidden = True
        intColPos = 0
        ' AccountNumber still takes display position 0 when hidden. ShowAccountNbr repeats this
        ' toggle later without rebinding.
        If CCImportUIProcess.CurrentSettings.ShowAcctNbr Then
            ucbAccount.DisplayLayout.Bands(0).Columns("AccountNumber").Hidden = False
        Else
            ucbAccount.DisplayLayout.Bands(0).Columns("AccountNumber").Hidden = True
        End If
        ucbAccount.DisplayLayout.Bands(0).Columns("AccountNumber").Width = 80
        ucbAccount.DisplayLayout.Bands(0).Columns("AccountNumber").Header.VisiblePosition = intColPos
        intColPos += 1
        ucbAccount.DisplayLayout.Bands(0).Columns("Name").Hidden = True
        ucbAccount.DisplayLayout.Bands(0).Columns("ID").Hidden = True
        ucbAccount.DisplayLayout.Bands(0).Columns("FullName").Hidden = True
        ucbAccount.DisplayLayout.Bands(0).Columns("SubLevel").Hidden = True
        ' Visible order ends up AccountNumber (0), DisplayName (1), AcctType (2). The final
        ' increment leaves intColPos at 3, which is not read again.
        ucbAccount.DisplayLayout.Bands(0).Columns("DisplayName").Header.VisiblePosition = intColPos
        ucbAccount.DisplayLayout.Bands(0).Columns("DisplayName").Width = 250
        intColPos += 1
        ucbAccount.DisplayLayout.Bands(0).Columns("AcctType").Width = 110
        ucbAccount.DisplayLayout.Bands(0).Columns("AcctType").Header.VisiblePosition = intColPos

        intColPos += 1


        'Customer Job
        Dim dv5 As New DataView(CCImportUIProcess.CustomerList)
        ' Both value and display use FullName. Of the columns named below, only DisplayName stays
        ' visible in the dropdown.
        dv5.Sort = "FullName"
        ucCustomerJob.SetDataBinding(dv5, Nothing)

        ucCustomerJob.ValueMember = "FullName"
        ucCustomerJob.DisplayMember = "FullName"
        ucCustomerJob.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        ucCustomerJob.DisplayLayout.Bands(0).ColHeadersVisible = False
        ucCustomerJob.DisplayLayout.Bands(0).Columns("DisplayName").Width = 200
        ucCustomerJob.DisplayLayout.Bands(0).Columns("ID").Hidden = True
        ucCustomerJob.DisplayLayout.Bands(0).Columns("Name").Hidden = True
        ucCustomerJob.DisplayLayout.Bands(0).Columns("FullName").Hidden = True
        ucCustomerJob.DisplayLayout.Bands(0).Columns("SubLevel").Hidden = True
        ucCustomerJob.DisplayLayout.Bands(0).Columns("AccountNumber").Hidden = True
        ucCustomerJob.DisplayLayout.Bands(0).Columns("Company").Hidden = True
        ucCustomerJob.DisplayLayout.Bands(0).Columns("Phone").Hidden = True
        ucCustomerJob.DisplayLayout.Bands(0).Columns("Email").Hidden = True
        ucCustomerJob.DisplayLayout.Bands(0).Columns("BillAddr1").Hidden = True
        ucCustomerJob.DisplayLayout.Bands(0).Columns("BillAddr2").Hidden = True
        ucCustomerJob.DisplayLayout.Bands(0).Columns("BillCity").Hidden = True
        ucCustomerJob.DisplayLayout.Bands(0).Columns("BillState").Hidden = True
        ucCustomerJob.DisplayLayout.Bands(0).Columns("BillPostalCode").Hidden = True
        ucCustomerJob.DisplayLayout.Bands(0).Columns("Country").Hidden = True

        ' Borders are turned off at both the layout-wide and band-0 override levels.
        ucCustomerJob.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        ucCustomerJob.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None

        ucCustomerJob.DisplayLayout.Bands(0).Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        ucCustomerJob.DisplayLayout.Bands(0).Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Mirrors the name into tbPayee only while an alias is wanted. With the box unchecked, typing
    ''' a name leaves tbPayee empty until the box is checked again.
    ''' </summary>
    Private Sub tbName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbName.TextChanged
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        If cbIncludeAlias.Checked Then
            tbPayee.Text = tbName.Text
        End If
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Checking copies the current name into keyword and payee, overwriting any typed keyword, and
    ''' enables the alias fields; class and customer job are enabled only if the settings allow.
    ''' Unchecking clears keyword, payee, account and class and disables every alias control. The
    ''' customer-job text is neither copied nor cleared.
    ''' </summary>
    Private Sub cbIncludeAlias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbIncludeAlias.CheckedChanged
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        If cbIncludeAlias.Checked Then
            tbmemo.Text = tbName.Text
            tbPayee.Text = tbName.Text

            ucbAccount.Enabled = True
            tbmemo.Enabled = True
            If CCImportUIProcess.CurrentSettings.ShowClasses Then
                ucbClass.Enabled = True
            Else
                ucbClass.Enabled = False
            End If
            If CCImportUIProcess.CurrentSettings.ShowCustomers Then
                ucCustomerJob.Enabled = True
            Else
                ucCustomerJob.Enabled = False
            End If
        Else
            tbmemo.Text = ""
            tbPayee.Text = ""
            ucbAccount.Text = ""
            ucbClass.Text = ""


            ucbAccount.Enabled = False
            ucbClass.Enabled = False
            tbmemo.Enabled = False
            ucCustomerJob.Enabled = False
        End If
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Case-insensitive substring filter on the typed text. It matches FullName, plus AccountNumber
    ''' when numbers are shown, and reads the setting on every row. Example: with numbers shown,
    ''' typing "10" keeps an account numbered 1000 even if its name has no "10". Empty text matches
    ''' every row, since Contains("") is true.
    ''' </summary>
    Private Sub ucbAccount_FilterRow(sender As Object, e As Infragistics.Win.UltraWinGrid.FilterRowEventArgs) Handles ucbAccount.FilterRow
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        If CCImportUIProcess.CurrentSettings.ShowAcctNbr Then
            If e.Row.Cells("FullName").Value.ToString.ToUpper.Contains(ucbAccount.Text.ToUpper) Or e.Row.Cells("AccountNumber").Value.ToString.ToUpper.Contains(ucbAccount.Text.ToUpper) Then
                e.RowFilteredOut = False
            Else
                e.RowFilteredOut = True
            End If
        Else
            If e.Row.Cells("FullName").Value.ToString.ToUpper.Contains(ucbAccount.Text.ToUpper) Then
                e.RowFilteredOut = False
            Else
                e.RowFilteredOut = True
            End If
        End If
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub


    ''' <summary>
    ''' Same substring filter as the account combo, on FullName only.
    ''' </summary>
    Private Sub ucbClass_FilterRow(sender As Object, e As Infragistics.Win.UltraWinGrid.FilterRowEventArgs) Handles ucbClass.FilterRow
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        If e.Row.Cells("FullName").Value.ToString.ToUpper.Contains(ucbClass.Text.ToUpper) Then
            e.RowFilteredOut = False
        Else
            e.RowFilteredOut = True
        End If
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Accepts the typed account only if the LIKE filter over AcctList finds exactly one FullName;
    ''' a pattern with no wildcard matches only equal text. Zero or several matches with non-empty
    ''' text show a message, clear the entry and take focus back. Example: "Bank" when only "Bank
    ''' Fees" exists gives count 0 and is cleared. Empty text always passes. The text goes through
    ''' FilterSafeString before it is placed inside the quoted pattern.
    ''' </summary>
    Private Sub ucbAccount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ucbAccount.LostFocus
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim dv As New DataView(CCImportUIProcess.AcctList)
        dv.RowFilter = "FullName like '" & FilterSafeString(ucbAccount.Text) & "'"
        If dv.Count <> 1 And ucbAccount.Text.Length > 0 Then
            MessageBox.Show("Account entered, '" & ucbAccount.Text & "' does not exist.  Please select from the list.", "Invalid Data")
            ucbAccount.Text = ""
            ucbAccount.Focus()
        End If
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Same single-match rule as ucbAccount_LostFocus, checked against ClassList.
    ''' </summary>
    Private Sub ucbClass_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ucbClass.LostFocus
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim dv As New DataView(CCImportUIProcess.ClassList)
        dv.RowFilter = "FullName like '" & FilterSafeString(ucbClass.Text) & "'"
        If dv.Count <> 1 And ucbClass.Text.Length > 0 Then
            MessageBox.Show("Class entered, '" & ucbClass.Text & "' does not exist.  Please select from the list.", "Invalid Data")
            ucbClass.Text = ""
            ucbClass.Focus()
        End If
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Rereads the class setting on every activation, but only while the alias box is checked.
    ''' Otherwise the class combo stays as CheckedChanged left it, disabled. The customer-job combo
    ''' is not rechecked here.
    ''' </summary>
    Private Sub fmAddVendorCust_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        If cbIncludeAlias.Checked Then
            If CCImportUIProcess.CurrentSettings.ShowClasses Then
                ucbClass.Enabled = True
            Else
                ucbClass.Enabled = False
            End If
        End If
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub fmAddVendorCust_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' Opens the help topic directly. Cancelling the event stops WinForms from entering its
        ' built-in help mode after the click.
        CCImportUIProcess.ShowHelp("AddVendorCustomer", "Home")

        'Suppress the help button
        e.Cancel = True
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Unlike InitializeConfig, requires both the setting and a checked alias box before enabling
    ''' the class combo.
    ''' </summary>
    Public Sub ShowClasses()
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        If CCImportUIProcess.CurrentSettings.ShowClasses And cbIncludeAlias.Checked Then
            ucbClass.Enabled = True
        Else
            ucbClass.Enabled = False
        End If
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Only shows or hides the column. Whether account numbers take part in matching already
    ''' follows the setting, because ucbAccount_FilterRow reads it on every call.
    ''' </summary>
    Public Sub ShowAccountNbr()
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        If CCImportUIProcess.CurrentSettings.ShowAcctNbr Then
            ucbAccount.DisplayLayout.Bands(0).Columns("AccountNumber").Hidden = False
        Else
            ucbAccount.DisplayLayout.Bands(0).Columns("AccountNumber").Hidden = True
        End If
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Empty text is tested explicitly and keeps every row; otherwise it is a case-insensitive
    ''' substring match on FullName.
    ''' </summary>
    Private Sub ucCustomerJob_FilterRow(sender As Object, e As Infragistics.Win.UltraWinGrid.FilterRowEventArgs) Handles ucCustomerJob.FilterRow
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        If Not String.IsNullOrEmpty(ucCustomerJob.Text) Then
            If e.Row.Cells("FullName").Value.ToString.ToUpper.Contains(ucCustomerJob.Text.ToUpper) Then
                e.RowFilteredOut = False
            Else
                e.RowFilteredOut = True
            End If
        Else
            e.RowFilteredOut = False
        End If
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Depends on the setting alone, so this can enable the customer-job combo while the alias box
    ''' is unchecked.
    ''' </summary>
    Public Sub ShowCustomerJob()
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        If CCImportUIProcess.CurrentSettings.ShowCustomers Then
            ucCustomerJob.Enabled = True
        Else
            ucCustomerJob.Enabled = False
        End If
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Points the class and account combos at fresh DataViews over the current lists, with the same
    ''' account sort as LoadComboBoxes. Column layout is not reapplied, and the customer-job combo
    ''' is not rebound.
    ''' </summary>
    Public Sub ResetQBData()
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim intColPos As Integer = 0

        Dim dv As New DataView(CCImportUIProcess.ClassList)
        ucbClass.DataSource = dv


        'Account
        Dim dv1 As New DataView(CCImportUIProcess.AcctList)
        dv1.Sort = "AcctType,FullName"
        ucbAccount.DataSource = dv1
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
#End Region


End Class
