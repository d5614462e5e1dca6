<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmauditlog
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmauditlog))
        Me.spMain = New System.Windows.Forms.SplitContainer()
        Me.upMain = New Infragistics.Win.Misc.UltraPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblfilter = New System.Windows.Forms.Label()
        Me.AuditLog_DGV = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Export_Btn = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.End_DTP = New System.Windows.Forms.DateTimePicker()
        Me.Start_DTP = New System.Windows.Forms.DateTimePicker()
        Me.Filter_Btn = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SaveFileDlg = New System.Windows.Forms.SaveFileDialog()
        Me.spMain.Panel1.SuspendLayout()
        Me.spMain.Panel2.SuspendLayout()
        Me.spMain.SuspendLayout()
        Me.upMain.ClientArea.SuspendLayout()
        Me.upMain.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.AuditLog_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'spMain
        '
        Me.spMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.spMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spMain.Location = New System.Drawing.Point(0, 0)
        Me.spMain.Name = "spMain"
        Me.spMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spMain.Panel1
        '
        Me.spMain.Panel1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.spMain.Panel1.Controls.Add(Me.upMain)
        Me.spMain.Panel1.Padding = New System.Windows.Forms.Padding(10)
        '
        'spMain.Panel2
        '
        Me.spMain.Panel2.Controls.Add(Me.btnClose)
        Me.spMain.Panel2MinSize = 44
        Me.spMain.Size = New System.Drawing.Size(731, 545)
        Me.spMain.SplitterDistance = 500
        Me.spMain.SplitterWidth = 1
        Me.spMain.TabIndex = 1
        '
        'upMain
        '
        Appearance1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance1.BackColor2 = System.Drawing.SystemColors.ControlLight
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Me.upMain.Appearance = Appearance1
        Me.upMain.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded2
        '
        'upMain.ClientArea
        '
        Me.upMain.ClientArea.Controls.Add(Me.TableLayoutPanel1)
        Me.upMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.upMain.Location = New System.Drawing.Point(10, 10)
        Me.upMain.Name = "upMain"
        Me.upMain.Size = New System.Drawing.Size(711, 480)
        Me.upMain.TabIndex = 26
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblfilter, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.AuditLog_DGV, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(707, 476)
        Me.TableLayoutPanel1.TabIndex = 25
        '
        'lblfilter
        '
        Me.lblfilter.AutoSize = True
        Me.lblfilter.BackColor = System.Drawing.Color.Transparent
        Me.lblfilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblfilter.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfilter.Location = New System.Drawing.Point(3, 0)
        Me.lblfilter.Name = "lblfilter"
        Me.lblfilter.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.lblfilter.Size = New System.Drawing.Size(701, 23)
        Me.lblfilter.TabIndex = 17
        Me.lblfilter.Text = "Audit Log"
        Me.lblfilter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AuditLog_DGV
        '
        Me.AuditLog_DGV.AllowUserToAddRows = False
        Me.AuditLog_DGV.AllowUserToDeleteRows = False
        Me.AuditLog_DGV.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.AuditLog_DGV.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.AuditLog_DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.AuditLog_DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AuditLog_DGV.Location = New System.Drawing.Point(3, 62)
        Me.AuditLog_DGV.Name = "AuditLog_DGV"
        Me.AuditLog_DGV.ReadOnly = True
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AuditLog_DGV.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.AuditLog_DGV.ShowCellToolTips = False
        Me.AuditLog_DGV.Size = New System.Drawing.Size(701, 411)
        Me.AuditLog_DGV.TabIndex = 23
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.Export_Btn)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.End_DTP)
        Me.Panel1.Controls.Add(Me.Start_DTP)
        Me.Panel1.Controls.Add(Me.Filter_Btn)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 26)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(701, 30)
        Me.Panel1.TabIndex = 24
        '
        'Label28
        '
        Me.Label28.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.DimGray
        Me.Label28.Location = New System.Drawing.Point(23, 9)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(61, 13)
        Me.Label28.TabIndex = 18
        Me.Label28.Text = "Start Date:"
        '
        'Export_Btn
        '
        Me.Export_Btn.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Export_Btn.AutoSize = True
        Me.Export_Btn.BackColor = System.Drawing.SystemColors.Control
        Me.Export_Btn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Export_Btn.Location = New System.Drawing.Point(522, 4)
        Me.Export_Btn.MinimumSize = New System.Drawing.Size(100, 0)
        Me.Export_Btn.Name = "Export_Btn"
        Me.Export_Btn.Size = New System.Drawing.Size(100, 23)
        Me.Export_Btn.TabIndex = 24
        Me.Export_Btn.Text = "Export"
        Me.Export_Btn.UseVisualStyleBackColor = False
        '
        'Label27
        '
        Me.Label27.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.DimGray
        Me.Label27.Location = New System.Drawing.Point(206, 10)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(55, 13)
        Me.Label27.TabIndex = 20
        Me.Label27.Text = "End Date:"
        '
        'End_DTP
        '
        Me.End_DTP.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.End_DTP.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.End_DTP.Location = New System.Drawing.Point(270, 6)
        Me.End_DTP.Name = "End_DTP"
        Me.End_DTP.Size = New System.Drawing.Size(100, 21)
        Me.End_DTP.TabIndex = 21
        '
        'Start_DTP
        '
        Me.Start_DTP.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Start_DTP.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Start_DTP.Location = New System.Drawing.Point(90, 6)
        Me.Start_DTP.Name = "Start_DTP"
        Me.Start_DTP.Size = New System.Drawing.Size(104, 21)
        Me.Start_DTP.TabIndex = 19
        '
        'Filter_Btn
        '
        Me.Filter_Btn.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Filter_Btn.AutoSize = True
        Me.Filter_Btn.BackColor = System.Drawing.SystemColors.Control
        Me.Filter_Btn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Filter_Btn.Location = New System.Drawing.Point(390, 4)
        Me.Filter_Btn.MinimumSize = New System.Drawing.Size(100, 0)
        Me.Filter_Btn.Name = "Filter_Btn"
        Me.Filter_Btn.Size = New System.Drawing.Size(100, 23)
        Me.Filter_Btn.TabIndex = 22
        Me.Filter_Btn.Text = "Filter"
        Me.Filter_Btn.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnClose.Location = New System.Drawing.Point(323, 8)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(85, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'SaveFileDlg
        '
        Me.SaveFileDlg.DefaultExt = "csv"
        Me.SaveFileDlg.Filter = "*.csv|"
        Me.SaveFileDlg.Title = "Save Audit Log"
        '
        'fmauditlog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(731, 545)
        Me.Controls.Add(Me.spMain)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fmauditlog"
        Me.Text = "Audit Log"
        Me.spMain.Panel1.ResumeLayout(False)
        Me.spMain.Panel2.ResumeLayout(False)
        Me.spMain.ResumeLayout(False)
        Me.upMain.ClientArea.ResumeLayout(False)
        Me.upMain.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.AuditLog_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents spMain As System.Windows.Forms.SplitContainer
    Friend WithEvents upMain As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents lblfilter As System.Windows.Forms.Label
    Friend WithEvents Export_Btn As System.Windows.Forms.Button
    Friend WithEvents End_DTP As System.Windows.Forms.DateTimePicker
    Friend WithEvents Filter_Btn As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Start_DTP As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents SaveFileDlg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents AuditLog_DGV As System.Windows.Forms.DataGridView
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
