<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmcompanyselect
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
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraToolTipInfo1 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("", Infragistics.Win.ToolTipImage.Default, Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmcompanyselect))
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.spMain = New System.Windows.Forms.SplitContainer()
        Me.upAlias = New Infragistics.Win.Misc.UltraPanel()
        Me.cbCompanyFile = New System.Windows.Forms.ComboBox()
        Me.lblPnl = New System.Windows.Forms.Label()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.uttSelectCompanyFile = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.spMain.Panel1.SuspendLayout()
        Me.spMain.Panel2.SuspendLayout()
        Me.spMain.SuspendLayout()
        Me.upAlias.ClientArea.SuspendLayout()
        Me.upAlias.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.AutoSize = True
        Me.OK_Button.Location = New System.Drawing.Point(78, 12)
        Me.OK_Button.MinimumSize = New System.Drawing.Size(75, 23)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'spMain
        '
        Me.spMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spMain.IsSplitterFixed = True
        Me.spMain.Location = New System.Drawing.Point(0, 0)
        Me.spMain.Name = "spMain"
        Me.spMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spMain.Panel1
        '
        Me.spMain.Panel1.BackColor = System.Drawing.Color.White
        Me.spMain.Panel1.Controls.Add(Me.upAlias)
        Me.spMain.Panel1.Padding = New System.Windows.Forms.Padding(10)
        '
        'spMain.Panel2
        '
        Me.spMain.Panel2.Controls.Add(Me.Cancel_Button)
        Me.spMain.Panel2.Controls.Add(Me.OK_Button)
        Me.spMain.Size = New System.Drawing.Size(380, 154)
        Me.spMain.SplitterDistance = 109
        Me.spMain.SplitterWidth = 1
        Me.spMain.TabIndex = 22
        '
        'upAlias
        '
        Appearance1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance1.BackColor2 = System.Drawing.SystemColors.ControlLight
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.upAlias.Appearance = Appearance1
        Me.upAlias.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        '
        'upAlias.ClientArea
        '
        Me.upAlias.ClientArea.Controls.Add(Me.cbCompanyFile)
        Me.upAlias.ClientArea.Controls.Add(Me.lblPnl)
        Me.upAlias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.upAlias.ForeColor = System.Drawing.SystemColors.ControlText
        Me.upAlias.Location = New System.Drawing.Point(10, 10)
        Me.upAlias.Name = "upAlias"
        Me.upAlias.Size = New System.Drawing.Size(360, 89)
        Me.upAlias.TabIndex = 20
        Me.upAlias.TabStop = False
        '
        'cbCompanyFile
        '
        Me.cbCompanyFile.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbCompanyFile.FormattingEnabled = True
        Me.cbCompanyFile.Location = New System.Drawing.Point(18, 39)
        Me.cbCompanyFile.MinimumSize = New System.Drawing.Size(316, 0)
        Me.cbCompanyFile.Name = "cbCompanyFile"
        Me.cbCompanyFile.Size = New System.Drawing.Size(316, 21)
        Me.cbCompanyFile.TabIndex = 4
        UltraToolTipInfo1.ToolTipTextFormatted = "Select settings to use with current company file"
        Me.uttSelectCompanyFile.SetUltraToolTip(Me.cbCompanyFile, UltraToolTipInfo1)
        '
        'lblPnl
        '
        Me.lblPnl.AutoSize = True
        Me.lblPnl.BackColor = System.Drawing.Color.Transparent
        Me.lblPnl.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPnl.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPnl.Location = New System.Drawing.Point(0, 0)
        Me.lblPnl.Margin = New System.Windows.Forms.Padding(0)
        Me.lblPnl.MaximumSize = New System.Drawing.Size(356, 23)
        Me.lblPnl.Name = "lblPnl"
        Me.lblPnl.Padding = New System.Windows.Forms.Padding(5, 5, 0, 0)
        Me.lblPnl.Size = New System.Drawing.Size(198, 21)
        Me.lblPnl.TabIndex = 3
        Me.lblPnl.Text = "Select Company File Settings" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblPnl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.AutoSize = True
        Me.Cancel_Button.Location = New System.Drawing.Point(235, 12)
        Me.Cancel_Button.MinimumSize = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'uttSelectCompanyFile
        '
        Me.uttSelectCompanyFile.AutoPopDelay = 10000
        Me.uttSelectCompanyFile.ContainingControl = Me
        Me.uttSelectCompanyFile.DisplayStyle = Infragistics.Win.ToolTipDisplayStyle.Office2007
        '
        'fmcompanyselect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(380, 154)
        Me.Controls.Add(Me.spMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fmcompanyselect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Company Settings"
        Me.spMain.Panel1.ResumeLayout(False)
        Me.spMain.Panel2.ResumeLayout(False)
        Me.spMain.Panel2.PerformLayout()
        Me.spMain.ResumeLayout(False)
        Me.upAlias.ClientArea.ResumeLayout(False)
        Me.upAlias.ClientArea.PerformLayout()
        Me.upAlias.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents spMain As System.Windows.Forms.SplitContainer
    Friend WithEvents upAlias As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents cbCompanyFile As System.Windows.Forms.ComboBox
    Friend WithEvents lblPnl As System.Windows.Forms.Label
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents uttSelectCompanyFile As Infragistics.Win.UltraWinToolTip.UltraToolTipManager

End Class
