Imports System.Xml.Serialization
Imports EVRETIX_Frameworks.CommonClasses

Namespace RegCommon
    Public Class RegCommon
        Public Enum ClientStatus
            eNotRegistered
            eRegistered
        End Enum
    End Class

    Namespace wsEVRETIX
        ''' <summary>The licensing service's answers.</summary>
        Public Enum SubscriptionStatus
            ''' <summary>
            ''' Names must match the Status text the licensing service sends, because
            ''' VerifyKeyAndMachine turns it into this enum with Enum.Parse. ServiceError is also
            ''' what it returns when the service can't be reached or its answer can't be read.
            ''' </summary>
            Valid
            InvalidKeys
            InvalidKeys4Used
            InvalidMachine
            Expired
            ServiceError
        End Enum
    End Namespace

    Namespace RegConfiguration
        ''' <summary>The registration, kept as Registration.xml in the program's data folder.</summary>
        Public Class RegistrationConfig
            ''' <summary>
            ''' A constant, so XmlSerializer leaves it out of the saved XML.
            ''' </summary>
            Public Const FileName As String = "Registration.xml"
            ''' <summary>
            ''' These defaults stay when the XML lacks the element, because XmlSerializer builds the
            ''' object first and then sets only the elements it finds.
            ''' </summary>
            Public FIName As String = "", ProductName As String = "", CountryCode As String = "", FSPID As String = "0"
            Public BusinessID As Integer
            Public Addr As New Address
            Public BusRegInfo As CommonStructs.BusinessRegInfo
            Public RegStatus As Global.RegCommon.RegCommon.ClientStatus
            ''' <summary>
            ''' Private, so it is not saved in the XML; Write needs it set through SetPath first,
            ''' which Read does for a loaded registration.
            ''' </summary>
            Private _folder As String

            Public Sub SetPath(folder As String)
                _folder = folder
            End Sub

            Public Sub Write()
                Directory.CreateDirectory(_folder)
                Using w As New StreamWriter(Path.Combine(_folder, FileName))
                    Dim x As New XmlSerializer(GetType(RegistrationConfig))
                    x.Serialize(w, Me)
                End Using
            End Sub

            ''' <summary>The saved registration of folder, or Nothing when there is none.</summary>
            Public Shared Function Read(folder As String) As RegistrationConfig
                Dim f = Path.Combine(folder, FileName)
                ' StartUp.Main takes Nothing as a first run and shows the welcome and registration
                ' pages.
                If Not File.Exists(f) Then Return Nothing
                Using r As New StreamReader(f)
                    Dim c = CType(New XmlSerializer(GetType(RegistrationConfig)).Deserialize(r), RegistrationConfig)
                    c.SetPath(folder)
                    Return c
                End Using
            End Function
        End Class
    End Namespace
End Namespace
