<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ImportStatus
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents FormLbl As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents AttemptLbl As System.Windows.Forms.Label
    Friend WithEvents ImportLbl As System.Windows.Forms.Label
    Friend WithEvents ErrLbl As System.Windows.Forms.Label
    Friend WithEvents PicBox_Drawing As System.Windows.Forms.PictureBox
    Friend WithEvents CloseBtn As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.FormLbl = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.AttemptLbl = New System.Windows.Forms.Label()
        Me.ImportLbl = New System.Windows.Forms.Label()
        Me.ErrLbl = New System.Windows.Forms.Label()
        Me.PicBox_Drawing = New System.Windows.Forms.PictureBox()
        Me.CloseBtn = New System.Windows.Forms.Button()
        CType(Me.PicBox_Drawing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.FormLbl.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.FormLbl.Location = New System.Drawing.Point(12, 12)
        Me.FormLbl.Name = "FormLbl"
        Me.FormLbl.Size = New System.Drawing.Size(260, 20)
        Me.PicBox_Drawing.Location = New System.Drawing.Point(220, 44)
        Me.PicBox_Drawing.Name = "PicBox_Drawing"
        Me.PicBox_Drawing.Size = New System.Drawing.Size(48, 48)
        Me.PicBox_Drawing.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Label1.Location = New System.Drawing.Point(12, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 18)
        Me.Label1.Text = "Transactions attempted:"
        Me.AttemptLbl.Location = New System.Drawing.Point(150, 44)
        Me.AttemptLbl.Name = "AttemptLbl"
        Me.AttemptLbl.Size = New System.Drawing.Size(60, 18)
        Me.Label2.Location = New System.Drawing.Point(12, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 18)
        Me.Label2.Text = "Transactions imported:"
        Me.ImportLbl.Location = New System.Drawing.Point(150, 64)
        Me.ImportLbl.Name = "ImportLbl"
        Me.ImportLbl.Size = New System.Drawing.Size(60, 18)
        Me.Label3.Location = New System.Drawing.Point(12, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 18)
        Me.Label3.Text = "Errors:"
        Me.ErrLbl.Location = New System.Drawing.Point(150, 84)
        Me.ErrLbl.Name = "ErrLbl"
        Me.ErrLbl.Size = New System.Drawing.Size(60, 18)
        Me.CloseBtn.Location = New System.Drawing.Point(102, 112)
        Me.CloseBtn.Name = "CloseBtn"
        Me.CloseBtn.Size = New System.Drawing.Size(80, 23)
        Me.CloseBtn.Text = "Close"
        Me.ClientSize = New System.Drawing.Size(284, 147)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.FormLbl, Me.Label1, Me.AttemptLbl, Me.Label2, Me.ImportLbl, Me.Label3, Me.ErrLbl, Me.PicBox_Drawing, Me.CloseBtn})
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ImportStatus"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import Status"
        CType(Me.PicBox_Drawing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

End Class
