<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmRegInfo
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
        Me.lblBusiness = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblContact = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblBusinessID = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblProduct = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.flpKey = New System.Windows.Forms.FlowLayoutPanel()
        Me.tbKey1 = New System.Windows.Forms.TextBox()
        Me.tbKey2 = New System.Windows.Forms.TextBox()
        Me.tbKey3 = New System.Windows.Forms.TextBox()
        Me.tbKey4 = New System.Windows.Forms.TextBox()
        Me.flpButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnRegister = New System.Windows.Forms.Button()
        Me.btnDemo = New System.Windows.Forms.Button()
        Me.tlpFields.SuspendLayout()
        Me.flpKey.SuspendLayout()
        Me.flpButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblPnl
        '
        Me.lblPnl.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPnl.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPnl.Name = "lblPnl"
        Me.lblPnl.Padding = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.lblPnl.Size = New System.Drawing.Size(480, 24)
        Me.lblPnl.Text = "Registration Information"
        Me.lblPnl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlpFields
        '
        Me.tlpFields.ColumnCount = 2
        Me.tlpFields.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.tlpFields.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpFields.Controls.Add(Me.Label1, 0, 0)
        Me.tlpFields.Controls.Add(Me.lblBusiness, 1, 0)
        Me.tlpFields.Controls.Add(Me.Label2, 0, 1)
        Me.tlpFields.Controls.Add(Me.lblContact, 1, 1)
        Me.tlpFields.Controls.Add(Me.Label3, 0, 2)
        Me.tlpFields.Controls.Add(Me.lblEmail, 1, 2)
        Me.tlpFields.Controls.Add(Me.Label4, 0, 3)
        Me.tlpFields.Controls.Add(Me.lblBusinessID, 1, 3)
        Me.tlpFields.Controls.Add(Me.Label5, 0, 4)
        Me.tlpFields.Controls.Add(Me.lblProduct, 1, 4)
        Me.tlpFields.Controls.Add(Me.Label6, 0, 5)
        Me.tlpFields.Controls.Add(Me.lblStatus, 1, 5)
        Me.tlpFields.Controls.Add(Me.Label7, 0, 6)
        Me.tlpFields.Controls.Add(Me.flpKey, 1, 6)
        Me.tlpFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpFields.Name = "tlpFields"
        Me.tlpFields.Padding = New System.Windows.Forms.Padding(8)
        Me.tlpFields.RowCount = 8
        Me.tlpFields.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFields.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFields.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFields.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFields.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFields.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFields.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFields.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpFields.Size = New System.Drawing.Size(480, 266)
        Me.tlpFields.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Business"
        '
        'lblBusiness
        '
        Me.lblBusiness.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblBusiness.AutoSize = True
        Me.lblBusiness.Name = "lblBusiness"
        Me.lblBusiness.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Contact"
        '
        'lblContact
        '
        Me.lblContact.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblContact.AutoSize = True
        Me.lblContact.Name = "lblContact"
        Me.lblContact.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "E-mail"
        '
        'lblEmail
        '
        Me.lblEmail.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Business ID"
        '
        'lblBusinessID
        '
        Me.lblBusinessID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblBusinessID.AutoSize = True
        Me.lblBusinessID.Name = "lblBusinessID"
        Me.lblBusinessID.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Product"
        '
        'lblProduct
        '
        Me.lblProduct.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblProduct.AutoSize = True
        Me.lblProduct.Name = "lblProduct"
        Me.lblProduct.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Licence"
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label7.AutoSize = True
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Software key"
        '
        'flpKey
        '
        Me.flpKey.Controls.Add(Me.tbKey1)
        Me.flpKey.Controls.Add(Me.tbKey2)
        Me.flpKey.Controls.Add(Me.tbKey3)
        Me.flpKey.Controls.Add(Me.tbKey4)
        Me.flpKey.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpKey.Margin = New System.Windows.Forms.Padding(0)
        Me.flpKey.Name = "flpKey"
        Me.flpKey.TabIndex = 7
        '
        'tbKey1
        '
        Me.tbKey1.Name = "tbKey1"
        Me.tbKey1.Size = New System.Drawing.Size(70, 21)
        Me.tbKey1.TabIndex = 0
        '
        'tbKey2
        '
        Me.tbKey2.Name = "tbKey2"
        Me.tbKey2.Size = New System.Drawing.Size(70, 21)
        Me.tbKey2.TabIndex = 1
        '
        'tbKey3
        '
        Me.tbKey3.Name = "tbKey3"
        Me.tbKey3.Size = New System.Drawing.Size(70, 21)
        Me.tbKey3.TabIndex = 2
        '
        'tbKey4
        '
        Me.tbKey4.Name = "tbKey4"
        Me.tbKey4.Size = New System.Drawing.Size(70, 21)
        Me.tbKey4.TabIndex = 3
        '
        'flpButtons
        '
        Me.flpButtons.Controls.Add(Me.btnClose)
        Me.flpButtons.Controls.Add(Me.btnRegister)
        Me.flpButtons.Controls.Add(Me.btnDemo)
        Me.flpButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.flpButtons.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.flpButtons.Name = "flpButtons"
        Me.flpButtons.Padding = New System.Windows.Forms.Padding(4)
        Me.flpButtons.Size = New System.Drawing.Size(480, 40)
        Me.flpButtons.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(90, 26)
        Me.btnClose.Text = "Close"
        '
        'btnRegister
        '
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(90, 26)
        Me.btnRegister.Text = "Register"
        '
        'btnDemo
        '
        Me.btnDemo.Name = "btnDemo"
        Me.btnDemo.Size = New System.Drawing.Size(110, 26)
        Me.btnDemo.Text = "Continue Demo"
        '
        'fmRegInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(480, 330)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Controls.Add(Me.tlpFields)
        Me.Controls.Add(Me.flpButtons)
        Me.Controls.Add(Me.lblPnl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fmRegInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registration Information"
        Me.tlpFields.ResumeLayout(False)
        Me.tlpFields.PerformLayout()
        Me.flpKey.ResumeLayout(False)
        Me.flpKey.PerformLayout()
        Me.flpButtons.ResumeLayout(False)
        Me.flpButtons.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblPnl As System.Windows.Forms.Label
    Friend WithEvents tlpFields As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblBusiness As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblBusinessID As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblProduct As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents flpKey As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents tbKey1 As System.Windows.Forms.TextBox
    Friend WithEvents tbKey2 As System.Windows.Forms.TextBox
    Friend WithEvents tbKey3 As System.Windows.Forms.TextBox
    Friend WithEvents tbKey4 As System.Windows.Forms.TextBox
    Friend WithEvents flpButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnRegister As System.Windows.Forms.Button
    Friend WithEvents btnDemo As System.Windows.Forms.Button
End Class
