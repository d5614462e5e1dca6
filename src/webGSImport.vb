' Shows a web page in a form with an embedded browser, and stores the page's "don't show again"
' choice in the application settings. The constructor only sets the window title, so the caller
' must call SetURL to start loading the page. Each time a page finishes loading, the form resizes
' itself to fit the page and reads hidden page fields. A "Success" status closes the form. When
' the form closes, a checkbox on the page is read as well.
Imports EVRETIX_Frameworks.CommonClasses
Imports System.Windows.Forms
Public Class webGSImport

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeConfig()
    End Sub

    Private Sub InitializeConfig()
        Logger.log.Debug("Enter:" + Reflection.MethodBase.GetCurrentMethod().Name)

        Me.Text = "EVRETIX - " + AppConfig.GCCImpConfig.ServiceName +
            " v" + My.Application.Info.Version.Major.ToString +
            "." + My.Application.Info.Version.Minor.ToString


        Logger.log.Debug("Exit:" + Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Public Sub SetURL()
        Logger.log.Debug("Enter:" + Reflection.MethodBase.GetCurrentMethod().Name)

        Dim NavigateURL As String
        ' Integer.Parse throws if FSPID is not numeric. The "0000" format pads the number to four
        ' digits, so 42 becomes "0042".
        Dim fspid As Integer = Integer.Parse(AppConfig.GFIConfig.FSPID)
        ' Spaces are removed because the product name is used both as a URL path segment and as a
        ' query value.
        Dim productname As String = My.Application.Info.ProductName.Replace(" ", "")


        NavigateURL = AppConfig.GFIConfig.FI_CS_URL + productname + "/gsImport.aspx?FSPID=" + fspid.ToString("0000") + "&ProductName=" + productname
        wbImport.Navigate(NavigateURL)

        Logger.log.Debug("Exit:" + Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub wbImport_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles wbImport.DocumentCompleted
        Logger.log.Debug("Enter:" + Reflection.MethodBase.GetCurrentMethod().Name)
        Dim doc As System.Windows.Forms.HtmlDocument
        doc = CType(sender, System.Windows.Forms.WebBrowser).Document

        ' Pages wider than 875 get scrollbars. Pages 401 to 875 wide set the form width to the
        ' page width plus 6, so 500 gives 506. Pages 400 or narrower leave the form width as it
        ' is.
        If doc.Window.Size.Width + 25 > 900 Then
            wbImport.ScrollBarsEnabled = True
        ElseIf doc.Window.Size.Width > 400 Then
            wbImport.ScrollBarsEnabled = False
            Me.Width = doc.Window.Size.Width + 6
        End If


        ' This height check runs after the width check and can override its ScrollBarsEnabled
        ' choice. Pages taller than 575 widen the form by 23 instead of 6, if they are under 875
        ' wide.
        If doc.Window.Size.Height + 25 > 600 Then
            wbImport.ScrollBarsEnabled = True
            If doc.Window.Size.Width + 25 < 900 Then
                Me.Width = doc.Window.Size.Width + 23
            End If
        ElseIf doc.Window.Size.Height > 300 Then
            wbImport.ScrollBarsEnabled = False
            Me.Height = doc.Window.Size.Height + 25
        End If

        Dim hdnStatus As HtmlElement = doc.GetElementById("hdnStatus")
        If hdnStatus IsNot Nothing AndAlso hdnStatus.GetAttribute("Value") = "Success" Then
            Dim hdnAction As HtmlElement = doc.GetElementById("hdnAction")
            If hdnAction IsNot Nothing AndAlso hdnAction.GetAttribute("Value") = "DontShow" Then
                My.Settings.DisplaygsReview = False
                My.Settings.Save()
            End If

            ' The form is disposed whenever the page reports "Success", whether or not hdnAction
            ' is present.
            MyBase.Dispose()
        End If


        Logger.log.Debug("Exit:" + Reflection.MethodBase.GetCurrentMethod().Name)

    End Sub


    Private Sub webGSImport_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Document is Nothing when no page has loaded, for example if SetURL was never called.
        If wbImport.Document IsNot Nothing Then
            'Save the don't show again setting
            If wbImport.Document.GetElementById("cbxDontShow") IsNot Nothing Then
                ' Only the value "on" turns DisplaygsReview off.
                If wbImport.Document.GetElementById("cbxDontShow").GetAttribute("Value") = "on" Then
                    My.Settings.DisplaygsReview = False
                    My.Settings.Save()
                End If
            End If
        End If

    End Sub

    Private Sub webGSImport_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Logger.log.Debug("Showing QB Access Error page.")

    End Sub
End Class
