<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmSplit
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
        Me.lblPnl = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.ugSplits = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.ucbAccount = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.ucbPayee = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.ucbClass = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.flpButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        CType(Me.ugSplits, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbAccount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbPayee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbClass, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblPnl
        '
        Me.lblPnl.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPnl.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPnl.Name = "lblPnl"
        Me.lblPnl.Padding = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.lblPnl.Size = New System.Drawing.Size(640, 24)
        Me.lblPnl.Text = "Split Transaction"
        Me.lblPnl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInfo
        '
        Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblInfo.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Padding = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.lblInfo.Size = New System.Drawing.Size(640, 26)
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ugSplits
        '
        Me.ugSplits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugSplits.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ugSplits.Name = "ugSplits"
        Me.ugSplits.TabIndex = 0
        '
        'ucbAccount
        '
        Me.ucbAccount.Name = "ucbAccount"
        Me.ucbAccount.Visible = False
        '
        'ucbPayee
        '
        Me.ucbPayee.Name = "ucbPayee"
        Me.ucbPayee.Visible = False
        '
        'ucbClass
        '
        Me.ucbClass.Name = "ucbClass"
        Me.ucbClass.Visible = False
        '
        'flpButtons
        '
        Me.flpButtons.Controls.Add(Me.btnCancel)
        Me.flpButtons.Controls.Add(Me.btnOK)
        Me.flpButtons.Controls.Add(Me.btnClear)
        Me.flpButtons.Controls.Add(Me.btnDelete)
        Me.flpButtons.Controls.Add(Me.btnAdd)
        Me.flpButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.flpButtons.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.flpButtons.Name = "flpButtons"
        Me.flpButtons.Padding = New System.Windows.Forms.Padding(4)
        Me.flpButtons.Size = New System.Drawing.Size(640, 40)
        Me.flpButtons.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 26)
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 26)
        Me.btnOK.Text = "OK"
        '
        'btnClear
        '
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(100, 26)
        Me.btnClear.Text = "Remove Split"
        '
        'btnDelete
        '
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(90, 26)
        Me.btnDelete.Text = "Delete Line"
        '
        'btnAdd
        '
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(90, 26)
        Me.btnAdd.Text = "Add Line"
        '
        'fmSplit
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(640, 320)
        Me.Controls.Add(Me.ugSplits)
        Me.Controls.Add(Me.ucbAccount)
        Me.Controls.Add(Me.ucbPayee)
        Me.Controls.Add(Me.ucbClass)
        Me.Controls.Add(Me.flpButtons)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.lblPnl)
        Me.MinimizeBox = False
        Me.Name = "fmSplit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Split Transaction"
        CType(Me.ugSplits, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbAccount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbPayee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbClass, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblPnl As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents ugSplits As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ucbAccount As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents ucbPayee As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents ucbClass As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents flpButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
End Class
