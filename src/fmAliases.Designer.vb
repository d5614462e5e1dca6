<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmAliases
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
        Me.ugAliases = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.ucbAccount = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.ucbPayee = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.ucbClass = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.ucCustomerJob = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.flpButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        CType(Me.ugAliases, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbAccount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbPayee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbClass, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucCustomerJob, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblPnl
        '
        Me.lblPnl.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPnl.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPnl.Name = "lblPnl"
        Me.lblPnl.Padding = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.lblPnl.Size = New System.Drawing.Size(760, 24)
        Me.lblPnl.Text = "Aliases"
        Me.lblPnl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ugAliases
        '
        Me.ugAliases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugAliases.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ugAliases.Name = "ugAliases"
        Me.ugAliases.TabIndex = 0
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
        'ucCustomerJob
        '
        Me.ucCustomerJob.Name = "ucCustomerJob"
        Me.ucCustomerJob.Visible = False
        '
        'flpButtons
        '
        Me.flpButtons.Controls.Add(Me.btnClose)
        Me.flpButtons.Controls.Add(Me.btnSave)
        Me.flpButtons.Controls.Add(Me.btnDelete)
        Me.flpButtons.Controls.Add(Me.btnAdd)
        Me.flpButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.flpButtons.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.flpButtons.Name = "flpButtons"
        Me.flpButtons.Padding = New System.Windows.Forms.Padding(4)
        Me.flpButtons.Size = New System.Drawing.Size(760, 40)
        Me.flpButtons.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(90, 26)
        Me.btnClose.Text = "Close"
        '
        'btnSave
        '
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(90, 26)
        Me.btnSave.Text = "Save"
        '
        'btnDelete
        '
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(90, 26)
        Me.btnDelete.Text = "Delete"
        '
        'btnAdd
        '
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(90, 26)
        Me.btnAdd.Text = "Add"
        '
        'fmAliases
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(760, 400)
        Me.Controls.Add(Me.ugAliases)
        Me.Controls.Add(Me.ucbAccount)
        Me.Controls.Add(Me.ucbPayee)
        Me.Controls.Add(Me.ucbClass)
        Me.Controls.Add(Me.ucCustomerJob)
        Me.Controls.Add(Me.flpButtons)
        Me.Controls.Add(Me.lblPnl)
        Me.MinimizeBox = False
        Me.Name = "fmAliases"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Aliases"
        CType(Me.ugAliases, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbAccount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbPayee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbClass, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucCustomerJob, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblPnl As System.Windows.Forms.Label
    Friend WithEvents ugAliases As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ucbAccount As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents ucbPayee As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents ucbClass As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents ucCustomerJob As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents flpButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
End Class
