' Lays out the credit-card import form's two transaction grids and its lookup drop-downs, and
' checks typed lookup values when a cell edit ends. SetupImportUDG wraps each lookup list from
' CCImportUIProcess in a sorted DataView and binds a combo to it. UpdateDropdowns then attaches
' those combos as editors of the import grid's lookup columns. BeforeExitEditMode filters the same
' DataViews to test what was typed, so SetupImportUDG must run before any edit, since it is the
' only place the views are created. Activating a row filters or searches the QuickBooks grid
' according to the ucQBFilter choice, and the header checkbox calls SelectTransactions or
' ClearSelections.
Imports EVRETIX_Frameworks.CommonClasses
Imports QBClass
Imports QBOProvider
Imports AcctSoftFactory
Imports QBClass.QBCCPurchases
Imports RegCommon.Reg
Imports Newtonsoft.Json
Imports System.Security
Imports Infragistics.Win.UltraWinGrid


Partial Public Class fmCCImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each view is both its combo's data source and the table BeforeExitEditMode filters, so a
    ''' RowFilter left in place would also shorten that combo's drop-down list.
    ''' </summary>
    Private _dvPayees As DataView
    Private _dvItems As DataView
    Private _dvAccounts As DataView
    Private _dvCustomerJobs As DataView
    Private _dvClasses As DataView

    ''' <summary>
    ''' These combos are set up in SetupImportUDG and become grid column editors in UpdateDropdowns.
    ''' </summary>
    Friend WithEvents ucbClass As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents ucbPayee As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents ucbCustomersJobs As Infragistics.Win.UltraWinGrid.UltraCombo

    ''' <summary>
    ''' Each lookup combo follows the same pattern: a DataView with a sort, a binding, FullName as
    ''' both ValueMember and DisplayMember so the grid cell receives FullName, and then hiding or
    ''' unhiding columns. Columns are looked up by key, so a list without a named column such as
    ''' DisplayName throws here.
    ''' </summary>
    Public Sub SetupImportUDG()
        Logger.log.Debug("Enter:" & Reflection.MethodBase.GetCurrentMethod().Name)
        ' Address, currency and quantity stay in the data but are hidden in both the import grid
        ' and the QuickBooks grid.
        ugImportTransactions.DisplayLayout.Bands(0).Columns("Addr1").Hidden = True
        ugImportTransactions.DisplayLayout.Bands(0).Columns("Addr2").Hidden = True
        ugImportTransactions.DisplayLayout.Bands(0).Columns("City").Hidden = True
        ugImportTransactions.DisplayLayout.Bands(0).Columns("State").Hidden = True
        ugImportTransactions.DisplayLayout.Bands(0).Columns("Country").Hidden = True
        ugImportTransactions.DisplayLayout.Bands(0).Columns("Postal").Hidden = True
        ugImportTransactions.DisplayLayout.Bands(0).Columns("Currency").Hidden = True
        ugImportTransactions.DisplayLayout.Bands(0).Columns("Quantity").Hidden = True

        ugQBData.DisplayLayout.Bands(0).Columns("Addr1").Hidden = True
        ugQBData.DisplayLayout.Bands(0).Columns("Addr2").Hidden = True
        ugQBData.DisplayLayout.Bands(0).Columns("City").Hidden = True
        ugQBData.DisplayLayout.Bands(0).Columns("State").Hidden = True
        ugQBData.DisplayLayout.Bands(0).Columns("Country").Hidden = True
        ugQBData.DisplayLayout.Bands(0).Columns("Postal").Hidden = True
        ugQBData.DisplayLayout.Bands(0).Columns("Currency").Hidden = True
        ugQBData.DisplayLayout.Bands(0).Columns("Quantity").Hidden = True


        Dim intColPosition As Integer

        ' Every column is hidden first and then unhidden selectively, so only DisplayName, plus
        ' AccountNumber when ShowAcctNbr is set, is shown.
        For Each hColumn As UltraGridColumn In ucbCCAccts.DisplayLayout.Bands(0).Columns
            hColumn.Hidden = True
        Next
        If CCImportUIProcess.CurrentSettings.ShowAcctNbr Then
            ucbCCAccts.DisplayLayout.Bands(0).Columns("AccountNumber").Hidden = False

        Else
            ucbCCAccts.DisplayLayout.Bands(0).Columns("AccountNumber").Hidden = True
        End If
        ucbCCAccts.DisplayLayout.Bands(0).Columns("DisplayName").Hidden = False
        ucbCCAccts.DropDownWidth = -1

        ' Sorting on SortOrder first means a lower SortOrder puts a payee ahead of others,
        ' whatever its name. Ties are then ordered by FullName.
        _dvPayees = New DataView(CCImportUIProcess.PayeeList)
        _dvPayees.Sort = "SortOrder,FullName asc"
        ' intColPosition is only used for the account combo below, where it numbers the visible
        ' positions from 1.
        intColPosition = 1
        Dim sbindingSource As New BindingSource(_dvPayees, "")
        ucbPayee.SetDataBinding(sbindingSource, Nothing)
        ucbPayee.ValueMember = "FullName"
        ucbPayee.DisplayMember = "FullName"
        ucbPayee.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        For Each hColumn As UltraGridColumn In ucbPayee.DisplayLayout.Bands(0).Columns
            hColumn.Hidden = True
        Next
        ucbPayee.DisplayLayout.Bands(0).ColHeadersVisible = False
        ucbPayee.DisplayLayout.Bands(0).Columns("DisplayName").Width = 250
        ucbPayee.DisplayLayout.Bands(0).Columns("DisplayName").Hidden = False
        ucbPayee.DisplayLayout.Bands(0).Columns("DisplayName").Header.VisiblePosition = 1
        ucbPayee.DisplayLayout.Bands(0).Columns("DataType").Width = 110
        ucbPayee.DisplayLayout.Bands(0).Columns("DataType").Hidden = False
        ucbPayee.DisplayLayout.Bands(0).Columns("DataType").Header.VisiblePosition = 2
        ' Id is hidden only if the payee list has that column, so a list without it does not fail
        ' on the key lookup.
        If ucbPayee.DisplayLayout.Bands(0).Columns.Exists("Id") Then
            ucbPayee.DisplayLayout.Bands(0).Columns("Id").Hidden = True
        End If
        ucbPayee.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        ucbPayee.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None

        ' Sorting on AcctType first groups accounts by type, with each group ordered by FullName.
        _dvAccounts = New DataView(CCImportUIProcess.AcctList)
        _dvAccounts.Sort = "AcctType,FullName"
        ucbAccounts.SetDataBinding(_dvAccounts, Nothing)
        For Each hColumn As UltraGridColumn In ucbAccounts.DisplayLayout.Bands(0).Columns
            hColumn.Hidden = True
        Next
        If CCImportUIProcess.CurrentSettings.ShowAcctNbr Then
            ucbAccounts.DisplayLayout.Bands(0).Columns("AccountNumber").Hidden = False

        Else
            ucbAccounts.DisplayLayout.Bands(0).Columns("AccountNumber").Hidden = True
        End If


        ' Worked through: AccountNumber gets position 1, DisplayName 2 and AcctType 3, leaving
        ' intColPosition at 4. AccountNumber keeps position 1 even when ShowAcctNbr hides it.
        ucbAccounts.DisplayLayout.Bands(0).Columns("AccountNumber").Width = 80
        ucbAccounts.DisplayLayout.Bands(0).Columns("AccountNumber").Header.VisiblePosition = intColPosition
        intColPosition += 1
        ucbAccounts.DisplayLayout.Bands(0).Columns("DisplayName").Width = 250
        ucbAccounts.DisplayLayout.Bands(0).Columns("DisplayName").Hidden = False
        ucbAccounts.DisplayLayout.Bands(0).Columns("DisplayName").Header.VisiblePosition = intColPosition
        intColPosition += 1
        ucbAccounts.DisplayLayout.Bands(0).Columns("AcctType").Width = 110
        ucbAccounts.DisplayLayout.Bands(0).Columns("AcctType").Hidden = False
        ucbAccounts.DisplayLayout.Bands(0).Columns("AcctType").Header.VisiblePosition = intColPosition
        intColPosition += 1
        ucbAccounts.DisplayLayout.Bands(0).ColHeadersVisible = False
        ucbAccounts.ValueMember = "FullName"
        ucbAccounts.DisplayMember = "FullName"
        ' Only the account combo uses SuggestAppend; every other combo here uses Suggest.
        ucbAccounts.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        ucbAccounts.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        ucbAccounts.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        _dvCustomerJobs = New DataView(CCImportUIProcess.CustomerList)
        _dvCustomerJobs.Sort = "FullName"
        ucbCustomersJobs.SetDataBinding(_dvCustomerJobs, Nothing)
        ucbCustomersJobs.ValueMember = "FullName"
        ucbCustomersJobs.DisplayMember = "FullName"
        ucbCustomersJobs.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        ucbCustomersJobs.DisplayLayout.Bands(0).ColHeadersVisible = False
        ucbCustomersJobs.DisplayLayout.Bands(0).Columns("DisplayName").Width = 250
        ' As with the other combos, all columns are hidden and only DisplayName is shown again.
        For Each hColumn As UltraGridColumn In ucbCustomersJobs.DisplayLayout.Bands(0).Columns
            hColumn.Hidden = True
        Next
        ucbCustomersJobs.DisplayLayout.Bands(0).Columns("DisplayName").Hidden = False
        ucbCustomersJobs.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        ucbCustomersJobs.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None

        _dvItems = New DataView(CCImportUIProcess.ItemList)
        _dvItems.Sort = "FullName"
        ucbItems.SetDataBinding(_dvItems, Nothing)
        ucbItems.ValueMember = "FullName"
        ucbItems.DisplayMember = "FullName"
        ucbItems.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        ucbItems.DisplayLayout.Bands(0).ColHeadersVisible = False
        ucbItems.DisplayLayout.Bands(0).Columns("DisplayName").Width = 250
        For Each hColumn As UltraGridColumn In ucbItems.DisplayLayout.Bands(0).Columns
            hColumn.Hidden = True
        Next
        ucbItems.DisplayLayout.Bands(0).Columns("DisplayName").Hidden = False
        ucbItems.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        ucbItems.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None

        ' Unlike the other combos, the class combo hides four named columns rather than all of
        ' them, so any other column in ClassList stays visible.
        _dvClasses = New DataView(CCImportUIProcess.ClassList)
        _dvClasses.Sort = "FullName"
        ucbClass.SetDataBinding(_dvClasses, Nothing)
        ucbClass.ValueMember = "FullName"
        ucbClass.DisplayMember = "FullName"
        ucbClass.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        ucbClass.DisplayLayout.Bands(0).ColHeadersVisible = False
        ucbClass.DisplayLayout.Bands(0).Columns("DisplayName").Width = 250
        ucbClass.DisplayLayout.Bands(0).Columns("DisplayName").Header.VisiblePosition = 1
        ucbClass.DisplayLayout.Bands(0).Columns("ID").Hidden = True
        ucbClass.DisplayLayout.Bands(0).Columns("FullName").Hidden = True
        ucbClass.DisplayLayout.Bands(0).Columns("Name").Hidden = True
        ucbClass.DisplayLayout.Bands(0).Columns("SubLevel").Hidden = True
        ucbClass.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        ucbClass.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Logger.log.Debug("Exit:" & Reflection.MethodBase.GetCurrentMethod().Name)

    End Sub


    ''' <summary>
    ''' When the active cell has text, it is checked against the matching lookup view. Empty text
    ''' skips every check, so a lookup cell can always be cleared. On a failed check, e.Cancel keeps
    ''' the cell in edit mode and its value is blanked. An exception is only logged, so the edit
    ''' ends unchecked and the filter that was set may stay on.
    ''' </summary>
    Private Sub ugImportTransactions_BeforeExitEditMode(sender As Object, e As Infragistics.Win.UltraWinGrid.BeforeExitEditModeEventArgs) Handles ugImportTransactions.BeforeExitEditMode
        ' Before leaving the column, verify that the Payee is contained in QuickBooks.
        Logger.log.Debug("Enter:" & Reflection.MethodBase.GetCurrentMethod().Name)
        If ugImportTransactions.ActiveCell.Text.Length > 0 Then
            Try
                ' The case is chosen by the column's header caption, not its key.
                Select Case ugImportTransactions.ActiveCell.Column.Header.Caption
                    Case "Payee"
                        ' The typed text is passed through FilterSafeString and placed in a LIKE
                        ' filter, and the number of rows that remain decides the check.
                        _dvPayees.RowFilter = "FullName like '" & CommonFucntions.CommonFunctions.FilterSafeString(ugImportTransactions.ActiveCell.Text) & "'"
                        ' A payee must match exactly one row; zero or several matches both fail.
                        If _dvPayees.Count = 1 Then
                            ' The filter is cleared here and again after the If, so both branches
                            ' leave the payee list unfiltered.
                            _dvPayees.RowFilter = ""
                            ' When a payee matches, GetPrefillAccount supplies an account for the
                            ' same row. An empty result leaves the existing Account value as it
                            ' is.
                            Dim strAcct As String = CCImportUIProcess.GetPrefillAccount(ugImportTransactions.ActiveCell.Text)
                            If strAcct.Length > 0 Then
                                ugImportTransactions.ActiveCell.Row.Cells("Account").Value = strAcct
                            End If
                        Else
                            MsgBox("The payee, '" & ugImportTransactions.ActiveCell.Text & "', is not contained in QuickBooks. Please add or correct entry.", MsgBoxStyle.Exclamation, "Invalid Data")
                            e.Cancel = True
                            ugImportTransactions.ActiveCell.Value = ""
                        End If
                        _dvPayees.RowFilter = ""
                    Case "Account"
                        _dvAccounts.RowFilter = "FullName like '" & CommonFucntions.CommonFunctions.FilterSafeString(ugImportTransactions.ActiveCell.Text) & "'"
                        ' Unlike the other columns, an account passes with one or more matches and
                        ' fails only when none remain.
                        If _dvAccounts.Count = 0 Then
                            MsgBox("The account, '" & ugImportTransactions.ActiveCell.Text & "', is not contained in QuickBooks. Please add or correct entry.", MsgBoxStyle.Exclamation, "Invalid Data")
                            e.Cancel = True
                            ugImportTransactions.ActiveCell.Value = ""
                        End If
                        _dvAccounts.RowFilter = ""
                    Case "Class"
                        _dvClasses.RowFilter = "FullName like '" & CommonFucntions.CommonFunctions.FilterSafeString(ugImportTransactions.ActiveCell.Text) & "'"
                        ' Class, like CustomerJob below, needs exactly one match, as Payee does,
                        ' but fills in nothing else.
                        If _dvClasses.Count <> 1 Then
                            MsgBox("The class, '" & ugImportTransactions.ActiveCell.Text & "', is not contained in QuickBooks. Please add or correct entry.", MsgBoxStyle.Exclamation, "Invalid Data")
                            e.Cancel = True
                            ugImportTransactions.ActiveCell.Value = ""
                        End If
                        _dvClasses.RowFilter = ""
                    Case "CustomerJob"
                        _dvCustomerJobs.RowFilter = "FullName like '" & CommonFucntions.CommonFunctions.FilterSafeString(ugImportTransactions.ActiveCell.Text) & "'"
                        If _dvCustomerJobs.Count <> 1 Then
                            MsgBox("The customer/Job, '" & ugImportTransactions.ActiveCell.Text & "', is not contained in QuickBooks. Please add or correct entry.", MsgBoxStyle.Exclamation, "Invalid Data")
                            ugImportTransactions.ActiveCell.Value = ""
                            e.Cancel = True
                        End If
                        _dvCustomerJobs.RowFilter = ""
                    Case Else
                End Select
            Catch ex As Exception
                ' The caption is logged so the failing column can be identified. The exception is
                ' not rethrown.
                Logger.log.Error("Error validating data entry for column: " & ugImportTransactions.ActiveCell.Column.Header.Caption, ex)
            End Try
        End If
        Logger.log.Debug("Exit:" & Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' A Checked header calls SelectTransactions; Unchecked or any other state calls
    ''' ClearSelections.
    ''' </summary>
    Private Sub ugImportTransactions_AfterHeaderCheckStateChanged(sender As Object, e As Infragistics.Win.UltraWinGrid.AfterHeaderCheckStateChangedEventArgs) Handles ugImportTransactions.AfterHeaderCheckStateChanged
        Logger.log.Debug("Enter:" & Reflection.MethodBase.GetCurrentMethod().Name)
        If e.Column.GetHeaderCheckedState(e.Rows) = CheckState.Checked Then
            SelectTransactions()
        Else
            ClearSelections()
        End If
        Logger.log.Debug("Exit:" & Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub ugImportTransactions_BeforeRowActivate(sender As Object, e As Infragistics.Win.UltraWinGrid.RowEventArgs) Handles ugImportTransactions.BeforeRowActivate
        Logger.log.Debug("Enter:" & Reflection.MethodBase.GetCurrentMethod().Name)

        ' Until _InitComplete is set, or when the row's Status is Nothing, activation only calls
        ' ClearSelections.
        If _InitComplete And Not e.Row.Cells("Status").Value Is Nothing Then
            Select Case ucQBFilter.Text
                Case "None"
                    ' In None mode only Matched or Imported rows get FindTransaction. Any other
                    ' status clears the selection, active row and active cell of ugQBData. The
                    ' ucQBFilter test inside this case is always true.
                    If e.Row.Cells("Status").Value.ToString().Equals("Matched") Or (e.Row.Cells("Status").Value.ToString().Equals("Imported") And ucQBFilter.Text = "None") Then
                        FindTransaction(e.Row)
                    Else
                        Me.ugQBData.Selected.Rows.Clear()
                        Me.ugQBData.ActiveRow = Nothing
                        Me.ugQBData.ActiveCell = Nothing
                    End If
                Case "Exact Match"
                    ' Exact Match narrows _dvQBTrans to rows whose AcctSoftID matches this row's
                    ' value, without calling FindTransaction.
                    _dvQBTrans.RowFilter = "AcctSoftID like '" & e.Row.Cells("AcctSoftID").Value.ToString() & "'"
                Case "Transaction Amount"
                    ' The amount goes into the filter as invariant text, so a value of 12.5 gives
                    ' "Amount=12.5" in every culture.
                    _dvQBTrans.RowFilter = "Amount=" & Convert.ToString(e.Row.Cells("Amount").Value, Globalization.CultureInfo.InvariantCulture)
                    ' In this case ucQBFilter.Text is "Transaction Amount", so the Imported test
                    ' is always false. Only a Matched row reaches FindTransaction; an Imported row
                    ' just gets the amount filter.
                    If e.Row.Cells("Status").Value.ToString().Equals("Matched") Or (e.Row.Cells("Status").Value.ToString().Equals("Imported") And ucQBFilter.Text = "None") Then
                        FindTransaction(e.Row)
                    End If
                ' Any filter text other than the three handled above clears selections.
                Case Else
                    ClearSelections()
            End Select
        Else
            ClearSelections()
        End If
        Logger.log.Debug("Exit:" & Reflection.MethodBase.GetCurrentMethod().Name)

    End Sub

    ''' <summary>
    ''' Each lookup column gets its combo as editor and Suggest autocomplete, including Account,
    ''' whose combo itself uses SuggestAppend. The drop-downs show whatever SetupImportUDG bound to
    ''' these combos.
    ''' </summary>
    Public Sub UpdateDropdowns()
        ugImportTransactions.DisplayLayout.Bands(0).Columns("Payee").AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        ugImportTransactions.DisplayLayout.Bands(0).Columns("Payee").EditorComponent = ucbPayee
        ugImportTransactions.DisplayLayout.Bands(0).Columns("Account").AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        ugImportTransactions.DisplayLayout.Bands(0).Columns("Account").EditorComponent = ucbAccounts
        ugImportTransactions.DisplayLayout.Bands(0).Columns("CustomerJob").AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        ugImportTransactions.DisplayLayout.Bands(0).Columns("CustomerJob").EditorComponent = ucbCustomersJobs
        ugImportTransactions.DisplayLayout.Bands(0).Columns("TranClass").AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        ugImportTransactions.DisplayLayout.Bands(0).Columns("TranClass").EditorComponent = ucbClass
        ugImportTransactions.DisplayLayout.Bands(0).Columns("ItemRef").AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        ugImportTransactions.DisplayLayout.Bands(0).Columns("ItemRef").EditorComponent = ucbItems

    End Sub

End Class
