Imports System.Xml.Serialization

''' <summary>
''' The program's configuration: the service's names and the maker's addresses, read from
''' AppConfig.xml beside the program into the shared GCCImpConfig and GFIConfig.
''' </summary>
Public Class AppConfig

    Public Class CCImpConfig
        Public ServiceName As String = ""
        Public FSPID As String = "0"
        Public PurchaseButton As Boolean
        Public PurchaseURL As String = ""
        Public ContactEmail As String = ""
    End Class

    Public Class FIConfig
        Public FSPID As String = "0"
        Public FI_CS_URL As String = ""
        Public App_Url_Base As String = ""
        Public FIURL As String = ""
        Public FIURLLabel As String = ""
        Public FIName As String = ""
        Public FIPrivacyURL As String = ""
        Public IsUserDataStore As Boolean
        ' Colours are packed ARGB integers, as Color.FromArgb(Integer) reads them.
        Public FormLblBGColor As Integer
        Public FormLblFontColor As Integer
        Public SectionLblBGColor As Integer
        Public SectionLblFontColor As Integer
        ' Where the QuickBooks Online sign-in and API are reached; empty means the vendor's own hosts.
        Public QBOHost As String = ""
    End Class

    Public Shared GCCImpConfig As New CCImpConfig
    Public Shared GFIConfig As New FIConfig

    Public Shared ConfigFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AppConfig.xml")

    Public Sub GetConfiguration()
        Dim doc As New XmlDocument
        doc.Load(ConfigFile)
        GCCImpConfig = New XmlSerializer(GetType(CCImpConfig)).Deserialize(New XmlNodeReader(doc.DocumentElement("CCImpConfig")))
        GFIConfig = New XmlSerializer(GetType(FIConfig)).Deserialize(New XmlNodeReader(doc.DocumentElement("FIConfig")))
    End Sub

End Class
