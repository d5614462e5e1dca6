Public Class fmProcessing
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = GCCImpConfig.ServiceName
        ' FromArgb takes one packed ARGB integer, so the alpha byte must be set, e.g. &HFF336699.
        Me.FormLbl.BackColor = System.Drawing.Color.FromArgb(GFIConfig.FormLblBGColor)
        Me.FormLbl.ForeColor = System.Drawing.Color.FromArgb(GFIConfig.FormLblFontColor)

    End Sub

    Public Sub SetText(ByVal iTitle As String, ByVal iText As String)
        Me.Text = iTitle
        Me.ProcessingLbl.Text = iText
    End Sub

End Class
