<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class webGSImport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(webGSImport))
        Me.wbImport = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'wbImport
        '
        Me.wbImport.CausesValidation = False
        Me.wbImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbImport.Location = New System.Drawing.Point(0, 0)
        Me.wbImport.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbImport.Name = "wbImport"
        Me.wbImport.ScriptErrorsSuppressed = True
        Me.wbImport.ScrollBarsEnabled = False
        Me.wbImport.Size = New System.Drawing.Size(860, 560)
        Me.wbImport.TabIndex = 0
        '
        'webGSImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 560)
        Me.Controls.Add(Me.wbImport)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "webGSImport"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "wbGSAcctSel"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents wbImport As System.Windows.Forms.WebBrowser
End Class
