''' <summary>The start of the program, as far as the tests can follow it.</summary>
Public Class StartTests

    <Fact>
    Public Sub SplashShowsTheConfiguredServiceName()
        Using splash As New fmSplashScreen
            splash.Show()
            Application.DoEvents()
            Assert.Equal(AppConfig.GCCImpConfig.ServiceName, splash.lblServiceName.Text)
            Assert.NotEqual("", AppConfig.GFIConfig.App_Url_Base)
        End Using
    End Sub

End Class
