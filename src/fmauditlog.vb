' Shows audit log entries in a grid limited to a date range and exports the entries in that range
' to a comma-separated text file. The constructor calls InitializeConfig, which styles the filter
' label, creates the grid's handle and then calls LoadAuditLog. LoadAuditLog reads the log, wraps
' it in the AuditLogDV view, binds the grid and applies the first date filter. The filter and
' export buttons both work through that same view, so the export holds only the rows that the
' current filter lets through.
Imports System.ComponentModel
Imports System.IO

Imports EVRETIX_Frameworks.CommonClasses
Imports AuditLog

Public Class fmauditlog

    ''' <summary>
    ''' Shared by the load, filter and export code; its RowFilter decides which rows the grid shows
    ''' and which rows are exported.
    ''' </summary>
    Private AuditLogDV As DataView

    ''' <summary>
    ''' InitializeConfig must run after InitializeComponent because it uses the label, grid and date
    ''' picker controls that the designer code creates.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        InitializeConfig()
    End Sub

    Public Sub InitializeConfig()
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        lblfilter.ForeColor = Color.FromArgb(AppConfig.GFIConfig.SectionLblFontColor)
        lblfilter.BackColor = Color.FromArgb(AppConfig.GFIConfig.SectionLblBGColor)
        ' The grid's handle is made before binding: Mono makes the columns again, all shown, when
        ' it is made later.
        Dim gridHandle = AuditLog_DGV.Handle

        LoadAuditLog()

        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

    End Sub


#Region "-- GetAuditLogData --"
    Private Sub LoadAuditLog()
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        Try
            ' Set to displaying the last 30 days
            Start_DTP.Value = Date.Now.AddDays(-30)
            ' The end picker is set a day ahead, and the filter below adds one more day to it.
            ' Both ends of the range follow the pickers, so entries up to the day after End_DTP's
            ' date pass the filter.
            End_DTP.Value = Date.Now.AddDays(1)

            G_AuditlogTable = G_AuditLog.Read

            ' For an empty table no DataView is made and AuditLogDV stays Nothing, which
            ' Filter_Btn_Click and Export_Btn_Click check for.
            If G_AuditlogTable.Count > 0 Then
                AuditLogDV = New DataView(G_AuditlogTable)
                AuditLog_DGV.DataSource = AuditLogDV
                ' Worked example: when Start_DTP shows day S and End_DTP shows day E, the filter
                ' keeps TimeStamp values after S formatted as yyyy-MM-dd and before E+1. The whole
                ' of day E is kept. An entry stamped exactly at midnight of S fails the strict
                ' greater-than test.
                AuditLogDV.RowFilter = "TimeStamp < '" & End_DTP.Value.AddDays(1).ToString("yyyy-MM-dd") & "' AND TimeStamp > '" & Start_DTP.Value.ToString("yyyy-MM-dd") & "'"
                ' These lookups use the column names from the read table. A missing name throws,
                ' and the Catch below only logs the error, so the user sees no message.
                AuditLog_DGV.Columns("ID").Visible = False
                AuditLog_DGV.Columns("SessionID").Visible = False
                AuditLog_DGV.Columns("Severity").Visible = False
                AuditLog_DGV.Columns("MachineName").Visible = False
                AuditLog_DGV.Columns("BusinessID").Visible = False
                AuditLog_DGV.Columns("FSPID").Visible = False
                AuditLog_DGV.Columns("FK_TRNID").Visible = False
                AuditLog_DGV.Columns("Details").Visible = False
                AuditLog_DGV.Columns("UserID").Visible = False
                AuditLog_DGV.Columns("TimeStamp").Width = 125
                AuditLog_DGV.Columns("Action").Width = 100
                AuditLog_DGV.Columns("Title").Width = 200
                AuditLog_DGV.Columns("Title").HeaderText = "Summary"
                ' Fill lets Summary take the grid width left over after the fixed-width columns.
                AuditLog_DGV.Columns("Title").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End If

        Catch ex As Exception
            Logger.log.Error("Error loading audit log.", ex)
        End Try

        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

#End Region


    Private Sub Export_Btn_Click(sender As Object, e As EventArgs) Handles Export_Btn.Click
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            Dim EntryLine As String
            Dim DetailLines As String
            EntryLine = ""
            DetailLines = ""
            If SaveFileDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim oWrite As StreamWriter
                ' False overwrites any existing file instead of appending to it.
                oWrite = New StreamWriter(SaveFileDlg.FileName, False)
                Try
                    ' The header has nine names. A plain entry line fills only the first four of
                    ' them, while each detail line fills all nine.
                    EntryLine = EntryLine & " ""TimeStamp"", ""TxnID"", ""Action"", ""Summary"", ""Amount"", ""QB Account"", ""Cust/Payee"", ""Exp/Inc Account"" , ""Bank File Data"" "
                    oWrite.WriteLine(EntryLine)

                    ' When no view was made, the count falls back to 0 and the loop does not run,
                    ' so the file holds only the header.
                    For i As Integer = 0 To If(AuditLogDV?.Count, 0) - 1
                        Dim rowView As DataRowView = AuditLogDV(i)
                        EntryLine = ""
                        EntryLine = EntryLine + """" + rowView("TimeStamp") + """,""" + rowView("FK_TRNID") + """,""" + rowView("Action") + ""","
                        If Not rowView("Details") Is DBNull.Value Then
                            If rowView("Details").ToString().Length > 0 Then
                                ' EntryLine holds only TimeStamp, TxnID and Action at this point.
                                ' Each detail line therefore repeats those three fields and then
                                ' adds its six detail fields in the Summary to Bank File Data
                                ' columns.
                                DetailLines = WriteDetails(rowView("Details"), EntryLine)
                            End If
                        End If

                        ' Double quotes inside Title are doubled so that the summary stays one
                        ' quoted field.
                        EntryLine = EntryLine + """" + rowView("Title").ToString.Replace("""", """""") + """"
                        oWrite.WriteLine(EntryLine)
                        ' Each detail string already ends with CRLF, and WriteLine adds one more.
                        ' As a result, every entry is followed by one blank line whether or not it
                        ' has details. DetailLines is cleared so the next entry does not reuse
                        ' these lines.
                        If DetailLines.Length > 0 Then
                            oWrite.WriteLine(DetailLines)
                            DetailLines = ""
                        Else
                            oWrite.WriteLine("")
                        End If
                    Next
                Finally
                    ' Runs even when writing fails, so the file is closed before the outer Catch
                    ' logs the error and shows it. A file that was only partly written stays on
                    ' disk.
                    oWrite.Close()
                End Try
            End If
        Catch ex As Exception
            Logger.log.Error("Error Exporting Audit Log.", ex)
            MsgBox("There was an error exporting the audit log: " & ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Reads iDetail as XML into a DataSet. The root element name becomes DataSetName and chooses
    ''' one of four layouts. Each row of the first table becomes one line made of iPrefix followed
    ''' by six quoted fields. Any other root name returns an empty string, and the caller then
    ''' writes no detail lines.
    ''' </summary>
    Private Function WriteDetails(iDetail As String, iPrefix As String) As String
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim xmlStream As StringReader
        Dim ds As New DataSet
        Dim rString = ""

        xmlStream = New StringReader(iDetail)
        ds.ReadXml(xmlStream)
        If ds.DataSetName.Equals("DEPOSITLIST") Then
            Dim I As Integer
            Dim Col1, Col2, Col3, Col4, Col5, Col6 As String
            For I = 0 To ds.Tables(0).Rows.Count - 1
                Col1 = "Split For Deposit"
                Col2 = ds.Tables(0).Rows(I)("Amount")
                Col3 = "See Parent"
                Col4 = ds.Tables(0).Rows(I)("ReceivedFrom")
                Col5 = ds.Tables(0).Rows(I)("FromAccount")
                Col6 = ds.Tables(0).Rows(I)("Memo")
                rString = rString + iPrefix + """" + Col1 + """,""" + Col2 + """,""" + Col3 + """,""" + Col4 + """,""" + Col5 + """,""" + Col6 + """" + vbCrLf
            Next
        ElseIf ds.DataSetName.Equals("BILLLIST") Then
            Dim I As Integer
            Dim Col1, Col2, Col3, Col4, Col5, Col6 As String
            For I = 0 To ds.Tables(0).Rows.Count - 1
                Col1 = "Bill Payment"
                Col2 = ds.Tables(0).Rows(I)("AMT")
                Col3 = "See Parent"
                Col4 = ds.Tables(0).Rows(I)("Vendor")
                Col5 = ""
                ' Example: a BILLLIST row gives "Bill Payment", its AMT value, "See Parent", its
                ' Vendor value, an empty field and "Bill Date:" followed by its BillDate value.
                Col6 = "Bill Date:" + ds.Tables(0).Rows(I)("BillDate")
                rString = rString + iPrefix + """" + Col1 + """,""" + Col2 + """,""" + Col3 + """,""" + Col4 + """,""" + Col5 + """,""" + Col6 + """" + vbCrLf
            Next
        ElseIf ds.DataSetName.Equals("INVOICELIST") Then
            Dim I As Integer
            Dim Col1, Col2, Col3, Col4, Col5, Col6 As String
            For I = 0 To ds.Tables(0).Rows.Count - 1
                Col1 = "Payment Received"
                Col2 = ds.Tables(0).Rows(I)("AMT")
                Col3 = "See Parent"
                Col4 = ds.Tables(0).Rows(I)("Customer")
                Col5 = ""
                Col6 = ""
                rString = rString + iPrefix + """" + Col1 + """,""" + Col2 + """,""" + Col3 + """,""" + Col4 + """,""" + Col5 + """,""" + Col6 + """" + vbCrLf
            Next
        ElseIf ds.DataSetName.Equals("CHECKLIST") Then
            Dim I As Integer
            Dim Col1, Col2, Col3, Col4, Col5, Col6 As String
            For I = 0 To ds.Tables(0).Rows.Count - 1
                Col1 = "Split for Check"
                Col2 = ds.Tables(0).Rows(I)("Amount")
                Col3 = "See Parent"
                Col4 = ds.Tables(0).Rows(I)("Customer")
                Col5 = ds.Tables(0).Rows(I)("ExpAccount")
                Col6 = ds.Tables(0).Rows(I)("Memo")
                rString = rString + iPrefix + """" + Col1 + """,""" + Col2 + """,""" + Col3 + """,""" + Col4 + """,""" + Col5 + """,""" + Col6 + """" + vbCrLf
            Next
        End If

        Return rString

    End Function


    Private Sub Filter_Btn_Click(sender As Object, e As EventArgs) Handles Filter_Btn.Click
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        If AuditLogDV IsNot Nothing Then
            ' Uses the same filter expression as LoadAuditLog, built from the dates now shown in
            ' the pickers. Refresh then repaints the grid with the rows that pass.
            AuditLogDV.RowFilter = "TimeStamp < '" & End_DTP.Value.AddDays(1).ToString("yyyy-MM-dd") & "' AND TimeStamp > '" & Start_DTP.Value.ToString("yyyy-MM-dd") & "'"
            AuditLog_DGV.Refresh()
        End If
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

    End Sub

    Private Sub fmauditlog_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        CCImportUIProcess.ShowHelp("fmAuditLog", "Home")
        ' Cancelling the event keeps the form from going into its built-in help-cursor mode after
        ' the help topic is shown.
        e.Cancel = True

        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' Hide keeps this form instance and its loaded view alive, so the form can be shown again
        ' without reading the log again.
        Hide()

        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
End Class
