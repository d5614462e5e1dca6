' Connects the program to the accounting software and runs the credit-card import against it.
' InitializeSettings first calls InitializeQB, which reads the saved company files, registers a
' company on first use and opens a session on the shared provider GAcctSoftProvider. It then calls
' InitializeConfigSettings, which loads or creates the import settings row for the same config ID.
' InitializeBankAcctImport reads the statement file, turns its account, class and customer text
' into accounting-software names, fetches existing card transactions over a widened date window
' and applies saved aliases, and CheckforQBMatch pairs each imported row with an existing
' transaction. Lookup lists are cached lazily in module fields and cleared by InitializeQB and
' ReloadQBData so the next read refetches them; the remaining members add names, open web pages
' and check the subscription.
Imports EVRETIX_Frameworks.CommonClasses
Imports EVRETIX_Frameworks.CommonClasses.CommonFucntions.CommonFunctions
Imports EVRETIX_Frameworks.CommonClasses.CommonEnums
Imports EVRETIX_Frameworks.CommonClasses.CommonTables
Imports log4net
Imports System.Windows
Imports System.Net.Http

Imports System.Net.Http.Headers
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports AcctingBaseClass.AcctSoftCommon
Imports System.Threading.Tasks
Imports AcctingBaseClass
Imports AcctSoftFactory.AcctSoftFactory
Imports QuickBooksOnline
Imports BankAccount

