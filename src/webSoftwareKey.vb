Imports EVRETIX_Frameworks.CommonClasses
Imports EVRETIX_Frameworks.CommonClasses.CommonStructs
Imports System.Diagnostics
Imports System.Reflection

Public Class webSoftwareKey

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeConfig()

    End Sub

    ''' <summary>
    ''' Builds the key page URL from the FSPID padded to four digits and the BusinessID in
    ''' StartUp.GRegConfig, so that configuration must exist before this form is constructed.
    ''' </summary>
    Private Sub InitializeConfig()
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)

        Me.Text = "EVRETIX - " & AppConfig.GCCImpConfig.ServiceName & " v" & My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString

        Dim myFSPID As Integer = Integer.Parse(AppConfig.GFIConfig.FSPID)
        Dim LoginURL As String
        Dim productname As String = My.Application.Info.ProductName.Replace(" ", "")
        LoginURL = AppConfig.GFIConfig.FI_CS_URL & productname & "/gsSoftwareKey.aspx?FSPID=" & myFSPID.ToString("0000") & "&BusinessID=" & StartUp.GRegConfig.BusinessID.ToString
        wbSoftware.Url = New Uri(LoginURL)

        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub

    Public Sub SetURL(ByVal url As String)
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        wbSoftware.Navigate(url)
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub wbReg_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbSoftware.DocumentCompleted
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        Dim oHDoc As HtmlDocument
        Dim wBrowser As WebBrowser

        wBrowser = sender
        oHDoc = wBrowser.Document
        '' We first resize the window according to the space required by the web pages
        If (oHDoc.Window.Size.Width + 25) > 900 Then
            wbSoftware.ScrollBarsEnabled = True
        Else
            If oHDoc.Window.Size.Width > 400 Then
                wbSoftware.ScrollBarsEnabled = False
                'this is arbituary. If the requested width is less than 400 we would take ful screen.
                Me.Width = (oHDoc.Window.Size.Width + 6)
            End If
        End If

        ' Unlike the registration form, a tall page (height plus 25 over 600) whose width plus 25
        ' stays under 900 sets the form width to page width plus 23; for example, width 500 and
        ' height 800 give 523, replacing the 506 set above.
        If (oHDoc.Window.Size.Height + 25) > 600 Then
            wbSoftware.ScrollBarsEnabled = True
            If (oHDoc.Window.Size.Width + 25) < 900 Then
                Me.Width = (oHDoc.Window.Size.Width + 23)
            End If
        Else
            If oHDoc.Window.Size.Height > 300 Then
                wbSoftware.ScrollBarsEnabled = False
                Me.Height = (oHDoc.Window.Size.Height + 25)
            End If
        End If

        Dim Action As String
        ' Both hdnAction and hdnStatus must exist on every page this browser loads, because each
        ' is read without a check.
        Action = oHDoc.GetElementById("hdnAction").GetAttribute("Value")
        'Response to gsSoftware.aspx
        If oHDoc.GetElementById("hdnStatus").GetAttribute("Value") = "Success" Then
            ' The action is handled only when the status is Success; otherwise the form stays
            ' shown for the next page.
            Select Case Action
                Case "Demo" ' User clicked on Try Software to see demo. No action required now.
                    ' Demo mode resets the demo import count to zero and sets ShowDemo before the
                    ' form hides.
                    StartUp.GDemoImportNbr = 0
                    StartUp.ShowDemo = True
                    Logger.log.Info("Demo of software valdiated.")
                    Me.Hide()
                Case "KeyValidated" ' User just entered the Keys. Now ready for use.
                    Dim serial As String
                    serial = oHDoc.GetElementById("hdnSoftwareKey").GetAttribute("Value")
                    Dim strArray As String()
                    ' The key is split on hyphens and the first four parts are saved, so "A-B-C-D"
                    ' gives four arguments; fewer than four parts throws, and any extra parts are
                    ' ignored.
                    strArray = serial.Split("-"c)
                    StartUp._SoftwareKey.SaveSoftwareKey(My.Application.Info.ProductName, strArray(0), strArray(1), strArray(2), strArray(3))
                    Dim msg As String
                    ' The accepted-key message is taken from resources, with its <%AppName%>
                    ' placeholder replaced by the service name.
                    msg = My.Resources.KeyAccepted.Replace("<%AppName%>", AppConfig.GCCImpConfig.ServiceName)
                    MsgBox(msg, MsgBoxStyle.OkOnly, "Informational")
                    Logger.log.Info("Softwarekey entered and validated. ")
                    Me.Hide()
                Case "Exit" ' User clicked on Close link to quit. We need to exit the app immediately.
                    StartUp.ExitApp = True
                    Logger.log.Info("gsSoftware said exit the application")
                    Me.Hide()
                Case Else
                    ' An unknown action is only logged, and the form stays open.
                    Logger.log.Error("Unknown response received from gsSoftware.aspx")
            End Select
        End If

        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Hide does not raise FormClosed, so ExitApp is set only when the form is actually closed, for
    ''' example by the user closing the window.
    ''' </summary>
    Private Sub wbSoftwareKey_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        StartUp.ExitApp = True

    End Sub

    Private Sub wbRegistration_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Logger.log.Debug("Showing registration page.")
    End Sub

End Class
