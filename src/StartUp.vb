Imports EVRETIX_Frameworks.CommonClasses

''' <summary>
''' Starts the program: splash, registration, licence or trial, company configuration, the
''' connection to QuickBooks and the account selection window. Holds the program-wide settings.
''' </summary>
Module StartUp

    Public ShowDemo As Boolean
    Public ExitApp As Boolean
    Public GConfigFileID As Integer
    Public GConfigFileNbr As Integer
    Public GDataMapper As EVRETIX.DataMap.DataMapper
    Public G_AuditLog As AuditLog.AuditLogFile
    Public G_AuditlogTable As AuditLog.AuditLogDataTable
    Public GSettingsFile As CommonTables.ImportSettingsDataTable
    Public GQBCompaniesFile As CommonTables.CompanyFilesDataTable
    Public GRegConfig As RegCommon.RegConfiguration.RegistrationConfig
    Public _SoftwareKey As RegCommon.SoftwareKeys
    Public _AcctingSoftwareVersion As String = ""
    Public _AcctingSoftwareYear As String = ""
    Public _AcctingSoftwareCountry As String = ""
    Public _MyAppDataPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "EVRETIX", My.Application.Info.ProductName)
    Public GDemoImportNbr As Integer
    Public GQBOId As String = ""
    Public GQBOSecret As String = ""
    Public IsQBOSandBox As Boolean

    Sub Main()
        Application.EnableVisualStyles()
        Directory.CreateDirectory(_MyAppDataPath)
        Dim splash As New fmSplashScreen
        splash.Show()
        Application.DoEvents()

        ' Registration: a first run shows the welcome page, then the registration page.
        GRegConfig = RegCommon.RegConfiguration.RegistrationConfig.Read(_MyAppDataPath)
        If GRegConfig Is Nothing Then
            splash.Hide()
            Dim welcome As New fmGSWelcome
            welcome.ShowDialog()
            If ExitApp Then Return
            Dim registration As New webRegistration
            registration.ShowDialog()
            If ExitApp OrElse GRegConfig Is Nothing Then Return
        Else
            _AcctingSoftwareVersion = GRegConfig.BusRegInfo.SoftwareVersion
            _AcctingSoftwareYear = GRegConfig.BusRegInfo.SoftwareYear
            _AcctingSoftwareCountry = GRegConfig.CountryCode
        End If

        ' Licence: a saved key is checked with the licensing service; otherwise the key page offers
        ' a key, the demo, or exit.
        _SoftwareKey = New RegCommon.SoftwareKeys(_MyAppDataPath, My.Application.Info.ProductName, AppConfig.GFIConfig.App_Url_Base)
        Dim licence As Newtonsoft.Json.Linq.JObject = Nothing
        If _SoftwareKey.SoftwareKey <> "" Then
            licence = Task.Run(Function() CCImportUIProcess.GetSubscriptionStatus(GRegConfig.BusinessID.ToString, _SoftwareKey.SoftwareKey, My.Application.Info.ProductName, False)).Result
        End If
        If licence Is Nothing Then
            splash.Hide()
            Dim keyPage As New webSoftwareKey
            keyPage.ShowDialog()
            If ExitApp Then Return
        End If
        splash.Close()
        RunProgram()
    End Sub

    ''' <summary>
    ''' The start behind the licence step: audit log, company configuration, QuickBooks, and the
    ''' account selection window with its message loop.
    ''' </summary>
    Friend Sub RunProgram()
        QuickBooksOnline.QBOProviderOAuth2.HostOverride = AppConfig.GFIConfig.QBOHost
        G_AuditLog = New AuditLog.AuditLogFile(_MyAppDataPath)
        GDataMapper = New EVRETIX.DataMap.DataMapper(My.Settings.SharedDataPath)
        Dim active = GDataMapper.DataMapFile_TB.Select("Active = True")
        GConfigFileNbr = active.Length
        If GConfigFileNbr > 1 Then
            Dim companySelect As New fmcompanyselect(GDataMapper.DataMapFile_TB)
            companySelect.ShowDialog()
            If GConfigFileID = -1 Then Return
        Else
            GConfigFileID = CInt(active(0)("GroupID"))
            GDataMapper.ReadDataMapFile(CStr(GConfigFileID))
        End If
        ' InitializeSettings logs why QuickBooks was not reached (the user aborted, cancelled a new
        ' configuration's company, or it failed twice) and throws; the program then ends.
        Try
            CCImportUIProcess.InitializeSettings(GConfigFileID)
        Catch
            Return
        End Try
        If My.Settings.DisplayAcctSelect Then
            Dim accountPage As New webGSAcctSel
            accountPage.SetURL()
            accountPage.ShowDialog()
        End If
        fmAccountSel.ResetQBData()
        Application.Run(fmAccountSel)
        ' Mono's Application.Exit raises no FormClosed, so the QuickBooks session is closed here.
        CCImportUIProcess.GAcctSoftProvider?.Dispose()
    End Sub

End Module
