Partial Class fmPreferences
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmPreferences))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("DMGroups", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("GroupID")
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("FileName")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("DisplayName")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Active")
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.SAFormatRB = New System.Windows.Forms.RadioButton()
        Me.UKFormatRB = New System.Windows.Forms.RadioButton()
        Me.USFormatRB = New System.Windows.Forms.RadioButton()
        Me.DefaultDateRB = New System.Windows.Forms.RadioButton()
        Me.nudQBDays = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel11 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rbYesSetMatched = New System.Windows.Forms.RadioButton()
        Me.rbNoSetMatch = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Cleared_CB = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel7 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rbYesAuto = New System.Windows.Forms.RadioButton()
        Me.rbNoAuto = New System.Windows.Forms.RadioButton()
        Me.FlowLayoutPanel5 = New System.Windows.Forms.FlowLayoutPanel()
        Me.VAT_YES_RB = New System.Windows.Forms.RadioButton()
        Me.VAT_No_RB = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rb_QBFind_Yes = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rbClassYes = New System.Windows.Forms.RadioButton()
        Me.ClassNoRB = New System.Windows.Forms.RadioButton()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rb_cust_yes = New System.Windows.Forms.RadioButton()
        Me.rb_cust_no = New System.Windows.Forms.RadioButton()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rbAcctNbrYes = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel12 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rbItemsYes = New System.Windows.Forms.RadioButton()
        Me.rbItemsNo = New System.Windows.Forms.RadioButton()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rbRefYes = New System.Windows.Forms.RadioButton()
        Me.rbRefNo = New System.Windows.Forms.RadioButton()
        Me.MatchDays = New System.Windows.Forms.NumericUpDown()
        Me.FlowLayoutPanel6 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rbPayeeYes = New System.Windows.Forms.RadioButton()
        Me.rbPayeeNo = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel8 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rbAcctYes = New System.Windows.Forms.RadioButton()
        Me.rbAcctNo = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel9 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rbDescYes = New System.Windows.Forms.RadioButton()
        Me.rbDescNo = New System.Windows.Forms.RadioButton()
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ucbPayee = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.ucbIncAccount = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.classchbox = New System.Windows.Forms.CheckBox()
        Me.ucbClass = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.ucbExpAccount = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cbIncAccount = New System.Windows.Forms.CheckBox()
        Me.payeecbox = New System.Windows.Forms.CheckBox()
        Me.cbExpAccount = New System.Windows.Forms.CheckBox()
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ImportBrowseBtn = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TB_DataMapLoc = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel13 = New System.Windows.Forms.FlowLayoutPanel()
        Me.QBOShareYes = New System.Windows.Forms.RadioButton()
        Me.QBOShareNo = New System.Windows.Forms.RadioButton()
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.ugdCompanyFiles = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.spMain = New System.Windows.Forms.SplitContainer()
        Me.utabPreferences = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ubClose = New Infragistics.Win.Misc.UltraButton()
        Me.ubSave = New Infragistics.Win.Misc.UltraButton()
        Me.DataMapFolderDlg = New System.Windows.Forms.FolderBrowserDialog()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.pnlLocation = New System.Windows.Forms.FlowLayoutPanel()
        Me.rbLocationYes = New System.Windows.Forms.RadioButton()
        Me.rbLocationNo = New System.Windows.Forms.RadioButton()
        Me.UltraTabPageControl1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.nudQBDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel11.SuspendLayout()
        Me.FlowLayoutPanel7.SuspendLayout()
        Me.FlowLayoutPanel5.SuspendLayout()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.UltraTabPageControl6.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.FlowLayoutPanel12.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.FlowLayoutPanel10.SuspendLayout()
        CType(Me.MatchDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel6.SuspendLayout()
        Me.FlowLayoutPanel8.SuspendLayout()
        Me.FlowLayoutPanel9.SuspendLayout()
        Me.UltraTabPageControl3.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.ucbPayee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbIncAccount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbClass, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbExpAccount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl4.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.FlowLayoutPanel13.SuspendLayout()
        Me.UltraTabPageControl5.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.ugdCompanyFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spMain.Panel1.SuspendLayout()
        Me.spMain.Panel2.SuspendLayout()
        Me.spMain.SuspendLayout()
        CType(Me.utabPreferences, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utabPreferences.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pnlLocation.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.TableLayoutPanel2)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(599, 403)
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 320.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 2, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.nudQBDays, 2, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label24, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.FlowLayoutPanel11, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Cleared_CB, 2, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.FlowLayoutPanel7, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.FlowLayoutPanel5, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label25, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label26, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label12, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.FlowLayoutPanel4, 2, 4)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 9
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 57.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 9.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(599, 403)
        Me.TableLayoutPanel2.TabIndex = 1022
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.SAFormatRB, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.UKFormatRB, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.USFormatRB, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.DefaultDateRB, 0, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(390, 244)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(186, 46)
        Me.TableLayoutPanel3.TabIndex = 1023
        '
        'SAFormatRB
        '
        Me.SAFormatRB.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.SAFormatRB.AutoSize = True
        Me.SAFormatRB.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SAFormatRB.Location = New System.Drawing.Point(96, 26)
        Me.SAFormatRB.Name = "SAFormatRB"
        Me.SAFormatRB.Size = New System.Drawing.Size(87, 17)
        Me.SAFormatRB.TabIndex = 14
        Me.SAFormatRB.Text = "YYYY/MM/DD"
        Me.SAFormatRB.UseVisualStyleBackColor = True
        '
        'UKFormatRB
        '
        Me.UKFormatRB.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.UKFormatRB.AutoSize = True
        Me.UKFormatRB.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UKFormatRB.Location = New System.Drawing.Point(3, 26)
        Me.UKFormatRB.Name = "UKFormatRB"
        Me.UKFormatRB.Size = New System.Drawing.Size(87, 17)
        Me.UKFormatRB.TabIndex = 13
        Me.UKFormatRB.Text = "DD/MM/YYYY"
        Me.UKFormatRB.UseVisualStyleBackColor = True
        '
        'USFormatRB
        '
        Me.USFormatRB.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.USFormatRB.AutoSize = True
        Me.USFormatRB.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.USFormatRB.Location = New System.Drawing.Point(96, 3)
        Me.USFormatRB.Name = "USFormatRB"
        Me.USFormatRB.Size = New System.Drawing.Size(87, 17)
        Me.USFormatRB.TabIndex = 12
        Me.USFormatRB.TabStop = True
        Me.USFormatRB.Text = "MM/DD/YYYY"
        Me.USFormatRB.UseVisualStyleBackColor = True
        '
        'DefaultDateRB
        '
        Me.DefaultDateRB.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DefaultDateRB.AutoSize = True
        Me.DefaultDateRB.Checked = True
        Me.DefaultDateRB.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DefaultDateRB.Location = New System.Drawing.Point(3, 3)
        Me.DefaultDateRB.Name = "DefaultDateRB"
        Me.DefaultDateRB.Size = New System.Drawing.Size(60, 17)
        Me.DefaultDateRB.TabIndex = 11
        Me.DefaultDateRB.TabStop = True
        Me.DefaultDateRB.Text = "Default"
        Me.DefaultDateRB.UseVisualStyleBackColor = True
        '
        'nudQBDays
        '
        Me.nudQBDays.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.nudQBDays.AutoSize = True
        Me.nudQBDays.Location = New System.Drawing.Point(455, 210)
        Me.nudQBDays.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.nudQBDays.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudQBDays.MinimumSize = New System.Drawing.Size(121, 0)
        Me.nudQBDays.Name = "nudQBDays"
        Me.nudQBDays.Size = New System.Drawing.Size(121, 21)
        Me.nudQBDays.TabIndex = 1018
        Me.nudQBDays.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label24
        '
        Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DimGray
        Me.Label24.Location = New System.Drawing.Point(23, 261)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(160, 13)
        Me.Label24.TabIndex = 999
        Me.Label24.Text = "Select date format for QIF files."
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel11
        '
        Me.FlowLayoutPanel11.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.FlowLayoutPanel11.AutoSize = True
        Me.FlowLayoutPanel11.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel11.Controls.Add(Me.rbYesSetMatched)
        Me.FlowLayoutPanel11.Controls.Add(Me.rbNoSetMatch)
        Me.FlowLayoutPanel11.Location = New System.Drawing.Point(484, 101)
        Me.FlowLayoutPanel11.Name = "FlowLayoutPanel11"
        Me.FlowLayoutPanel11.Size = New System.Drawing.Size(92, 23)
        Me.FlowLayoutPanel11.TabIndex = 1019
        '
        'rbYesSetMatched
        '
        Me.rbYesSetMatched.AutoSize = True
        Me.rbYesSetMatched.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbYesSetMatched.Location = New System.Drawing.Point(3, 3)
        Me.rbYesSetMatched.Name = "rbYesSetMatched"
        Me.rbYesSetMatched.Size = New System.Drawing.Size(42, 17)
        Me.rbYesSetMatched.TabIndex = 7
        Me.rbYesSetMatched.TabStop = True
        Me.rbYesSetMatched.Text = "Yes"
        Me.rbYesSetMatched.UseVisualStyleBackColor = True
        '
        'rbNoSetMatch
        '
        Me.rbNoSetMatch.AutoSize = True
        Me.rbNoSetMatch.Checked = True
        Me.rbNoSetMatch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbNoSetMatch.Location = New System.Drawing.Point(51, 3)
        Me.rbNoSetMatch.Name = "rbNoSetMatch"
        Me.rbNoSetMatch.Size = New System.Drawing.Size(38, 17)
        Me.rbNoSetMatch.TabIndex = 8
        Me.rbNoSetMatch.TabStop = True
        Me.rbNoSetMatch.Text = "No"
        Me.rbNoSetMatch.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(23, 214)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(308, 13)
        Me.Label1.TabIndex = 1017
        Me.Label1.Text = "Previous number of days of QuickBooks transacions to display?"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.SetColumnSpan(Me.Label11, 2)
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(23, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(553, 13)
        Me.Label11.TabIndex = 1021
        Me.Label11.Text = "The following items can be configured for import and data handling."
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Cleared_CB
        '
        Me.Cleared_CB.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Cleared_CB.FormattingEnabled = True
        Me.Cleared_CB.Items.AddRange(New Object() {"NonCleared", "Pending", "Cleared"})
        Me.Cleared_CB.Location = New System.Drawing.Point(455, 174)
        Me.Cleared_CB.Name = "Cleared_CB"
        Me.Cleared_CB.Size = New System.Drawing.Size(121, 21)
        Me.Cleared_CB.TabIndex = 10
        Me.Cleared_CB.Text = "Pending"
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DimGray
        Me.Label9.Location = New System.Drawing.Point(23, 106)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(145, 13)
        Me.Label9.TabIndex = 1020
        Me.Label9.Text = "Set matched clearing status?"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel7
        '
        Me.FlowLayoutPanel7.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.FlowLayoutPanel7.AutoSize = True
        Me.FlowLayoutPanel7.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel7.Controls.Add(Me.rbYesAuto)
        Me.FlowLayoutPanel7.Controls.Add(Me.rbNoAuto)
        Me.FlowLayoutPanel7.Location = New System.Drawing.Point(484, 65)
        Me.FlowLayoutPanel7.Name = "FlowLayoutPanel7"
        Me.FlowLayoutPanel7.Size = New System.Drawing.Size(92, 23)
        Me.FlowLayoutPanel7.TabIndex = 1001
        '
        'rbYesAuto
        '
        Me.rbYesAuto.AutoSize = True
        Me.rbYesAuto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbYesAuto.Location = New System.Drawing.Point(3, 3)
        Me.rbYesAuto.Name = "rbYesAuto"
        Me.rbYesAuto.Size = New System.Drawing.Size(42, 17)
        Me.rbYesAuto.TabIndex = 7
        Me.rbYesAuto.TabStop = True
        Me.rbYesAuto.Text = "Yes"
        Me.rbYesAuto.UseVisualStyleBackColor = True
        '
        'rbNoAuto
        '
        Me.rbNoAuto.AutoSize = True
        Me.rbNoAuto.Checked = True
        Me.rbNoAuto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbNoAuto.Location = New System.Drawing.Point(51, 3)
        Me.rbNoAuto.Name = "rbNoAuto"
        Me.rbNoAuto.Size = New System.Drawing.Size(38, 17)
        Me.rbNoAuto.TabIndex = 8
        Me.rbNoAuto.TabStop = True
        Me.rbNoAuto.Text = "No"
        Me.rbNoAuto.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel5
        '
        Me.FlowLayoutPanel5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.FlowLayoutPanel5.AutoSize = True
        Me.FlowLayoutPanel5.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel5.Controls.Add(Me.VAT_YES_RB)
        Me.FlowLayoutPanel5.Controls.Add(Me.VAT_No_RB)
        Me.FlowLayoutPanel5.Location = New System.Drawing.Point(484, 29)
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        Me.FlowLayoutPanel5.Size = New System.Drawing.Size(92, 23)
        Me.FlowLayoutPanel5.TabIndex = 60
        '
        'VAT_YES_RB
        '
        Me.VAT_YES_RB.AutoSize = True
        Me.VAT_YES_RB.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VAT_YES_RB.Location = New System.Drawing.Point(3, 3)
        Me.VAT_YES_RB.Name = "VAT_YES_RB"
        Me.VAT_YES_RB.Size = New System.Drawing.Size(42, 17)
        Me.VAT_YES_RB.TabIndex = 7
        Me.VAT_YES_RB.TabStop = True
        Me.VAT_YES_RB.Text = "Yes"
        Me.VAT_YES_RB.UseVisualStyleBackColor = True
        '
        'VAT_No_RB
        '
        Me.VAT_No_RB.AutoSize = True
        Me.VAT_No_RB.Checked = True
        Me.VAT_No_RB.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VAT_No_RB.Location = New System.Drawing.Point(51, 3)
        Me.VAT_No_RB.Name = "VAT_No_RB"
        Me.VAT_No_RB.Size = New System.Drawing.Size(38, 17)
        Me.VAT_No_RB.TabIndex = 8
        Me.VAT_No_RB.TabStop = True
        Me.VAT_No_RB.Text = "No"
        Me.VAT_No_RB.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(23, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(115, 13)
        Me.Label3.TabIndex = 1002
        Me.Label3.Text = "Auto Apply Payments?"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DimGray
        Me.Label25.Location = New System.Drawing.Point(23, 178)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(256, 13)
        Me.Label25.TabIndex = 999
        Me.Label25.Text = "Import transactions as the following clearing status:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DimGray
        Me.Label26.Location = New System.Drawing.Point(23, 34)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(119, 13)
        Me.Label26.TabIndex = 999
        Me.Label26.Text = "Include VAT on Import?"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DimGray
        Me.Label12.Location = New System.Drawing.Point(23, 142)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(185, 13)
        Me.Label12.TabIndex = 1024
        Me.Label12.Text = "Find QB data based upon field value?"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.FlowLayoutPanel4.AutoSize = True
        Me.FlowLayoutPanel4.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel4.Controls.Add(Me.rb_QBFind_Yes)
        Me.FlowLayoutPanel4.Controls.Add(Me.RadioButton3)
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(484, 137)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(92, 23)
        Me.FlowLayoutPanel4.TabIndex = 1025
        '
        'rb_QBFind_Yes
        '
        Me.rb_QBFind_Yes.AutoSize = True
        Me.rb_QBFind_Yes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_QBFind_Yes.Location = New System.Drawing.Point(3, 3)
        Me.rb_QBFind_Yes.Name = "rb_QBFind_Yes"
        Me.rb_QBFind_Yes.Size = New System.Drawing.Size(42, 17)
        Me.rb_QBFind_Yes.TabIndex = 7
        Me.rb_QBFind_Yes.TabStop = True
        Me.rb_QBFind_Yes.Text = "Yes"
        Me.rb_QBFind_Yes.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.Location = New System.Drawing.Point(51, 3)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(38, 17)
        Me.RadioButton3.TabIndex = 8
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "No"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'UltraTabPageControl6
        '
        Me.UltraTabPageControl6.Controls.Add(Me.TableLayoutPanel8)
        Me.UltraTabPageControl6.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        Me.UltraTabPageControl6.Size = New System.Drawing.Size(599, 403)
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 4
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 230.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.Label13, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label21, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.FlowLayoutPanel1, 2, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Label29, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.FlowLayoutPanel2, 2, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Label31, 1, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.FlowLayoutPanel3, 2, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.Label14, 1, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.FlowLayoutPanel12, 2, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.Label17, 1, 5)
        Me.TableLayoutPanel8.Controls.Add(Me.pnlLocation, 2, 5)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 7
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(599, 403)
        Me.TableLayoutPanel8.TabIndex = 1006
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel8.SetColumnSpan(Me.Label13, 4)
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(3, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.Label13.Size = New System.Drawing.Size(593, 50)
        Me.Label13.TabIndex = 999
        Me.Label13.Text = "Select the data to show during reviewing of transactions.  "
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DimGray
        Me.Label21.Location = New System.Drawing.Point(23, 61)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(77, 13)
        Me.Label21.TabIndex = 1000
        Me.Label21.Text = "Show Classes?"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel1.Controls.Add(Me.rbClassYes)
        Me.FlowLayoutPanel1.Controls.Add(Me.ClassNoRB)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(484, 56)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(92, 23)
        Me.FlowLayoutPanel1.TabIndex = 1001
        '
        'rbClassYes
        '
        Me.rbClassYes.AutoSize = True
        Me.rbClassYes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbClassYes.Location = New System.Drawing.Point(3, 3)
        Me.rbClassYes.Name = "rbClassYes"
        Me.rbClassYes.Size = New System.Drawing.Size(42, 17)
        Me.rbClassYes.TabIndex = 1
        Me.rbClassYes.TabStop = True
        Me.rbClassYes.Text = "Yes"
        Me.rbClassYes.UseVisualStyleBackColor = True
        '
        'ClassNoRB
        '
        Me.ClassNoRB.AutoSize = True
        Me.ClassNoRB.Checked = True
        Me.ClassNoRB.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClassNoRB.Location = New System.Drawing.Point(51, 3)
        Me.ClassNoRB.Name = "ClassNoRB"
        Me.ClassNoRB.Size = New System.Drawing.Size(38, 17)
        Me.ClassNoRB.TabIndex = 2
        Me.ClassNoRB.TabStop = True
        Me.ClassNoRB.Text = "No"
        Me.ClassNoRB.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DimGray
        Me.Label29.Location = New System.Drawing.Point(23, 97)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(148, 13)
        Me.Label29.TabIndex = 1002
        Me.Label29.Text = "Show Customers and Billable?"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel2.Controls.Add(Me.rb_cust_yes)
        Me.FlowLayoutPanel2.Controls.Add(Me.rb_cust_no)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(484, 92)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(92, 23)
        Me.FlowLayoutPanel2.TabIndex = 1003
        '
        'rb_cust_yes
        '
        Me.rb_cust_yes.AutoSize = True
        Me.rb_cust_yes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_cust_yes.Location = New System.Drawing.Point(3, 3)
        Me.rb_cust_yes.Name = "rb_cust_yes"
        Me.rb_cust_yes.Size = New System.Drawing.Size(42, 17)
        Me.rb_cust_yes.TabIndex = 3
        Me.rb_cust_yes.TabStop = True
        Me.rb_cust_yes.Text = "Yes"
        Me.rb_cust_yes.UseVisualStyleBackColor = True
        '
        'rb_cust_no
        '
        Me.rb_cust_no.AutoSize = True
        Me.rb_cust_no.Checked = True
        Me.rb_cust_no.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_cust_no.Location = New System.Drawing.Point(51, 3)
        Me.rb_cust_no.Name = "rb_cust_no"
        Me.rb_cust_no.Size = New System.Drawing.Size(38, 17)
        Me.rb_cust_no.TabIndex = 4
        Me.rb_cust_no.TabStop = True
        Me.rb_cust_no.Text = "No"
        Me.rb_cust_no.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.DimGray
        Me.Label31.Location = New System.Drawing.Point(23, 133)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(186, 13)
        Me.Label31.TabIndex = 1004
        Me.Label31.Text = "Show account numbers for accounts?"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.FlowLayoutPanel3.AutoSize = True
        Me.FlowLayoutPanel3.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel3.Controls.Add(Me.rbAcctNbrYes)
        Me.FlowLayoutPanel3.Controls.Add(Me.RadioButton1)
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(484, 128)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(92, 23)
        Me.FlowLayoutPanel3.TabIndex = 1005
        '
        'rbAcctNbrYes
        '
        Me.rbAcctNbrYes.AutoSize = True
        Me.rbAcctNbrYes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAcctNbrYes.Location = New System.Drawing.Point(3, 3)
        Me.rbAcctNbrYes.Name = "rbAcctNbrYes"
        Me.rbAcctNbrYes.Size = New System.Drawing.Size(42, 17)
        Me.rbAcctNbrYes.TabIndex = 5
        Me.rbAcctNbrYes.TabStop = True
        Me.rbAcctNbrYes.Text = "Yes"
        Me.rbAcctNbrYes.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(51, 3)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(38, 17)
        Me.RadioButton1.TabIndex = 6
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "No"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DimGray
        Me.Label14.Location = New System.Drawing.Point(23, 169)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(68, 13)
        Me.Label14.TabIndex = 1006
        Me.Label14.Text = "Show Items?"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel12
        '
        Me.FlowLayoutPanel12.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.FlowLayoutPanel12.AutoSize = True
        Me.FlowLayoutPanel12.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel12.Controls.Add(Me.rbItemsYes)
        Me.FlowLayoutPanel12.Controls.Add(Me.rbItemsNo)
        Me.FlowLayoutPanel12.Location = New System.Drawing.Point(484, 164)
        Me.FlowLayoutPanel12.Name = "FlowLayoutPanel12"
        Me.FlowLayoutPanel12.Size = New System.Drawing.Size(92, 23)
        Me.FlowLayoutPanel12.TabIndex = 1007
        '
        'rbItemsYes
        '
        Me.rbItemsYes.AutoSize = True
        Me.rbItemsYes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbItemsYes.Location = New System.Drawing.Point(3, 3)
        Me.rbItemsYes.Name = "rbItemsYes"
        Me.rbItemsYes.Size = New System.Drawing.Size(42, 17)
        Me.rbItemsYes.TabIndex = 5
        Me.rbItemsYes.TabStop = True
        Me.rbItemsYes.Text = "Yes"
        Me.rbItemsYes.UseVisualStyleBackColor = True
        '
        'rbItemsNo
        '
        Me.rbItemsNo.AutoSize = True
        Me.rbItemsNo.Checked = True
        Me.rbItemsNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbItemsNo.Location = New System.Drawing.Point(51, 3)
        Me.rbItemsNo.Name = "rbItemsNo"
        Me.rbItemsNo.Size = New System.Drawing.Size(38, 17)
        Me.rbItemsNo.TabIndex = 6
        Me.rbItemsNo.TabStop = True
        Me.rbItemsNo.Text = "No"
        Me.rbItemsNo.UseVisualStyleBackColor = True
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.TableLayoutPanel4)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(599, 403)
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 4
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 341.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.FlowLayoutPanel10, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.MatchDays, 2, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.FlowLayoutPanel6, 2, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Label6, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.FlowLayoutPanel8, 2, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label5, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.Label7, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label2, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label4, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.FlowLayoutPanel9, 2, 2)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 7
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(599, 403)
        Me.TableLayoutPanel4.TabIndex = 1017
        '
        'FlowLayoutPanel10
        '
        Me.FlowLayoutPanel10.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.FlowLayoutPanel10.AutoSize = True
        Me.FlowLayoutPanel10.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel10.Controls.Add(Me.rbRefYes)
        Me.FlowLayoutPanel10.Controls.Add(Me.rbRefNo)
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(484, 56)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(92, 23)
        Me.FlowLayoutPanel10.TabIndex = 1008
        '
        'rbRefYes
        '
        Me.rbRefYes.AutoSize = True
        Me.rbRefYes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbRefYes.Location = New System.Drawing.Point(3, 3)
        Me.rbRefYes.Name = "rbRefYes"
        Me.rbRefYes.Size = New System.Drawing.Size(42, 17)
        Me.rbRefYes.TabIndex = 3
        Me.rbRefYes.TabStop = True
        Me.rbRefYes.Text = "Yes"
        Me.rbRefYes.UseVisualStyleBackColor = True
        '
        'rbRefNo
        '
        Me.rbRefNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbRefNo.AutoSize = True
        Me.rbRefNo.Checked = True
        Me.rbRefNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbRefNo.Location = New System.Drawing.Point(51, 3)
        Me.rbRefNo.Name = "rbRefNo"
        Me.rbRefNo.Size = New System.Drawing.Size(38, 17)
        Me.rbRefNo.TabIndex = 4
        Me.rbRefNo.TabStop = True
        Me.rbRefNo.Text = "No"
        Me.rbRefNo.UseVisualStyleBackColor = True
        '
        'MatchDays
        '
        Me.MatchDays.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.MatchDays.AutoSize = True
        Me.MatchDays.Location = New System.Drawing.Point(535, 201)
        Me.MatchDays.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.MatchDays.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.MatchDays.Name = "MatchDays"
        Me.MatchDays.Size = New System.Drawing.Size(41, 21)
        Me.MatchDays.TabIndex = 1006
        Me.MatchDays.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'FlowLayoutPanel6
        '
        Me.FlowLayoutPanel6.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.FlowLayoutPanel6.AutoSize = True
        Me.FlowLayoutPanel6.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel6.Controls.Add(Me.rbPayeeYes)
        Me.FlowLayoutPanel6.Controls.Add(Me.rbPayeeNo)
        Me.FlowLayoutPanel6.Location = New System.Drawing.Point(484, 164)
        Me.FlowLayoutPanel6.Name = "FlowLayoutPanel6"
        Me.FlowLayoutPanel6.Size = New System.Drawing.Size(92, 23)
        Me.FlowLayoutPanel6.TabIndex = 1014
        '
        'rbPayeeYes
        '
        Me.rbPayeeYes.AutoSize = True
        Me.rbPayeeYes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPayeeYes.Location = New System.Drawing.Point(3, 3)
        Me.rbPayeeYes.Name = "rbPayeeYes"
        Me.rbPayeeYes.Size = New System.Drawing.Size(42, 17)
        Me.rbPayeeYes.TabIndex = 7
        Me.rbPayeeYes.TabStop = True
        Me.rbPayeeYes.Text = "Yes"
        Me.rbPayeeYes.UseVisualStyleBackColor = True
        '
        'rbPayeeNo
        '
        Me.rbPayeeNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbPayeeNo.AutoSize = True
        Me.rbPayeeNo.Checked = True
        Me.rbPayeeNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPayeeNo.Location = New System.Drawing.Point(51, 3)
        Me.rbPayeeNo.Name = "rbPayeeNo"
        Me.rbPayeeNo.Size = New System.Drawing.Size(38, 17)
        Me.rbPayeeNo.TabIndex = 8
        Me.rbPayeeNo.TabStop = True
        Me.rbPayeeNo.Text = "No"
        Me.rbPayeeNo.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        Me.Label6.Location = New System.Drawing.Point(23, 97)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(129, 13)
        Me.Label6.TabIndex = 1007
        Me.Label6.Text = "Transaction Descriptions?"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel8
        '
        Me.FlowLayoutPanel8.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.FlowLayoutPanel8.AutoSize = True
        Me.FlowLayoutPanel8.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel8.Controls.Add(Me.rbAcctYes)
        Me.FlowLayoutPanel8.Controls.Add(Me.rbAcctNo)
        Me.FlowLayoutPanel8.Location = New System.Drawing.Point(484, 128)
        Me.FlowLayoutPanel8.Name = "FlowLayoutPanel8"
        Me.FlowLayoutPanel8.Size = New System.Drawing.Size(92, 23)
        Me.FlowLayoutPanel8.TabIndex = 1010
        '
        'rbAcctYes
        '
        Me.rbAcctYes.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbAcctYes.AutoSize = True
        Me.rbAcctYes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAcctYes.Location = New System.Drawing.Point(3, 3)
        Me.rbAcctYes.Name = "rbAcctYes"
        Me.rbAcctYes.Size = New System.Drawing.Size(42, 17)
        Me.rbAcctYes.TabIndex = 7
        Me.rbAcctYes.TabStop = True
        Me.rbAcctYes.Text = "Yes"
        Me.rbAcctYes.UseVisualStyleBackColor = True
        '
        'rbAcctNo
        '
        Me.rbAcctNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbAcctNo.AutoSize = True
        Me.rbAcctNo.Checked = True
        Me.rbAcctNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAcctNo.Location = New System.Drawing.Point(51, 3)
        Me.rbAcctNo.Name = "rbAcctNo"
        Me.rbAcctNo.Size = New System.Drawing.Size(38, 17)
        Me.rbAcctNo.TabIndex = 8
        Me.rbAcctNo.TabStop = True
        Me.rbAcctNo.Text = "No"
        Me.rbAcctNo.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(23, 205)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(311, 13)
        Me.Label5.TabIndex = 1011
        Me.Label5.Text = "Days between QuickBooks Transaction and Import Transaction:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(23, 61)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(154, 13)
        Me.Label7.TabIndex = 1013
        Me.Label7.Text = "Ref Number or Check Number?"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(23, 169)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 13)
        Me.Label2.TabIndex = 1015
        Me.Label2.Text = "Payee/Customer?"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel4.SetColumnSpan(Me.Label8, 4)
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.Label8.Size = New System.Drawing.Size(593, 50)
        Me.Label8.TabIndex = 1016
        Me.Label8.Text = resources.GetString("Label8.Text")
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DimGray
        Me.Label4.Location = New System.Drawing.Point(23, 133)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 13)
        Me.Label4.TabIndex = 1012
        Me.Label4.Text = "Transaction Account?"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel9
        '
        Me.FlowLayoutPanel9.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.FlowLayoutPanel9.AutoSize = True
        Me.FlowLayoutPanel9.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel9.Controls.Add(Me.rbDescYes)
        Me.FlowLayoutPanel9.Controls.Add(Me.rbDescNo)
        Me.FlowLayoutPanel9.Location = New System.Drawing.Point(484, 92)
        Me.FlowLayoutPanel9.Name = "FlowLayoutPanel9"
        Me.FlowLayoutPanel9.Size = New System.Drawing.Size(92, 23)
        Me.FlowLayoutPanel9.TabIndex = 1009
        '
        'rbDescYes
        '
        Me.rbDescYes.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbDescYes.AutoSize = True
        Me.rbDescYes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbDescYes.Location = New System.Drawing.Point(3, 3)
        Me.rbDescYes.Name = "rbDescYes"
        Me.rbDescYes.Size = New System.Drawing.Size(42, 17)
        Me.rbDescYes.TabIndex = 5
        Me.rbDescYes.TabStop = True
        Me.rbDescYes.Text = "Yes"
        Me.rbDescYes.UseVisualStyleBackColor = True
        '
        'rbDescNo
        '
        Me.rbDescNo.AutoSize = True
        Me.rbDescNo.Checked = True
        Me.rbDescNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbDescNo.Location = New System.Drawing.Point(51, 3)
        Me.rbDescNo.Name = "rbDescNo"
        Me.rbDescNo.Size = New System.Drawing.Size(38, 17)
        Me.rbDescNo.TabIndex = 6
        Me.rbDescNo.TabStop = True
        Me.rbDescNo.Text = "No"
        Me.rbDescNo.UseVisualStyleBackColor = True
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.TableLayoutPanel5)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(599, 403)
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 4
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 230.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Label15, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.ucbPayee, 2, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.ucbIncAccount, 2, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.classchbox, 1, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.ucbClass, 2, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.ucbExpAccount, 2, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.cbIncAccount, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.payeecbox, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.cbExpAccount, 1, 3)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 6
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(599, 403)
        Me.TableLayoutPanel5.TabIndex = 1005
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel5.SetColumnSpan(Me.Label15, 4)
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(3, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.Label15.Size = New System.Drawing.Size(593, 50)
        Me.Label15.TabIndex = 999
        Me.Label15.Text = "If a transaction does not match an Alias, you can auto-fill the transaction with a" &
    " default payee, account (income or expense), or class (if enabled).  To set a def" &
    "ault value, select the check box."
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ucbPayee
        '
        Me.ucbPayee.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucbPayee.DisplayLayout.Appearance = Appearance1
        Me.ucbPayee.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ucbPayee.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.BorderColor = System.Drawing.SystemColors.Window
        Me.ucbPayee.DisplayLayout.GroupByBox.Appearance = Appearance2
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucbPayee.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance3
        Me.ucbPayee.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance4.BackColor2 = System.Drawing.SystemColors.Control
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucbPayee.DisplayLayout.GroupByBox.PromptAppearance = Appearance4
        Me.ucbPayee.DisplayLayout.MaxColScrollRegions = 1
        Me.ucbPayee.DisplayLayout.MaxRowScrollRegions = 1
        Appearance5.BackColor = System.Drawing.SystemColors.Window
        Appearance5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucbPayee.DisplayLayout.Override.ActiveCellAppearance = Appearance5
        Appearance6.BackColor = System.Drawing.SystemColors.Highlight
        Appearance6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucbPayee.DisplayLayout.Override.ActiveRowAppearance = Appearance6
        Me.ucbPayee.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.ucbPayee.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Me.ucbPayee.DisplayLayout.Override.CardAreaAppearance = Appearance7
        Appearance8.BorderColor = System.Drawing.Color.Silver
        Appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucbPayee.DisplayLayout.Override.CellAppearance = Appearance8
        Me.ucbPayee.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ucbPayee.DisplayLayout.Override.CellPadding = 0
        Appearance9.BackColor = System.Drawing.SystemColors.Control
        Appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance9.BorderColor = System.Drawing.SystemColors.Window
        Me.ucbPayee.DisplayLayout.Override.GroupByRowAppearance = Appearance9
        Appearance10.TextHAlignAsString = "Left"
        Me.ucbPayee.DisplayLayout.Override.HeaderAppearance = Appearance10
        Me.ucbPayee.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ucbPayee.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        Appearance11.BorderColor = System.Drawing.Color.Silver
        Me.ucbPayee.DisplayLayout.Override.RowAppearance = Appearance11
        Me.ucbPayee.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance12.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucbPayee.DisplayLayout.Override.TemplateAddRowAppearance = Appearance12
        Me.ucbPayee.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ucbPayee.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucbPayee.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucbPayee.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucbPayee.Location = New System.Drawing.Point(253, 56)
        Me.ucbPayee.Name = "ucbPayee"
        Me.ucbPayee.Size = New System.Drawing.Size(323, 23)
        Me.ucbPayee.TabIndex = 16
        '
        'ucbIncAccount
        '
        Me.ucbIncAccount.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucbIncAccount.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        Appearance13.BackColor = System.Drawing.SystemColors.Window
        Appearance13.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucbIncAccount.DisplayLayout.Appearance = Appearance13
        Me.ucbIncAccount.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ucbIncAccount.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance14.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance14.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance14.BorderColor = System.Drawing.SystemColors.Window
        Me.ucbIncAccount.DisplayLayout.GroupByBox.Appearance = Appearance14
        Appearance15.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucbIncAccount.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance15
        Me.ucbIncAccount.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance16.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance16.BackColor2 = System.Drawing.SystemColors.Control
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance16.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucbIncAccount.DisplayLayout.GroupByBox.PromptAppearance = Appearance16
        Me.ucbIncAccount.DisplayLayout.MaxColScrollRegions = 1
        Me.ucbIncAccount.DisplayLayout.MaxRowScrollRegions = 1
        Appearance17.BackColor = System.Drawing.SystemColors.Window
        Appearance17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucbIncAccount.DisplayLayout.Override.ActiveCellAppearance = Appearance17
        Appearance18.BackColor = System.Drawing.SystemColors.Highlight
        Appearance18.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucbIncAccount.DisplayLayout.Override.ActiveRowAppearance = Appearance18
        Me.ucbIncAccount.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucbIncAccount.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance19.BackColor = System.Drawing.SystemColors.Window
        Me.ucbIncAccount.DisplayLayout.Override.CardAreaAppearance = Appearance19
        Appearance20.BorderColor = System.Drawing.Color.Silver
        Appearance20.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucbIncAccount.DisplayLayout.Override.CellAppearance = Appearance20
        Me.ucbIncAccount.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ucbIncAccount.DisplayLayout.Override.CellPadding = 0
        Appearance21.BackColor = System.Drawing.SystemColors.Control
        Appearance21.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance21.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance21.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance21.BorderColor = System.Drawing.SystemColors.Window
        Me.ucbIncAccount.DisplayLayout.Override.GroupByRowAppearance = Appearance21
        Appearance22.TextHAlignAsString = "Left"
        Me.ucbIncAccount.DisplayLayout.Override.HeaderAppearance = Appearance22
        Me.ucbIncAccount.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ucbIncAccount.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance23.BackColor = System.Drawing.SystemColors.Window
        Appearance23.BorderColor = System.Drawing.Color.Silver
        Me.ucbIncAccount.DisplayLayout.Override.RowAppearance = Appearance23
        Me.ucbIncAccount.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance24.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucbIncAccount.DisplayLayout.Override.TemplateAddRowAppearance = Appearance24
        Me.ucbIncAccount.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ucbIncAccount.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucbIncAccount.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucbIncAccount.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucbIncAccount.Location = New System.Drawing.Point(253, 92)
        Me.ucbIncAccount.Name = "ucbIncAccount"
        Me.ucbIncAccount.Size = New System.Drawing.Size(323, 23)
        Me.ucbIncAccount.TabIndex = 18
        '
        'classchbox
        '
        Me.classchbox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.classchbox.AutoSize = True
        Me.classchbox.BackColor = System.Drawing.Color.Transparent
        Me.classchbox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.classchbox.Location = New System.Drawing.Point(23, 167)
        Me.classchbox.Name = "classchbox"
        Me.classchbox.Size = New System.Drawing.Size(108, 17)
        Me.classchbox.TabIndex = 19
        Me.classchbox.Text = "Set Default Class"
        Me.classchbox.UseVisualStyleBackColor = False
        '
        'ucbClass
        '
        Me.ucbClass.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucbClass.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        Appearance25.BackColor = System.Drawing.SystemColors.Window
        Appearance25.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucbClass.DisplayLayout.Appearance = Appearance25
        Me.ucbClass.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ucbClass.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance26.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance26.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance26.BorderColor = System.Drawing.SystemColors.Window
        Me.ucbClass.DisplayLayout.GroupByBox.Appearance = Appearance26
        Appearance27.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucbClass.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance27
        Me.ucbClass.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance28.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance28.BackColor2 = System.Drawing.SystemColors.Control
        Appearance28.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance28.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucbClass.DisplayLayout.GroupByBox.PromptAppearance = Appearance28
        Me.ucbClass.DisplayLayout.MaxColScrollRegions = 1
        Me.ucbClass.DisplayLayout.MaxRowScrollRegions = 1
        Appearance29.BackColor = System.Drawing.SystemColors.Window
        Appearance29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucbClass.DisplayLayout.Override.ActiveCellAppearance = Appearance29
        Appearance30.BackColor = System.Drawing.SystemColors.Highlight
        Appearance30.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucbClass.DisplayLayout.Override.ActiveRowAppearance = Appearance30
        Me.ucbClass.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucbClass.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance31.BackColor = System.Drawing.SystemColors.Window
        Me.ucbClass.DisplayLayout.Override.CardAreaAppearance = Appearance31
        Appearance32.BorderColor = System.Drawing.Color.Silver
        Appearance32.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucbClass.DisplayLayout.Override.CellAppearance = Appearance32
        Me.ucbClass.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ucbClass.DisplayLayout.Override.CellPadding = 0
        Appearance33.BackColor = System.Drawing.SystemColors.Control
        Appearance33.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance33.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance33.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance33.BorderColor = System.Drawing.SystemColors.Window
        Me.ucbClass.DisplayLayout.Override.GroupByRowAppearance = Appearance33
        Appearance34.TextHAlignAsString = "Left"
        Me.ucbClass.DisplayLayout.Override.HeaderAppearance = Appearance34
        Me.ucbClass.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ucbClass.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance35.BackColor = System.Drawing.SystemColors.Window
        Appearance35.BorderColor = System.Drawing.Color.Silver
        Me.ucbClass.DisplayLayout.Override.RowAppearance = Appearance35
        Me.ucbClass.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance36.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucbClass.DisplayLayout.Override.TemplateAddRowAppearance = Appearance36
        Me.ucbClass.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ucbClass.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucbClass.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucbClass.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucbClass.Location = New System.Drawing.Point(253, 164)
        Me.ucbClass.Name = "ucbClass"
        Me.ucbClass.Size = New System.Drawing.Size(323, 23)
        Me.ucbClass.TabIndex = 20
        '
        'ucbExpAccount
        '
        Me.ucbExpAccount.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucbExpAccount.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        Appearance37.BackColor = System.Drawing.SystemColors.Window
        Appearance37.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucbExpAccount.DisplayLayout.Appearance = Appearance37
        Me.ucbExpAccount.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ucbExpAccount.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance38.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance38.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance38.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance38.BorderColor = System.Drawing.SystemColors.Window
        Me.ucbExpAccount.DisplayLayout.GroupByBox.Appearance = Appearance38
        Appearance39.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucbExpAccount.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance39
        Me.ucbExpAccount.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance40.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance40.BackColor2 = System.Drawing.SystemColors.Control
        Appearance40.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance40.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucbExpAccount.DisplayLayout.GroupByBox.PromptAppearance = Appearance40
        Me.ucbExpAccount.DisplayLayout.MaxColScrollRegions = 1
        Me.ucbExpAccount.DisplayLayout.MaxRowScrollRegions = 1
        Appearance41.BackColor = System.Drawing.SystemColors.Window
        Appearance41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucbExpAccount.DisplayLayout.Override.ActiveCellAppearance = Appearance41
        Appearance42.BackColor = System.Drawing.SystemColors.Highlight
        Appearance42.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucbExpAccount.DisplayLayout.Override.ActiveRowAppearance = Appearance42
        Me.ucbExpAccount.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucbExpAccount.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance43.BackColor = System.Drawing.SystemColors.Window
        Me.ucbExpAccount.DisplayLayout.Override.CardAreaAppearance = Appearance43
        Appearance44.BorderColor = System.Drawing.Color.Silver
        Appearance44.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucbExpAccount.DisplayLayout.Override.CellAppearance = Appearance44
        Me.ucbExpAccount.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ucbExpAccount.DisplayLayout.Override.CellPadding = 0
        Appearance45.BackColor = System.Drawing.SystemColors.Control
        Appearance45.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance45.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance45.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance45.BorderColor = System.Drawing.SystemColors.Window
        Me.ucbExpAccount.DisplayLayout.Override.GroupByRowAppearance = Appearance45
        Appearance46.TextHAlignAsString = "Left"
        Me.ucbExpAccount.DisplayLayout.Override.HeaderAppearance = Appearance46
        Me.ucbExpAccount.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ucbExpAccount.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance47.BackColor = System.Drawing.SystemColors.Window
        Appearance47.BorderColor = System.Drawing.Color.Silver
        Me.ucbExpAccount.DisplayLayout.Override.RowAppearance = Appearance47
        Me.ucbExpAccount.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance48.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucbExpAccount.DisplayLayout.Override.TemplateAddRowAppearance = Appearance48
        Me.ucbExpAccount.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ucbExpAccount.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucbExpAccount.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucbExpAccount.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucbExpAccount.Location = New System.Drawing.Point(253, 128)
        Me.ucbExpAccount.Name = "ucbExpAccount"
        Me.ucbExpAccount.Size = New System.Drawing.Size(323, 23)
        Me.ucbExpAccount.TabIndex = 1004
        '
        'cbIncAccount
        '
        Me.cbIncAccount.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbIncAccount.AutoSize = True
        Me.cbIncAccount.BackColor = System.Drawing.Color.Transparent
        Me.cbIncAccount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbIncAccount.Location = New System.Drawing.Point(23, 95)
        Me.cbIncAccount.Name = "cbIncAccount"
        Me.cbIncAccount.Size = New System.Drawing.Size(160, 17)
        Me.cbIncAccount.TabIndex = 17
        Me.cbIncAccount.Text = "Set Default Income Account"
        Me.cbIncAccount.UseVisualStyleBackColor = False
        '
        'payeecbox
        '
        Me.payeecbox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.payeecbox.AutoSize = True
        Me.payeecbox.BackColor = System.Drawing.Color.Transparent
        Me.payeecbox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.payeecbox.Location = New System.Drawing.Point(23, 59)
        Me.payeecbox.Name = "payeecbox"
        Me.payeecbox.Size = New System.Drawing.Size(113, 17)
        Me.payeecbox.TabIndex = 15
        Me.payeecbox.Text = "Set Default Payee"
        Me.payeecbox.UseVisualStyleBackColor = False
        '
        'cbExpAccount
        '
        Me.cbExpAccount.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbExpAccount.AutoSize = True
        Me.cbExpAccount.BackColor = System.Drawing.Color.Transparent
        Me.cbExpAccount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbExpAccount.Location = New System.Drawing.Point(23, 131)
        Me.cbExpAccount.Name = "cbExpAccount"
        Me.cbExpAccount.Size = New System.Drawing.Size(166, 17)
        Me.cbExpAccount.TabIndex = 1003
        Me.cbExpAccount.Text = "Set Default Expense Account"
        Me.cbExpAccount.UseVisualStyleBackColor = False
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.TableLayoutPanel6)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(599, 403)
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 5
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 135.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ImportBrowseBtn, 3, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label30, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.TB_DataMapLoc, 2, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label16, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.FlowLayoutPanel13, 2, 2)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 4
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(599, 403)
        Me.TableLayoutPanel6.TabIndex = 1018
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel6.SetColumnSpan(Me.Label10, 5)
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(3, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.Label10.Size = New System.Drawing.Size(593, 39)
        Me.Label10.TabIndex = 1017
        Me.Label10.Text = "By default data is stored on the local computer.  You may store the data in a con" &
    "figurable location so it may be shared by different computer installations. "
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImportBrowseBtn
        '
        Me.ImportBrowseBtn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ImportBrowseBtn.AutoSize = True
        Me.ImportBrowseBtn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ImportBrowseBtn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportBrowseBtn.Location = New System.Drawing.Point(486, 56)
        Me.ImportBrowseBtn.Name = "ImportBrowseBtn"
        Me.ImportBrowseBtn.Size = New System.Drawing.Size(85, 23)
        Me.ImportBrowseBtn.TabIndex = 21
        Me.ImportBrowseBtn.Text = "Browse"
        '
        'Label30
        '
        Me.Label30.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DimGray
        Me.Label30.Location = New System.Drawing.Point(23, 61)
        Me.Label30.Name = "Label30"
        Me.Label30.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.Label30.Size = New System.Drawing.Size(51, 13)
        Me.Label30.TabIndex = 999
        Me.Label30.Text = "Folder:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_DataMapLoc
        '
        Me.TB_DataMapLoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_DataMapLoc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_DataMapLoc.Location = New System.Drawing.Point(158, 57)
        Me.TB_DataMapLoc.Name = "TB_DataMapLoc"
        Me.TB_DataMapLoc.ReadOnly = True
        Me.TB_DataMapLoc.Size = New System.Drawing.Size(318, 21)
        Me.TB_DataMapLoc.TabIndex = 70
        Me.TB_DataMapLoc.TabStop = False
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DimGray
        Me.Label16.Location = New System.Drawing.Point(23, 97)
        Me.Label16.Name = "Label16"
        Me.Label16.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.Label16.Size = New System.Drawing.Size(74, 13)
        Me.Label16.TabIndex = 1018
        Me.Label16.Text = "Share QBO:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel13
        '
        Me.FlowLayoutPanel13.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.FlowLayoutPanel13.AutoSize = True
        Me.FlowLayoutPanel13.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel13.Controls.Add(Me.QBOShareYes)
        Me.FlowLayoutPanel13.Controls.Add(Me.QBOShareNo)
        Me.FlowLayoutPanel13.Location = New System.Drawing.Point(384, 92)
        Me.FlowLayoutPanel13.Name = "FlowLayoutPanel13"
        Me.FlowLayoutPanel13.Size = New System.Drawing.Size(92, 23)
        Me.FlowLayoutPanel13.TabIndex = 1026
        '
        'QBOShareYes
        '
        Me.QBOShareYes.AutoSize = True
        Me.QBOShareYes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBOShareYes.Location = New System.Drawing.Point(3, 3)
        Me.QBOShareYes.Name = "QBOShareYes"
        Me.QBOShareYes.Size = New System.Drawing.Size(42, 17)
        Me.QBOShareYes.TabIndex = 7
        Me.QBOShareYes.TabStop = True
        Me.QBOShareYes.Text = "Yes"
        Me.QBOShareYes.UseVisualStyleBackColor = True
        '
        'QBOShareNo
        '
        Me.QBOShareNo.AutoSize = True
        Me.QBOShareNo.Checked = True
        Me.QBOShareNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBOShareNo.Location = New System.Drawing.Point(51, 3)
        Me.QBOShareNo.Name = "QBOShareNo"
        Me.QBOShareNo.Size = New System.Drawing.Size(38, 17)
        Me.QBOShareNo.TabIndex = 8
        Me.QBOShareNo.TabStop = True
        Me.QBOShareNo.Text = "No"
        Me.QBOShareNo.UseVisualStyleBackColor = True
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.TableLayoutPanel7)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(599, 403)
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.ugdCompanyFiles, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label20, 0, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 2
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(599, 403)
        Me.TableLayoutPanel7.TabIndex = 1
        '
        'ugdCompanyFiles
        '
        Appearance49.BackColor = System.Drawing.Color.White
        Me.ugdCompanyFiles.DisplayLayout.Appearance = Appearance49
        Me.ugdCompanyFiles.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.Hidden = True
        UltraGridColumn1.Width = 97
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn2.Hidden = True
        UltraGridColumn2.Width = 145
        UltraGridColumn3.Header.Caption = "Company Name"
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn3.Width = 402
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridColumn4.Hidden = True
        UltraGridColumn4.Width = 196
        UltraGridColumn5.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        UltraGridColumn5.Header.VisiblePosition = 4
        UltraGridColumn5.Width = 172
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5})
        Me.ugdCompanyFiles.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.ugdCompanyFiles.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugdCompanyFiles.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance50.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance50.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance50.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance50.BorderColor = System.Drawing.SystemColors.Window
        Me.ugdCompanyFiles.DisplayLayout.GroupByBox.Appearance = Appearance50
        Appearance51.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugdCompanyFiles.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance51
        Me.ugdCompanyFiles.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance52.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance52.BackColor2 = System.Drawing.SystemColors.Control
        Appearance52.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance52.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugdCompanyFiles.DisplayLayout.GroupByBox.PromptAppearance = Appearance52
        Me.ugdCompanyFiles.DisplayLayout.MaxColScrollRegions = 1
        Me.ugdCompanyFiles.DisplayLayout.MaxRowScrollRegions = 1
        Appearance53.BackColor = System.Drawing.SystemColors.Window
        Appearance53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugdCompanyFiles.DisplayLayout.Override.ActiveCellAppearance = Appearance53
        Appearance54.BackColor = System.Drawing.SystemColors.Highlight
        Appearance54.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugdCompanyFiles.DisplayLayout.Override.ActiveRowAppearance = Appearance54
        Me.ugdCompanyFiles.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        Me.ugdCompanyFiles.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.ugdCompanyFiles.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugdCompanyFiles.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance55.BackColor = System.Drawing.Color.Transparent
        Me.ugdCompanyFiles.DisplayLayout.Override.CardAreaAppearance = Appearance55
        Appearance56.BorderColor = System.Drawing.Color.Silver
        Appearance56.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugdCompanyFiles.DisplayLayout.Override.CellAppearance = Appearance56
        Me.ugdCompanyFiles.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugdCompanyFiles.DisplayLayout.Override.CellPadding = 0
        Appearance57.BackColor = System.Drawing.SystemColors.Control
        Appearance57.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance57.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance57.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance57.BorderColor = System.Drawing.SystemColors.Window
        Me.ugdCompanyFiles.DisplayLayout.Override.GroupByRowAppearance = Appearance57
        Appearance58.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance58.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(111, Byte), Integer), CType(CType(145, Byte), Integer))
        Appearance58.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance58.FontData.BoldAsString = "True"
        Appearance58.FontData.Name = "Arial"
        Appearance58.FontData.SizeInPoints = 10.0!
        Appearance58.ForeColor = System.Drawing.Color.White
        Appearance58.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.ugdCompanyFiles.DisplayLayout.Override.HeaderAppearance = Appearance58
        Me.ugdCompanyFiles.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugdCompanyFiles.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance59.BackColor = System.Drawing.SystemColors.Window
        Appearance59.BorderColor = System.Drawing.Color.Silver
        Me.ugdCompanyFiles.DisplayLayout.Override.RowAppearance = Appearance59
        Appearance60.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance60.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(111, Byte), Integer), CType(CType(145, Byte), Integer))
        Appearance60.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugdCompanyFiles.DisplayLayout.Override.RowSelectorAppearance = Appearance60
        Me.ugdCompanyFiles.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance61.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Appearance61.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(21, Byte), Integer))
        Appearance61.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugdCompanyFiles.DisplayLayout.Override.SelectedRowAppearance = Appearance61
        Me.ugdCompanyFiles.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Appearance62.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugdCompanyFiles.DisplayLayout.Override.TemplateAddRowAppearance = Appearance62
        Me.ugdCompanyFiles.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugdCompanyFiles.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugdCompanyFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugdCompanyFiles.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugdCompanyFiles.Location = New System.Drawing.Point(3, 38)
        Me.ugdCompanyFiles.Name = "ugdCompanyFiles"
        Me.ugdCompanyFiles.Size = New System.Drawing.Size(593, 362)
        Me.ugdCompanyFiles.TabIndex = 5
        Me.ugdCompanyFiles.Text = "UltraGrid1"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Location = New System.Drawing.Point(5, 10)
        Me.Label20.Margin = New System.Windows.Forms.Padding(5, 10, 5, 5)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(589, 20)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "The following are the alias groups you have setup.  You may modify any of the name" &
    "s."
        '
        'spMain
        '
        Me.spMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.spMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spMain.Location = New System.Drawing.Point(0, 0)
        Me.spMain.Name = "spMain"
        Me.spMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spMain.Panel1
        '
        Me.spMain.Panel1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.spMain.Panel1.Controls.Add(Me.utabPreferences)
        Me.spMain.Panel1.Padding = New System.Windows.Forms.Padding(10)
        '
        'spMain.Panel2
        '
        Me.spMain.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.spMain.Panel2MinSize = 44
        Me.spMain.Size = New System.Drawing.Size(623, 494)
        Me.spMain.SplitterDistance = 449
        Me.spMain.SplitterWidth = 1
        Me.spMain.TabIndex = 0
        '
        'utabPreferences
        '
        Appearance63.BackColor2 = System.Drawing.SystemColors.ControlLight
        Appearance63.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.utabPreferences.Appearance = Appearance63
        Me.utabPreferences.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.utabPreferences.Controls.Add(Me.UltraTabPageControl1)
        Me.utabPreferences.Controls.Add(Me.UltraTabPageControl2)
        Me.utabPreferences.Controls.Add(Me.UltraTabPageControl3)
        Me.utabPreferences.Controls.Add(Me.UltraTabPageControl4)
        Me.utabPreferences.Controls.Add(Me.UltraTabPageControl5)
        Me.utabPreferences.Controls.Add(Me.UltraTabPageControl6)
        Me.utabPreferences.Dock = System.Windows.Forms.DockStyle.Fill
        Me.utabPreferences.Location = New System.Drawing.Point(10, 10)
        Me.utabPreferences.Name = "utabPreferences"
        Appearance64.BackColor2 = System.Drawing.SystemColors.ControlLight
        Appearance64.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.utabPreferences.SelectedTabAppearance = Appearance64
        Me.utabPreferences.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.utabPreferences.ShowButtonSeparators = True
        Me.utabPreferences.Size = New System.Drawing.Size(603, 429)
        Me.utabPreferences.TabIndex = 27
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "Import"
        UltraTab2.TabPage = Me.UltraTabPageControl6
        UltraTab2.Text = "Display"
        UltraTab3.TabPage = Me.UltraTabPageControl2
        UltraTab3.Text = "Matching Transactions"
        UltraTab4.TabPage = Me.UltraTabPageControl3
        UltraTab4.Text = "Default Values"
        UltraTab5.TabPage = Me.UltraTabPageControl4
        UltraTab5.Text = "Data Storage Location"
        UltraTab6.TabPage = Me.UltraTabPageControl5
        UltraTab6.Text = "Company Files"
        Me.utabPreferences.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4, UltraTab5, UltraTab6})
        Me.utabPreferences.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.VisualStudio2005
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(599, 403)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ubClose, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ubSave, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(623, 44)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'ubClose
        '
        Me.ubClose.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ubClose.AutoSize = True
        Me.ubClose.Location = New System.Drawing.Point(386, 9)
        Me.ubClose.Margin = New System.Windows.Forms.Padding(75, 3, 3, 3)
        Me.ubClose.MinimumSize = New System.Drawing.Size(85, 23)
        Me.ubClose.Name = "ubClose"
        Me.ubClose.Size = New System.Drawing.Size(85, 25)
        Me.ubClose.TabIndex = 23
        Me.ubClose.Text = "Close"
        '
        'ubSave
        '
        Me.ubSave.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ubSave.AutoSize = True
        Me.ubSave.Location = New System.Drawing.Point(151, 9)
        Me.ubSave.Margin = New System.Windows.Forms.Padding(3, 3, 75, 3)
        Me.ubSave.MinimumSize = New System.Drawing.Size(85, 23)
        Me.ubSave.Name = "ubSave"
        Me.ubSave.Size = New System.Drawing.Size(85, 25)
        Me.ubSave.TabIndex = 22
        Me.ubSave.Text = "Save"
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DimGray
        Me.Label17.Location = New System.Drawing.Point(23, 205)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(81, 13)
        Me.Label17.TabIndex = 1008
        Me.Label17.Text = "Show Location?"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlLocation
        '
        Me.pnlLocation.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.pnlLocation.AutoSize = True
        Me.pnlLocation.BackColor = System.Drawing.Color.Transparent
        Me.pnlLocation.Controls.Add(Me.rbLocationYes)
        Me.pnlLocation.Controls.Add(Me.rbLocationNo)
        Me.pnlLocation.Location = New System.Drawing.Point(484, 200)
        Me.pnlLocation.Name = "pnlLocation"
        Me.pnlLocation.Size = New System.Drawing.Size(92, 23)
        Me.pnlLocation.TabIndex = 1009
        '
        'rbLocationYes
        '
        Me.rbLocationYes.AutoSize = True
        Me.rbLocationYes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbLocationYes.Location = New System.Drawing.Point(3, 3)
        Me.rbLocationYes.Name = "rbLocationYes"
        Me.rbLocationYes.Size = New System.Drawing.Size(42, 17)
        Me.rbLocationYes.TabIndex = 5
        Me.rbLocationYes.TabStop = True
        Me.rbLocationYes.Text = "Yes"
        Me.rbLocationYes.UseVisualStyleBackColor = True
        '
        'rbLocationNo
        '
        Me.rbLocationNo.AutoSize = True
        Me.rbLocationNo.Checked = True
        Me.rbLocationNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbLocationNo.Location = New System.Drawing.Point(51, 3)
        Me.rbLocationNo.Name = "rbLocationNo"
        Me.rbLocationNo.Size = New System.Drawing.Size(38, 17)
        Me.rbLocationNo.TabIndex = 6
        Me.rbLocationNo.TabStop = True
        Me.rbLocationNo.Text = "No"
        Me.rbLocationNo.UseVisualStyleBackColor = True
        '
        'fmPreferences
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(623, 494)
        Me.Controls.Add(Me.spMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fmPreferences"
        Me.Text = "Preferences"
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.nudQBDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel11.ResumeLayout(False)
        Me.FlowLayoutPanel11.PerformLayout()
        Me.FlowLayoutPanel7.ResumeLayout(False)
        Me.FlowLayoutPanel7.PerformLayout()
        Me.FlowLayoutPanel5.ResumeLayout(False)
        Me.FlowLayoutPanel5.PerformLayout()
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.FlowLayoutPanel4.PerformLayout()
        Me.UltraTabPageControl6.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.FlowLayoutPanel12.ResumeLayout(False)
        Me.FlowLayoutPanel12.PerformLayout()
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.FlowLayoutPanel10.ResumeLayout(False)
        Me.FlowLayoutPanel10.PerformLayout()
        CType(Me.MatchDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel6.ResumeLayout(False)
        Me.FlowLayoutPanel6.PerformLayout()
        Me.FlowLayoutPanel8.ResumeLayout(False)
        Me.FlowLayoutPanel8.PerformLayout()
        Me.FlowLayoutPanel9.ResumeLayout(False)
        Me.FlowLayoutPanel9.PerformLayout()
        Me.UltraTabPageControl3.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.ucbPayee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbIncAccount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbClass, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbExpAccount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl4.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.FlowLayoutPanel13.ResumeLayout(False)
        Me.FlowLayoutPanel13.PerformLayout()
        Me.UltraTabPageControl5.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        CType(Me.ugdCompanyFiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spMain.Panel1.ResumeLayout(False)
        Me.spMain.Panel2.ResumeLayout(False)
        CType(Me.spMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spMain.ResumeLayout(False)
        CType(Me.utabPreferences, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utabPreferences.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.pnlLocation.ResumeLayout(False)
        Me.pnlLocation.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