Module CCImportUIProcess

    ''' <summary>
    ''' The one provider that every lookup, insert and status call in this module goes through.
    ''' InitializeQB or ReconnectToQB creates it, and CloseAcctSoftware disposes it and sets it to
    ''' Nothing. The lazy list properties below call it, so reading them before a session has begun
    ''' fails.
    ''' </summary>
    Public GAcctSoftProvider As AcctingBaseClass.AcctSoftBaseClass
    Private GAppConfig As AppConfig = New AppConfig

    ''' <summary>
    ''' Reader for the statement file. InitializeBankAcctImport builds a new one on each import, and
    ''' its start and end dates set the window used to fetch existing transactions.
    ''' </summary>
    Public GImportProvider As BankAccount.BankAccountTransactions
    Private _CurrentSettings As CommonTables.ImportSettingsRow
    ''' <summary>
    ''' Counters shared with the forms. InitializeBankAcctImport resets all three to 0 at the start
    ''' of each import, and GTransactionNbr then takes the number of rows read from the file.
    ''' </summary>
    Public GMatchNbr As Integer
    Public GTransactionNbr As Integer
    Public GImportNbr As Integer
    ''' <summary>
    ''' Holds the Version text of the company row once a session has begun. LoadPayeesCustomers
    ''' compares it with the online edition name to decide whether payees come straight from the
    ''' provider or are merged from four lists.
    ''' </summary>
    Public QBVersion As String
    Public GDemoImpNbr As Integer

    ''' <summary>
    ''' Cache fields behind the properties below. Each stays Nothing until its property is first
    ''' read, and setting a field back to Nothing makes the next read fetch the list again through
    ''' the provider.
    ''' </summary>
    Private _Bills As BillsDataTable
    Private _ClassList As ClassesDataTable
    Private _Locations As CommonTables.ComboDisplayDataTable
    Private _AcctsList As AccountsDataTable
    Private _Employees As EmployeesDataTable
    Private _OtherNames As OtherNamesDataTable
    Private _CCAcctList As AccountsDataTable
    Private _PayeeList As CommonTables.ComboDisplayDataTable
    Private _ItemList As CommonTables.ComboDisplayDataTable
    Private _CustomerList As CommonTables.CustomersDataTable
    Private _VendorList As CommonTables.VendorsDataTable
    ''' <summary>
    ''' Set to the position of a newly appended default settings row within GSettingsFile.
    ''' </summary>
    Private _CurrentSettingsIndex As Integer


    Public ReadOnly Property CurrentSettings As ImportSettingsRow
        Get
            ' The row InitializeConfigSettings found by ConfigID.
            Return _CurrentSettings
        End Get
    End Property

    Public Property Bills As BillsDataTable
        Get
            ' The bill list is fetched on the first read. AcceptChanges then marks every fetched
            ' row Unchanged, so later edits to the cached table appear as changes instead of every
            ' row counting as Added.
            If _Bills Is Nothing Then
                _Bills = GetBills()
                _Bills.AcceptChanges()
            End If
            Return _Bills
        End Get
        Set(ByVal value As BillsDataTable)
            _Bills = value
        End Set
    End Property
    Public Property ClassList As ClassesDataTable
        Get
            ' Lazy cache: the first read fetches the classes, and later reads reuse the table
            ' until InitializeQB, ReloadQBData or the setter clears or replaces it.
            If _ClassList Is Nothing Then
                _ClassList = GetClasses()
            End If
            Return _ClassList
        End Get
        Set(ByVal value As ClassesDataTable)
            _ClassList = value

        End Set
    End Property
    Public Property Locations As CommonTables.ComboDisplayDataTable
        Get
            ' Locations are fetched once. Neither InitializeQB nor ReloadQBData clears this field,
            ' so only the setter replaces the table.
            If _Locations Is Nothing Then
                _Locations = GetLocations()
            End If
            Return _Locations
        End Get
        Set(ByVal value As CommonTables.ComboDisplayDataTable)
            _Locations = value

        End Set
    End Property
    Public Property AcctList As AccountsDataTable
        Get
            ' GetAllAccounts returns Nothing when the provider call fails. The field then stays
            ' Nothing and the next read calls the provider again instead of caching the failure.
            If _AcctsList Is Nothing Then
                _AcctsList = GetAllAccounts()
            End If
            Return _AcctsList
        End Get
        Set(ByVal value As AccountsDataTable)
            _AcctsList = value
        End Set
    End Property
    Public Property EmployeesList As EmployeesDataTable
        Get
            If _Employees Is Nothing Then
                ' The first read asks the provider directly. InitializeQB and ReloadQBData leave
                ' this field as it is, so the table fetched first is kept until the setter
                ' replaces it.
                _Employees = GAcctSoftProvider.GetEmployees()
            End If
            Return _Employees
        End Get
        Set(ByVal value As EmployeesDataTable)
            _Employees = value
        End Set
    End Property
    Public Property OtherNamesList As OtherNamesDataTable
        Get
            If _OtherNames Is Nothing Then
                ' Same pattern as EmployeesList. The table is fetched on the first read and is not
                ' cleared when the company is reloaded.
                _OtherNames = GAcctSoftProvider.GetOtherNames()
            End If
            Return _OtherNames
        End Get
        Set(ByVal value As OtherNamesDataTable)
            _OtherNames = value
        End Set
    End Property

    Public Property CCAcctList As AccountsDataTable
        Get
            If _CCAcctList Is Nothing Then
                ' GetCCAccts has no error handler, so a provider failure reaches the code that
                ' read this property and the field stays Nothing.
                _CCAcctList = GetCCAccts()
            End If
            Return _CCAcctList
        End Get
        Set(ByVal value As AccountsDataTable)
            _CCAcctList = value
        End Set
    End Property

    Public Property PayeeList As CommonTables.ComboDisplayDataTable
        Get
            If _PayeeList Is Nothing Then
                ' The combined payee table used by the forms. AddVendor and AddCustomer append to
                ' this cached table after creating a name, so the new name appears without a
                ' refetch.
                _PayeeList = LoadPayeesCustomers()
            End If
            Return _PayeeList
        End Get
        Set(ByVal value As CommonTables.ComboDisplayDataTable)
            _PayeeList = value
        End Set
    End Property

    Public Property ItemList As CommonTables.ComboDisplayDataTable
        Get
            If _ItemList Is Nothing Then
                ' Items come straight from the provider, and LoadItems rethrows any failure to the
                ' caller.
                _ItemList = LoadItems()
            End If
            Return _ItemList
        End Get
        Set(ByVal value As CommonTables.ComboDisplayDataTable)
            _ItemList = value
        End Set
    End Property

    Public Property CustomerList As CustomersDataTable
        Get
            If _CustomerList Is Nothing Then
                ' GetCustomersJobs assigns the fetched table through this same property's setter
                ' before returning it, so the assignment here stores the same table a second time.
                _CustomerList = GetCustomersJobs()
            End If
            Return _CustomerList
        End Get
        Set(ByVal value As CustomersDataTable)
            _CustomerList = value
        End Set
    End Property
    Public Property VendorList As VendorsDataTable
        Get
            If _VendorList Is Nothing Then
                ' The vendor cache is cleared by ReloadQBData but not by InitializeQB.
                _VendorList = GetVendors()
            End If
            Return _VendorList
        End Get
        Set(ByVal value As VendorsDataTable)
            _VendorList = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the saved company files. If this configid has none, it asks the user for details,
    ''' connects once to confirm access, and saves a new row. It then creates the provider if needed
    ''' and begins a session. On failure the error page is shown and one retry is made if the user
    ''' confirms. Cancelling the company dialog returns False, a working connection True.
    ''' </summary>
    Public Function InitializeQB(configid As Integer) As Boolean

        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' tempview is declared outside the Try so the second block below can read the row that the
        ' first block found or added.
        Dim tempview As New DataView
        Dim qbrow As CommonTables.CompanyFilesRow
        Dim humanresource As Boolean = True 'for future intuit payroll service
        'Initialize QuickBooks Provider class


        Try
            ' Reloads the company-files table from the shared data path on every call, so a row
            ' another user saved there is seen. The filter keeps only the rows for this config ID.
            GQBCompaniesFile = Configuration.ReadQBSettings(My.Settings.SharedDataPath)
            tempview = New DataView(GQBCompaniesFile)
            tempview.RowFilter = "ConfigID= " & configid.ToString


            ' Clears the cached lists so that later reads fetch them from the company being
            ' opened. Vendors, employees, other names, items, locations and bills are not cleared
            ' here.
            _AcctsList = Nothing
            _ClassList = Nothing
            _CCAcctList = Nothing
            _PayeeList = Nothing
            _CustomerList = Nothing

            ' No saved row for this config ID means first use of the configuration. The view is
            ' live: the row added to GQBCompaniesFile further down matches the filter once its
            ' ConfigID is set, so the same view finds it afterwards.
            If tempview.Count = 0 Then
                'open file prompt configuration
                Dim qbrowdata As CommonTables.CompanyFilesRow
                qbrowdata = GQBCompaniesFile.NewCompanyFilesRow
                'If okay then
                If GQBCompaniesFile.Rows.Count > 0 Then
                    Dim AddModqbFile = New fmAddModQBFile
                    AddModqbFile.ShowDialog()
                    If AddModqbFile.DialogResult = DialogResult.Cancel Then
                        Return False
                    End If
                    AddModqbFile.GetData(qbrowdata.CompanyName, qbrowdata.Description, qbrowdata.FullFileName, qbrowdata.Version, qbrowdata.Year, qbrowdata.Country)
                Else
                    qbrowdata.CompanyName = GRegConfig.BusRegInfo.BusinessName
                    qbrowdata.Description = GRegConfig.BusRegInfo.BusinessName
                    qbrowdata.Country = _AcctingSoftwareCountry
                    qbrowdata.Version = _AcctingSoftwareVersion
                    qbrowdata.Year = _AcctingSoftwareYear
                End If

                'initialize qb company by saving information
                'open qb company file
                If qbrowdata.Version.Equals("QuickBooks Online Edition") Then
                    Dim Message As String = "We are about to access QuickBooks Online Edition.  Please follow the prompts and complete the registration of the product with QuickBooks Online."
                    log.Debug("companyfile" + qbrowdata.Version)
                    If MessageBox.Show(Message, "Information", MessageBoxButtons.OKCancel) = DialogResult.OK Then
                        'Do QBO here
                        Try
                            ' The shared class settings are assigned before the online provider is
                            ' built. The same set of assignments is repeated before every online
                            ' provider construction in this module.
                            If My.Settings.ShareQBO Then
                                AcctSoftBaseClass.TokenLocation = My.Settings.SharedDataPath
                            End If
                            AcctSoftBaseClass.SoftwareKey = _SoftwareKey.SoftwareKey
                            AcctSoftBaseClass.UseProvidedKeys = True
                            QBOProviderOAuth2.ProvidedClientId = GQBOId
                            QBOProviderOAuth2.ProvidedClientSecret = GQBOSecret
                            If IsQBOSandBox Then
                                QBOProviderOAuth2.ProvidedDiscoveryUri = "https://developer.api.intuit.com/.well-known/openid_sandbox_configuration/"
                                QBOProviderOAuth2.ProvidedBaseURL = "sandbox-quickbooks.api.intuit.com"
                                QBOProviderOAuth2.ProvideOAuthSite = "https://www.vendor-support.example/OAuth2-MC/OAuth2Init"
                            Else
                                QBOProviderOAuth2.ProvidedDiscoveryUri = "https://developer.api.intuit.com/.well-known/openid_configuration/"
                                QBOProviderOAuth2.ProvidedBaseURL = "quickbooks.api.intuit.com"
                                QBOProviderOAuth2.ProvideOAuthSite = "https://www.vendor-support.example/OAuth2-MC/OAuth2Init"
                            End If
                            ' This instance only runs the online registration through its
                            ' constructor and is discarded afterwards. GAcctSoftProvider gets its
                            ' own instance in the next block.
                            Dim AcctingBase As AcctingBaseClass.AcctSoftBaseClass = New QuickBooksOnline.QBOProviderOAuth2(configid)
                        Catch ex As Exception
                            Throw
                        End Try
                    Else
                        ' Refusing the prompt raises this exception. The outer Catch logs it and
                        ' rethrows, and no company row is saved.
                        Throw New Exception("User aborted QuickBooks access")
                    End If

                Else

                    Dim sMessage As String = "We are about to access QuickBooks.  Please ensure the following: " & vbCrLf & vbCrLf &
                    "1. QuickBooks is open. " & vbCrLf & vbCrLf &
                    "2. A QuickBooks company file is open with a user who has administrator privileges." & vbCrLf & vbCrLf &
                    "3. When QuickBooks prompts to allow access select 'Yes, whenever this QuickBooks company file is open.'  "
                    If MessageBox.Show(sMessage, "Information", MessageBoxButtons.OKCancel) = DialogResult.OK Then
                        'Initialize again in case someone started QuickBooks
                        Try
                            ' DoEvents lets the window repaint while the desktop software is
                            ' contacted. A session is opened and the provider disposed only to
                            ' confirm access. The provider is built from the application-wide
                            ' version, year and country, not from the row just entered.
                            Application.DoEvents()
                            Dim AcctingBase As AcctingBaseClass.AcctSoftBaseClass =
                                AcctSoftFactory.AcctSoftFactory.GetAcctSoftFactory(My.Application.Info.ProductName, _
                                                                                    _AcctingSoftwareVersion, _
                                                                                    _AcctingSoftwareYear, _
                                                                                    _AcctingSoftwareCountry)
                            Application.DoEvents()
                            AcctingBase.BeginSession()
                            AcctingBase.Dispose()
                            Application.DoEvents()
                        Catch ex As Exception
                            ' The error page gets the error number and the message cut to at most
                            ' 1500 characters. A 2000-character message sends its first 1500, and
                            ' a 40-character message is sent whole.
                            webQBError.SetURL(Err.Number.ToString, ex.Message.Substring(0, min(ex.Message.Length, 1500)))
                            ' Only one retry is offered. A second failure shows a closing notice
                            ' and rethrows, and Cancel on the error page rethrows the first error.
                            If webQBError.ShowDialog = Windows.Forms.DialogResult.OK Then
                                Try
                                    Dim AcctingBase As AcctingBaseClass.AcctSoftBaseClass =
                                        AcctSoftFactory.AcctSoftFactory.GetAcctSoftFactory(My.Application.Info.ProductName, _
                                                                                            _AcctingSoftwareVersion, _
                                                                                            _AcctingSoftwareYear, _
                                                                                            _AcctingSoftwareCountry)
                                    Application.DoEvents()
                                    AcctingBase.BeginSession()
                                    AcctingBase.Dispose()
                                    Application.DoEvents()
                                Catch exx As Exception
                                    MessageBox.Show("There was another error accessing QuickBooks.  eZ Credit Card Import is closing.")
                                    Throw
                                End Try
                            Else
                                Throw
                            End If
                        End Try

                    Else
                        Throw New Exception("User aborted QuickBooks access")
                    End If
                End If
                ' ConfigID is set before the row is added so that the live filtered view matches
                ' it. The row is then saved to the shared path and the data map's description
                ' follows the company name.
                qbrowdata.ConfigID = configid
                'And save again as new configid file master
                GQBCompaniesFile.AddCompanyFilesRow(qbrowdata)
                Configuration.SaveQBSettings(My.Settings.SharedDataPath, GQBCompaniesFile)
                GDataMapper.UpdateDescription(configid, qbrowdata.CompanyName)
            End If
        Catch ex As Exception
            log.Error("Error initalizing configuration: " & configid.ToString & " Exception: " & ex.Message)
            ' Failures in first-use setup are logged with the config ID and raised to
            ' InitializeSettings.
            Throw ex
        End Try
        'Initialize QBProvider
        Try

            ' At this point the view holds either the saved row or the row just added above, and
            ' the first match is used.
            qbrow = tempview.Item(0).Row
            ' A new provider is created only when none exists. When a provider is already present,
            ' only a new session is begun on it.
            If GAcctSoftProvider Is Nothing Then
                If qbrow.Version.Contains("QuickBooks Online Edition") Then
                    AcctSoftBaseClass.SoftwareKey = _SoftwareKey.SoftwareKey
                    AcctSoftBaseClass.UseProvidedKeys = True
                    QBOProviderOAuth2.ProvidedClientId = GQBOId
                    QBOProviderOAuth2.ProvidedClientSecret = GQBOSecret
                    If My.Settings.ShareQBO Then
                        AcctSoftBaseClass.TokenLocation = My.Settings.SharedDataPath
                    End If
                    If IsQBOSandBox Then
                        QBOProviderOAuth2.ProvidedDiscoveryUri = "https://developer.api.intuit.com/.well-known/openid_sandbox_configuration/"
                        QBOProviderOAuth2.ProvidedBaseURL = "sandbox-quickbooks.api.intuit.com"
                        QBOProviderOAuth2.ProvideOAuthSite = "https://www.vendor-support.example/OAuth2-MC/OAuth2Init"
                    Else
                        QBOProviderOAuth2.ProvidedDiscoveryUri = "https://developer.api.intuit.com/.well-known/openid_configuration/"
                        QBOProviderOAuth2.ProvidedBaseURL = "quickbooks.api.intuit.com"
                        QBOProviderOAuth2.ProvideOAuthSite = "https://www.vendor-support.example/OAuth2-MC/OAuth2Init"
                    End If
                    GAcctSoftProvider = New QuickBooksOnline.QBOProviderOAuth2(configid)
                Else
                    GAcctSoftProvider = AcctSoftFactory.AcctSoftFactory.GetAcctSoftFactory( _
                        My.Application.Info.ProductName, _
                        qbrow.Version, qbrow.Year, _
                        qbrow.Country)

                End If

            End If

            ' A failure here goes to the error page below, which offers one retry.
            GAcctSoftProvider.BeginSession()
            ' QBVersion is set only after a session has begun without error.
            QBVersion = qbrow.Version


        Catch ex As Exception

            ' The retry always builds a new provider, online or desktop by the row's Version,
            ' replacing any existing one. It then tries BeginSession once more.
            webQBError.SetURL(Err.Number.ToString, ex.Message.Substring(0, min(ex.Message.Length, 1500)))
            If webQBError.ShowDialog = Windows.Forms.DialogResult.OK Then
                If qbrow.Version.Contains("QuickBooks Online Edition") Then
                    If My.Settings.ShareQBO Then
                        AcctSoftBaseClass.TokenLocation = My.Settings.SharedDataPath
                    End If
                    AcctSoftBaseClass.SoftwareKey = _SoftwareKey.SoftwareKey
                    AcctSoftBaseClass.UseProvidedKeys = True
                    QBOProviderOAuth2.ProvidedClientId = GQBOId
                    QBOProviderOAuth2.ProvidedClientSecret = GQBOSecret
                    If IsQBOSandBox Then
                        QBOProviderOAuth2.ProvidedDiscoveryUri = "https://developer.api.intuit.com/.well-known/openid_sandbox_configuration/"
                        QBOProviderOAuth2.ProvidedBaseURL = "sandbox-quickbooks.api.intuit.com"
                        QBOProviderOAuth2.ProvideOAuthSite = "https://www.vendor-support.example/OAuth2-MC/OAuth2Init"
                    Else
                        QBOProviderOAuth2.ProvidedDiscoveryUri = "https://developer.api.intuit.com/.well-known/openid_configuration/"
                        QBOProviderOAuth2.ProvidedBaseURL = "quickbooks.api.intuit.com"
                        QBOProviderOAuth2.ProvideOAuthSite = "https://www.vendor-support.example/OAuth2-MC/OAuth2Init"
                    End If
                    GAcctSoftProvider = New QuickBooksOnline.QBOProviderOAuth2(configid)
                Else
                    GAcctSoftProvider = AcctSoftFactory.AcctSoftFactory.GetAcctSoftFactory( _
                        My.Application.Info.ProductName, _
                        qbrow.Version, qbrow.Year, _
                        qbrow.Country)

                End If

                Application.DoEvents()


                ' A second failure is logged, reported to the user and rethrown, so
                ' InitializeSettings sees it.
                Try
                    GAcctSoftProvider.BeginSession()
                Catch ex1 As Exception
                    QBClass.Common.log.Error("Error on retry of access.", ex1)
                    MessageBox.Show("QuickBooks connection failed. Please contact support.", "QuickBooks Connection Error")
                    Throw
                End Try

                QBVersion = qbrow.Version
                Application.DoEvents()

            Else
                ' Cancel on the error page rethrows the original session error.
                Throw
            End If
        End Try

        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Return True
    End Function


    ''' <summary>
    ''' Rereads the company files and, for an online company only, replaces GAcctSoftProvider with a
    ''' new online provider. It begins no session and does nothing for desktop companies. A saved
    ''' row for configid is required, because Item(0) on an empty view throws.
    ''' </summary>
    Public Sub ReconnectToQB(configid As Integer)
        Dim tempview As New DataView
        GQBCompaniesFile = Configuration.ReadQBSettings(My.Settings.SharedDataPath)
        tempview = New DataView(GQBCompaniesFile)
        tempview.RowFilter = "ConfigID= " & configid.ToString
        Dim qbrow As CommonTables.CompanyFilesRow
        qbrow = tempview.Item(0).Row
        If qbrow.Version.Contains("QuickBooks Online Edition") Then
            AcctSoftBaseClass.SoftwareKey = _SoftwareKey.SoftwareKey
            AcctSoftBaseClass.UseProvidedKeys = True
            QBOProviderOAuth2.ProvidedClientId = GQBOId
            QBOProviderOAuth2.ProvidedClientSecret = GQBOSecret
            If My.Settings.ShareQBO Then
                AcctSoftBaseClass.TokenLocation = My.Settings.SharedDataPath
            End If
            If IsQBOSandBox Then
                QBOProviderOAuth2.ProvidedDiscoveryUri = "https://developer.api.intuit.com/.well-known/openid_sandbox_configuration/"
                QBOProviderOAuth2.ProvidedBaseURL = "sandbox-quickbooks.api.intuit.com"
                QBOProviderOAuth2.ProvideOAuthSite = "https://www.vendor-support.example/OAuth2-MC/OAuth2Init"
            Else
                QBOProviderOAuth2.ProvidedDiscoveryUri = "https://developer.api.intuit.com/.well-known/openid_configuration/"
                QBOProviderOAuth2.ProvidedBaseURL = "quickbooks.api.intuit.com"
                QBOProviderOAuth2.ProvideOAuthSite = "https://www.vendor-support.example/OAuth2-MC/OAuth2Init"
            End If

            GAcctSoftProvider = New QuickBooksOnline.QBOProviderOAuth2(configid)

        End If


    End Sub
    ''' <summary>
    ''' Loads the import settings for the config ID into _CurrentSettings. Exactly one matching row
    ''' is used as it is. With zero or several matching rows a default row is appended and saved,
    ''' and the first matching row of a fresh view is taken.
    ''' </summary>
    Public Function InitializeConfigSettings(configid As Integer) As Boolean
        ' Initializes all the form to their default state

        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        Try

            'Load the settings
            GSettingsFile = Configuration.ReadImportSettings(My.Settings.SharedDataPath)
            Dim tempview As New DataView(GSettingsFile)
            tempview.RowFilter = "ConfigID = " & configid.ToString
            If tempview.Count = 1 Then
                _CurrentSettings = tempview.Item(0).Row
            Else
                Dim tempBankImportSettingRow = GSettingsFile.NewImportSettingsRow

                tempBankImportSettingRow.ConfigID = configid
                tempBankImportSettingRow.QIFFormat = "0"
                ' Defaults: a 21-day match window and clearing status "1", which SetClearStatus
                ' maps to Pending. Only the reference number is used for matching, and VAT is on
                ' for every country except US.
                tempBankImportSettingRow.MatchRange = "21"
                tempBankImportSettingRow.CleaingStatus = "1"
                tempBankImportSettingRow.ShowAcctNbr = False
                tempBankImportSettingRow.ShowClasses = False
                tempBankImportSettingRow.ShowCustomers = False
                tempBankImportSettingRow.AutoApplyPayment = True
                tempBankImportSettingRow.MatchRefNo = True
                tempBankImportSettingRow.MatchAccount = False
                tempBankImportSettingRow.MatchMemo = False
                tempBankImportSettingRow.MatchPayee = False
                tempBankImportSettingRow.ClearMatched = False
                If _AcctingSoftwareCountry.Equals("US") Then
                    tempBankImportSettingRow.UseVAT = False
                Else
                    tempBankImportSettingRow.UseVAT = True

                End If

                GSettingsFile.AddImportSettingsRow(tempBankImportSettingRow)
                _CurrentSettingsIndex = GSettingsFile.Rows.Count - 1
                ' The new default row is saved at once, so the next start finds it and takes the
                ' single-row path.
                Configuration.SaveImportSettings(My.Settings.SharedDataPath, GSettingsFile)
                tempview = New DataView(GSettingsFile)
                tempview.RowFilter = "ConfigID = " & configid.ToString
                _CurrentSettings = tempview.Item(0).Row
            End If
        Catch ex As IO.FileNotFoundException
            'Initialize a new settings file
            log.Info("Initializing the settings file for the first time")
            ' A missing settings file means first run. A new table is built holding only this
            ' config's default row, and saving it creates the file.
            GSettingsFile = New ImportSettingsDataTable
            Dim tempBankImportSettingRow = GSettingsFile.NewImportSettingsRow
            tempBankImportSettingRow.ConfigID = configid
            tempBankImportSettingRow.QIFFormat = "0"
            tempBankImportSettingRow.MatchRange = "21"
            tempBankImportSettingRow.CleaingStatus = "1"
            tempBankImportSettingRow.ShowAcctNbr = False
            tempBankImportSettingRow.ShowClasses = False
            tempBankImportSettingRow.ShowCustomers = False
            tempBankImportSettingRow.AutoApplyPayment = True
            tempBankImportSettingRow.MatchRefNo = True
            tempBankImportSettingRow.MatchAccount = False
            tempBankImportSettingRow.MatchMemo = False
            tempBankImportSettingRow.MatchPayee = False
            tempBankImportSettingRow.ClearMatched = False
            If _AcctingSoftwareCountry.Equals("US") Then
                tempBankImportSettingRow.UseVAT = False
            Else
                tempBankImportSettingRow.UseVAT = True

            End If

            ' The view is created before the row is added, but because a DataView follows its
            ' table it still finds the row once it is added.
            Dim tempview As New DataView(GSettingsFile)
            tempview.RowFilter = "ConfigID = " & configid.ToString
            GSettingsFile.AddImportSettingsRow(tempBankImportSettingRow)
            Configuration.SaveImportSettings(My.Settings.SharedDataPath, GSettingsFile)
            _CurrentSettings = CType(tempview.Item(0).Row, CommonTables.ImportSettingsRow)

        Catch ex As Exception
            ' Any other error is only logged. _CurrentSettings keeps its previous value, which is
            ' Nothing on the first call.
            log.Error("Error initializing configuration settings.", ex)
        End Try
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Function
    ''' <summary>
    ''' Initialize all public settings, that need to be done only once
    ''' </summary>
    ''' <remarks></remarks>
    ''' 
    Public Sub InitializeSettings(configid As Integer)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        'Initialize QB Settings first

        Try
            ' The order matters: settings are loaded only after a session works. A False return
            ' from a cancelled company dialog becomes an exception, so the caller cannot continue
            ' without a connection.
            If Not InitializeQB(configid) Then Throw New Exception("User aborted QuickBooks access")
            InitializeConfigSettings(configid)
        Catch ex As Exception
            QBClass.Common.log.Error("Error thrown initializing application", ex)
            Throw
        End Try

        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    ''' <summary>
    ''' Initialize the bank account import
    ''' </summary>
    ''' <param name="iFileName">String. Enter the FullFileName</param>
    ''' <param name="iQBAcctName">String. Enter the QuickBooks Bank Account Name</param>
    ''' <param name="oImportTransactions">BankTransaction Table as passed back by reference</param>
    ''' <param name="oQBAcctTransactions">BankTransaction Table as passed back by reference</param>
    ''' <remarks></remarks>
    Public Sub InitializeBankAcctImport(ByVal iFileName As String,
                                        ByVal iQBAcctName As String,
                                        ByRef oImportTransactions As CommonTables.BankTransactionsDataTable,
                                        ByRef oQBAcctTransactions As BankTransactionsDataTable,
                                        ByRef oStartDate As Date,
                                        ByRef oEndDate As Date,
                                        ByVal csvexcelfileformat As String)
        'Following are stored as they will be used again
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            ' Counters are reset before reading so that a failed import leaves them at 0.
            GMatchNbr = 0
            GImportNbr = 0
            GTransactionNbr = 0

            ' QIFFormat holds the enum's digit as ubSave_Click writes it; "0", the default, is the
            ' machine's own date order.
            Dim qifDateFormat As BankAcctCommon.QIFDateFormat = Val(CurrentSettings.QIFFormat)

            ' The date format read from settings is passed to the reader together with the card
            ' import type and the CSV or Excel layout chosen by the caller.
            GImportProvider = New BankAccount.BankAccountTransactions(iQBAcctName, iFileName, CommonStructs.ImportType.TYPE_CC, qifDateFormat, csvexcelfileformat, True)

            'load a transaction file
            oImportTransactions = GImportProvider.GetBankTran_TB()
            ' An empty file stops the import with EmptyFileException, which is logged and rethrown
            ' to the caller.
            If oImportTransactions.Rows.Count = 0 Then
                Throw New BankAccount.BankAcctCommon.EmptyFileException
            End If
            'transfer account names to qb account names (ts).
            ConvertAcctNbr(oImportTransactions)
            If My.Settings.QBMapping Then
                ConvertQBItem(oImportTransactions)
            End If

            GTransactionNbr = oImportTransactions.Count
            GImportNbr = 0
            Dim tmpEndDate As Date = GImportProvider.GetEndDate()
            oEndDate = GImportProvider.GetEndDate()
            ' The fetch window is widened by MatchRange days on both sides so matches just outside
            ' the statement period are loaded. With 21 days, a statement for 1 to 31 January
            ' fetches 11 December to 21 February; with "-1" (no date matching) it is not widened.
            tmpEndDate = tmpEndDate.AddDays(Max(0, Val(CurrentSettings.MatchRange)))
            Dim tmpStartDate As Date = GImportProvider.GetStartDate
            oStartDate = GImportProvider.GetStartDate
            tmpStartDate = tmpStartDate.AddDays(-Max(0, Val(CurrentSettings.MatchRange)))
            ' The existing card transactions are fetched over the widened window, while oStartDate
            ' and oEndDate return the statement's own dates.
            oQBAcctTransactions = GAcctSoftProvider.GetCreditCardTransactions(iQBAcctName, tmpStartDate, tmpEndDate)

            ' Saved aliases are applied last, after names have been converted, so alias lookups
            ' see the final account, class and customer text.
            MatchSavedTransactions(oImportTransactions)

        Catch ex As BankAcctCommon.EmptyFileException
            log.Error(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            Throw ex
        Catch ex As Exception

            log.Error(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            Throw ex
        End Try

        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub


    ''' <summary>
    ''' Accepts a status by name or by digit: "0" or NonCleared, "1" or Pending, "2" or Cleared. For
    ''' example "2" marks the transaction Cleared. Any other value returns without calling the
    ''' provider, and provider errors are logged, not raised.
    ''' </summary>
    Public Sub SetClearStatus(iTranID As String, iClearStat As String)

        Dim newClearStatus As AcctSoftCommon.ClearStatus

        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try


            If iClearStat = "Pending" Or iClearStat = "1" Then
                newClearStatus = AcctSoftCommon.ClearStatus.Pending
            ElseIf iClearStat = "NonCleared" Or iClearStat = "0" Then
                newClearStatus = AcctSoftCommon.ClearStatus.NonCleared
            ElseIf iClearStat = "Cleared" Or iClearStat = "2" Then
                newClearStatus = AcctSoftCommon.ClearStatus.Cleared
            Else
                ' Exit Sub also skips the exit log entry.
                Exit Sub
            End If
            GAcctSoftProvider.SetClearStatus(iTranID, newClearStatus)
        Catch ex As Exception
            log.Error("Error clearing transaction", ex)
        End Try
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    ''' <summary>
    ''' Closes the connection to QuickBooks and exits the application.
    ''' </summary>
    ''' <remarks>Remarks</remarks>
    Public Sub CloseApplication()
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        Try
            ' Disposes the provider but leaves the field set, then ends the message loop. Errors
            ' are logged and do not stop the exit attempt from being reported.
            If GAcctSoftProvider IsNot Nothing Then
                log.Info("Closing Connection to QuickBooks.")
                GAcctSoftProvider.Dispose()
            Else
                log.Info("QuickBooks connection never initialized.")
            End If

            Application.Exit()
        Catch ex As Exception
            log.Error("Error occured in closing application.", ex)
        End Try
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub



    ''' <summary>
    ''' Passes the default payee, accounts and class from the settings to the data mapper, which
    ''' matches imported rows against saved aliases. Errors are only logged, so an import carries on
    ''' without alias matches.
    ''' </summary>
    Public Sub MatchSavedTransactions(ByRef oImportTransactions As CommonTables.BankTransactionsDataTable)

        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            If oImportTransactions IsNot Nothing Or oImportTransactions.Count > 0 Then
                GDataMapper.MatchTransactions(oImportTransactions,
                                               CurrentSettings.DefaultPayee,
                                               CurrentSettings.DefaultAccount,
                                               CurrentSettings.DefaultIncAccount,
                                               CurrentSettings.DefaultClass,
                                               CurrentSettings.ShowClasses)
            End If

        Catch ex As Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

    End Sub

    ''' <summary>
    ''' Gets a list of credit Card Accounts
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetCCAccts() As CommonTables.AccountsDataTable

        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' No handler: a provider error propagates to the caller, as the CCAcctList property relies
        ' on.
        Dim tmpAccounts As AccountsDataTable = GAcctSoftProvider.GetCreditCardAccts()

        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Return tmpAccounts
    End Function


    ''' <summary>
    ''' gets the vendor list
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetVendors() As CommonTables.VendorsDataTable

        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' No handler here either, so a vendor fetch failure reaches the VendorList reader.
        Dim tmpVendors As VendorsDataTable = GAcctSoftProvider.GetVendors()

        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Return tmpVendors
    End Function


    ''' <summary>
    ''' Gets all Accounts
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetAllAccounts() As CommonTables.AccountsDataTable
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim tmpAccounts As CommonTables.AccountsDataTable
        Try
            ' On failure the error is logged and Nothing is returned instead of raising, which
            ' makes the AcctList property retry on its next read.
            tmpAccounts = GAcctSoftProvider.GetAllAccounts()
        Catch ex As Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            tmpAccounts = Nothing
        End Try
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Return tmpAccounts
    End Function

    Public Function LoadPayeesCustomers() As CommonTables.ComboDisplayDataTable
        'Returns List of Vendors, Customer, Employees and Other Names Info
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim tmpPayeeList As New CommonTables.ComboDisplayDataTable
        Try
            ' The online edition supplies the payee list ready made. Otherwise four lists are
            ' merged, with sort orders 1 to 4 for vendors, customers, employees and other names.
            If QBVersion = "QuickBooks Online Edition" Then
                tmpPayeeList = GAcctSoftProvider.GetCheckPayees()
            Else
                AddTable2Combo(tmpPayeeList, VendorList, "Vendors", 1)
                'Need to filter on Sub to get only the top level Customers
                Dim tmpCustomers As New CustomersDataTable
                ' Reading CustomerList may fetch it. Only rows with SubLevel 0 are copied, so jobs
                ' and sub-customers are left out of the payee list.
                For Each customer As CustomersRow In CustomerList
                    If customer.SubLevel = 0 Then
                        tmpCustomers.ImportRow(customer)
                    End If
                Next
                AddTable2Combo(tmpPayeeList, tmpCustomers, "Customers", 2)
                AddTable2Combo(tmpPayeeList, EmployeesList, "Employees", 3)
                AddTable2Combo(tmpPayeeList, OtherNamesList, "Other Names", 4)
            End If
        Catch ex As Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            Throw ex
        End Try
        Return tmpPayeeList

    End Function

    Public Function LoadItems() As CommonTables.ComboDisplayDataTable
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim tmpItemList As CommonTables.ComboDisplayDataTable
        Try
            ' Any failure is logged and rethrown, and the ItemList cache stays Nothing.
            tmpItemList = GAcctSoftProvider.GetItems
        Catch ex As Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            Throw ex
        End Try
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Return tmpItemList
    End Function

    Public Sub GetQBCompanyInfo(ByRef oBusRegInfo As CommonStructs.BusinessRegInfo,
                                ByRef oAddr As Address)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' The provider fills both ByRef arguments. Errors propagate to the caller.
        GAcctSoftProvider.GetCompanyInfo(oBusRegInfo, oAddr)

        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Public Sub GotoFISite()
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            ' Opens the configured financial institution URL with the system's default handler. On
            ' failure the name and URL are shown so the user can open the page by hand.
            System.Diagnostics.Process.Start(AppConfig.GFIConfig.FIURL)
        Catch ex As Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            MessageBox.Show("Unable to open link to " & AppConfig.GFIConfig.FIName & " (" & AppConfig.GFIConfig.FIURL & ")", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub


    ''' <summary>
    ''' With no demo uses left a message is shown and the calling form stays visible. Otherwise the
    ''' count is shown, the calling form is hidden and ShowDemo is set. GDemoImportNbr is reset in
    ''' both cases.
    ''' </summary>
    Public Sub ProcessDemoRequest(ByRef callingForm As Form)
        Dim DemoUsesLeft As Integer
        DemoUsesLeft = _SoftwareKey.DemoUsesLeft(My.Application.Info.ProductName)
        GDemoImportNbr = 0
        If DemoUsesLeft = 0 Then
            MsgBox(My.Resources.NoDemoUsesLeft, MsgBoxStyle.Exclamation, "Error")
        Else
            MsgBox(My.Resources.EnteringDemo & vbCr & vbCr & "You have " & DemoUsesLeft.ToString & " days left.", MsgBoxStyle.Information, "Informational")
            callingForm.Hide()
            ShowDemo = True
        End If

    End Sub

    ''' <summary>
    ''' Checks the keys locally first and then asks the subscription service about this key and
    ''' machine. Only a Valid status saves the key and returns True. The other statuses show a
    ''' message and reach End Function, which returns the Boolean default, False.
    ''' </summary>
    Public Function VerifyKeys(fspid As Integer, businessid As Integer, _
                               iProductName As String, ByVal iProductVersion As String, _
                               ikey1 As String, ikey2 As String, _
                               ikey3 As String, ikey4 As String) As Boolean
        If _SoftwareKey.ValidateKeys(iProductName, _
           ikey1, _
           ikey2, _
           ikey3, _
           ikey4) Then

            Dim keyStatus As RegCommon.wsEVRETIX.SubscriptionStatus

            keyStatus = _SoftwareKey.VerifyKeyAndMachine(fspid, businessid,
                                                                  My.Application.Info.ProductName, _
                                                                  ikey1, _
                                                                  ikey2, _
                                                                  ikey3, _
                                                                  ikey4)
            Select Case keyStatus
                Case RegCommon.wsEVRETIX.SubscriptionStatus.Valid
                    Try
                        ' The key is stored under the application's product name here and under
                        ' iProductName below, so both names hold it.
                        _SoftwareKey.SaveSoftwareKey(My.Application.Info.ProductName, _
                            ikey1, _
                            ikey2, _
                            ikey3, _
                            ikey4)


                        ' The <%AppName%> placeholder in the resource text is replaced with the
                        ' configured service name before display.
                        Dim msg As String = My.Resources.KeyAccepted.Replace("<%AppName%>", AppConfig.GCCImpConfig.ServiceName)
                        MsgBox(msg, MsgBoxStyle.OkOnly, "Informational")
                        _SoftwareKey.SaveSoftwareKey(iProductName, _
                                                   ikey1, _
                                                    ikey2, _
                                                    ikey3, _
                                                    ikey4)
                        Return True
                    Catch ex As Exception
                        log.Error("Error savings software key.", ex)
                        ' A save or message failure is logged and reported, and False is returned
                        ' even though the server accepted the key.
                        MsgBox(My.Resources.ErrorRegisteringApp, MsgBoxStyle.Exclamation, "Error")
                        Return False
                    End Try
                Case RegCommon.wsEVRETIX.SubscriptionStatus.InvalidKeys4Used
                    ' The <%Support%> placeholder is replaced with the configured contact address.
                    Dim msg As String = My.Resources.KeyUsed.Replace("<%Support%>", AppConfig.GCCImpConfig.ContactEmail)
                    MsgBox(msg, MsgBoxStyle.Exclamation, "Error")
                Case Else
                    Dim msg As String = My.Resources.InvalidMachine4Key.Replace("<%Support%>", AppConfig.GCCImpConfig.ContactEmail)
                    MsgBox(msg, MsgBoxStyle.Exclamation, "Error")
            End Select
        Else
            MsgBox(My.Resources.ErrorValidatingKey, MsgBoxStyle.Exclamation, "Error")
            Return False
        End If

    End Function

    Public Sub PurchaseNow()
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            ' The product name is appended as a query parameter to the purchase URL.
            System.Diagnostics.Process.Start(AppConfig.GCCImpConfig.PurchaseURL & "?ProductName=" & Application.ProductName)

        Catch ex As Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            MessageBox.Show("Unable to Display Purchase Now Page. " & vbCr & "Please try again or open your browser and go to the following site:" & vbCr & AppConfig.GCCImpConfig.PurchaseURL)
        End Try
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Public Sub GotoFIPrivacySite()
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            ' Same pattern as GotoFISite but for the privacy page. Failures show only the
            ' institution name.
            System.Diagnostics.Process.Start(AppConfig.GFIConfig.FIPrivacyURL)
        Catch ex As Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            MessageBox.Show("Unable to open link to privacy policy on " & AppConfig.GFIConfig.FIName & "'s web site.", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Public Sub GotoEVRETIXSite()
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            ' Opens the application's base URL. This handler shows a message but writes no log
            ' entry.
            System.Diagnostics.Process.Start(AppConfig.GFIConfig.App_Url_Base)
        Catch ex As Exception
            MessageBox.Show("Unable to open link to " & AppConfig.GFIConfig.App_Url_Base)
        End Try
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub


    Public Sub ShowInformation(subject As String)
        'Used to display information to the user about a topic defined by subject.  This feature was added in version 13
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim url As String = ""
        Try
            ' FSPID must parse as an integer and both IDs are padded to four digits, so 7 becomes
            ' "0007". A parse failure is caught, and the message then shows an empty URL because
            ' url was not yet assigned.
            Dim fspid As Integer = Integer.Parse(AppConfig.GFIConfig.FSPID)
            Dim productname As String = My.Application.Info.ProductName.Replace(" ", "")
            ' The subject text is added to the query as given.
            url = AppConfig.GFIConfig.App_Url_Base & "Help_eZ_Credit_Card_Import.aspx?Subject=" & subject & "&FSPID=" & fspid.ToString("0000") & "&BusinessID=" & GRegConfig.BusinessID.ToString("0000")
            System.Diagnostics.Process.Start(url)
        Catch ex As Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            MessageBox.Show("Unable to open link to help: " & url, "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    Public Sub ImportCCTransactions(ByRef iBankTrans As CommonTables.BankTransactionsRow, VATIncluded As Boolean)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' Writes one imported row to the accounting software, with VATIncluded passed through.
        ' There is no handler, so the caller receives any failure.
        GAcctSoftProvider.InsertCreditCardTransaction(iBankTrans, VATIncluded)
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    ''' <summary>
    ''' Adds a new quickbooks item to the item list
    ''' </summary>
    ''' <param name="iName"></param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Function AddQBItem(iName As String, iType As AcctingBaseClass.AcctSoftCommon.QuickAddTypes) As Boolean
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim tmpret As Boolean = False
        ' Returns whatever the provider's QuickAdd reports. Exceptions are not caught here.
        tmpret = GAcctSoftProvider.QuickAdd(iName, iType)
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Return tmpret
    End Function

    Public Function GetClasses() As CommonTables.ClassesDataTable

        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim tmpClasses As CommonTables.ClassesDataTable
        Try
            ' Class fetch failures are logged and rethrown, leaving the ClassList cache Nothing.
            tmpClasses = GAcctSoftProvider.GetClasses()


        Catch ex As Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            Throw ex
        End Try
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Return tmpClasses
    End Function

    Public Function GetLocations() As CommonTables.ComboDisplayDataTable
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim tmpLocations As CommonTables.ComboDisplayDataTable
        Try
            ' Failures are logged and rethrown.
            tmpLocations = GAcctSoftProvider.GetLocations
        Catch ex As Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            Throw ex
        End Try
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Return tmpLocations

    End Function

    Public Sub CloseAcctSoftware()
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' Setting the field to Nothing makes the next InitializeQB build a new provider instead of
        ' only beginning a session on the old one.
        If GAcctSoftProvider IsNot Nothing Then
            GAcctSoftProvider.Dispose()
            GAcctSoftProvider = Nothing
        End If
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Public Function AddVendor(iVendor As CommonTables.VendorsRow) As Boolean
        'Takes as input the vendor row.  Vendors row is Updated in item table
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim tmpret As Boolean = False

        Try
            ' The vendor is created in the accounting software first. The audit entry and the
            ' payee row follow only when that succeeds, and any failure is rethrown.
            GAcctSoftProvider.AddVendor(iVendor)
            G_AuditLog.Write("",
                        My.User.Name,
                        0,
                        My.Computer.Name,
                        Date.Now,
                        "Add Vendor",
                        iVendor.Name,
                        0, 0, "", "")
            log.Debug("Added Vendor: " & iVendor.Name)

            'update employee and vendor comboboxes.
            PayeeList.AddComboDisplayRow(iVendor.DisplayName, iVendor.FullName, "Vendors", iVendor.SubLevel, 1, "0", "", "", "", "", "")
            tmpret = True
        Catch ex As Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            Throw ex
        End Try
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        Return tmpret
    End Function

    Public Function AddCustomer(iCustomer As CommonTables.CustomersRow) As Boolean
        'Takes as input the customer row.  Customers row is Updated in customer table
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim tmpret As Boolean = False

        Try
            ' Creates the customer first. An exception skips the audit entry and both list
            ' updates.
            GAcctSoftProvider.AddCustomer(iCustomer)

            G_AuditLog.Write("",
                        My.User.Name,
                        0,
                        My.Computer.Name,
                        Date.Now,
                        "Add Customer",
                        iCustomer.Name,
                        0, 0, "", "")
            log.Debug("Added Customer: " & iCustomer.Name)

            'update payee and customer lists.
            PayeeList.AddComboDisplayRow(iCustomer.DisplayName, iCustomer.FullName, "Customers", iCustomer.SubLevel, 2, "0", "", "", "", "", "")
            ' A DataRow belongs to one table, so a new CustomersRow is created and its values
            ' copied with ItemArray before it is added to the cached customer list.
            Dim cust As CustomersRow = CustomerList.NewCustomersRow
            cust.ItemArray = iCustomer.ItemArray
            CustomerList.AddCustomersRow(cust)

            tmpret = True
        Catch ex As Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            Throw ex
        End Try
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        Return tmpret
    End Function

    Public Function GetBills() As CommonTables.BillsDataTable
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim tmpBillsList As CommonTables.BillsDataTable
        tmpBillsList = GAcctSoftProvider.GetBills("", "")
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Return tmpBillsList
    End Function

    Public Function GetCustomersJobs() As CommonTables.CustomersDataTable

        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' Assigning through the property stores the fetched table in _CustomerList before it is
        ' returned.
        CustomerList = GAcctSoftProvider.GetCustomerJobs(True)
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Return CustomerList

    End Function


    ''' <summary>
    ''' Code to load the account names into the account name and replace the account names
    ''' </summary>
    ''' <param name="transactions">CommonTables.BankTransactions</param>
    ''' <remarks></remarks>
    Public Sub ConvertAcctNbr(ByRef transactions As CommonTables.BankTransactionsDataTable)

        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' For each row with an account, LIKE with no wildcard works as an equality test against
        ' AccountNumber. On a hit the text becomes the first matching FullName: "6200" becomes the
        ' full name of the account numbered 6200. Rows that match nothing keep their text, and an
        ' error on one row is logged and the loop continues.
        Dim dv As DataView = New DataView(AcctList)

        For Each tran As CommonTables.BankTransactionsRow In transactions
            Try
                If Not String.IsNullOrEmpty(tran.Account) Then
                    dv.RowFilter = "AccountNumber like '" + FilterSafeString(tran.Account.Trim) + "'"
                    If dv.Count > 0 Then
                        tran.Account = CType(dv.Item(0).Item("FullName"), String)
                    End If
                End If
            Catch ex As Exception
                log.Error("Error Converting Account Number.", ex)
            End Try

        Next

        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Public Sub ConvertQBItem(ByRef transactions As CommonTables.BankTransactionsDataTable)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' The three lookups are tried in tiers from exact to loose, and a tier is accepted only
        ' when exactly one row matches. Text that stays ambiguous or unmatched is left unchanged.
        Dim dvAcctList As DataView = New DataView(AcctList)
        Dim dvClassList As DataView = New DataView(ClassList)
        Dim dvCustomerList As DataView = New DataView(CustomerList)
        For Each tran As CommonTables.BankTransactionsRow In transactions
            Try
                ' Customer text is mapped only when customers are shown. The tiers are exact Name,
                ' then a whole word within FullName, then any substring of FullName. "Smith"
                ' against a single FullName "Jones Smith Remodel" fails the first tier and is
                ' replaced at the second.
                If CurrentSettings.ShowCustomers Then
                    If Not String.IsNullOrEmpty(tran.CustomerJob) Then
                        dvCustomerList.RowFilter = "Name like '" + FilterSafeString(tran.CustomerJob.Trim) + "'"

                        If dvCustomerList.Count = 1 Then
                            tran.CustomerJob = CType(dvCustomerList.Item(0).Item("FullName"), String)
                        Else
                            dvCustomerList.RowFilter = "FullName like '% " + FilterSafeString(tran.CustomerJob.Trim) + " %'"
                            If dvCustomerList.Count = 1 Then
                                tran.CustomerJob = CType(dvCustomerList.Item(0).Item("FullName"), String)
                            Else
                                dvCustomerList.RowFilter = "FullName like '%" + FilterSafeString(tran.CustomerJob.Trim) + "%'"
                                If dvCustomerList.Count = 1 Then
                                    tran.CustomerJob = CType(dvCustomerList.Item(0).Item("FullName"), String)

                                End If
                            End If
                        End If
                    End If
                End If

                ' Class mapping runs only when classes are shown. Unlike the customer tiers, all
                ' three tiers test Name, not FullName.
                If CurrentSettings.ShowClasses Then
                    If Not String.IsNullOrEmpty(tran.TranClass) Then
                        dvClassList.RowFilter = "Name like '" + FilterSafeString(tran.TranClass.Trim) + "'"
                        If dvClassList.Count = 1 Then
                            tran.TranClass = CType(dvClassList.Item(0).Item("FullName"), String)
                        Else
                            dvClassList.RowFilter = "Name like '% " + FilterSafeString(tran.TranClass.Trim) + " %'"
                            If dvClassList.Count = 1 Then
                                tran.TranClass = CType(dvClassList.Item(0).Item("FullName"), String)
                            Else
                                dvClassList.RowFilter = "Name like '%" + FilterSafeString(tran.TranClass.Trim) + "%'"

                                If dvClassList.Count = 1 Then
                                    tran.TranClass = CType(dvClassList.Item(0).Item("FullName"), String)

                                End If
                            End If
                        End If
                    End If
                End If

                ' Account text that already equals exactly one FullName is left alone. Otherwise
                ' the tiers are account number, then a whole word in FullName, then any substring,
                ' each accepted on a single match.
                If Not String.IsNullOrEmpty(tran.Account) Then
                    dvAcctList.RowFilter = "FullName like '" + FilterSafeString(tran.Account.Trim) + "'"

                    If dvAcctList.Count <> 1 Then
                        dvAcctList.RowFilter = "AccountNumber like '" + FilterSafeString(tran.Account.Trim) + "'"
                        If dvAcctList.Count = 1 Then
                            tran.Account = CType(dvAcctList.Item(0).Item("FullName"), String)
                        Else
                            dvAcctList.RowFilter = "FullName like '% " + FilterSafeString(tran.Account.Trim) + " %'"
                            If dvAcctList.Count = 1 Then
                                tran.Account = CType(dvAcctList.Item(0).Item("FullName"), String)
                            Else
                                dvAcctList.RowFilter = "FullName like '%" + FilterSafeString(tran.Account.Trim) + "%'"

                                If dvAcctList.Count = 1 Then
                                    tran.Account = CType(dvAcctList.Item(0).Item("FullName"), String)

                                End If
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                log.Error("Error Converting Account Number.", ex)
            End Try

        Next

        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Public Sub AddAlias(memo As String, payee As String, customer As String, account As String, tranclass As String)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            ' Stores an alias with the "Contains" match type. The row's column order differs from
            ' the parameter order, with account and class before customer. The map is saved and
            ' the import form is told to refresh its aliases, and errors are logged with every
            ' value.
            GDataMapper.DataMap_TB.AddDataMapsRow(memo, payee, account, tranclass, customer, "Contains", "", "", "", "", "")
            GDataMapper.SaveDataMap()
            fmCCImport.AliasesChanged()
        Catch ex As Exception
            log.Error("Error adding alias, memo:" & memo & " payee:" & payee & " customer:" & customer & " account:" & account & " tranclass:" & tranclass, ex)
        End Try
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Looks up the first vendor whose FullName equals payeename and returns its prefill account.
    ''' It returns "" when no vendor matches or the list is Nothing, and ":" when any exception
    ''' occurs, for example a DBNull prefill account failing the cast. Reading VendorList may fetch
    ''' the vendors.
    ''' </summary>
    Public Function GetPrefillAccount(payeename As String) As String
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim account As String
        Try
            If VendorList IsNot Nothing Then
                Dim dvVendor As New DataView(VendorList)
                dvVendor.RowFilter = "FullName like '" + FilterSafeString(payeename) + "'"
                If dvVendor.Count > 0 Then
                    account = CType(dvVendor.Item(0).Item("PrefillAccount"), String)
                    Return account
                Else
                    Return ""
                End If
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ":"
        End Try
    End Function
    ''' <summary>
    ''' Used to open the home page.
    ''' </summary>
    ''' <remarks>Added to version 15</remarks>
    Public Sub ShowHome()
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim url As String = ""
        Try
            Dim fspid As Integer = Integer.Parse(AppConfig.GFIConfig.FSPID)
            Dim productname As String = My.Application.Info.ProductName.Replace(" ", "")
            ' Builds the home page URL from the product name without spaces and the two IDs padded
            ' to four digits, then opens it. Failures show the URL built so far.
            url = AppConfig.GFIConfig.App_Url_Base & "?product=" + productname + "&FSPID=" & fspid.ToString("0000") & "&BusinessID=" & GRegConfig.BusinessID.ToString("0000")
            System.Diagnostics.Process.Start(url)

        Catch ex As Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            MessageBox.Show("Unable to open link to the home page: " & url, "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    ''' <summary>
    ''' Used to display help on the Selected subject. 
    ''' </summary>
    ''' <param name="subject"></param>
    ''' <remarks>Added to version 15</remarks>
    Public Sub ShowHelp(subject As String, helptype As String)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim url As String = ""
        Try
            Dim fspid As Integer = Integer.Parse(AppConfig.GFIConfig.FSPID)
            Dim productname As String = My.Application.Info.ProductName.Replace(" ", "")
            ' Same help URL as ShowInformation, with the help type added as a Type parameter.
            url = AppConfig.GFIConfig.App_Url_Base & "Help_eZ_Credit_Card_Import.aspx?Subject=" & subject & "&FSPID=" & fspid.ToString("0000") & "&BusinessID=" & GRegConfig.BusinessID.ToString("0000") & "&Type=" & helptype
            System.Diagnostics.Process.Start(url)

        Catch ex As Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            MessageBox.Show("Unable to open link to help: " & url, "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    ''' <summary>
    ''' There is no handler here, so a non-numeric FSPID or a URL that Uri rejects throws to the
    ''' caller. The product name has its spaces removed before being used as a path segment.
    ''' </summary>
    Public Function CreateGetStartedURL(subject As String) As Uri
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        'Sets URL to default value.  Parameters passed to the web page will specify the subject in version 14.
        Dim getStartedUrl As String
        Dim fspid As Integer = Integer.Parse(AppConfig.GFIConfig.FSPID)
        Dim productname As String = My.Application.Info.ProductName.Replace(" ", "")

        getStartedUrl = AppConfig.GFIConfig.FI_CS_URL & productname & "/GettingStarted.aspx" & "?Subject=" & subject & "&FSPID=" & fspid.ToString("0000") & "&BusinessID=" & GRegConfig.BusinessID.ToString("0000")

        Return New Uri(getStartedUrl)

    End Function


    ''' <summary>
    ''' Turns off the automatic display for the named subject. Unknown subjects change nothing, but
    ''' the settings are saved in every case.
    ''' </summary>
    Public Sub SetGetStarted(subject As String)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        'Sets documented screens auto show to false.
        Select Case subject
            Case "Aliases"
                My.Settings.DisplayAliasMsg = False
            Case "Import"
                My.Settings.DisplaygsReview = False
            Case "CSV_EXCEL"
                My.Settings.DisplayExcel = False
        End Select
        My.Settings.Save()

        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

    End Sub

    Public Sub SetClassesDisplays()
        'sets display on/off for all screens after classes has been changed.  Added in version 14
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' Each form's default instance refreshes its class columns, so every open screen reflects
        ' the new setting together.
        fmAliases.ShowClasses()
        fmCCImport.ShowClasses()
        fmAddVendorCust.ShowClasses()
        fmSplit.ShowClasses()
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)


    End Sub


    Public Sub SetAccountNbrDisplays()
        'sets display on/off for all screens after account numbers be used option has been changed.  Added in version 15
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' Same fan-out as SetClassesDisplays, for the account number setting.
        fmAliases.ShowAccountNbr()
        fmCCImport.ShowAccountNbr()
        fmAddVendorCust.ShowAccountNbr()
        fmSplit.ShowAccountNbr()
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    Public Sub SetCustomerJobs()

        'sets display on/off for all screens after Job has been changed.  Added in version 15
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' Only the import and alias forms show customers, so only those two are refreshed.
        fmCCImport.ShowCustomers()
        fmAliases.ShowCustomerJobs()
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Public Function ReloadQBData() As Boolean
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)


        ' Clears six caches so the next reads fetch fresh lists through the current provider,
        ' without beginning a new session. Bills, items, locations, employees and other names keep
        ' their cached tables.
        _AcctsList = Nothing
        _CCAcctList = Nothing
        _ClassList = Nothing
        _CustomerList = Nothing
        _PayeeList = Nothing
        _VendorList = Nothing


        ' The forms are told to reset after the caches are cleared, so any reload they trigger
        ' reads fresh data.
        fmAccountSel.ResetQBData()
        fmCCImport.ResetQBData()
        fmAliases.ResetQBData()
        fmSplit.ResetQBData()
        fmPreferences.ResetQBData()
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Function

    ''' <summary>
    ''' Builds one row filter from the enabled match settings and applies it to the
    ''' accounting-software transactions, then sets the row's status from the number of hits. Rows
    ''' already marked Imported keep their status and return False.
    ''' </summary>
    Public Function CheckforQBMatch(ByRef oBankTran As CommonTables.BankTransactionsRow, ByVal iQBAcctTransactions As CommonTables.BankTransactionsDataTable) As Boolean


        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim tmpView As DataView = New DataView(iQBAcctTransactions)
        Dim matchFilter As String = ""
        Dim tmpFound As Boolean = False
        ' MatchRange is text and is converted implicitly here. With "-1" the dates are computed
        ' but never used, because no date filter is added.
        Dim tmpStartDate As Date = oBankTran.TranDate.AddDays(-CurrentSettings.MatchRange)
        Dim tmpEndDate As Date = oBankTran.TranDate.AddDays(CurrentSettings.MatchRange)

        ' The amount is written in the invariant culture so the filter always uses "." as the
        ' decimal separator, whatever the machine's locale.
        matchFilter = "Amount = " & oBankTran.Amount.ToString(Globalization.CultureInfo.InvariantCulture)
        If CurrentSettings.MatchRefNo Then
            If Not String.IsNullOrEmpty(oBankTran.RefNo) Then
                Dim tmpRefNo As String
                tmpRefNo = oBankTran.RefNo.Trim
                ' Leading zeros are dropped and only the last 11 characters are kept.
                ' "000123456789012345" becomes "123456789012345" and then "56789012345". The
                ' untrimmed reference is accepted too.
                tmpRefNo = tmpRefNo.TrimStart("0"c)
                If tmpRefNo.Length > 11 Then
                    tmpRefNo = tmpRefNo.Substring(tmpRefNo.Length - 11, 11)
                End If
                ' Existing transactions with no usable reference (null, empty, "0", DEBIT or
                ' CREDIT) still match, so the reference only narrows the result when both sides
                ' have one.
                matchFilter = matchFilter & " AND (Refno IS NULL OR Refno like '' OR RefNo like '0' OR RefNo like 'DEBIT' or RefNo like 'CREDIT' or RefNo like '" + FilterSafeString(tmpRefNo) + "' or RefNo like '" & FilterSafeString(oBankTran.RefNo.Trim) & "')"
            End If
        End If

        If CurrentSettings.MatchAccount Then
            ' Only the last segment of a colon path is compared. "Expenses:Travel:Air" is matched
            ' as "Air", and text with no colon is compared whole.
            If oBankTran.Account.Contains(":") Then
                Dim tmpWords() As String = oBankTran.Account.Trim.Split(New Char() {":"c})
                matchFilter = matchFilter & " AND (Account like '" + FilterSafeString(tmpWords(tmpWords.Length - 1)) + "')"
            Else
                matchFilter = matchFilter & " AND (Account like '" + FilterSafeString(oBankTran.Account.Trim) + "')"
            End If

        End If
        If CurrentSettings.MatchMemo Then
            matchFilter = matchFilter & " AND (Memo like '" + FilterSafeString(oBankTran.Memo.Trim) + "')"
        End If

        ' The payee is compared only for negative amounts. Credits and payments match without it.
        If CurrentSettings.MatchPayee And CType(oBankTran.Amount, Double) < 0 Then
            matchFilter = matchFilter & " AND (Payee like '" + FilterSafeString(oBankTran.Payee.Trim) + "')"
        End If
        ' "-1" turns date matching off, "0" requires the same date, and any other value N allows
        ' dates from N days before up to, but not including, N days after. With 21 and 10 March,
        ' 17 February to 31 March is searched. The dates are written as the current culture's
        ' short date strings.
        If CurrentSettings.MatchRange = "-1" Then
            ' no date matching
        ElseIf (CType(CurrentSettings.MatchRange, Double)) = 0.0 Then
            'exact same date
            matchFilter = matchFilter & " AND (TranDate = '" + CType(oBankTran.TranDate, String) + "')"
        Else
            matchFilter = matchFilter & " AND (TranDate >= '" + tmpStartDate.ToShortDateString + "' AND TranDate < '" + tmpEndDate.ToShortDateString + "')"
        End If

        tmpView.RowFilter = matchFilter
        ' One hit gives Matched with that transaction's TxnID. Several hits give Multi-Matched,
        ' still returning True and linking the first row. No hit gives Unmatched.
        If tmpView.Count = 1 Then
            If Not (oBankTran.Status = "Imported") Then
                oBankTran.Status = "Matched"
                oBankTran.AcctSoftMatchID = tmpView.Item(0).Item("TxnID")
                oBankTran.AcctSoftID = tmpView.Item(0).Item("TxnID")
                tmpFound = True
            End If
        ElseIf tmpView.Count > 1 Then
            If Not (oBankTran.Status = "Imported") Then
                oBankTran.Status = "Multi-Matched"
                oBankTran.AcctSoftMatchID = tmpView.Item(0).Item("TxnID")
                oBankTran.AcctSoftID = tmpView.Item(0).Item("TxnID")
                tmpFound = True
            End If
        Else
            If Not (oBankTran.Status = "Imported") Then
                oBankTran.Status = "Unmatched"
                tmpFound = False
            End If
        End If

        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Return tmpFound

    End Function

    Public Function GetQBTransactions(iQBAcctName As String, startDate As Date, enddate As Date) As CommonTables.BankTransactionsDataTable
        ' Unlike InitializeBankAcctImport, the dates are passed through without widening by
        ' MatchRange.
        Return GAcctSoftProvider.GetCreditCardTransactions(iQBAcctName, startDate, enddate)
    End Function

    ''' <summary>
    ''' Appends one display row per source row. The display name comes from CreateDisplayName using
    ''' the row's name, level and data type. A row that fails is logged and skipped so the rest
    ''' still load, and a failure outside the loop is rethrown.
    ''' </summary>
    Private Sub AddTable2Combo(ByRef combotable As CommonTables.ComboDisplayDataTable, _
                               ByVal sourceTable As DataTable, datatype As String, sortorder As Integer)
        QBClass.Common.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            ' A DBNull or empty SubLevel counts as 0.
            Dim Sublevel As Integer
            For Each row As DataRow In sourceTable.Rows
                Try
                    Sublevel = 0
                    ' A value of Nothing gives level 1, unlike DBNull or empty, which give 0.
                    If row("SubLevel") Is Nothing Then
                        Sublevel = 1
                    Else
                        If Not IsDBNull(row("SubLevel")) Then
                            If Not String.IsNullOrEmpty(row("SubLevel")) Then
                                Sublevel = CType(row("SubLevel"), Integer)
                            End If
                        End If
                    End If
                    Dim tmpid As String = String.Empty
                    ' The ID is copied only when the source table has an ID column holding a
                    ' value, and otherwise stays empty.
                    If row.Table.Columns.Contains("ID") Then
                        If Not IsDBNull(row("ID")) Then
                            tmpid = CType(row("ID"), String)
                        End If
                    End If
                    Dim displayName As String = AcctSoftBaseClass.CreateDisplayName(CType(row("Name"), String), Sublevel, datatype)
                    combotable.AddComboDisplayRow(
                        displayName,
                        CType(row("FullName"), String),
                        datatype,
                        Sublevel,
                        sortorder,
                        tmpid,
                        "",
                        "",
                        "",
                        "",
                        "")
                Catch ex As Exception
                    QBClass.Common.log.Error("Exception:" & System.Reflection.MethodBase.GetCurrentMethod().Name, ex)

                End Try
            Next
        Catch ex As Exception
            QBClass.Common.log.Debug("DataType: " & datatype, ex)
            Throw ex
        End Try
        QBClass.Common.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    Public Async Function GetSubscriptionStatus(businessId As String, softwarekey As String, productname As String, isDemo As Boolean) As Task(Of JObject)
        Dim licensinginfo As JObject = Nothing
        Using client = New HttpClient()
            Try

                client.BaseAddress = New Uri(AppConfig.GFIConfig.App_Url_Base)
                client.DefaultRequestHeaders.Accept.Clear()
                client.DefaultRequestHeaders.Accept.Add(New MediaTypeWithQualityHeaderValue("application/json"))
                'Verify software key:
                Dim content As Net.Http.StringContent
                Dim body As New JObject
                Dim responseneed As String
                body.Add("SoftwareKey", softwarekey)
                body.Add("BusinessId", businessId)
                body.Add("ProductName", productname)
                body.Add("Version", String.Format("{0}.{1}.{2}.{3}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision))
                If isDemo Then
                    body.Add("isDemo", "true")
                Else
                    body.Add("isDemo", "false")
                End If
                ' The environment follows the same sandbox flag that chooses the online endpoints,
                ' so the service is told which environment the credentials are for.
                If IsQBOSandBox Then
                    body.Add("Environment", "Sandbox")

                Else
                    body.Add("Environment", "Production")
                End If
                content = New Net.Http.StringContent(body.ToString(), Encoding.UTF8, "application/json")



                Dim response As Net.Http.HttpResponseMessage = Await client.PostAsync("api/SubscriptionService/ValidateSoftwareKeyAndId", content)
                If response.Content IsNot Nothing And response.StatusCode = Net.HttpStatusCode.OK Then
                    Dim result As String = Await response.Content.ReadAsStringAsync()
                    responseneed = result
                    licensinginfo = Newtonsoft.Json.Linq.JObject.Parse(responseneed)
                    ' A reply without clientId makes ToString throw. That exception is logged, and
                    ' the parsed object is still returned because licensinginfo was set first.
                    GQBOId = licensinginfo("clientId").ToString
                    GQBOSecret = licensinginfo("clientSecret").ToString
                End If
            Catch ex As Exception
                log.Error("Error getting subscription status.", ex)
            End Try
        End Using
        Return licensinginfo
    End Function


End Module
