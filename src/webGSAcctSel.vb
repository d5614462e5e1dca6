' Shows an account-selection web page inside a form and closes the form when the page reports it
' is finished. A caller runs SetURL to start navigation. The DocumentCompleted handler then fits
' the form to the loaded page and disposes it on a Success status. The page's hdnAction field, or
' its cbxDontShow element at closing, can clear the DisplayAcctSelect user setting, which is saved
' at once.
Imports EVRETIX_Frameworks.CommonClasses

Public Class webGSAcctSel

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeConfig()

    End Sub
    Private Sub InitializeConfig()
        Logger.log.Debug("Enter:" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        Me.Text = "Contoso - " + AppConfig.GCCImpConfig.ServiceName + " v" + My.Application.Info.Version.Major.ToString + "." + My.Application.Info.Version.Minor.ToString
        Logger.log.Debug("Exit:" + System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    ''' <summary>
    ''' Nothing in the constructor navigates, so this must be called after construction. Navigate
    ''' returns before the page loads, so all follow-up work happens in wbAcctSel_DocumentCompleted.
    ''' </summary>
    Public Sub SetURL()
        Logger.log.Debug("Enter:" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim vURL As String
        Dim vProductName As String
        Dim vFSPID As Int32

        ' Int32.Parse throws if the configured FSPID is not a whole number. The parsed value is
        ' padded to four digits, so "42" becomes "0042".
        vFSPID = Int32.Parse(AppConfig.GFIConfig.FSPID)
        ' Spaces are stripped because the product name is used both as a URL path segment and as a
        ' query value, so "My App" becomes "MyApp".
        vProductName = My.Application.Info.ProductName.Replace(" ", "")
        vURL = AppConfig.GFIConfig.FI_CS_URL + vProductName + "/gsAcctSel.aspx?FSPID=" + vFSPID.ToString("0000") + "&ProductName=" + vProductName
        Me.wbAcctSel.Navigate(vURL)

        Logger.log.Debug("Exit:" + System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub wbAcctSel_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbAcctSel.DocumentCompleted
        Logger.log.Debug("Enter:" + System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim doc As HtmlDocument = CType(sender, WebBrowser).Document
        ' Widths over 875 keep the current form width and rely on scroll bars. Widths from 401 to
        ' 875 fit the form to the page plus 6, so 500 gives 506. A width of 400 or less changes
        ' nothing.
        If doc.Window.Size.Width + 25 > 900 Then
            wbAcctSel.ScrollBarsEnabled = True
        ElseIf doc.Window.Size.Width > 400 Then
            wbAcctSel.ScrollBarsEnabled = False
            Me.Width = doc.Window.Size.Width + 6
        End If
        ' This runs after the width test, so its scroll-bar setting replaces that one. Heights
        ' over 575 turn scroll bars on and widen a narrower form by 23, so width 500 gives 523.
        ' Heights from 301 to 575 set the form height to the page height plus 25.
        If doc.Window.Size.Height + 25 > 600 Then
            wbAcctSel.ScrollBarsEnabled = True
            If doc.Window.Size.Width + 25 < 900 Then Me.Width = doc.Window.Size.Width + 23
        ElseIf doc.Window.Size.Height > 300 Then
            wbAcctSel.ScrollBarsEnabled = False
            Me.Height = doc.Window.Size.Height + 25
        End If
        ' A page without hdnStatus (an image or frame) leaves the form open; a Success page carries hdnAction.
        If doc.GetElementById("hdnStatus")?.GetAttribute("Value") = "Success" Then
            If doc.GetElementById("hdnAction")?.GetAttribute("Value") = "DontShow" Then
                My.Settings.DisplayAcctSelect = False
                My.Settings.Save()
            End If
            Me.Dispose()
            fmAccountSel.Focus()
        End If

        Logger.log.Debug("Exit:" + System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    ''' <summary>
    ''' If the form closes before a Success page arrives, a cbxDontShow element whose Value reads
    ''' "on" clears and saves the same setting. The Nothing checks skip pages without that element.
    ''' </summary>
    Private Sub webGSAcctSel_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.wbAcctSel.Document IsNot Nothing Then
            If Me.wbAcctSel.Document.GetElementById("cbxDontShow") IsNot Nothing Then
                If Me.wbAcctSel.Document.GetElementById("cbxDontShow").GetAttribute("Value") = "on" Then
                    My.Settings.DisplayAcctSelect = False
                    My.Settings.Save()
                End If
            End If
        End If
    End Sub
    Private Sub webGSAcctSel_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Logger.log.Debug("Showing QB Access Error page.")
    End Sub
End Class
