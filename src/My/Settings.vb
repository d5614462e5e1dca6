Imports System.Configuration

Namespace My

    ''' <summary>
    ''' The user's settings, kept between runs by the .NET settings provider.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits ApplicationSettingsBase

        ''' <summary>
        ''' One instance for the whole program, wrapped by Synchronized so it can be used from
        ''' several threads.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>Where the company configurations, settings and aliases are kept; a folder
        ''' under the user's application data until one is chosen, created when first used.</summary>
        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property SharedDataPath() As String
            Get
                Dim folder As String = CStr(Me("SharedDataPath"))
                ' With nothing chosen, the folder is EVRETIX\<product name>\Data under the user's
                ' application data folder.
                If folder = "" Then folder = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "EVRETIX", My.Application.Info.ProductName, "Data")
                ' Runs on every read and does nothing when the folder exists, so callers get an
                ' existing folder, a chosen one included; it throws if the folder can't be
                ' created.
                IO.Directory.CreateDirectory(folder)
                Return folder
            End Get
            Set(value As String)
                ' Stored as given and kept only when the settings are saved; setting "" brings
                ' back the default folder on the next read.
                Me("SharedDataPath") = value
            End Set
        End Property

        ''' <summary>
        ''' The default text is converted to the property's type, here False.
        ''' </summary>
        <UserScopedSetting(), DefaultSettingValue("False")>
        Public Property ShareQBO() As Boolean
            Get
                Return CBool(Me("ShareQBO"))
            End Get
            Set(value As Boolean)
                Me("ShareQBO") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("True")>
        Public Property QBMapping() As Boolean
            Get
                Return CBool(Me("QBMapping"))
            End Get
            Set(value As Boolean)
                Me("QBMapping") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("True")>
        Public Property DisplayAcctWarn() As Boolean
            Get
                ' The indexer looks the setting up by name, so this text must match the property
                ' name or the lookup throws.
                Return CBool(Me("DisplayAcctWarn"))
            End Get
            Set(value As Boolean)
                Me("DisplayAcctWarn") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("True")>
        Public Property DisplayAliasMsg() As Boolean
            Get
                Return CBool(Me("DisplayAliasMsg"))
            End Get
            Set(value As Boolean)
                Me("DisplayAliasMsg") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("True")>
        Public Property DisplaygsReview() As Boolean
            Get
                Return CBool(Me("DisplaygsReview"))
            End Get
            Set(value As Boolean)
                Me("DisplaygsReview") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("True")>
        Public Property DisplayExcel() As Boolean
            Get
                Return CBool(Me("DisplayExcel"))
            End Get
            Set(value As Boolean)
                Me("DisplayExcel") = value
            End Set
        End Property

        ''' <summary>
        ''' RunProgram shows the account selection page only while this is True.
        ''' </summary>
        <UserScopedSetting(), DefaultSettingValue("True")>
        Public Property DisplayAcctSelect() As Boolean
            Get
                Return CBool(Me("DisplayAcctSelect"))
            End Get
            Set(value As Boolean)
                Me("DisplayAcctSelect") = value
            End Set
        End Property

        ''' <summary>
        ''' The default text converts to a Size of width 900 and height 650.
        ''' </summary>
        <UserScopedSetting(), DefaultSettingValue("900, 650")>
        Public Property fmCCImportsize() As Drawing.Size
            Get
                ' The stored value is boxed, so CType unboxes it back to a Size.
                Return CType(Me("fmCCImportsize"), Drawing.Size)
            End Get
            Set(value As Drawing.Size)
                Me("fmCCImportsize") = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' HideModuleName lets callers write My.Settings without naming this module.
    ''' </summary>
    <HideModuleName()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As MySettings
            Get
                ' The same shared instance as MySettings.Default.
                Return MySettings.Default
            End Get
        End Property
    End Module

End Namespace
