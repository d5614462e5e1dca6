<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmAddVendorCust
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance134 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance151 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance157 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance91 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance90 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance89 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmAddVendorCust))
        Me.AddBtn = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.AddMultipleBtn = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbName = New System.Windows.Forms.TextBox()
        Me.CustRB = New System.Windows.Forms.RadioButton()
        Me.VendorRB = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cbIncludeAlias = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.spMain = New System.Windows.Forms.SplitContainer()
        Me.upAlias = New Infragistics.Win.Misc.UltraPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblVendorPnl = New System.Windows.Forms.Label()
        Me.lblAliasPnl = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ucCustomerJob = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ucbClass = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.tbPayee = New System.Windows.Forms.TextBox()
        Me.ClassLbl = New System.Windows.Forms.Label()
        Me.ucbAccount = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.tbmemo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.AccountLbl = New System.Windows.Forms.Label()
        Me.SetLbl = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.spMain.Panel1.SuspendLayout()
        Me.spMain.Panel2.SuspendLayout()
        Me.spMain.SuspendLayout()
        Me.upAlias.ClientArea.SuspendLayout()
        Me.upAlias.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.ucCustomerJob, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbClass, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbAccount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'AddBtn
        '
        Me.AddBtn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AddBtn.AutoSize = True
        Me.AddBtn.Location = New System.Drawing.Point(36, 12)
        Me.AddBtn.Name = "AddBtn"
        Me.AddBtn.Size = New System.Drawing.Size(100, 23)
        Me.AddBtn.TabIndex = 6
        Me.AddBtn.Text = "Add"
        Me.AddBtn.UseVisualStyleBackColor = True
        '
        'Cancel
        '
        Me.Cancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel.AutoSize = True
        Me.Cancel.Location = New System.Drawing.Point(385, 12)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(94, 23)
        Me.Cancel.TabIndex = 8
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'AddMultipleBtn
        '
        Me.AddMultipleBtn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AddMultipleBtn.AutoSize = True
        Me.AddMultipleBtn.Location = New System.Drawing.Point(194, 12)
        Me.AddMultipleBtn.Name = "AddMultipleBtn"
        Me.AddMultipleBtn.Size = New System.Drawing.Size(131, 23)
        Me.AddMultipleBtn.TabIndex = 7
        Me.AddMultipleBtn.Text = "Add and Create Another"
        Me.AddMultipleBtn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(23, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbName
        '
        Me.tbName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbName.BackColor = System.Drawing.SystemColors.Window
        Me.tbName.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tbName.Location = New System.Drawing.Point(198, 62)
        Me.tbName.Multiline = True
        Me.tbName.Name = "tbName"
        Me.tbName.Size = New System.Drawing.Size(274, 42)
        Me.tbName.TabIndex = 1
        '
        'CustRB
        '
        Me.CustRB.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CustRB.AutoSize = True
        Me.CustRB.BackColor = System.Drawing.Color.Transparent
        Me.CustRB.Location = New System.Drawing.Point(103, 6)
        Me.CustRB.Name = "CustRB"
        Me.CustRB.Size = New System.Drawing.Size(69, 17)
        Me.CustRB.TabIndex = 10
        Me.CustRB.Text = "Customer"
        Me.CustRB.UseVisualStyleBackColor = False
        '
        'VendorRB
        '
        Me.VendorRB.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.VendorRB.AutoSize = True
        Me.VendorRB.BackColor = System.Drawing.Color.Transparent
        Me.VendorRB.Checked = True
        Me.VendorRB.Location = New System.Drawing.Point(3, 6)
        Me.VendorRB.Name = "VendorRB"
        Me.VendorRB.Size = New System.Drawing.Size(59, 17)
        Me.VendorRB.TabIndex = 9
        Me.VendorRB.TabStop = True
        Me.VendorRB.Text = "Vendor"
        Me.VendorRB.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.Location = New System.Drawing.Point(23, 34)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Type:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbIncludeAlias
        '
        Me.cbIncludeAlias.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbIncludeAlias.AutoSize = True
        Me.cbIncludeAlias.BackColor = System.Drawing.Color.Transparent
        Me.cbIncludeAlias.Checked = True
        Me.cbIncludeAlias.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbIncludeAlias.Location = New System.Drawing.Point(198, 120)
        Me.cbIncludeAlias.Name = "cbIncludeAlias"
        Me.cbIncludeAlias.Size = New System.Drawing.Size(15, 14)
        Me.cbIncludeAlias.TabIndex = 2
        Me.cbIncludeAlias.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(23, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Include Alias:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'spMain
        '
        Me.spMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.spMain.Location = New System.Drawing.Point(0, 0)
        Me.spMain.Name = "spMain"
        Me.spMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spMain.Panel1
        '
        Me.spMain.Panel1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.spMain.Panel1.Controls.Add(Me.upAlias)
        Me.spMain.Panel1.Padding = New System.Windows.Forms.Padding(10)
        '
        'spMain.Panel2
        '
        Me.spMain.Panel2.Controls.Add(Me.TableLayoutPanel3)
        Me.spMain.Size = New System.Drawing.Size(519, 441)
        Me.spMain.SplitterDistance = 389
        Me.spMain.TabIndex = 999
        Me.spMain.TabStop = False
        '
        'upAlias
        '
        Me.upAlias.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance134.BackColor = System.Drawing.Color.White
        Appearance134.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance134.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.upAlias.Appearance = Appearance134
        Me.upAlias.AutoScroll = True
        Me.upAlias.BorderStyle = CType(16, Infragistics.Win.UIElementBorderStyle)
        '
        'upAlias.ClientArea
        '
        Me.upAlias.ClientArea.Controls.Add(Me.TableLayoutPanel1)
        Me.upAlias.Location = New System.Drawing.Point(10, 10)
        Me.upAlias.Name = "upAlias"
        Me.upAlias.Size = New System.Drawing.Size(499, 369)
        Me.upAlias.TabIndex = 999
        Me.upAlias.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 175.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ucCustomerJob, 2, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.lblVendorPnl, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 1, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ucbClass, 2, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.tbPayee, 2, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.ClassLbl, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.ucbAccount, 2, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.cbIncludeAlias, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.tbmemo, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.tbName, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.AccountLbl, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.SetLbl, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblAliasPnl, 0, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 11
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(495, 365)
        Me.TableLayoutPanel1.TabIndex = 1006
        '
        'lblVendorPnl
        '
        Me.lblVendorPnl.AutoSize = True
        Me.lblVendorPnl.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblVendorPnl, 4)
        Me.lblVendorPnl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVendorPnl.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVendorPnl.Location = New System.Drawing.Point(3, 0)
        Me.lblVendorPnl.Name = "lblVendorPnl"
        Me.lblVendorPnl.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.lblVendorPnl.Size = New System.Drawing.Size(489, 23)
        Me.lblVendorPnl.TabIndex = 1000
        Me.lblVendorPnl.Text = "Vendor/Customer Information"
        Me.lblVendorPnl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAliasPnl
        '
        Me.lblAliasPnl.AutoSize = True
        Me.lblAliasPnl.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblAliasPnl, 4)
        Me.lblAliasPnl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAliasPnl.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAliasPnl.Location = New System.Drawing.Point(3, 145)
        Me.lblAliasPnl.Name = "lblAliasPnl"
        Me.lblAliasPnl.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.lblAliasPnl.Size = New System.Drawing.Size(489, 23)
        Me.lblAliasPnl.TabIndex = 3
        Me.lblAliasPnl.Text = "Alias Information - Optional"
        Me.lblAliasPnl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.VendorRB, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CustRB, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(198, 26)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(274, 30)
        Me.TableLayoutPanel2.TabIndex = 9
        '
        'ucCustomerJob
        '
        Me.ucCustomerJob.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucCustomerJob.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        Me.ucCustomerJob.CheckedListSettings.CheckStateMember = ""
        Appearance151.BackColor = System.Drawing.SystemColors.Window
        Appearance151.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucCustomerJob.DisplayLayout.Appearance = Appearance151
        Me.ucCustomerJob.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ucCustomerJob.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance157.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance157.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance157.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance157.BorderColor = System.Drawing.SystemColors.Window
        Me.ucCustomerJob.DisplayLayout.GroupByBox.Appearance = Appearance157
        Appearance61.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucCustomerJob.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance61
        Me.ucCustomerJob.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance85.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance85.BackColor2 = System.Drawing.SystemColors.Control
        Appearance85.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance85.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucCustomerJob.DisplayLayout.GroupByBox.PromptAppearance = Appearance85
        Me.ucCustomerJob.DisplayLayout.MaxColScrollRegions = 1
        Me.ucCustomerJob.DisplayLayout.MaxRowScrollRegions = 1
        Appearance27.BackColor = System.Drawing.SystemColors.Window
        Appearance27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucCustomerJob.DisplayLayout.Override.ActiveCellAppearance = Appearance27
        Appearance28.BackColor = System.Drawing.SystemColors.Highlight
        Appearance28.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucCustomerJob.DisplayLayout.Override.ActiveRowAppearance = Appearance28
        Me.ucCustomerJob.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucCustomerJob.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance29.BackColor = System.Drawing.SystemColors.Window
        Me.ucCustomerJob.DisplayLayout.Override.CardAreaAppearance = Appearance29
        Appearance39.BorderColor = System.Drawing.Color.Silver
        Appearance39.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucCustomerJob.DisplayLayout.Override.CellAppearance = Appearance39
        Me.ucCustomerJob.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ucCustomerJob.DisplayLayout.Override.CellPadding = 0
        Appearance37.BackColor = System.Drawing.SystemColors.Control
        Appearance37.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance37.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance37.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance37.BorderColor = System.Drawing.SystemColors.Window
        Me.ucCustomerJob.DisplayLayout.Override.GroupByRowAppearance = Appearance37
        Appearance30.TextHAlignAsString = "Left"
        Me.ucCustomerJob.DisplayLayout.Override.HeaderAppearance = Appearance30
        Me.ucCustomerJob.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ucCustomerJob.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance31.BackColor = System.Drawing.SystemColors.Window
        Appearance31.BorderColor = System.Drawing.Color.Silver
        Me.ucCustomerJob.DisplayLayout.Override.RowAppearance = Appearance31
        Me.ucCustomerJob.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance32.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucCustomerJob.DisplayLayout.Override.TemplateAddRowAppearance = Appearance32
        Me.ucCustomerJob.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ucCustomerJob.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucCustomerJob.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucCustomerJob.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucCustomerJob.Location = New System.Drawing.Point(198, 337)
        Me.ucCustomerJob.Name = "ucCustomerJob"
        Me.ucCustomerJob.Size = New System.Drawing.Size(274, 23)
        Me.ucCustomerJob.TabIndex = 1004
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(23, 342)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 13)
        Me.Label3.TabIndex = 1005
        Me.Label3.Text = "Customer / Job"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ucbClass
        '
        Me.ucbClass.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucbClass.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        Me.ucbClass.CheckedListSettings.CheckStateMember = ""
        Appearance96.BackColor = System.Drawing.SystemColors.Window
        Appearance96.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucbClass.DisplayLayout.Appearance = Appearance96
        Me.ucbClass.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ucbClass.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance91.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance91.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance91.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance91.BorderColor = System.Drawing.SystemColors.Window
        Me.ucbClass.DisplayLayout.GroupByBox.Appearance = Appearance91
        Appearance7.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucbClass.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance7
        Me.ucbClass.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance1.BackColor2 = System.Drawing.SystemColors.Control
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance1.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucbClass.DisplayLayout.GroupByBox.PromptAppearance = Appearance1
        Me.ucbClass.DisplayLayout.MaxColScrollRegions = 1
        Me.ucbClass.DisplayLayout.MaxRowScrollRegions = 1
        Appearance3.BackColor = System.Drawing.SystemColors.Window
        Appearance3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucbClass.DisplayLayout.Override.ActiveCellAppearance = Appearance3
        Appearance2.BackColor = System.Drawing.SystemColors.Highlight
        Appearance2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucbClass.DisplayLayout.Override.ActiveRowAppearance = Appearance2
        Me.ucbClass.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucbClass.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance14.BackColor = System.Drawing.SystemColors.Window
        Me.ucbClass.DisplayLayout.Override.CardAreaAppearance = Appearance14
        Appearance12.BorderColor = System.Drawing.Color.Silver
        Appearance12.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucbClass.DisplayLayout.Override.CellAppearance = Appearance12
        Me.ucbClass.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ucbClass.DisplayLayout.Override.CellPadding = 0
        Appearance5.BackColor = System.Drawing.SystemColors.Control
        Appearance5.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance5.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance5.BorderColor = System.Drawing.SystemColors.Window
        Me.ucbClass.DisplayLayout.Override.GroupByRowAppearance = Appearance5
        Appearance6.TextHAlignAsString = "Left"
        Me.ucbClass.DisplayLayout.Override.HeaderAppearance = Appearance6
        Me.ucbClass.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ucbClass.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance8.BackColor = System.Drawing.SystemColors.Window
        Appearance8.BorderColor = System.Drawing.Color.Silver
        Me.ucbClass.DisplayLayout.Override.RowAppearance = Appearance8
        Me.ucbClass.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance15.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucbClass.DisplayLayout.Override.TemplateAddRowAppearance = Appearance15
        Me.ucbClass.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ucbClass.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucbClass.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucbClass.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucbClass.Location = New System.Drawing.Point(198, 302)
        Me.ucbClass.Name = "ucbClass"
        Me.ucbClass.Size = New System.Drawing.Size(274, 23)
        Me.ucbClass.TabIndex = 5
        '
        'tbPayee
        '
        Me.tbPayee.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbPayee.BackColor = System.Drawing.SystemColors.Window
        Me.tbPayee.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPayee.Location = New System.Drawing.Point(198, 231)
        Me.tbPayee.Name = "tbPayee"
        Me.tbPayee.ReadOnly = True
        Me.tbPayee.Size = New System.Drawing.Size(274, 21)
        Me.tbPayee.TabIndex = 999
        Me.tbPayee.TabStop = False
        '
        'ClassLbl
        '
        Me.ClassLbl.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ClassLbl.AutoSize = True
        Me.ClassLbl.BackColor = System.Drawing.Color.Transparent
        Me.ClassLbl.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClassLbl.ForeColor = System.Drawing.Color.DimGray
        Me.ClassLbl.Location = New System.Drawing.Point(23, 307)
        Me.ClassLbl.Name = "ClassLbl"
        Me.ClassLbl.Size = New System.Drawing.Size(38, 13)
        Me.ClassLbl.TabIndex = 41
        Me.ClassLbl.Text = "Class"
        Me.ClassLbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ucbAccount
        '
        Me.ucbAccount.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucbAccount.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        Me.ucbAccount.CheckedListSettings.CheckStateMember = ""
        Appearance38.BackColor = System.Drawing.SystemColors.Window
        Appearance38.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucbAccount.DisplayLayout.Appearance = Appearance38
        Me.ucbAccount.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ucbAccount.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance4.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance4.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance4.BorderColor = System.Drawing.SystemColors.Window
        Me.ucbAccount.DisplayLayout.GroupByBox.Appearance = Appearance4
        Appearance90.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucbAccount.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance90
        Me.ucbAccount.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance89.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance89.BackColor2 = System.Drawing.SystemColors.Control
        Appearance89.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance89.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucbAccount.DisplayLayout.GroupByBox.PromptAppearance = Appearance89
        Me.ucbAccount.DisplayLayout.MaxColScrollRegions = 1
        Me.ucbAccount.DisplayLayout.MaxRowScrollRegions = 1
        Appearance9.BackColor = System.Drawing.SystemColors.Window
        Appearance9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucbAccount.DisplayLayout.Override.ActiveCellAppearance = Appearance9
        Appearance10.BackColor = System.Drawing.SystemColors.Highlight
        Appearance10.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucbAccount.DisplayLayout.Override.ActiveRowAppearance = Appearance10
        Me.ucbAccount.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucbAccount.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        Me.ucbAccount.DisplayLayout.Override.CardAreaAppearance = Appearance11
        Appearance13.BorderColor = System.Drawing.Color.Silver
        Appearance13.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucbAccount.DisplayLayout.Override.CellAppearance = Appearance13
        Me.ucbAccount.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ucbAccount.DisplayLayout.Override.CellPadding = 0
        Appearance16.BackColor = System.Drawing.SystemColors.Control
        Appearance16.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance16.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance16.BorderColor = System.Drawing.SystemColors.Window
        Me.ucbAccount.DisplayLayout.Override.GroupByRowAppearance = Appearance16
        Appearance17.TextHAlignAsString = "Left"
        Me.ucbAccount.DisplayLayout.Override.HeaderAppearance = Appearance17
        Me.ucbAccount.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ucbAccount.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance18.BackColor = System.Drawing.SystemColors.Window
        Appearance18.BorderColor = System.Drawing.Color.Silver
        Me.ucbAccount.DisplayLayout.Override.RowAppearance = Appearance18
        Me.ucbAccount.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance19.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucbAccount.DisplayLayout.Override.TemplateAddRowAppearance = Appearance19
        Me.ucbAccount.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ucbAccount.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucbAccount.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucbAccount.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucbAccount.Location = New System.Drawing.Point(198, 266)
        Me.ucbAccount.Name = "ucbAccount"
        Me.ucbAccount.Size = New System.Drawing.Size(274, 23)
        Me.ucbAccount.TabIndex = 4
        '
        'tbmemo
        '
        Me.tbmemo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbmemo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tbmemo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbmemo.Location = New System.Drawing.Point(198, 175)
        Me.tbmemo.MinimumSize = New System.Drawing.Size(244, 21)
        Me.tbmemo.Name = "tbmemo"
        Me.tbmemo.Size = New System.Drawing.Size(274, 21)
        Me.tbmemo.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(23, 179)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(124, 13)
        Me.Label5.TabIndex = 999
        Me.Label5.Text = "Transaction contains"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        Me.Label6.Location = New System.Drawing.Point(23, 235)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(103, 13)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "Payee/Customer"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AccountLbl
        '
        Me.AccountLbl.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AccountLbl.AutoSize = True
        Me.AccountLbl.BackColor = System.Drawing.Color.Transparent
        Me.AccountLbl.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccountLbl.ForeColor = System.Drawing.Color.DimGray
        Me.AccountLbl.Location = New System.Drawing.Point(23, 271)
        Me.AccountLbl.Name = "AccountLbl"
        Me.AccountLbl.Size = New System.Drawing.Size(52, 13)
        Me.AccountLbl.TabIndex = 40
        Me.AccountLbl.Text = "Account"
        Me.AccountLbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SetLbl
        '
        Me.SetLbl.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.SetLbl.AutoSize = True
        Me.SetLbl.BackColor = System.Drawing.Color.Transparent
        Me.SetLbl.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetLbl.ForeColor = System.Drawing.Color.DimGray
        Me.SetLbl.Location = New System.Drawing.Point(23, 207)
        Me.SetLbl.Name = "SetLbl"
        Me.SetLbl.Size = New System.Drawing.Size(61, 13)
        Me.SetLbl.TabIndex = 38
        Me.SetLbl.Text = "Then Set "
        Me.SetLbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.Controls.Add(Me.Cancel, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.AddBtn, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.AddMultipleBtn, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(519, 48)
        Me.TableLayoutPanel3.TabIndex = 9
        '
        'fmAddVendorCust
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(519, 441)
        Me.Controls.Add(Me.spMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fmAddVendorCust"
        Me.Text = "Add Vendor/Customer"
        Me.spMain.Panel1.ResumeLayout(False)
        Me.spMain.Panel2.ResumeLayout(False)
        Me.spMain.ResumeLayout(False)
        Me.upAlias.ClientArea.ResumeLayout(False)
        Me.upAlias.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.ucCustomerJob, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbClass, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbAccount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AddBtn As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents AddMultipleBtn As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbName As System.Windows.Forms.TextBox
    Friend WithEvents CustRB As System.Windows.Forms.RadioButton
    Friend WithEvents VendorRB As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents spMain As System.Windows.Forms.SplitContainer
    Friend WithEvents upAlias As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents lblAliasPnl As System.Windows.Forms.Label
    Friend WithEvents ucbClass As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ucbAccount As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents SetLbl As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ClassLbl As System.Windows.Forms.Label
    Friend WithEvents AccountLbl As System.Windows.Forms.Label
    Friend WithEvents tbPayee As System.Windows.Forms.TextBox
    Friend WithEvents tbmemo As System.Windows.Forms.TextBox
    Friend WithEvents cbIncludeAlias As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblVendorPnl As System.Windows.Forms.Label
    Friend WithEvents ucCustomerJob As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
End Class
