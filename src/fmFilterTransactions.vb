' Collects transaction filter criteria and passes them to fmCCImport. The date pickers start from
' fmCCImport's file start and end dates, and SetDates can later reset the dates and status boxes.
' The filter button calls FilterTranactions and the clear button calls ClearTransactionFilter,
' then each hides the form, so its selections remain for the next showing.
Imports System.Reflection
Imports EVRETIX_Frameworks.CommonClasses

Public Class fmFilterTransactions


    Sub New()
        InitializeComponent()
        InitializeConfig()

    End Sub


    Private Sub InitializeConfig()
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        ' Dates are written with ToShortDateString and read back with Date.Parse, both under the
        ' current culture.
        dtpEnd.Text = fmCCImport.FileEndDate.ToShortDateString
        dtpStart.Text = fmCCImport.FileStartDate.ToShortDateString
        lblPnl.ForeColor = Drawing.Color.FromArgb(AppConfig.GFIConfig.SectionLblFontColor)
        lblPnl.BackColor = Drawing.Color.FromArgb(AppConfig.GFIConfig.SectionLblBGColor)
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)

        ' Date.Parse throws if a picker's text cannot be read as a date.
        fmCCImport.FilterTranactions(Date.Parse(dtpStart.Text), Date.Parse(dtpEnd.Text), tbDescription.Text, cbxMatched.Checked, cbxUnmatched.Checked, cbxImported.Checked, cbxError.Checked, cbMultiMatch.Checked)
        Me.Hide()

        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub

    Public Sub SetDates(ByVal startdate As String, ByVal enddate As String)
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        ' The four status boxes are checked and the description emptied before the dates are
        ' applied, and cbMultiMatch is left unchanged.
        cbxError.Checked = True
        cbxImported.Checked = True
        cbxMatched.Checked = True
        cbxUnmatched.Checked = True
        tbDescription.Text = ""
        dtpStart.Text = startdate
        dtpEnd.Text = enddate

        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub btnClearFilter_Click(sender As Object, e As EventArgs) Handles btnClearFilter.Click
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        ' The date pickers keep their current values.
        fmCCImport.ClearTransactionFilter()
        tbDescription.Text = ""
        cbxError.Checked = True
        cbxImported.Checked = True
        cbxMatched.Checked = True
        cbxUnmatched.Checked = True
        cbMultiMatch.Checked = True
        Me.Hide()
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub fmFilterTransactions_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        CCImportUIProcess.ShowHelp("FilterTransactions", "Window")
        ' Cancelling stops the form's default help handling after the help is shown.
        e.Cancel = True
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub
End Class
