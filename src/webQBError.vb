' Shows a web error page built from an error code and message, and turns the page's answer into a
' dialog result. The caller passes both values to SetURL, which builds the page address and starts
' navigation. When the page loads, wbReg_DocumentCompleted fits the form to it. Once the page
' reports Success, the handler sets DialogResult from hdnAction and disposes the form.
Imports EVRETIX_Frameworks.CommonClasses

Public Class webQBError

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeConfig()


    End Sub
    Private Sub InitializeConfig()
        Logger.log.Debug("Enter:" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        Me.Text = "Contoso - " & AppConfig.GCCImpConfig.ServiceName & " v" & My.Application.Info.Version.Major.ToString() & "." & My.Application.Info.Version.Minor.ToString
        Logger.log.Debug("Exit:" + System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    ''' <summary>
    ''' errorMsg is URL-encoded so spaces and symbols survive as one query value, while errorNbr is
    ''' appended as given. The page loads later, and its answer arrives through
    ''' wbReg_DocumentCompleted.
    ''' </summary>
    Public Sub SetURL(ByVal errorNbr As String, ByVal errorMsg As String)
        Logger.log.Debug("Enter:" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim vURL As String
        Dim vProductName As String
        Dim vFSPID As Int32

        ' FSPID must parse as a whole number and is padded to four digits, so 7 becomes "0007".
        vFSPID = Int32.Parse(AppConfig.GFIConfig.FSPID)
        vProductName = My.Application.Info.ProductName.Replace(" ", "")
        vURL = AppConfig.GFIConfig.FI_CS_URL + vProductName + "/gsQBError.aspx?FSPID=" + vFSPID.ToString("0000") + "&ProductName=" + vProductName + "&ErrorCode=" + errorNbr + "&ErrorMsg=" + System.Web.HttpUtility.UrlEncode(errorMsg)
        Me.wbReg.Navigate(vURL)

        Logger.log.Debug("Exit:" + System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub wbReg_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbReg.DocumentCompleted
        Logger.log.Debug("Enter:" + System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim doc As HtmlDocument = CType(sender, WebBrowser).Document
        ' Widths over 875 keep the form width and use scroll bars. Widths from 401 to 875 size the
        ' form to the page plus 8, so 600 gives 608.
        If doc.Window.Size.Width + 25 > 900 Then
            wbReg.ScrollBarsEnabled = True
        ElseIf doc.Window.Size.Width > 400 Then
            wbReg.ScrollBarsEnabled = False
            Me.Width = doc.Window.Size.Width + 8
        End If
        ' The limit here is 700, so pages taller than 675 scroll. Heights from 301 to 675 set the
        ' form height to the page height plus 25, so 500 gives 525. This test runs second, so its
        ' scroll-bar choice wins.
        If doc.Window.Size.Height + 25 > 700 Then
            wbReg.ScrollBarsEnabled = True
            If doc.Window.Size.Width + 25 < 900 Then Me.Width = doc.Window.Size.Width + 23
        ElseIf doc.Window.Size.Height > 300 Then
            wbReg.ScrollBarsEnabled = False
            Me.Height = doc.Window.Size.Height + 25
        End If
        ' Until the page's hdnStatus reads Success (a page without it never does) the dialog stays open.
        If doc.GetElementById("hdnStatus")?.GetAttribute("Value") = "Success" Then
            ' Only TryAgain gives OK. Any other action, including a missing hdnAction, gives
            ' Cancel.
            If doc.GetElementById("hdnAction")?.GetAttribute("Value") = "TryAgain" Then
                Me.DialogResult = DialogResult.OK
            Else
                Me.DialogResult = DialogResult.Cancel
            End If
            Me.Dispose()
        End If

        Logger.log.Debug("Exit:" + System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    Private Sub webQBError_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Logger.log.Debug("Showing QB Access Error page.")
    End Sub

End Class
