<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmGSWelcome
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmGSWelcome))
        Me.GettingStartedTT = New System.Windows.Forms.ToolTip(Me.components)
        Me.GSHP = New System.Windows.Forms.HelpProvider()
        Me.spMain = New System.Windows.Forms.SplitContainer()
        Me.wbGettingStarted = New System.Windows.Forms.WebBrowser()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnStartReg = New System.Windows.Forms.Button()
        Me.spMain.Panel1.SuspendLayout()
        Me.spMain.Panel2.SuspendLayout()
        Me.spMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'GSHP
        '
        Me.GSHP.HelpNamespace = "C:\Source\code\BankAcctImport\Help\ezAccountImportHelp.chm"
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
        Me.spMain.Panel1.Controls.Add(Me.wbGettingStarted)
        '
        'spMain.Panel2
        '
        Me.spMain.Panel2.AutoScroll = True
        Me.spMain.Panel2.Controls.Add(Me.btnExit)
        Me.spMain.Panel2.Controls.Add(Me.btnStartReg)
        Me.spMain.Panel2MinSize = 45
        Me.spMain.Size = New System.Drawing.Size(800, 546)
        Me.spMain.SplitterDistance = 500
        Me.spMain.SplitterWidth = 1
        Me.spMain.TabIndex = 40
        '
        'wbGettingStarted
        '
        Me.wbGettingStarted.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbGettingStarted.Location = New System.Drawing.Point(0, 0)
        Me.wbGettingStarted.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbGettingStarted.Name = "wbGettingStarted"
        Me.wbGettingStarted.ScriptErrorsSuppressed = True
        Me.wbGettingStarted.ScrollBarsEnabled = False
        Me.wbGettingStarted.Size = New System.Drawing.Size(800, 500)
        Me.wbGettingStarted.TabIndex = 26
        '
        'btnExit
        '
        Me.btnExit.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnExit.Location = New System.Drawing.Point(467, 13)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(101, 23)
        Me.btnExit.TabIndex = 7
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnStartReg
        '
        Me.btnStartReg.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnStartReg.Location = New System.Drawing.Point(238, 13)
        Me.btnStartReg.Name = "btnStartReg"
        Me.btnStartReg.Size = New System.Drawing.Size(101, 23)
        Me.btnStartReg.TabIndex = 6
        Me.btnStartReg.Text = "Start Registration"
        Me.btnStartReg.UseVisualStyleBackColor = True
        '
        'fmRegGettingStarted
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 546)
        Me.Controls.Add(Me.spMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fmRegGettingStarted"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GettingStartedForm"
        Me.spMain.Panel1.ResumeLayout(False)
        Me.spMain.Panel2.ResumeLayout(False)
        Me.spMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GettingStartedTT As System.Windows.Forms.ToolTip
    Friend WithEvents GSHP As System.Windows.Forms.HelpProvider
    Friend WithEvents spMain As System.Windows.Forms.SplitContainer
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnStartReg As System.Windows.Forms.Button
    Friend WithEvents wbGettingStarted As System.Windows.Forms.WebBrowser
End Class
