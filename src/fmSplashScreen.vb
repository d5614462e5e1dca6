Public NotInheritable Class fmSplashScreen


    Private Sub SplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim clsAppConfig As New AppConfig

        ' Fills the shared settings read below, so it must run before those reads.
        clsAppConfig.GetConfiguration()
        lblCopyRight.Text = "©" + DateTime.Now.Year.ToString() & " All Rights Reserverd"
        lblServiceName.Text = AppConfig.GCCImpConfig.ServiceName
        lblVersion.Text = "Version " + My.Application.Info.Version.Major.ToString() + "." + _
            My.Application.Info.Version.Minor.ToString()

        ' FromArgb(Integer) reads the setting as one packed ARGB value, with alpha in the top
        ' byte.
        Me.lblServiceName.ForeColor = System.Drawing.Color.FromArgb(AppConfig.GFIConfig.SectionLblFontColor)

        If My.Application.Info.Title <> "" Then
        Else
        End If

    End Sub

End Class
