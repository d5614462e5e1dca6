<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmFilterTransactions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmFilterTransactions))
        Me.UltraPanel1 = New Infragistics.Win.Misc.UltraPanel()
        Me.spMain = New System.Windows.Forms.SplitContainer()
        Me.upAlias = New Infragistics.Win.Misc.UltraPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblPnl = New System.Windows.Forms.Label()
        Me.lblStartDate = New System.Windows.Forms.Label()
        Me.dtpStart = New System.Windows.Forms.DateTimePicker()
        Me.dtpEnd = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.cbxError = New System.Windows.Forms.CheckBox()
        Me.cbxImported = New System.Windows.Forms.CheckBox()
        Me.cbxMatched = New System.Windows.Forms.CheckBox()
        Me.cbMultiMatch = New System.Windows.Forms.CheckBox()
        Me.cbxUnmatched = New System.Windows.Forms.CheckBox()
        Me.tbDescription = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnFilter = New System.Windows.Forms.Button()
        Me.btnClearFilter = New System.Windows.Forms.Button()
        Me.UltraPanel1.ClientArea.SuspendLayout()
        Me.UltraPanel1.SuspendLayout()
        Me.spMain.Panel1.SuspendLayout()
        Me.spMain.Panel2.SuspendLayout()
        Me.spMain.SuspendLayout()
        Me.upAlias.ClientArea.SuspendLayout()
        Me.upAlias.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraPanel1
        '
        '
        'UltraPanel1.ClientArea
        '
        Me.UltraPanel1.ClientArea.Controls.Add(Me.spMain)
        Me.UltraPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraPanel1.Location = New System.Drawing.Point(0, 0)
        Me.UltraPanel1.Name = "UltraPanel1"
        Me.UltraPanel1.Size = New System.Drawing.Size(502, 294)
        Me.UltraPanel1.TabIndex = 1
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
        Me.spMain.Panel2MinSize = 45
        Me.spMain.Size = New System.Drawing.Size(502, 294)
        Me.spMain.SplitterDistance = 248
        Me.spMain.SplitterWidth = 1
        Me.spMain.TabIndex = 1002
        Me.spMain.TabStop = False
        '
        'upAlias
        '
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.upAlias.Appearance = Appearance1
        Me.upAlias.AutoScroll = True
        Me.upAlias.BorderStyle = Infragistics.Win.UIElementBorderStyle.WindowsVista
        '
        'upAlias.ClientArea
        '
        Me.upAlias.ClientArea.Controls.Add(Me.TableLayoutPanel1)
        Me.upAlias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.upAlias.Location = New System.Drawing.Point(10, 10)
        Me.upAlias.Name = "upAlias"
        Me.upAlias.Size = New System.Drawing.Size(482, 228)
        Me.upAlias.TabIndex = 999
        Me.upAlias.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 125.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPnl, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblStartDate, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpStart, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpEnd, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.tbDescription, 2, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.MinimumSize = New System.Drawing.Size(380, 209)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(478, 224)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(23, 124)
        Me.Label2.MinimumSize = New System.Drawing.Size(38, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Status"
        '
        'lblPnl
        '
        Me.lblPnl.AutoSize = True
        Me.lblPnl.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblPnl, 4)
        Me.lblPnl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPnl.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPnl.Location = New System.Drawing.Point(0, 0)
        Me.lblPnl.Margin = New System.Windows.Forms.Padding(0)
        Me.lblPnl.Name = "lblPnl"
        Me.lblPnl.Size = New System.Drawing.Size(478, 23)
        Me.lblPnl.TabIndex = 4
        Me.lblPnl.Text = "Filter Settings"
        Me.lblPnl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStartDate
        '
        Me.lblStartDate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblStartDate.AutoSize = True
        Me.lblStartDate.ForeColor = System.Drawing.Color.DimGray
        Me.lblStartDate.Location = New System.Drawing.Point(23, 34)
        Me.lblStartDate.MinimumSize = New System.Drawing.Size(57, 13)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.Size = New System.Drawing.Size(57, 13)
        Me.lblStartDate.TabIndex = 0
        Me.lblStartDate.Text = "Start Date"
        '
        'dtpStart
        '
        Me.dtpStart.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.dtpStart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStart.Location = New System.Drawing.Point(148, 30)
        Me.dtpStart.MinimumSize = New System.Drawing.Size(105, 21)
        Me.dtpStart.Name = "dtpStart"
        Me.dtpStart.Size = New System.Drawing.Size(105, 21)
        Me.dtpStart.TabIndex = 1
        '
        'dtpEnd
        '
        Me.dtpEnd.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.dtpEnd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEnd.Location = New System.Drawing.Point(148, 66)
        Me.dtpEnd.MinimumSize = New System.Drawing.Size(105, 21)
        Me.dtpEnd.Name = "dtpEnd"
        Me.dtpEnd.Size = New System.Drawing.Size(105, 21)
        Me.dtpEnd.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(23, 70)
        Me.Label1.MinimumSize = New System.Drawing.Size(51, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "End Date"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(23, 189)
        Me.Label3.MinimumSize = New System.Drawing.Size(60, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Description"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.Controls.Add(Me.cbxError, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cbxImported, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cbxMatched, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cbMultiMatch, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cbxUnmatched, 1, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(148, 98)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(307, 66)
        Me.TableLayoutPanel2.TabIndex = 10
        '
        'cbxError
        '
        Me.cbxError.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbxError.AutoSize = True
        Me.cbxError.Checked = True
        Me.cbxError.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxError.Location = New System.Drawing.Point(3, 8)
        Me.cbxError.MinimumSize = New System.Drawing.Size(93, 17)
        Me.cbxError.Name = "cbxError"
        Me.cbxError.Size = New System.Drawing.Size(93, 17)
        Me.cbxError.TabIndex = 1
        Me.cbxError.Text = "Error"
        Me.cbxError.UseVisualStyleBackColor = True
        '
        'cbxImported
        '
        Me.cbxImported.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbxImported.AutoSize = True
        Me.cbxImported.Checked = True
        Me.cbxImported.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxImported.Location = New System.Drawing.Point(105, 8)
        Me.cbxImported.MinimumSize = New System.Drawing.Size(93, 17)
        Me.cbxImported.Name = "cbxImported"
        Me.cbxImported.Size = New System.Drawing.Size(93, 17)
        Me.cbxImported.TabIndex = 0
        Me.cbxImported.Text = "Imported"
        Me.cbxImported.UseVisualStyleBackColor = True
        '
        'cbxMatched
        '
        Me.cbxMatched.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbxMatched.AutoSize = True
        Me.cbxMatched.Checked = True
        Me.cbxMatched.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxMatched.Location = New System.Drawing.Point(207, 8)
        Me.cbxMatched.MinimumSize = New System.Drawing.Size(93, 17)
        Me.cbxMatched.Name = "cbxMatched"
        Me.cbxMatched.Size = New System.Drawing.Size(93, 17)
        Me.cbxMatched.TabIndex = 2
        Me.cbxMatched.Text = "Matched"
        Me.cbxMatched.UseVisualStyleBackColor = True
        '
        'cbMultiMatch
        '
        Me.cbMultiMatch.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbMultiMatch.AutoSize = True
        Me.cbMultiMatch.Checked = True
        Me.cbMultiMatch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbMultiMatch.Location = New System.Drawing.Point(3, 41)
        Me.cbMultiMatch.MinimumSize = New System.Drawing.Size(93, 17)
        Me.cbMultiMatch.Name = "cbMultiMatch"
        Me.cbMultiMatch.Size = New System.Drawing.Size(93, 17)
        Me.cbMultiMatch.TabIndex = 4
        Me.cbMultiMatch.Text = "Multi-Matched"
        Me.cbMultiMatch.UseVisualStyleBackColor = True
        '
        'cbxUnmatched
        '
        Me.cbxUnmatched.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbxUnmatched.AutoSize = True
        Me.cbxUnmatched.Checked = True
        Me.cbxUnmatched.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxUnmatched.Location = New System.Drawing.Point(105, 41)
        Me.cbxUnmatched.MinimumSize = New System.Drawing.Size(93, 17)
        Me.cbxUnmatched.Name = "cbxUnmatched"
        Me.cbxUnmatched.Size = New System.Drawing.Size(93, 17)
        Me.cbxUnmatched.TabIndex = 3
        Me.cbxUnmatched.Text = "Unmatched"
        Me.cbxUnmatched.UseVisualStyleBackColor = True
        '
        'tbDescription
        '
        Me.tbDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbDescription.Location = New System.Drawing.Point(148, 185)
        Me.tbDescription.Name = "tbDescription"
        Me.tbDescription.Size = New System.Drawing.Size(307, 21)
        Me.tbDescription.TabIndex = 9
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.btnFilter, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnClearFilter, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(502, 45)
        Me.TableLayoutPanel3.TabIndex = 3
        '
        'btnFilter
        '
        Me.btnFilter.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnFilter.AutoSize = True
        Me.btnFilter.Location = New System.Drawing.Point(83, 11)
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(85, 23)
        Me.btnFilter.TabIndex = 1
        Me.btnFilter.Text = "Filter"
        Me.btnFilter.UseVisualStyleBackColor = True
        '
        'btnClearFilter
        '
        Me.btnClearFilter.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnClearFilter.AutoSize = True
        Me.btnClearFilter.Location = New System.Drawing.Point(334, 11)
        Me.btnClearFilter.Name = "btnClearFilter"
        Me.btnClearFilter.Size = New System.Drawing.Size(85, 23)
        Me.btnClearFilter.TabIndex = 2
        Me.btnClearFilter.Text = "Clear Filter"
        Me.btnClearFilter.UseVisualStyleBackColor = True
        '
        'fmFilterTransactions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(502, 294)
        Me.Controls.Add(Me.UltraPanel1)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fmFilterTransactions"
        Me.Text = "Filter Import Transactions"
        Me.UltraPanel1.ClientArea.ResumeLayout(False)
        Me.UltraPanel1.ResumeLayout(False)
        Me.spMain.Panel1.ResumeLayout(False)
        Me.spMain.Panel2.ResumeLayout(False)
        Me.spMain.ResumeLayout(False)
        Me.upAlias.ClientArea.ResumeLayout(False)
        Me.upAlias.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UltraPanel1 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents dtpStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnClearFilter As System.Windows.Forms.Button
    Friend WithEvents btnFilter As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbDescription As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cbxUnmatched As System.Windows.Forms.CheckBox
    Friend WithEvents cbxMatched As System.Windows.Forms.CheckBox
    Friend WithEvents cbxError As System.Windows.Forms.CheckBox
    Friend WithEvents cbxImported As System.Windows.Forms.CheckBox
    Friend WithEvents spMain As System.Windows.Forms.SplitContainer
    Friend WithEvents upAlias As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents lblPnl As System.Windows.Forms.Label
    Friend WithEvents cbMultiMatch As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel

End Class
