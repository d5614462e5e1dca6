' Sets the window title from the configured service name and the application version, then loads a
' welcome page into an embedded browser. The page URL joins the configured base URL, the product
' name with spaces removed, and the FSPID padded to four digits. Closing the form or clicking Exit
' sets StartUp.ExitApp and closes the application, while Start Registration only hides the form.
Imports EVRETIX_Frameworks.CommonClasses

Public Class fmGSWelcome

    Private Sub InitializeConfig()
        Dim objAppConfig As New AppConfig
        Me.Text = AppConfig.GCCImpConfig.ServiceName

        Dim ProductName As String = My.Application.Info.ProductName.Replace(" ", "")
        Me.Text = "EVRETIX - " & AppConfig.GCCImpConfig.ServiceName & " v" & My.Application.Info.Version.Major.ToString() & "." & My.Application.Info.Version.Minor.ToString()
        Try
            Dim ZSIFSPID As Integer
            ' A non-numeric FSPID throws here, so the catch logs it, shows an error and closes the
            ' application.
            ZSIFSPID = Integer.Parse(AppConfig.GFIConfig.FSPID)
            ' The "0000" format pads the ID, so 7 becomes "0007".
            wbGettingStarted.Navigate(AppConfig.GFIConfig.FI_CS_URL & ProductName & "/gsWelcome.aspx?FSPID=" & ZSIFSPID.ToString("0000"))
        Catch ex As Exception
            Logger.log.Error("Getting Started Form->threw exception", ex)
            MsgBox("Could not navigate to getting page." & vbCr & "Error: " & ex.Message, MsgBoxStyle.Critical)
            CCImportUIProcess.CloseApplication()
        End Try
        
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeConfig()
    End Sub

    Private Sub fmGSWelcome_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'User decides not to start creating registration profile.
        StartUp.ExitApp = True
        CCImportUIProcess.CloseApplication()
    End Sub

    ''' <summary>
    ''' User clicks to exit the application.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        StartUp.ExitApp = True
        CCImportUIProcess.CloseApplication()
    End Sub

    Private Sub btnStartReg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStartReg.Click
        ' Hiding does not raise FormClosed, so ExitApp stays unset and the application is not
        ' closed.
        Me.Hide()
    End Sub

End Class
