' Shows a dialog for choosing a CSV or Excel mapping format file. On construction it builds an
' ordered list of folders, loads the format files found there, and binds them, sorted by
' description, to the ucFileFormat combo. SelectedFormat returns the chosen file's path, or the
' standard format path when nothing is chosen. The Close button ends the dialog with OK, so the
' caller can still read SelectedFormat afterwards.
Imports BankAccount
Imports EVRETIX_Frameworks.CommonClasses

Public Class GettingStarted_XLS_CVS
#Region "Public Properties"
    Public ReadOnly Property SelectedFormat As String
        Get
            ' An empty combo text means no choice was made, so the standard format path is
            ' returned instead.
            If String.IsNullOrEmpty(ucFileFormat.Text) Then
                Return _DefaultFormat
            End If

            Return ucFileFormat.Value.ToString
        End Get
    End Property
#End Region

    Private _fileFormats As TranMappings.ExcelCSVMappingFilesDataTable

    Private _DefaultFormat As String

#Region "Constructors"
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeConfig()
    End Sub
#End Region

#Region "Methods"
    Private Sub InitializeConfig()
        Logger.log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod().Name)
        'Set appropriate title for this window


        Dim config As AppConfig = New AppConfig

        Me.Text = "EVRETIX - " & AppConfig.GCCImpConfig.ServiceName & " v" & My.Application.Info.Version.Major.ToString() & "." & My.Application.Info.Version.Minor.ToString()


        FormLbl.BackColor = System.Drawing.Color.FromArgb(AppConfig.GFIConfig.FormLblBGColor)
        FormLbl.ForeColor = System.Drawing.Color.FromArgb(AppConfig.GFIConfig.FormLblFontColor)


        Try

            Dim datRootPath = System.IO.Directory.GetParent(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData).ToString() & "\"
            Dim searchfpaths As List(Of String) = New List(Of String)

            ' The per-user folder is added only when the config asks for it, and it goes ahead of
            ' the shared folders in the search order.
            If (AppConfig.GFIConfig.IsUserDataStore) Then
                searchfpaths.Add(System.IO.Directory.GetParent(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData).ToString())
            End If

            searchfpaths.Add(datRootPath)
            searchfpaths.Add(My.Settings.SharedDataPath)


            Me._DefaultFormat = datRootPath & "formats\_EVRETIX-Standard_Format_N.evretix"

            Me._fileFormats = BankAcctCommon.GetCSVExcelFormats(searchfpaths.ToArray, "*")
        Catch ex As Exception
            ' On any failure the list falls back to a single standard format row, so the combo is
            ' never empty.
            Me._fileFormats = New TranMappings.ExcelCSVMappingFilesDataTable
            Me._fileFormats.AddExcelCSVMappingFilesRow("EVRETIX-Standard Format", Me._DefaultFormat)
            Logger.log.Error("Error getting the different file CSV,Excel formats.", ex)
        End Try

        Dim formatView As DataView = New DataView(_fileFormats)
        formatView.Sort = "Description"

        Me.ucFileFormat.DataSource = formatView
        Me.ucFileFormat.ValueMember = "FileName"
        ' Hiding the path column leaves only the descriptions visible to the user.
        Me.ucFileFormat.DisplayLayout.Bands(0).Columns("FileName").Hidden = True

        Logger.log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod().Name)
    End Sub

    Private Sub CloseForm()
        Logger.log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod().Name)
        ' Ending the dialog by its result hides it and keeps the form alive so the caller can still
        ' read SelectedFormat; a bare Hide leaves the other windows disabled under Mono.
        Me.DialogResult = DialogResult.OK
        Logger.log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod().Name)
    End Sub

#End Region

#Region "Control Events"
    Private Sub CloseBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseBtn.Click
        Logger.log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod().Name)
        CloseForm()
        Logger.log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod().Name)
    End Sub

#End Region


End Class
