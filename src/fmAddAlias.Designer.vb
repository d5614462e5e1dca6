<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmAddAlias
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
        Me.tlpFields = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbMemo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ucbPayee = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ucbAccount = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ucbClass = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ucCustomerJob = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.flpButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        CType(Me.ucbPayee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbAccount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbClass, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucCustomerJob, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpFields.SuspendLayout()
        Me.flpButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblPnl
        '
        Me.lblPnl.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPnl.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPnl.Name = "lblPnl"
        Me.lblPnl.Padding = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.lblPnl.Size = New System.Drawing.Size(460, 24)
        Me.lblPnl.Text = "Add Alias"
        Me.lblPnl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlpFields
        '
        Me.tlpFields.ColumnCount = 2
        Me.tlpFields.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.tlpFields.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpFields.Controls.Add(Me.Label1, 0, 0)
        Me.tlpFields.Controls.Add(Me.tbMemo, 1, 0)
        Me.tlpFields.Controls.Add(Me.Label2, 0, 1)
        Me.tlpFields.Controls.Add(Me.ucbPayee, 1, 1)
        Me.tlpFields.Controls.Add(Me.Label3, 0, 2)
        Me.tlpFields.Controls.Add(Me.ucbAccount, 1, 2)
        Me.tlpFields.Controls.Add(Me.Label4, 0, 3)
        Me.tlpFields.Controls.Add(Me.ucbClass, 1, 3)
        Me.tlpFields.Controls.Add(Me.Label5, 0, 4)
        Me.tlpFields.Controls.Add(Me.ucCustomerJob, 1, 4)
        Me.tlpFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpFields.Name = "tlpFields"
        Me.tlpFields.Padding = New System.Windows.Forms.Padding(8)
        Me.tlpFields.RowCount = 6
        Me.tlpFields.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFields.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFields.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFields.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFields.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFields.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpFields.Size = New System.Drawing.Size(460, 196)
        Me.tlpFields.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Transaction contains"
        '
        'tbMemo
        '
        Me.tbMemo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbMemo.Name = "tbMemo"
        Me.tbMemo.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Payee"
        '
        'ucbPayee
        '
        Me.ucbPayee.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucbPayee.Name = "ucbPayee"
        Me.ucbPayee.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Account"
        '
        'ucbAccount
        '
        Me.ucbAccount.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucbAccount.Name = "ucbAccount"
        Me.ucbAccount.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Class"
        '
        'ucbClass
        '
        Me.ucbClass.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucbClass.Name = "ucbClass"
        Me.ucbClass.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Customer:Job"
        '
        'ucCustomerJob
        '
        Me.ucCustomerJob.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucCustomerJob.Name = "ucCustomerJob"
        Me.ucCustomerJob.TabIndex = 5
        '
        'flpButtons
        '
        Me.flpButtons.Controls.Add(Me.btnCancel)
        Me.flpButtons.Controls.Add(Me.btnSave)
        Me.flpButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.flpButtons.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.flpButtons.Name = "flpButtons"
        Me.flpButtons.Padding = New System.Windows.Forms.Padding(4)
        Me.flpButtons.Size = New System.Drawing.Size(460, 40)
        Me.flpButtons.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 26)
        Me.btnCancel.Text = "Cancel"
        '
        'btnSave
        '
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(90, 26)
        Me.btnSave.Text = "Save"
        '
        'fmAddAlias
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(460, 260)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Controls.Add(Me.tlpFields)
        Me.Controls.Add(Me.flpButtons)
        Me.Controls.Add(Me.lblPnl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fmAddAlias"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Alias"
        CType(Me.ucbPayee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbAccount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbClass, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucCustomerJob, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpFields.ResumeLayout(False)
        Me.tlpFields.PerformLayout()
        Me.flpButtons.ResumeLayout(False)
        Me.flpButtons.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblPnl As System.Windows.Forms.Label
    Friend WithEvents tlpFields As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbMemo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ucbPayee As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ucbAccount As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ucbClass As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ucCustomerJob As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents flpButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
End Class
