Imports EVRETIX_Frameworks.CommonClasses

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class fmAccountSel
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblQBAcctPnl As System.Windows.Forms.Label
    Friend WithEvents upImportFile As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents lbFilePnl As System.Windows.Forms.Label
    Friend WithEvents ucbCCAccts As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbtnRegInfo As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmIndex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmRegInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmAudit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tblpButtons As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents uttSelectFile As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents tsddbtnTools As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmiManageAlaises As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSetPreferences As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    Friend WithEvents ReviewBtn As System.Windows.Forms.Button
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
    Friend WithEvents ImportFileTxt As System.Windows.Forms.TextBox
    Friend WithEvents ImportBrowseBtn As System.Windows.Forms.Button
    Friend WithEvents OpenImportFileDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ImportFileEP As System.Windows.Forms.ErrorProvider

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SuperToolTipInfo6 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim SuperToolTipInfo7 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim SuperToolTipInfo8 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim SuperToolTipInfo9 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim SuperToolTipInfo10 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ID", 0)
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("DisplayName", 1)
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SubLevel", 2)
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SortOrder", 3)
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("FullName", 4)
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Name", 5)
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AcctType", 6)
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AccountNumber", 7)
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim SuperToolTipInfo1 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Select QuickBooks account for import", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmAccountSel))
        Me.ImportBrowseBtn = New System.Windows.Forms.Button()
        Me.ImportFileTxt = New System.Windows.Forms.TextBox()
        Me.ReviewBtn = New System.Windows.Forms.Button()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.OpenImportFileDlg = New System.Windows.Forms.OpenFileDialog()
        Me.ImportFileEP = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.upImportFile = New Infragistics.Win.Misc.UltraPanel()
        Me.ucbCCAccts = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.lbFilePnl = New System.Windows.Forms.Label()
        Me.lblQBAcctPnl = New System.Windows.Forms.Label()
        Me.scMain = New System.Windows.Forms.SplitContainer()
        Me.tblpButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.tsMenu = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbtnRegInfo = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmIndex = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmRegInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAudit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsddbtnTools = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmiManageAlaises = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSetPreferences = New System.Windows.Forms.ToolStripMenuItem()
        Me.uttSelectFile = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        CType(Me.ImportFileEP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.upImportFile.ClientArea.SuspendLayout()
        Me.upImportFile.SuspendLayout()
        CType(Me.ucbCCAccts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        Me.tblpButtons.SuspendLayout()
        Me.tsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImportBrowseBtn
        '
        Me.ImportBrowseBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ImportBrowseBtn.AutoSize = True
        Me.ImportBrowseBtn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ImportBrowseBtn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportBrowseBtn.Location = New System.Drawing.Point(340, 28)
        Me.ImportBrowseBtn.Name = "ImportBrowseBtn"
        Me.ImportBrowseBtn.Size = New System.Drawing.Size(85, 23)
        Me.ImportBrowseBtn.TabIndex = 1
        Me.ImportBrowseBtn.Text = "Select File"
        SuperToolTipInfo6.ToolTipTextFormatted = "Select file for importing into QuickBooks. The following file formats are support" & "ed:<br/>&edsp;&edsp;▪ QIF<br/>&edsp;&edsp;▪ QFX<br/>&edsp;&edsp;▪ OFX<br/>&edsp;&edsp;▪ QBO<br/>&edsp;&" & "edsp;▪ CSV/Excel"
        Me.uttSelectFile.SetUltraToolTip(Me.ImportBrowseBtn, SuperToolTipInfo6)
        '
        'ImportFileTxt
        '
        Me.ImportFileTxt.AllowDrop = True
        Me.ImportFileTxt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ImportFileTxt.BackColor = System.Drawing.SystemColors.Window
        Me.ImportFileTxt.Enabled = False
        Me.ImportFileTxt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportFileTxt.Location = New System.Drawing.Point(16, 30)
        Me.ImportFileTxt.Name = "ImportFileTxt"
        Me.ImportFileTxt.Size = New System.Drawing.Size(289, 21)
        Me.ImportFileTxt.TabIndex = 1
        Me.ImportFileTxt.TabStop = False
        SuperToolTipInfo7.ToolTipTextFormatted = "File to Import into QuickBooks"
        Me.uttSelectFile.SetUltraToolTip(Me.ImportFileTxt, SuperToolTipInfo7)
        '
        'ReviewBtn
        '
        Me.ReviewBtn.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ReviewBtn.AutoSize = True
        Me.ReviewBtn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ReviewBtn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReviewBtn.Location = New System.Drawing.Point(174, 11)
        Me.ReviewBtn.Margin = New System.Windows.Forms.Padding(3, 3, 30, 3)
        Me.ReviewBtn.MinimumSize = New System.Drawing.Size(109, 23)
        Me.ReviewBtn.Name = "ReviewBtn"
        Me.ReviewBtn.Size = New System.Drawing.Size(120, 23)
        Me.ReviewBtn.TabIndex = 3
        Me.ReviewBtn.Text = "Review Transactions"
        SuperToolTipInfo8.ToolTipTextFormatted = "Review transactions before import"
        Me.uttSelectFile.SetUltraToolTip(Me.ReviewBtn, SuperToolTipInfo8)
        '
        'CancelBtn
        '
        Me.CancelBtn.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CancelBtn.AutoSize = True
        Me.CancelBtn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CancelBtn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelBtn.Location = New System.Drawing.Point(354, 11)
        Me.CancelBtn.Margin = New System.Windows.Forms.Padding(30, 3, 3, 3)
        Me.CancelBtn.MinimumSize = New System.Drawing.Size(109, 23)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(109, 23)
        Me.CancelBtn.TabIndex = 5
        Me.CancelBtn.Text = "Exit"
        SuperToolTipInfo9.ToolTipTextFormatted = "Exit application"
        Me.uttSelectFile.SetUltraToolTip(Me.CancelBtn, SuperToolTipInfo9)
        '
        'OpenImportFileDlg
        '
        Me.OpenImportFileDlg.Filter = "Import Files (*.qif; *ofx; *.qfx; *.qbo, *csv, *.xls, *.xlsx, *.etx) | *.ext; *.q" &
    "if;*.qfx; *.qbo; *.ofx;*.xlsx; *.csv; *etx;*xls"
        Me.OpenImportFileDlg.Title = "Select Import File "
        '
        'ImportFileEP
        '
        Me.ImportFileEP.BlinkRate = 500
        Me.ImportFileEP.ContainerControl = Me
        '
        'Button1
        '
        Me.Button1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Button1.AutoSize = True
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(23, 11)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 3, 30, 3)
        Me.Button1.MinimumSize = New System.Drawing.Size(109, 23)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(109, 23)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Purchase Now!"
        SuperToolTipInfo10.ToolTipTextFormatted = "Go to Selbemex Systems' website to purchase the application"
        Me.uttSelectFile.SetUltraToolTip(Me.Button1, SuperToolTipInfo10)
        '
        'upImportFile
        '
        Appearance8.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance8.BackColor2 = System.Drawing.SystemColors.ControlLight
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.upImportFile.Appearance = Appearance8
        Me.upImportFile.BorderStyle = CType(16, Infragistics.Win.UIElementBorderStyle)
        '
        'upImportFile.ClientArea
        '
        Me.upImportFile.ClientArea.Controls.Add(Me.ImportBrowseBtn)
        Me.upImportFile.ClientArea.Controls.Add(Me.ImportFileTxt)
        Me.upImportFile.ClientArea.Controls.Add(Me.ucbCCAccts)
        Me.upImportFile.ClientArea.Controls.Add(Me.lbFilePnl)
        Me.upImportFile.ClientArea.Controls.Add(Me.lblQBAcctPnl)
        Me.upImportFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.upImportFile.Location = New System.Drawing.Point(10, 10)
        Me.upImportFile.Name = "upImportFile"
        Me.upImportFile.Size = New System.Drawing.Size(468, 123)
        Me.upImportFile.TabIndex = 18
        Me.upImportFile.TabStop = False
        '
        'ucbCCAccts
        '
        Me.ucbCCAccts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance9.BackColor = System.Drawing.SystemColors.Window
        Me.ucbCCAccts.Appearance = Appearance9
        Me.ucbCCAccts.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Me.ucbCCAccts.CausesValidation = False
        '
        'ucbCCAccts.CheckedListSettings
        '
        Me.ucbCCAccts.CheckedListSettings.CheckStateMember = ""
        Appearance10.BackColor = System.Drawing.SystemColors.Window
        Appearance10.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucbCCAccts.DisplayLayout.Appearance = Appearance10
        UltraGridBand1.ColHeadersVisible = False
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.Hidden = True
        UltraGridColumn2.Header.Enabled = False
        UltraGridColumn2.Header.VisiblePosition = 2
        UltraGridColumn2.Width = 150
        UltraGridColumn3.Header.VisiblePosition = 3
        UltraGridColumn3.Hidden = True
        UltraGridColumn4.Header.VisiblePosition = 4
        UltraGridColumn4.Hidden = True
        UltraGridColumn5.Header.VisiblePosition = 5
        UltraGridColumn5.Hidden = True
        UltraGridColumn6.Header.VisiblePosition = 6
        UltraGridColumn6.Hidden = True
        UltraGridColumn7.Header.VisiblePosition = 7
        UltraGridColumn7.Hidden = True
        UltraGridColumn8.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        UltraGridColumn8.AutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.VisibleRows
        UltraGridColumn8.Header.Enabled = False
        UltraGridColumn8.Header.VisiblePosition = 1
        UltraGridColumn8.Hidden = True
        UltraGridColumn8.MinWidth = 2
        UltraGridColumn8.Width = 60
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8})
        UltraGridBand1.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        UltraGridBand1.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucbCCAccts.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.ucbCCAccts.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ucbCCAccts.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance1.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance1.BorderColor = System.Drawing.SystemColors.Window
        Me.ucbCCAccts.DisplayLayout.GroupByBox.Appearance = Appearance1
        Appearance2.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucbCCAccts.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance2
        Me.ucbCCAccts.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance3.BackColor2 = System.Drawing.SystemColors.Control
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucbCCAccts.DisplayLayout.GroupByBox.PromptAppearance = Appearance3
        Me.ucbCCAccts.DisplayLayout.MaxColScrollRegions = 1
        Me.ucbCCAccts.DisplayLayout.MaxRowScrollRegions = 1
        Appearance4.BackColor = System.Drawing.SystemColors.Window
        Appearance4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucbCCAccts.DisplayLayout.Override.ActiveCellAppearance = Appearance4
        Appearance5.BackColor = System.Drawing.SystemColors.Highlight
        Appearance5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucbCCAccts.DisplayLayout.Override.ActiveRowAppearance = Appearance5
        Me.ucbCCAccts.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucbCCAccts.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance6.BackColor = System.Drawing.SystemColors.Window
        Me.ucbCCAccts.DisplayLayout.Override.CardAreaAppearance = Appearance6
        Appearance7.BorderColor = System.Drawing.Color.Silver
        Appearance7.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucbCCAccts.DisplayLayout.Override.CellAppearance = Appearance7
        Me.ucbCCAccts.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ucbCCAccts.DisplayLayout.Override.CellPadding = 0
        Appearance11.BackColor = System.Drawing.SystemColors.Control
        Appearance11.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance11.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance11.BorderColor = System.Drawing.SystemColors.Window
        Me.ucbCCAccts.DisplayLayout.Override.GroupByRowAppearance = Appearance11
        Appearance12.TextHAlignAsString = "Left"
        Me.ucbCCAccts.DisplayLayout.Override.HeaderAppearance = Appearance12
        Me.ucbCCAccts.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ucbCCAccts.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Me.ucbCCAccts.DisplayLayout.Override.InvalidValueBehavior = Infragistics.Win.UltraWinGrid.InvalidValueBehavior.RetainValueAndFocus
        Appearance13.BackColor = System.Drawing.SystemColors.Window
        Appearance13.BorderColor = System.Drawing.Color.Silver
        Me.ucbCCAccts.DisplayLayout.Override.RowAppearance = Appearance13
        Me.ucbCCAccts.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance14.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucbCCAccts.DisplayLayout.Override.TemplateAddRowAppearance = Appearance14
        Me.ucbCCAccts.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None
        Me.ucbCCAccts.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ucbCCAccts.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucbCCAccts.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ucbCCAccts.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucbCCAccts.DropDownSearchMethod = Infragistics.Win.UltraWinGrid.DropDownSearchMethod.Linear
        Me.ucbCCAccts.LimitToList = True
        Me.ucbCCAccts.Location = New System.Drawing.Point(16, 85)
        Me.ucbCCAccts.Name = "ucbCCAccts"
        Me.ucbCCAccts.Size = New System.Drawing.Size(289, 23)
        Me.ucbCCAccts.TabIndex = 2
        SuperToolTipInfo1.ToolTipText = "Select QuickBooks account for import"
        SuperToolTipInfo1.ToolTipTextFormatted = "Select QuickBooks bank account for import"
        Me.uttSelectFile.SetUltraToolTip(Me.ucbCCAccts, SuperToolTipInfo1)
        '
        'lbFilePnl
        '
        Me.lbFilePnl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbFilePnl.AutoSize = True
        Me.lbFilePnl.BackColor = System.Drawing.Color.Transparent
        Me.lbFilePnl.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFilePnl.Location = New System.Drawing.Point(0, 0)
        Me.lbFilePnl.MinimumSize = New System.Drawing.Size(464, 23)
        Me.lbFilePnl.Name = "lbFilePnl"
        Me.lbFilePnl.Padding = New System.Windows.Forms.Padding(5, 5, 0, 0)
        Me.lbFilePnl.Size = New System.Drawing.Size(464, 23)
        Me.lbFilePnl.TabIndex = 2
        Me.lbFilePnl.Text = "Select downloaded file for import"
        Me.lbFilePnl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblQBAcctPnl
        '
        Me.lblQBAcctPnl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQBAcctPnl.AutoSize = True
        Me.lblQBAcctPnl.BackColor = System.Drawing.Color.Transparent
        Me.lblQBAcctPnl.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBAcctPnl.Location = New System.Drawing.Point(0, 59)
        Me.lblQBAcctPnl.Margin = New System.Windows.Forms.Padding(0)
        Me.lblQBAcctPnl.MinimumSize = New System.Drawing.Size(466, 23)
        Me.lblQBAcctPnl.Name = "lblQBAcctPnl"
        Me.lblQBAcctPnl.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.lblQBAcctPnl.Size = New System.Drawing.Size(466, 23)
        Me.lblQBAcctPnl.TabIndex = 3
        Me.lblQBAcctPnl.Text = "Select QuickBooks credit card account for import"
        Me.lblQBAcctPnl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'scMain
        '
        Me.scMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.scMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.scMain.IsSplitterFixed = True
        Me.scMain.Location = New System.Drawing.Point(0, 35)
        Me.scMain.Margin = New System.Windows.Forms.Padding(0)
        Me.scMain.Name = "scMain"
        Me.scMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.scMain.Panel1.Controls.Add(Me.upImportFile)
        Me.scMain.Panel1.Padding = New System.Windows.Forms.Padding(10)
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.Controls.Add(Me.tblpButtons)
        Me.scMain.Panel2MinSize = 45
        Me.scMain.Size = New System.Drawing.Size(488, 189)
        Me.scMain.SplitterDistance = 143
        Me.scMain.SplitterWidth = 1
        Me.scMain.TabIndex = 44
        '
        'tblpButtons
        '
        Me.tblpButtons.BackColor = System.Drawing.SystemColors.ControlLight
        Me.tblpButtons.ColumnCount = 3
        Me.tblpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tblpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tblpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tblpButtons.Controls.Add(Me.Button1, 0, 0)
        Me.tblpButtons.Controls.Add(Me.CancelBtn, 2, 0)
        Me.tblpButtons.Controls.Add(Me.ReviewBtn, 1, 0)
        Me.tblpButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblpButtons.Location = New System.Drawing.Point(0, 0)
        Me.tblpButtons.Name = "tblpButtons"
        Me.tblpButtons.RowCount = 1
        Me.tblpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblpButtons.Size = New System.Drawing.Size(488, 45)
        Me.tblpButtons.TabIndex = 0
        '
        'tsMenu
        '
        Me.tsMenu.AutoSize = False
        Me.tsMenu.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tsbtnRegInfo, Me.tsddbtnTools})
        Me.tsMenu.Location = New System.Drawing.Point(0, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tsMenu.Size = New System.Drawing.Size(488, 32)
        Me.tsMenu.TabIndex = 45
        Me.tsMenu.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.ToolStripLabel1.Size = New System.Drawing.Size(200, 29)
        Me.ToolStripLabel1.Text = "Select Import File"
        Me.ToolStripLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsbtnRegInfo
        '
        Me.tsbtnRegInfo.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnRegInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnRegInfo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIndex, Me.ToolStripSeparator1, Me.tsmRegInfo, Me.ToolStripSeparator2, Me.tsmAudit, Me.ToolStripSeparator3, Me.tsmAbout})
        Me.tsbtnRegInfo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbtnRegInfo.Image = CType(resources.GetObject("tsbtnRegInfo.Image"), System.Drawing.Image)
        Me.tsbtnRegInfo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnRegInfo.Name = "tsbtnRegInfo"
        Me.tsbtnRegInfo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.tsbtnRegInfo.Size = New System.Drawing.Size(54, 29)
        Me.tsbtnRegInfo.Text = "Help"
        Me.tsbtnRegInfo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsmIndex
        '
        Me.tsmIndex.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsmIndex.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsmIndex.Name = "tsmIndex"
        Me.tsmIndex.Size = New System.Drawing.Size(166, 22)
        Me.tsmIndex.Text = "Help Home"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(163, 6)
        '
        'tsmRegInfo
        '
        Me.tsmRegInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsmRegInfo.Name = "tsmRegInfo"
        Me.tsmRegInfo.Size = New System.Drawing.Size(166, 22)
        Me.tsmRegInfo.Text = "Regisgration Info"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(163, 6)
        '
        'tsmAudit
        '
        Me.tsmAudit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsmAudit.Name = "tsmAudit"
        Me.tsmAudit.Size = New System.Drawing.Size(166, 22)
        Me.tsmAudit.Text = "Audit Log"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(163, 6)
        '
        'tsmAbout
        '
        Me.tsmAbout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsmAbout.Name = "tsmAbout"
        Me.tsmAbout.Size = New System.Drawing.Size(166, 22)
        Me.tsmAbout.Text = "About ..."
        '
        'tsddbtnTools
        '
        Me.tsddbtnTools.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsddbtnTools.AutoSize = False
        Me.tsddbtnTools.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsddbtnTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiManageAlaises, Me.tsmiSetPreferences})
        Me.tsddbtnTools.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.tsddbtnTools.Image = CType(resources.GetObject("tsddbtnTools.Image"), System.Drawing.Image)
        Me.tsddbtnTools.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsddbtnTools.Name = "tsddbtnTools"
        Me.tsddbtnTools.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.tsddbtnTools.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tsddbtnTools.Size = New System.Drawing.Size(90, 29)
        Me.tsddbtnTools.Text = "Tools"
        '
        'tsmiManageAlaises
        '
        Me.tsmiManageAlaises.Name = "tsmiManageAlaises"
        Me.tsmiManageAlaises.Size = New System.Drawing.Size(162, 22)
        Me.tsmiManageAlaises.Text = "Manage Aliases"
        Me.tsmiManageAlaises.ToolTipText = "Add, Modify and Delete Aliases"
        '
        'tsmiSetPreferences
        '
        Me.tsmiSetPreferences.Name = "tsmiSetPreferences"
        Me.tsmiSetPreferences.Size = New System.Drawing.Size(162, 22)
        Me.tsmiSetPreferences.Text = "Set Preferences"
        Me.tsmiSetPreferences.ToolTipText = "Set Import and Matching preferences"
        '
        'uttSelectFile
        '
        Me.uttSelectFile.AutoPopDelay = 10000
        Me.uttSelectFile.ContainingControl = Me
        Me.uttSelectFile.DisplayStyle = Infragistics.Win.ToolTipDisplayStyle.Office2007
        '
        'fmAccountSel
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(488, 224)
        Me.Controls.Add(Me.tsMenu)
        Me.Controls.Add(Me.scMain)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fmAccountSel"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.ImportFileEP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.upImportFile.ClientArea.ResumeLayout(False)
        Me.upImportFile.ClientArea.PerformLayout()
        Me.upImportFile.ResumeLayout(False)
        CType(Me.ucbCCAccts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        Me.scMain.ResumeLayout(False)
        Me.tblpButtons.ResumeLayout(False)
        Me.tblpButtons.PerformLayout()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
