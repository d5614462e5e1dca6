Namespace EVRETIX_Frameworks.CommonClasses
    ''' <summary>The company files and import settings, kept as XML files in the shared data folder.</summary>
    Public Class Configuration
        Public Const QBSettingsFile As String = "QBSettings.xml", ImportSettingsFile As String = "ImportSettings.xml"

        ''' <summary>The saved company files; an empty table when none are saved.</summary>
        Public Shared Function ReadQBSettings(folder As String) As CommonTables.CompanyFilesDataTable
            Dim t As New CommonTables.CompanyFilesDataTable
            Dim f = Path.Combine(folder, QBSettingsFile)
            If File.Exists(f) Then t.ReadXml(f)
            Return t
        End Function

        Public Shared Sub SaveQBSettings(folder As String, table As CommonTables.CompanyFilesDataTable)
            Save(folder, QBSettingsFile, table)
        End Sub

        ''' <summary>The saved import settings; throws FileNotFoundException when none are saved.</summary>
        Public Shared Function ReadImportSettings(folder As String) As CommonTables.ImportSettingsDataTable
            Dim f = Path.Combine(folder, ImportSettingsFile)
            If Not File.Exists(f) Then Throw New FileNotFoundException("No import settings.", f)
            Dim t As New CommonTables.ImportSettingsDataTable
            t.ReadXml(f)
            Return t
        End Function

        Public Shared Sub SaveImportSettings(folder As String, table As CommonTables.ImportSettingsDataTable)
            Save(folder, ImportSettingsFile, table)
        End Sub

        Friend Shared Sub Save(folder As String, name As String, table As DataTable)
            Directory.CreateDirectory(folder)
            table.WriteXml(Path.Combine(folder, name), XmlWriteMode.IgnoreSchema)
        End Sub
    End Class
End Namespace
