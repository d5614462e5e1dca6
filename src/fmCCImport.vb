' A Windows form that compares the transactions in an import file with the transactions in a
' chosen QuickBooks account. The constructor that takes a file name creates two transaction tables
' and passes them to CCImportUIProcess.InitializeBankAcctImport. It then copies the match,
' transaction and import counts from CCImportUIProcess into labels and sets a QuickBooks date
' window from the file's dates. _InitComplete is set True only when that sequence finishes without
' an exception.
Imports Infragistics.Win.UltraWinGrid
Imports BankAccount
Imports EVRETIX_Frameworks.CommonClasses
Imports AcctSoftBaseClass

Partial Public Class fmCCImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both tables are created only by the file-name constructor, so they are still Nothing after
    ''' the parameterless constructor runs.
    ''' </summary>
    Private ImportTransactions As CommonTables.BankTransactionsDataTable
    Private QBAcctTransactions As CommonTables.BankTransactionsDataTable
    Private _BankAccount As String
    ''' <summary>
    ''' The QB dates are set from the file dates by the file-name constructor; the parameterless
    ''' constructor leaves them at their default.
    ''' </summary>
    Public QBStartDate As Date
    Public FileStartDate As Date
    Public QBEndDate As Date
    Public FileEndDate As Date
    ''' <summary>
    ''' GNewFile is assigned only by the parameterless constructor.
    ''' </summary>
    Private GNewFile As Boolean
    ''' <summary>
    ''' True only after the file-name constructor fills the tables and labels without an error; on
    ''' every other path it stays False.
    ''' </summary>
    Private _InitComplete As Boolean = False

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents lblstartdate As System.Windows.Forms.Label
    Friend WithEvents lblenddate As System.Windows.Forms.Label
    Friend WithEvents MatchedNbrLbl As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ImportNbrLbl As System.Windows.Forms.Label
    Friend WithEvents TransNbrLbl As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblQBAcct As System.Windows.Forms.Label
    Friend WithEvents ucbCCAccts As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents tsmiManageAlaises As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiReloadQB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSetPreferences As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsddbtnHelp As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmiHelpHome As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiRegInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiAuditLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPurchase As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmiAssignBill As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ucbItems As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents tsmiExportImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ugExporter As Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter
    Friend WithEvents uttCCImport As Infragistics.Win.UltraWinToolTip.UltraToolTipManager

    ''' <summary>
    ''' Builds the controls and configuration but loads no file, so no tables, counts or dates are
    ''' set.
    ''' </summary>
    Public Sub New()
        _InitComplete = False
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        InitializeConfig()
        _InitComplete = False
        GNewFile = False
    End Sub

    ''' <summary>
    ''' The file name is shown in lblFileName, and the account name goes to both the combo text and
    ''' _BankAccount before any data is read.
    ''' </summary>
    Public Sub New(ByVal iQIFFileName As String, ByVal iQBAcctName As String, ByVal iUseMemTrans As Boolean)

        _InitComplete = False
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        InitializeConfig()

        lblQBAcct.Text = "Transactions in QuickBooks Account:"
        ucbCCAccts.Text = iQBAcctName
        _BankAccount = iQBAcctName
        lblFileName.Text = iQIFFileName

        ' New, empty tables are made first so the import call has tables to fill.
        ImportTransactions = New CommonTables.BankTransactionsDataTable
        QBAcctTransactions = New CommonTables.BankTransactionsDataTable

        Try

            ' Reads the file into the tables created above and fills the file's dates; the counts
            ' come from the shared CCImportUIProcess members that this call sets.
            CCImportUIProcess.InitializeBankAcctImport(iQIFFileName, iQBAcctName, ImportTransactions, QBAcctTransactions, FileStartDate, FileEndDate, "")
            MatchedNbrLbl.Text = CStr(CCImportUIProcess.GMatchNbr)
            TransNbrLbl.Text = CStr(CCImportUIProcess.GTransactionNbr)
            ImportNbrLbl.Text = CStr(CCImportUIProcess.GImportNbr)
            lblenddate.Text = FileEndDate.ToShortDateString
            lblstartdate.Text = FileStartDate.ToShortDateString
            ' The QuickBooks window extends seven days beyond each end of the file's range. For
            ' example, if the file runs from day 10 to day 20 of a month, the window runs from day
            ' 3 to day 27.
            QBEndDate = FileEndDate.AddDays(7)
            QBStartDate = FileStartDate.AddDays(-7)
            MatchedNbrLbl.Text = CStr(CCImportUIProcess.GMatchNbr)
            _InitComplete = True
        Catch ex As BankAcctCommon.EmptyFileException
            Throw ex
        Catch ex As Exception
            MsgBox("File Import Error" & vbCr & "Reason: " & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error Message")
            Application.Exit()
        End Try

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The designer components are released only when disposing is True. The base form's
        ' Dispose always runs afterward.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
