' Binds the payee, class, income-account and expense-account combo boxes to the shared PayeeList,
' ClassList and AcctList tables, and keeps what the user types in those boxes tied to real rows.
' LoadComboBoxes binds the boxes and lays out their drop-down columns. The FilterRow handlers then
' narrow the drop-down to rows whose FullName contains the typed text. The LostFocus handlers
' reject any text that does not name exactly one row. The checkbox and radio-button handlers
' enable or clear the boxes, and ResetQBData rebinds fresh views of the same tables without
' redoing the column layout.
Option Explicit On

Imports Infragistics.Win
Imports EVRETIX_Frameworks.CommonClasses
Imports EVRETIX_Frameworks.CommonClasses.CommonFucntions
Imports System.Reflection

Partial Public Class fmPreferences
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Unticking clears the expense account as well as disabling it, so a hidden stale value is not
    ''' left in the box.
    ''' </summary>
    Private Sub cbExpAccount_CheckedChanged(sender As Object, e As EventArgs) Handles cbExpAccount.CheckedChanged
        If cbExpAccount.Checked Then
            ucbExpAccount.Enabled = True
        Else
            ucbExpAccount.Text = ""
            ucbExpAccount.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the expense-account checkbox for the class box. ClassNoRB also drives this checkbox,
    ''' so this handler runs again when that button unticks it.
    ''' </summary>
    Private Sub classchbox_CheckedChanged_1(sender As Object, e As EventArgs) Handles classchbox.CheckedChanged
        If classchbox.Checked Then
            ucbClass.Enabled = True
        Else
            ucbClass.Text = ""
            ucbClass.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Column keys are looked up by name, so each bound table must contain every column named
    ''' below. A missing key fails at that line and skips the rest of the layout.
    ''' </summary>
    Sub LoadComboBoxes()
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        Dim x As Integer = 0

        Dim PayeeView As New DataView(PayeeList)
        ' SortOrder sorts first in its default ascending order, and FullName breaks ties, so
        ' payees are grouped by SortOrder before they are alphabetised.
        PayeeView.Sort = "SortOrder,FullName asc"


        ucbPayee.DataSource = PayeeView
        ucbPayee.ValueMember = "FullName"
        ucbPayee.DisplayMember = "FullName"
        ucbPayee.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        ucbPayee.DisplayLayout.Bands(0).ColHeadersVisible = False
        ' The drop-down shows only DisplayName and DataType. FullName is hidden, yet it is the
        ' display and value member, so the edit portion shows FullName once a row is chosen.
        ucbPayee.DisplayLayout.Bands(0).Columns("DisplayName").Width = 200
        ucbPayee.DisplayLayout.Bands(0).Columns("DisplayName").Header.VisiblePosition = 1
        ucbPayee.DisplayLayout.Bands(0).Columns("DataType").Width = 110
        ucbPayee.DisplayLayout.Bands(0).Columns("DataType").Header.VisiblePosition = 2

        ucbPayee.DisplayLayout.Bands(0).Columns("FullName").Hidden = True
        ucbPayee.DisplayLayout.Bands(0).Columns("SubLevel").Hidden = True
        ucbPayee.DisplayLayout.Bands(0).Columns("SortOrder").Hidden = True
        ucbPayee.DisplayLayout.Override.BorderStyleCell = UIElementBorderStyle.None
        ucbPayee.DisplayLayout.Override.BorderStyleRow = UIElementBorderStyle.None

        ' The class view gets no sort here, so rows keep the order of ClassList.
        Dim ClassView As New DataView(ClassList)
        ucbClass.DataSource = ClassView
        ucbClass.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest

        ucbClass.DisplayLayout.Bands(0).ColHeadersVisible = False

        ucbClass.DisplayMember = "Fullname"
        ucbClass.DisplayLayout.Bands(0).Override.BorderStyleRow = UIElementBorderStyle.None
        ucbClass.DisplayLayout.Bands(0).Override.BorderStyleCell = UIElementBorderStyle.None
        ucbClass.DisplayLayout.Bands(0).Columns("ID").Width = 200
        ucbClass.DisplayLayout.Bands(0).Columns("ID").Hidden = True
        ucbClass.DisplayLayout.Bands(0).Columns("FullName").Hidden = True
        ucbClass.DisplayLayout.Bands(0).Columns("SubLevel").Hidden = True
        ucbClass.DisplayLayout.Bands(0).Columns("Name").Hidden = True


        Dim AcctView As New DataView(AcctList)
        ' Both account boxes share this one view, so they list accounts in the same
        ' AcctType-then-FullName order.
        AcctView.Sort = "AcctType,FullName"
        ucbIncAccount.DataSource = AcctView
        ucbIncAccount.DisplayLayout.Bands(0).ColHeadersVisible = False
        ucbIncAccount.DisplayLayout.Bands(0).Override.BorderStyleRow = UIElementBorderStyle.None
        ucbIncAccount.DisplayLayout.Bands(0).Override.BorderStyleCell = UIElementBorderStyle.None
        ucbIncAccount.DisplayMember = "Fullname"
        ucbIncAccount.DisplayLayout.Bands(0).Columns("ID").Hidden = True
        ' x counts visible positions, so DisplayName lands in position 0 and AcctType in position
        ' 1. It is reset to 0 before the expense-account layout for the same result.
        x = 0
        ucbIncAccount.DisplayLayout.Bands(0).Columns("AccountNumber").Hidden = True
        ucbIncAccount.DisplayLayout.Bands(0).Columns("Name").Hidden = True
        ucbIncAccount.DisplayLayout.Bands(0).Columns("ID").Hidden = True
        ucbIncAccount.DisplayLayout.Bands(0).Columns("FullName").Hidden = True
        ucbIncAccount.DisplayLayout.Bands(0).Columns("SubLevel").Hidden = True
        ucbIncAccount.DisplayLayout.Bands(0).Columns("DisplayName").Header.VisiblePosition = x
        ucbIncAccount.DisplayLayout.Bands(0).Columns("DisplayName").Width = 250
        x = x + 1
        ucbIncAccount.DisplayLayout.Bands(0).Columns("AcctType").Width = 110

        ucbIncAccount.DisplayLayout.Bands(0).Columns("AcctType").Header.VisiblePosition = x
        x = x + 1

        ' Load Expense Account
        ucbExpAccount.DataSource = AcctView
        ucbExpAccount.DisplayLayout.Bands(0).ColHeadersVisible = False
        ucbExpAccount.DisplayLayout.Bands(0).Override.BorderStyleRow = UIElementBorderStyle.None
        ucbExpAccount.DisplayLayout.Bands(0).Override.BorderStyleCell = UIElementBorderStyle.None
        ucbExpAccount.DisplayMember = "Fullname"
        ucbExpAccount.DisplayLayout.Bands(0).Columns("ID").Hidden = True
        x = 0
        ucbExpAccount.DisplayLayout.Bands(0).Columns("AccountNumber").Hidden = True
        ucbExpAccount.DisplayLayout.Bands(0).Columns("Name").Hidden = True
        ucbExpAccount.DisplayLayout.Bands(0).Columns("ID").Hidden = True
        ucbExpAccount.DisplayLayout.Bands(0).Columns("FullName").Hidden = True
        ucbExpAccount.DisplayLayout.Bands(0).Columns("SubLevel").Hidden = True
        ucbExpAccount.DisplayLayout.Bands(0).Columns("DisplayName").Header.VisiblePosition = x
        ucbExpAccount.DisplayLayout.Bands(0).Columns("DisplayName").Width = 250
        x = x + 1
        ucbExpAccount.DisplayLayout.Bands(0).Columns("AcctType").Width = 110

        ucbExpAccount.DisplayLayout.Bands(0).Columns("AcctType").Header.VisiblePosition = x
        x = x + 1
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Keeps a row when its FullName contains the typed text, ignoring case. For example, "off"
    ''' keeps "Office Supplies". Empty text matches every row, so the full list shows.
    ''' </summary>
    Private Sub ucbPayee_FilterRow(sender As Object, e As Infragistics.Win.UltraWinGrid.FilterRowEventArgs) Handles ucbPayee.FilterRow
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        If e.Row.Cells("FullName").Value.ToString.ToUpper.Contains(ucbPayee.Text.ToUpper) Then
            e.RowFilteredOut = False
        Else
            e.RowFilteredOut = True
        End If
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub
    ''' <summary>
    ''' Same case-insensitive substring test as the payee filter, applied to ClassList rows.
    ''' </summary>
    Private Sub ucbClass_FilterRow(sender As Object, e As Infragistics.Win.UltraWinGrid.FilterRowEventArgs) Handles ucbClass.FilterRow
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        If e.Row.Cells("FullName").Value.ToString.ToUpper.Contains(ucbClass.Text.ToUpper) Then
            e.RowFilteredOut = False
        Else
            e.RowFilteredOut = True
        End If
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub
    ''' <summary>
    ''' Only the income-account box has a filter handler in this file, so the expense-account
    ''' drop-down is not narrowed this way.
    ''' </summary>
    Private Sub ucbIncAccount_FilterRow(sender As Object, e As Infragistics.Win.UltraWinGrid.FilterRowEventArgs) Handles ucbIncAccount.FilterRow
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        If e.Row.Cells("FullName").Value.ToString.ToUpper.Contains(ucbIncAccount.Text.ToUpper) Then
            e.RowFilteredOut = False
        Else
            e.RowFilteredOut = True
        End If
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Validates the typed account against AcctList when focus leaves. The text goes through
    ''' FilterSafeString and this code adds no wildcards, so the LIKE is meant to match a whole
    ''' FullName.
    ''' </summary>
    Private Sub ucbIncAccount_LostFocus(sender As Object, e As EventArgs) Handles ucbIncAccount.LostFocus
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        Dim matchView As New DataView(AcctList)
        matchView.RowFilter = "FullName like '" & FilterSafeString(ucbIncAccount.Text) & "'"
        ' Count <> 1 rejects both no match and duplicate matches. The Length check lets an empty
        ' box pass, so clearing the field is allowed. Focus is then put back so the user must pick
        ' a listed value.
        If matchView.Count <> 1 And ucbIncAccount.Text.Length > 0 Then
            MessageBox.Show("Account entered, '" & ucbIncAccount.Text & "' does not exist.  Please select from the list.", "Invalid Data")

            ucbIncAccount.Text = ""
            ucbIncAccount.Focus()
        End If
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub
    ''' <summary>
    ''' Same whole-name check as the account box, run against ClassList.
    ''' </summary>
    Private Sub ucbClass_LostFocus(sender As Object, e As EventArgs) Handles ucbClass.LostFocus
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        Dim matchView As New DataView(ClassList)
        matchView.RowFilter = "FullName like '" & FilterSafeString(ucbClass.Text) & "'"
        If matchView.Count <> 1 And ucbClass.Text.Length > 0 Then
            MessageBox.Show("Class entered, '" & ucbClass.Text & "' does not exist.  Please select from the list.", "Invalid Data")

            ucbClass.Text = ""
            ucbClass.Focus()
        End If
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Same whole-name check, run against PayeeList. Note that the payee text is tested against
    ''' FullName, not the visible DisplayName column.
    ''' </summary>
    Private Sub ucbPayee_LostFocus(sender As Object, e As EventArgs) Handles ucbPayee.LostFocus
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        Dim matchView As New DataView(PayeeList)
        matchView.RowFilter = "FullName like '" & FilterSafeString(ucbPayee.Text) & "'"
        If matchView.Count <> 1 And ucbPayee.Text.Length > 0 Then
            MessageBox.Show("Payee entered, '" & ucbPayee.Text & "' does not exist.  Please select from the list.", "Invalid Data")
            ucbPayee.Text = ""
            ucbPayee.Focus()
        End If
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Choosing this option disables class entry entirely. Unticking classchbox also fires its own
    ''' handler, which clears and disables ucbClass again.
    ''' </summary>
    Private Sub ClassNoRB_CheckedChanged(sender As Object, e As EventArgs) Handles ClassNoRB.CheckedChanged
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        If ClassNoRB.Checked Then
            ucbClass.Enabled = False

            ucbClass.Text = ""
            classchbox.Enabled = False
            classchbox.Checked = False
        Else
            classchbox.Enabled = True
            ucbClass.Text = ""
        End If
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub


    Private Sub tsmHelpHome_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub tsmHelpWindow_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub tsmHelpHow_Click(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Rebinds the combo boxes to fresh views of the current tables while keeping the column layout
    ''' set by LoadComboBoxes. The class box is rebound only when ShowClasses is set; otherwise it
    ''' keeps its earlier data source.
    ''' </summary>
    Public Sub ResetQBData()
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        Dim x As Integer = 0

        Dim PayeeView As New DataView(PayeeList)
        PayeeView.Sort = "SortOrder,FullName asc"

        ucbPayee.DataSource = PayeeView
        ucbPayee.ValueMember = "FullName"
        ucbPayee.DisplayMember = "FullName"
        If CurrentSettings.ShowClasses = True Then
            Dim ClassView As New DataView(ClassList)
            ucbClass.DataSource = ClassView
        End If
        Dim AcctView As New DataView(AcctList)
        ' Uses the same sort as LoadComboBoxes, so the account order stays the same after a reset.
        AcctView.Sort = "AcctType,FullName"
        ucbIncAccount.DataSource = AcctView
        ucbExpAccount.DataSource = AcctView
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub

End Class
