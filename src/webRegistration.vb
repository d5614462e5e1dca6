Imports EVRETIX_Frameworks.CommonClasses
Imports EVRETIX_Frameworks.CommonClasses.CommonStructs
Imports System.Diagnostics
Imports System.Reflection

Public Class webRegistration

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeConfig()

    End Sub

    Private Sub InitializeConfig()
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)

        Me.Text = "EVRETIX - " & AppConfig.GCCImpConfig.ServiceName & " v" & My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString

        Dim myFSPID As Integer = Integer.Parse(AppConfig.GFIConfig.FSPID)
        Dim LoginURL As String
        Dim productname As String = My.Application.Info.ProductName.Replace(" ", "")
        LoginURL = AppConfig.GFIConfig.FI_CS_URL & productname & "/gsWelcome.aspx?FSPID=" & myFSPID.ToString("0000") & "&ProductName=" & productname
        wbReg.Url = New Uri(LoginURL)

        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub

    Public Sub SetURL(ByVal url As String)
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        wbReg.Navigate(url)
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Runs after every page load in the browser: it first sizes the form to the page, then reads
    ''' hidden inputs to learn whether the user has just registered.
    ''' </summary>
    Private Sub wbReg_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbReg.DocumentCompleted
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        Dim oHDoc As HtmlDocument
        Dim wBrowser As WebBrowser

        wBrowser = sender
        oHDoc = wBrowser.Document

        ' Width rules: if width plus 25 is over 900, scroll bars go on; a width from 401 to 875
        ' fits the form to width plus 6 (600 gives 606); a width of 400 or less leaves the form
        ' size unchanged.
        If (oHDoc.Window.Size.Width + 25) > 900 Then
            wbReg.ScrollBarsEnabled = True
        Else
            If oHDoc.Window.Size.Width > 400 Then
                wbReg.ScrollBarsEnabled = False
                'this is arbituary. If the requested width is less than 400 we would take ful screen.
                Me.Width = (oHDoc.Window.Size.Width + 6)
            End If
        End If
        ' Height is checked after width, so when both branches set ScrollBarsEnabled, the height
        ' setting is the one that stays; a height from 301 to 575 sets the form to height plus 25
        ' (400 gives 425).
        If (oHDoc.Window.Size.Height + 25) > 600 Then
            wbReg.ScrollBarsEnabled = True
        Else
            If oHDoc.Window.Size.Height > 300 Then
                wbReg.ScrollBarsEnabled = False
                Me.Height = (oHDoc.Window.Size.Height + 25)
            End If
        End If

        ' Check if it is a new registration
        If oHDoc.GetElementById("hdnAction")?.GetAttribute("Value") = "Registered" Then
            '  Address Info
            Dim addr As New Address
            ' The address is left with all six parts empty; only contact and software details are
            ' taken from the page.
            addr.SetFullAddress("", "", "", "", "", "")

            ' Account Setup   
            Dim BusReg As BusinessRegInfo
            BusReg = Nothing

            ' The business fields the page does not supply are set to empty strings before the
            ' page values are copied in.
            BusReg.BusinessName = ""
            BusReg.BusinessType = ""
            BusReg.ContactSuffix = ""
            BusReg.ContactTitle = ""
            BusReg.PhoneExt = ""
            BusReg.PhoneNbr = ""

            ' Once hdnAction reads Registered, the page is expected to carry every hidden input
            ' read below, since each GetElementById result is used without a check.
            BusReg.ContactFirstName = oHDoc.GetElementById("hdnFirstName").GetAttribute("Value")
            BusReg.ContactLastName = oHDoc.GetElementById("hdnLastName").GetAttribute("Value")
            BusReg.Email = oHDoc.GetElementById("hdnEmail").GetAttribute("Value")
            BusReg.SoftwareVersion = oHDoc.GetElementById("hdnQBVersion").GetAttribute("Value")
            BusReg.SoftwareYear = oHDoc.GetElementById("hdnQBYear").GetAttribute("Value")
            ' Country, version and year are also kept in StartUp's shared fields, beside their
            ' copies in BusReg.
            StartUp._AcctingSoftwareCountry = oHDoc.GetElementById("hdnQBCountry").GetAttribute("Value")
            StartUp._AcctingSoftwareVersion = BusReg.SoftwareVersion
            StartUp._AcctingSoftwareYear = BusReg.SoftwareYear

            ' A new configuration replaces any previous StartUp.GRegConfig; webSoftwareKey later
            ' reads its BusinessID to build its own URL.
            StartUp.GRegConfig = New RegCommon.RegConfiguration.RegistrationConfig
            With StartUp.GRegConfig
                .FIName = ""
                ' Integer.Parse throws if the page's business ID is not numeric, and then nothing
                ' is written.
                .BusinessID = Integer.Parse(oHDoc.GetElementById("hdnBusinessID").GetAttribute("Value"))
                .Addr = addr
                .BusRegInfo = BusReg
                .CountryCode = StartUp._AcctingSoftwareCountry
                .FSPID = AppConfig.GCCImpConfig.FSPID
                .ProductName = My.Application.Info.ProductName
                .RegStatus = RegCommon.RegCommon.ClientStatus.eRegistered
                ' The path must be set before Write so the registration file lands in the
                ' application data folder.
                .SetPath(StartUp._MyAppDataPath)
                .Write()
            End With

            ' The form is hidden, not closed, once the registration has been saved.
            Me.Hide()
        End If
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub wbRegistration_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Logger.log.Debug("Showing registration page.")
    End Sub

End Class
