''' <summary>
''' Shows the registration and the licence state. A key is only accepted through
''' CCImportUIProcess.VerifyKeys; the demo choice goes through ProcessDemoRequest.
''' </summary>
Public Class fmRegInfo

    ''' <summary>
    ''' Colours come from configuration integers, which Color.FromArgb reads as packed ARGB values.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        lblPnl.ForeColor = Color.FromArgb(AppConfig.GFIConfig.SectionLblFontColor)
        lblPnl.BackColor = Color.FromArgb(AppConfig.GFIConfig.SectionLblBGColor)
    End Sub

    Private Sub fmRegInfo_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' VisibleChanged fires on both show and hide, so the labels are refilled from
        ' StartUp.GRegConfig each time the form is shown and left alone on hide.
        If Not Visible Then Exit Sub
        With StartUp.GRegConfig
            lblBusiness.Text = .BusRegInfo.BusinessName
            lblContact.Text = .BusRegInfo.ContactFirstName & " " & .BusRegInfo.ContactLastName
            lblEmail.Text = .BusRegInfo.Email
            lblBusinessID.Text = .BusinessID.ToString
            lblProduct.Text = .ProductName
        End With
        If StartUp.ShowDemo Then
            lblStatus.Text = "Demo, " & StartUp._SoftwareKey.DemoUsesLeft(My.Application.Info.ProductName) & " days left"
        Else
            lblStatus.Text = "Licensed"
        End If
        ' The demo button is usable only while the program is still running as a demo.
        btnDemo.Enabled = StartUp.ShowDemo
    End Sub

    ''' <summary>
    ''' On success the form hides with ShowDemo off, so the next show reads "Licensed"; on failure
    ''' it stays open with the keys as typed.
    ''' </summary>
    Private Sub btnRegister_Click(sender As Object, e As EventArgs) Handles btnRegister.Click
        ' VerifyKeys tells the user why a key is refused.
        If CCImportUIProcess.VerifyKeys(Integer.Parse(AppConfig.GFIConfig.FSPID), StartUp.GRegConfig.BusinessID,
                                        My.Application.Info.ProductName, My.Application.Info.Version.ToString,
                                        tbKey1.Text.Trim, tbKey2.Text.Trim, tbKey3.Text.Trim, tbKey4.Text.Trim) Then
            StartUp.ShowDemo = False
            Me.Hide()
        End If
    End Sub

    Private Sub btnDemo_Click(sender As Object, e As EventArgs) Handles btnDemo.Click
        CCImportUIProcess.ProcessDemoRequest(Me)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Hiding keeps this instance for reuse instead of disposing it.
        Me.Hide()
    End Sub
End Class
