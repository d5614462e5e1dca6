<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmAddModQBFile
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
        Me.components = New System.ComponentModel.Container()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmAddModQBFile))
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.lbldescription = New System.Windows.Forms.Label()
        Me.TB_description = New System.Windows.Forms.TextBox()
        Me.CB_QBYear = New System.Windows.Forms.ComboBox()
        Me.CB_QBVersion = New System.Windows.Forms.ComboBox()
        Me.lblyear = New System.Windows.Forms.Label()
        Me.lblversion = New System.Windows.Forms.Label()
        Me.TB_CompanyName = New System.Windows.Forms.TextBox()
        Me.lblname = New System.Windows.Forms.Label()
        Me.spMain = New System.Windows.Forms.SplitContainer()
        Me.upKey = New Infragistics.Win.Misc.UltraPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.AccessLbl = New System.Windows.Forms.Label()
        Me.cbCountryVersion = New System.Windows.Forms.ComboBox()
        Me.lblcountry = New System.Windows.Forms.Label()
        Me.lblQBCompany = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.epRequiredData = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.uttQuickBooksFile = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        CType(Me.spMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spMain.Panel1.SuspendLayout()
        Me.spMain.Panel2.SuspendLayout()
        Me.spMain.SuspendLayout()
        Me.upKey.ClientArea.SuspendLayout()
        Me.upKey.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.epRequiredData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(92, 10)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(85, 23)
        Me.OK_Button.TabIndex = 6
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.CausesValidation = False
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel_Button.Location = New System.Drawing.Point(363, 10)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(85, 23)
        Me.Cancel_Button.TabIndex = 7
        Me.Cancel_Button.Text = "Cancel"
        '
        'lbldescription
        '
        Me.lbldescription.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbldescription.AutoSize = True
        Me.lbldescription.BackColor = System.Drawing.Color.Transparent
        Me.lbldescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldescription.ForeColor = System.Drawing.Color.DimGray
        Me.lbldescription.Location = New System.Drawing.Point(23, 254)
        Me.lbldescription.Name = "lbldescription"
        Me.lbldescription.Size = New System.Drawing.Size(81, 17)
        Me.lbldescription.TabIndex = 9999
        Me.lbldescription.Text = "Description:"
        Me.lbldescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_description
        '
        Me.TB_description.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_description.BackColor = System.Drawing.SystemColors.Window
        Me.TB_description.CausesValidation = False
        Me.TB_description.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_description.Location = New System.Drawing.Point(261, 251)
        Me.TB_description.Name = "TB_description"
        Me.TB_description.Size = New System.Drawing.Size(232, 24)
        Me.TB_description.TabIndex = 2
        '
        'CB_QBYear
        '
        Me.CB_QBYear.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CB_QBYear.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CB_QBYear.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CB_QBYear.BackColor = System.Drawing.SystemColors.Window
        Me.CB_QBYear.CausesValidation = False
        Me.CB_QBYear.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_QBYear.FormattingEnabled = True
        Me.CB_QBYear.Items.AddRange(New Object() {"2022", "2021", "2020", "2019", "2018"})
        Me.CB_QBYear.Location = New System.Drawing.Point(261, 322)
        Me.CB_QBYear.MinimumSize = New System.Drawing.Size(104, 0)
        Me.CB_QBYear.Name = "CB_QBYear"
        Me.CB_QBYear.Size = New System.Drawing.Size(104, 25)
        Me.CB_QBYear.TabIndex = 4
        '
        'CB_QBVersion
        '
        Me.CB_QBVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CB_QBVersion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CB_QBVersion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CB_QBVersion.BackColor = System.Drawing.SystemColors.Window
        Me.CB_QBVersion.CausesValidation = False
        Me.CB_QBVersion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_QBVersion.FormattingEnabled = True
        Me.CB_QBVersion.Items.AddRange(New Object() {"QuickBooks Pro", "QuickBooks Premier", "QuickBooks Online Edition", "QuickBooks Enterprise"})
        Me.CB_QBVersion.Location = New System.Drawing.Point(261, 286)
        Me.CB_QBVersion.Name = "CB_QBVersion"
        Me.CB_QBVersion.Size = New System.Drawing.Size(232, 25)
        Me.CB_QBVersion.TabIndex = 3
        '
        'lblyear
        '
        Me.lblyear.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblyear.AutoSize = True
        Me.lblyear.BackColor = System.Drawing.Color.Transparent
        Me.lblyear.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblyear.ForeColor = System.Drawing.Color.DimGray
        Me.lblyear.Location = New System.Drawing.Point(23, 326)
        Me.lblyear.Name = "lblyear"
        Me.lblyear.Size = New System.Drawing.Size(115, 17)
        Me.lblyear.TabIndex = 9999
        Me.lblyear.Text = "QuickBooks Year:"
        Me.lblyear.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblversion
        '
        Me.lblversion.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblversion.AutoSize = True
        Me.lblversion.BackColor = System.Drawing.Color.Transparent
        Me.lblversion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblversion.ForeColor = System.Drawing.Color.DimGray
        Me.lblversion.Location = New System.Drawing.Point(23, 290)
        Me.lblversion.Name = "lblversion"
        Me.lblversion.Size = New System.Drawing.Size(132, 17)
        Me.lblversion.TabIndex = 9999
        Me.lblversion.Text = "QuickBooks Version:"
        Me.lblversion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_CompanyName
        '
        Me.TB_CompanyName.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_CompanyName.BackColor = System.Drawing.SystemColors.Window
        Me.TB_CompanyName.CausesValidation = False
        Me.TB_CompanyName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_CompanyName.Location = New System.Drawing.Point(261, 215)
        Me.TB_CompanyName.Name = "TB_CompanyName"
        Me.TB_CompanyName.Size = New System.Drawing.Size(232, 24)
        Me.TB_CompanyName.TabIndex = 1
        '
        'lblname
        '
        Me.lblname.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblname.AutoSize = True
        Me.lblname.BackColor = System.Drawing.Color.Transparent
        Me.lblname.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblname.ForeColor = System.Drawing.Color.DimGray
        Me.lblname.Location = New System.Drawing.Point(23, 218)
        Me.lblname.Name = "lblname"
        Me.lblname.Size = New System.Drawing.Size(112, 17)
        Me.lblname.TabIndex = 9999
        Me.lblname.Text = "Company Name:"
        Me.lblname.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'spMain
        '
        Me.spMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.spMain.IsSplitterFixed = True
        Me.spMain.Location = New System.Drawing.Point(0, 0)
        Me.spMain.Name = "spMain"
        Me.spMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spMain.Panel1
        '
        Me.spMain.Panel1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.spMain.Panel1.Controls.Add(Me.upKey)
        Me.spMain.Panel1.Padding = New System.Windows.Forms.Padding(10)
        '
        'spMain.Panel2
        '
        Me.spMain.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.spMain.Panel2MinSize = 44
        Me.spMain.Size = New System.Drawing.Size(541, 458)
        Me.spMain.SplitterDistance = 413
        Me.spMain.SplitterWidth = 1
        Me.spMain.TabIndex = 100
        '
        'upKey
        '
        Appearance3.BackColor = System.Drawing.Color.White
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.upKey.Appearance = Appearance3
        Me.upKey.BorderStyle = CType(16, Infragistics.Win.UIElementBorderStyle)
        '
        'upKey.ClientArea
        '
        Me.upKey.ClientArea.Controls.Add(Me.TableLayoutPanel2)
        Me.upKey.Dock = System.Windows.Forms.DockStyle.Fill
        Me.upKey.Location = New System.Drawing.Point(10, 10)
        Me.upKey.Name = "upKey"
        Me.upKey.Size = New System.Drawing.Size(521, 393)
        Me.upKey.TabIndex = 102
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.CB_QBYear, 2, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.AccessLbl, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TB_CompanyName, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblname, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cbCountryVersion, 2, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.TB_description, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblcountry, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.lblyear, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.lbldescription, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.CB_QBVersion, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.lblQBCompany, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblversion, 1, 4)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 7
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(517, 389)
        Me.TableLayoutPanel2.TabIndex = 10003
        '
        'AccessLbl
        '
        Me.AccessLbl.AutoSize = True
        Me.AccessLbl.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.SetColumnSpan(Me.AccessLbl, 4)
        Me.AccessLbl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AccessLbl.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccessLbl.Location = New System.Drawing.Point(3, 23)
        Me.AccessLbl.Name = "AccessLbl"
        Me.AccessLbl.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.AccessLbl.Size = New System.Drawing.Size(511, 186)
        Me.AccessLbl.TabIndex = 10000
        Me.AccessLbl.Text = resources.GetString("AccessLbl.Text")
        '
        'cbCountryVersion
        '
        Me.cbCountryVersion.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbCountryVersion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbCountryVersion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbCountryVersion.BackColor = System.Drawing.SystemColors.Window
        Me.cbCountryVersion.CausesValidation = False
        Me.cbCountryVersion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCountryVersion.FormattingEnabled = True
        Me.cbCountryVersion.Items.AddRange(New Object() {"US", "CA", "UK", "SA"})
        Me.cbCountryVersion.Location = New System.Drawing.Point(261, 358)
        Me.cbCountryVersion.MinimumSize = New System.Drawing.Size(104, 0)
        Me.cbCountryVersion.Name = "cbCountryVersion"
        Me.cbCountryVersion.Size = New System.Drawing.Size(104, 25)
        Me.cbCountryVersion.TabIndex = 10002
        '
        'lblcountry
        '
        Me.lblcountry.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblcountry.AutoSize = True
        Me.lblcountry.BackColor = System.Drawing.Color.Transparent
        Me.lblcountry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcountry.ForeColor = System.Drawing.Color.DimGray
        Me.lblcountry.Location = New System.Drawing.Point(23, 362)
        Me.lblcountry.Name = "lblcountry"
        Me.lblcountry.Size = New System.Drawing.Size(112, 17)
        Me.lblcountry.TabIndex = 10001
        Me.lblcountry.Text = "Country Version:"
        Me.lblcountry.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblQBCompany
        '
        Me.lblQBCompany.AutoSize = True
        Me.lblQBCompany.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.SetColumnSpan(Me.lblQBCompany, 4)
        Me.lblQBCompany.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBCompany.Location = New System.Drawing.Point(3, 0)
        Me.lblQBCompany.Name = "lblQBCompany"
        Me.lblQBCompany.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.lblQBCompany.Size = New System.Drawing.Size(260, 21)
        Me.lblQBCompany.TabIndex = 9999
        Me.lblQBCompany.Text = "QuickBooks File Information"
        Me.lblQBCompany.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(541, 44)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'epRequiredData
        '
        Me.epRequiredData.ContainerControl = Me
        '
        'uttQuickBooksFile
        '
        Me.uttQuickBooksFile.ContainingControl = Me
        Me.uttQuickBooksFile.DisplayStyle = CType(3, Infragistics.Win.ToolTipDisplayStyle)
        '
        'fmAddModQBFile
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelButton = Me.Cancel_Button
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(541, 458)
        Me.Controls.Add(Me.spMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fmAddModQBFile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "QuickBooks File Access"
        Me.spMain.Panel1.ResumeLayout(False)
        Me.spMain.Panel2.ResumeLayout(False)
        CType(Me.spMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spMain.ResumeLayout(False)
        Me.upKey.ClientArea.ResumeLayout(False)
        Me.upKey.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.epRequiredData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lbldescription As System.Windows.Forms.Label
    Friend WithEvents TB_description As System.Windows.Forms.TextBox
    Friend WithEvents CB_QBYear As System.Windows.Forms.ComboBox
    Friend WithEvents CB_QBVersion As System.Windows.Forms.ComboBox
    Friend WithEvents lblyear As System.Windows.Forms.Label
    Friend WithEvents lblversion As System.Windows.Forms.Label
    Friend WithEvents TB_CompanyName As System.Windows.Forms.TextBox
    Friend WithEvents lblname As System.Windows.Forms.Label
    Friend WithEvents spMain As System.Windows.Forms.SplitContainer
    Friend WithEvents upKey As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents lblQBCompany As System.Windows.Forms.Label
    Friend WithEvents AccessLbl As System.Windows.Forms.Label
    Friend WithEvents lblcountry As System.Windows.Forms.Label
    Friend WithEvents cbCountryVersion As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel1 As Windows.Forms.TableLayoutPanel
    Friend WithEvents epRequiredData As Windows.Forms.ErrorProvider
    Friend WithEvents uttQuickBooksFile As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents TableLayoutPanel2 As Windows.Forms.TableLayoutPanel
End Class
