<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgHint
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
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.scMain = New System.Windows.Forms.SplitContainer()
        Me.upKey = New Infragistics.Win.Misc.UltraPanel()
        Me.lblInformation = New System.Windows.Forms.Label()
        Me.cbxHide = New System.Windows.Forms.CheckBox()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        Me.upKey.ClientArea.SuspendLayout()
        Me.upKey.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(347, 7)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(78, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Continue"
        '
        'scMain
        '
        Me.scMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.scMain.Location = New System.Drawing.Point(0, 0)
        Me.scMain.Name = "scMain"
        Me.scMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.scMain.Panel1.Controls.Add(Me.upKey)
        Me.scMain.Panel1.Padding = New System.Windows.Forms.Padding(10)
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.Controls.Add(Me.OK_Button)
        Me.scMain.Panel2.Controls.Add(Me.cbxHide)
        Me.scMain.Panel2MinSize = 44
        Me.scMain.Size = New System.Drawing.Size(435, 166)
        Me.scMain.SplitterDistance = 121
        Me.scMain.SplitterWidth = 1
        Me.scMain.TabIndex = 4
        '
        'upKey
        '
        Appearance8.BackColor = System.Drawing.Color.White
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.upKey.Appearance = Appearance8
        Me.upKey.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        '
        'upKey.ClientArea
        '
        Me.upKey.ClientArea.Controls.Add(Me.lblInformation)
        Me.upKey.Dock = System.Windows.Forms.DockStyle.Fill
        Me.upKey.Location = New System.Drawing.Point(10, 10)
        Me.upKey.Name = "upKey"
        Me.upKey.Size = New System.Drawing.Size(415, 101)
        Me.upKey.TabIndex = 103
        '
        'lblInformation
        '
        Me.lblInformation.BackColor = System.Drawing.Color.Transparent
        Me.lblInformation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInformation.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInformation.Location = New System.Drawing.Point(0, 0)
        Me.lblInformation.Margin = New System.Windows.Forms.Padding(0)
        Me.lblInformation.Name = "lblInformation"
        Me.lblInformation.Padding = New System.Windows.Forms.Padding(10)
        Me.lblInformation.Size = New System.Drawing.Size(411, 97)
        Me.lblInformation.TabIndex = 1
        Me.lblInformation.Text = "Test"
        '
        'cbxHide
        '
        Me.cbxHide.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cbxHide.AutoSize = True
        Me.cbxHide.BackColor = System.Drawing.Color.Transparent
        Me.cbxHide.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxHide.Location = New System.Drawing.Point(10, 7)
        Me.cbxHide.Name = "cbxHide"
        Me.cbxHide.Size = New System.Drawing.Size(174, 17)
        Me.cbxHide.TabIndex = 2
        Me.cbxHide.Text = "Do not show this window again"
        Me.cbxHide.UseVisualStyleBackColor = False
        '
        'dlgHint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 166)
        Me.Controls.Add(Me.scMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgHint"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Help - Hint"
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        Me.scMain.Panel2.PerformLayout()
        Me.scMain.ResumeLayout(False)
        Me.upKey.ClientArea.ResumeLayout(False)
        Me.upKey.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents upKey As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents lblInformation As System.Windows.Forms.Label
    Friend WithEvents cbxHide As System.Windows.Forms.CheckBox
End Class
