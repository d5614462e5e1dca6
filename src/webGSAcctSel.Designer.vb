<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class webGSAcctSel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(webGSAcctSel))
        Me.wbAcctSel = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'wbAcctSel
        '
        Me.wbAcctSel.CausesValidation = False
        Me.wbAcctSel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbAcctSel.Location = New System.Drawing.Point(0, 0)
        Me.wbAcctSel.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbAcctSel.Name = "wbAcctSel"
        Me.wbAcctSel.ScriptErrorsSuppressed = True
        Me.wbAcctSel.ScrollBarsEnabled = False
        Me.wbAcctSel.Size = New System.Drawing.Size(865, 518)
        Me.wbAcctSel.TabIndex = 0
        '
        'webGSAcctSel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(865, 518)
        Me.Controls.Add(Me.wbAcctSel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "webGSAcctSel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "wbGSAcctSel"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents wbAcctSel As System.Windows.Forms.WebBrowser
End Class
