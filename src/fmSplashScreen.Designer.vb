<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmSplashScreen
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmSplashScreen))
        Me.lblServiceName = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblPoweredby = New System.Windows.Forms.Label()
        Me.lblCopyRight = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblServiceName
        '
        Me.lblServiceName.BackColor = System.Drawing.Color.Transparent
        Me.lblServiceName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblServiceName.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServiceName.Location = New System.Drawing.Point(0, 0)
        Me.lblServiceName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblServiceName.Name = "lblServiceName"
        Me.lblServiceName.Padding = New System.Windows.Forms.Padding(13, 0, 0, 0)
        Me.lblServiceName.Size = New System.Drawing.Size(603, 53)
        Me.lblServiceName.TabIndex = 0
        Me.lblServiceName.Text = "Label1"
        Me.lblServiceName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.DimGray
        Me.lblVersion.Location = New System.Drawing.Point(3, 47)
        Me.lblVersion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Padding = New System.Windows.Forms.Padding(40, 0, 0, 0)
        Me.lblVersion.Size = New System.Drawing.Size(240, 28)
        Me.lblVersion.TabIndex = 1
        Me.lblVersion.Text = "Label1"
        '
        'lblPoweredby
        '
        Me.lblPoweredby.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblPoweredby.BackColor = System.Drawing.Color.Transparent
        Me.lblPoweredby.Font = New System.Drawing.Font("Haettenschweiler", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoweredby.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblPoweredby.Location = New System.Drawing.Point(257, 404)
        Me.lblPoweredby.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPoweredby.Name = "lblPoweredby"
        Me.lblPoweredby.Padding = New System.Windows.Forms.Padding(0, 0, 13, 0)
        Me.lblPoweredby.Size = New System.Drawing.Size(345, 28)
        Me.lblPoweredby.TabIndex = 2
        Me.lblPoweredby.Text = "Powered by Selbemex Systems"
        Me.lblPoweredby.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCopyRight
        '
        Me.lblCopyRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCopyRight.BackColor = System.Drawing.Color.Transparent
        Me.lblCopyRight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyRight.ForeColor = System.Drawing.Color.DimGray
        Me.lblCopyRight.Location = New System.Drawing.Point(259, 432)
        Me.lblCopyRight.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCopyRight.Name = "lblCopyRight"
        Me.lblCopyRight.Padding = New System.Windows.Forms.Padding(0, 0, 40, 0)
        Me.lblCopyRight.Size = New System.Drawing.Size(344, 25)
        Me.lblCopyRight.TabIndex = 3
        Me.lblCopyRight.Text = "Label1"
        Me.lblCopyRight.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Splash
        Me.PictureBox1.Location = New System.Drawing.Point(88, 53)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(435, 404)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'fmSplashScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(603, 458)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblCopyRight)
        Me.Controls.Add(Me.lblPoweredby)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblServiceName)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fmSplashScreen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblServiceName As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblPoweredby As System.Windows.Forms.Label
    Friend WithEvents lblCopyRight As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
