<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class fmCCImport
    Inherits System.Windows.Forms.Form

    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpCounters As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCredits As System.Windows.Forms.Label
    Friend WithEvents lblDebits As System.Windows.Forms.Label
    Friend WithEvents lblFilterCap As System.Windows.Forms.Label
    Friend WithEvents lblQBFilter As System.Windows.Forms.Label
    Friend WithEvents btnAddtoQB As System.Windows.Forms.Button
    Friend WithEvents btnFilterImport As System.Windows.Forms.Button
    Friend WithEvents btnClearingStatus As System.Windows.Forms.Button
    Friend WithEvents tsddbtnFile As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmiNewFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsddbtnTransactions As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmiSplit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiAddAlias As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiAddVendorCust As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsddbtnTools As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmSplit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAddAlias As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmEditAlias As System.Windows.Forms.ToolStripMenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SuperToolTipInfo1 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Select all transactions unmatched or with errors for import", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsLabel = New System.Windows.Forms.ToolStripLabel()
        Me.tsddbtnFile = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmiNewFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiExportImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiReloadQB = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsddbtnTransactions = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmiSetMatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSplit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiAssignBill = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiAddAlias = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiAddVendorCust = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsddbtnTools = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmiManageAlaises = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSetPreferences = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsddbtnHelp = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmiHelpHome = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiRegInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiAuditLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPurchase = New System.Windows.Forms.ToolStripButton()
        Me.cmImportTransactions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmSetMatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAssignInvBill = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSplit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAddAlias = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEditAlias = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.tbpnlImport = New System.Windows.Forms.TableLayoutPanel()
        Me.lblImportHeader = New System.Windows.Forms.Label()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.btnSelectTransactions = New System.Windows.Forms.Button()
        Me.btnFilterImport = New System.Windows.Forms.Button()
        Me.btnAddtoQB = New System.Windows.Forms.Button()
        Me.ugImportTransactions = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.tpnlQuickBooksAcct = New System.Windows.Forms.TableLayoutPanel()
        Me.lblQBAcct = New System.Windows.Forms.Label()
        Me.ucbCCAccts = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.lblQBFilter = New System.Windows.Forms.Label()
        Me.ucQBFilter = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.btnClearingStatus = New System.Windows.Forms.Button()
        Me.ugQBData = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.tlpCounters = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TransNbrLbl = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.MatchedNbrLbl = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ImportNbrLbl = New System.Windows.Forms.Label()
        Me.lblCredits = New System.Windows.Forms.Label()
        Me.Lbl_CNbr = New System.Windows.Forms.Label()
        Me.Lbl_CA = New System.Windows.Forms.Label()
        Me.lblDebits = New System.Windows.Forms.Label()
        Me.Lbl_DN = New System.Windows.Forms.Label()
        Me.Lbl_DA = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblstartdate = New System.Windows.Forms.Label()
        Me.lblenddate = New System.Windows.Forms.Label()
        Me.lblFilterCap = New System.Windows.Forms.Label()
        Me.lblImportFilter = New System.Windows.Forms.Label()
        Me.ucbPayee = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.ucbAccounts = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.ucbClass = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.ucbCustomersJobs = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.ucbItems = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.ugExporter = New Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter(Me.components)
        Me.uttCCImport = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        CType(Me.ugImportTransactions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugQBData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbCCAccts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucQBFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbPayee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbClass, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbCustomersJobs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMain.SuspendLayout()
        Me.cmImportTransactions.SuspendLayout()
        Me.tlpMain.SuspendLayout()
        Me.tbpnlImport.SuspendLayout()
        Me.tpnlQuickBooksAcct.SuspendLayout()
        Me.tlpCounters.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMain
        '
        Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsLabel, Me.tsddbtnFile, Me.tsddbtnTransactions, Me.tsddbtnTools, Me.tsddbtnHelp, Me.tsmiPurchase})
        Me.tsMain.Name = "tsMain"
        Me.tsMain.TabIndex = 0
        Me.tsLabel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tsLabel.Name = "tsLabel"
        Me.tsLabel.Text = "Review Transactions"
        Me.tsddbtnFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsddbtnFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiNewFile, Me.tsmiExportImport, Me.tsmiReloadQB, Me.ToolStripSeparator3, Me.tsmiExit})
        Me.tsddbtnFile.Name = "tsddbtnFile"
        Me.tsddbtnFile.Text = "File"
        Me.tsmiNewFile.Name = "tsmiNewFile"
        Me.tsmiNewFile.Text = "Select New File"
        Me.tsmiExportImport.Name = "tsmiExportImport"
        Me.tsmiExportImport.Text = "Export to Excel"
        Me.tsmiReloadQB.Name = "tsmiReloadQB"
        Me.tsmiReloadQB.Text = "Reload QuickBooks Data"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.tsmiExit.Name = "tsmiExit"
        Me.tsmiExit.Text = "Exit"
        Me.tsddbtnTransactions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsddbtnTransactions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSetMatch, Me.tsmiSplit, Me.tsmiAssignBill, Me.tsmiAddAlias, Me.tsmiAddVendorCust})
        Me.tsddbtnTransactions.Name = "tsddbtnTransactions"
        Me.tsddbtnTransactions.Text = "Transaction"
        Me.tsmiSetMatch.Name = "tsmiSetMatch"
        Me.tsmiSetMatch.Text = "Set Match"
        Me.tsmiSplit.Name = "tsmiSplit"
        Me.tsmiSplit.Text = "Split"
        Me.tsmiAssignBill.Name = "tsmiAssignBill"
        Me.tsmiAssignBill.Text = "Assign Bill"
        Me.tsmiAddAlias.Name = "tsmiAddAlias"
        Me.tsmiAddAlias.Text = "Add Alias"
        Me.tsmiAddVendorCust.Name = "tsmiAddVendorCust"
        Me.tsmiAddVendorCust.Text = "Add Vendor/Customer"
        Me.tsddbtnTools.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsddbtnTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiManageAlaises, Me.tsmiSetPreferences})
        Me.tsddbtnTools.Name = "tsddbtnTools"
        Me.tsddbtnTools.Text = "Tools"
        Me.tsmiManageAlaises.Name = "tsmiManageAlaises"
        Me.tsmiManageAlaises.Text = "Manage Aliases"
        Me.tsmiSetPreferences.Name = "tsmiSetPreferences"
        Me.tsmiSetPreferences.Text = "Set Preferences"
        Me.tsddbtnHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsddbtnHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsddbtnHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiHelpHome, Me.ToolStripSeparator2, Me.tsmiRegInfo, Me.tsmiAuditLog, Me.ToolStripSeparator1, Me.tsmiAbout})
        Me.tsddbtnHelp.Name = "tsddbtnHelp"
        Me.tsddbtnHelp.Text = "Help"
        Me.tsmiHelpHome.Name = "tsmiHelpHome"
        Me.tsmiHelpHome.Text = "Help Home"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.tsmiRegInfo.Name = "tsmiRegInfo"
        Me.tsmiRegInfo.Text = "Registration Info"
        Me.tsmiAuditLog.Name = "tsmiAuditLog"
        Me.tsmiAuditLog.Text = "Audit Log"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.tsmiAbout.Name = "tsmiAbout"
        Me.tsmiAbout.Text = "About ..."
        Me.tsmiPurchase.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsmiPurchase.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsmiPurchase.Name = "tsmiPurchase"
        Me.tsmiPurchase.Text = "Purchase Now!"
        '
        'cmImportTransactions
        '
        Me.cmImportTransactions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSetMatch, Me.tsmAssignInvBill, Me.tsmSplit, Me.tsmAddAlias, Me.tsmEditAlias})
        Me.cmImportTransactions.Name = "cmImportTransactions"
        Me.tsmSetMatch.Name = "tsmSetMatch"
        Me.tsmSetMatch.Text = "Set Matched"
        Me.tsmAssignInvBill.Name = "tsmAssignInvBill"
        Me.tsmAssignInvBill.Text = "Assign Bill"
        Me.tsmSplit.Name = "tsmSplit"
        Me.tsmSplit.Text = "Split"
        Me.tsmAddAlias.Name = "tsmAddAlias"
        Me.tsmAddAlias.Text = "Add Alias"
        Me.tsmEditAlias.Name = "tsmEditAlias"
        Me.tsmEditAlias.Text = "Edit Aliases"
        '
        'tlpMain: import list above, QuickBooks list below, counters beside
        '
        Me.tlpMain.ColumnCount = 2
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 210.0!))
        Me.tlpMain.RowCount = 4
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMain.Controls.Add(Me.tbpnlImport, 0, 0)
        Me.tlpMain.Controls.Add(Me.ugImportTransactions, 0, 1)
        Me.tlpMain.Controls.Add(Me.tpnlQuickBooksAcct, 0, 2)
        Me.tlpMain.Controls.Add(Me.ugQBData, 0, 3)
        Me.tlpMain.Controls.Add(Me.tlpCounters, 1, 0)
        Me.tlpMain.SetRowSpan(Me.tlpCounters, 4)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.TabIndex = 1
        '
        'tbpnlImport
        '
        Me.tbpnlImport.AutoSize = True
        Me.tbpnlImport.ColumnCount = 5
        Me.tbpnlImport.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tbpnlImport.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbpnlImport.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tbpnlImport.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tbpnlImport.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tbpnlImport.RowCount = 1
        Me.tbpnlImport.Controls.Add(Me.lblImportHeader, 0, 0)
        Me.tbpnlImport.Controls.Add(Me.lblFileName, 1, 0)
        Me.tbpnlImport.Controls.Add(Me.btnSelectTransactions, 2, 0)
        Me.tbpnlImport.Controls.Add(Me.btnFilterImport, 3, 0)
        Me.tbpnlImport.Controls.Add(Me.btnAddtoQB, 4, 0)
        Me.tbpnlImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbpnlImport.Name = "tbpnlImport"
        Me.lblImportHeader.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblImportHeader.AutoSize = True
        Me.lblImportHeader.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblImportHeader.Name = "lblImportHeader"
        Me.lblImportHeader.Text = "Transactions in Import File:"
        Me.lblFileName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblFileName.AutoSize = True
        Me.lblFileName.Name = "lblFileName"
        Me.btnSelectTransactions.AutoSize = True
        Me.btnSelectTransactions.Name = "btnSelectTransactions"
        Me.btnSelectTransactions.TabIndex = 2
        Me.btnSelectTransactions.Text = "Deselect All"
        Me.uttCCImport.SetUltraToolTip(Me.btnSelectTransactions, SuperToolTipInfo1)
        Me.btnFilterImport.AutoSize = True
        Me.btnFilterImport.Name = "btnFilterImport"
        Me.btnFilterImport.TabIndex = 3
        Me.btnFilterImport.Text = "Filter"
        Me.btnAddtoQB.AutoSize = True
        Me.btnAddtoQB.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnAddtoQB.Name = "btnAddtoQB"
        Me.btnAddtoQB.TabIndex = 4
        Me.btnAddtoQB.Text = "Add to QuickBooks"
        '
        'ugImportTransactions
        '
        Me.ugImportTransactions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugImportTransactions.Name = "ugImportTransactions"
        Me.ugImportTransactions.TabIndex = 5
        '
        'tpnlQuickBooksAcct
        '
        Me.tpnlQuickBooksAcct.AutoSize = True
        Me.tpnlQuickBooksAcct.ColumnCount = 4
        Me.tpnlQuickBooksAcct.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tpnlQuickBooksAcct.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tpnlQuickBooksAcct.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tpnlQuickBooksAcct.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.tpnlQuickBooksAcct.RowCount = 1
        Me.tpnlQuickBooksAcct.Controls.Add(Me.lblQBAcct, 0, 0)
        Me.tpnlQuickBooksAcct.Controls.Add(Me.ucbCCAccts, 1, 0)
        Me.tpnlQuickBooksAcct.Controls.Add(Me.lblQBFilter, 2, 0)
        Me.tpnlQuickBooksAcct.Controls.Add(Me.ucQBFilter, 3, 0)
        Me.tpnlQuickBooksAcct.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tpnlQuickBooksAcct.Name = "tpnlQuickBooksAcct"
        Me.lblQBAcct.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblQBAcct.AutoSize = True
        Me.lblQBAcct.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblQBAcct.Name = "lblQBAcct"
        Me.lblQBAcct.Text = "Transactions in QuickBooks Account:"
        Me.ucbCCAccts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucbCCAccts.Name = "ucbCCAccts"
        Me.ucbCCAccts.TabIndex = 6
        Me.lblQBFilter.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblQBFilter.AutoSize = True
        Me.lblQBFilter.Name = "lblQBFilter"
        Me.lblQBFilter.Text = "Show:"
        Me.ucQBFilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucQBFilter.Name = "ucQBFilter"
        Me.ucQBFilter.TabIndex = 7
        Me.btnClearingStatus.AutoSize = True
        Me.btnClearingStatus.Name = "btnClearingStatus"
        Me.btnClearingStatus.TabIndex = 8
        Me.btnClearingStatus.Text = "Set Clearing Status"
        '
        'ugQBData
        '
        Me.ugQBData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugQBData.Name = "ugQBData"
        Me.ugQBData.TabIndex = 9
        '
        'tlpCounters
        '
        Me.tlpCounters.AutoSize = True
        Me.tlpCounters.ColumnCount = 3
        Me.tlpCounters.RowCount = 8
        Me.tlpCounters.Controls.Add(Me.Label2, 0, 0)
        Me.tlpCounters.Controls.Add(Me.TransNbrLbl, 1, 0)
        Me.tlpCounters.Controls.Add(Me.Label10, 0, 1)
        Me.tlpCounters.Controls.Add(Me.MatchedNbrLbl, 1, 1)
        Me.tlpCounters.Controls.Add(Me.Label12, 0, 2)
        Me.tlpCounters.Controls.Add(Me.ImportNbrLbl, 1, 2)
        Me.tlpCounters.Controls.Add(Me.lblCredits, 0, 3)
        Me.tlpCounters.Controls.Add(Me.Lbl_CNbr, 1, 3)
        Me.tlpCounters.Controls.Add(Me.Lbl_CA, 2, 3)
        Me.tlpCounters.Controls.Add(Me.lblDebits, 0, 4)
        Me.tlpCounters.Controls.Add(Me.Lbl_DN, 1, 4)
        Me.tlpCounters.Controls.Add(Me.Lbl_DA, 2, 4)
        Me.tlpCounters.Controls.Add(Me.Label4, 0, 5)
        Me.tlpCounters.Controls.Add(Me.lblstartdate, 1, 5)
        Me.tlpCounters.Controls.Add(Me.lblenddate, 2, 5)
        Me.tlpCounters.Controls.Add(Me.lblFilterCap, 0, 6)
        Me.tlpCounters.Controls.Add(Me.lblImportFilter, 1, 6)
        Me.tlpCounters.Controls.Add(Me.btnClearingStatus, 0, 7)
        Me.tlpCounters.SetColumnSpan(Me.btnClearingStatus, 3)
        Me.tlpCounters.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpCounters.Name = "tlpCounters"
        Me.Label2.AutoSize = True
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Transactions:"
        Me.TransNbrLbl.AutoSize = True
        Me.TransNbrLbl.Name = "TransNbrLbl"
        Me.TransNbrLbl.Text = "0"
        Me.Label10.AutoSize = True
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Matched:"
        Me.MatchedNbrLbl.AutoSize = True
        Me.MatchedNbrLbl.Name = "MatchedNbrLbl"
        Me.MatchedNbrLbl.Text = "0"
        Me.Label12.AutoSize = True
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Imported:"
        Me.ImportNbrLbl.AutoSize = True
        Me.ImportNbrLbl.Name = "ImportNbrLbl"
        Me.ImportNbrLbl.Text = "0"
        Me.lblCredits.AutoSize = True
        Me.lblCredits.Name = "lblCredits"
        Me.lblCredits.Text = "Credits:"
        Me.Lbl_CNbr.AutoSize = True
        Me.Lbl_CNbr.Name = "Lbl_CNbr"
        Me.Lbl_CA.AutoSize = True
        Me.Lbl_CA.Name = "Lbl_CA"
        Me.lblDebits.AutoSize = True
        Me.lblDebits.Name = "lblDebits"
        Me.lblDebits.Text = "Debits:"
        Me.Lbl_DN.AutoSize = True
        Me.Lbl_DN.Name = "Lbl_DN"
        Me.Lbl_DA.AutoSize = True
        Me.Lbl_DA.Name = "Lbl_DA"
        Me.Label4.AutoSize = True
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Dates:"
        Me.lblstartdate.AutoSize = True
        Me.lblstartdate.Name = "lblstartdate"
        Me.lblenddate.AutoSize = True
        Me.lblenddate.Name = "lblenddate"
        Me.lblFilterCap.AutoSize = True
        Me.lblFilterCap.Name = "lblFilterCap"
        Me.lblFilterCap.Text = "Filtered:"
        Me.lblImportFilter.AutoSize = True
        Me.lblImportFilter.Name = "lblImportFilter"
        Me.lblImportFilter.Text = "No"
        '
        'grid editor lists (hidden; set as column editors at run time)
        '
        Me.ucbPayee.Name = "ucbPayee"
        Me.ucbPayee.Visible = False
        Me.ucbAccounts.Name = "ucbAccounts"
        Me.ucbAccounts.Visible = False
        Me.ucbClass.Name = "ucbClass"
        Me.ucbClass.Visible = False
        Me.ucbCustomersJobs.Name = "ucbCustomersJobs"
        Me.ucbCustomersJobs.Visible = False
        Me.ucbItems.Name = "ucbItems"
        Me.ucbItems.Visible = False
        '
        'uttCCImport
        '
        Me.uttCCImport.ContainingControl = Me
        '
        'fmCCImport
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 650)
        Me.Controls.Add(Me.tlpMain)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.ucbPayee)
        Me.Controls.Add(Me.ucbAccounts)
        Me.Controls.Add(Me.ucbClass)
        Me.Controls.Add(Me.ucbCustomersJobs)
        Me.Controls.Add(Me.ucbItems)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "fmCCImport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.ugImportTransactions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugQBData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbCCAccts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucQBFilter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbPayee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbClass, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbCustomersJobs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.cmImportTransactions.ResumeLayout(False)
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        Me.tbpnlImport.ResumeLayout(False)
        Me.tbpnlImport.PerformLayout()
        Me.tpnlQuickBooksAcct.ResumeLayout(False)
        Me.tpnlQuickBooksAcct.PerformLayout()
        Me.tlpCounters.ResumeLayout(False)
        Me.tlpCounters.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
