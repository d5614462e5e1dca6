Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Newtonsoft.Json.Linq
Imports EVRETIX_Frameworks.CommonClasses
Imports RegCommon.wsEVRETIX

Namespace RegCommon
    ''' <summary>
    ''' The software key and the trial, kept as Licence.xml in the program's data folder. A key is
    ''' taken only after the licensing service (at ServiceUrl) answers Valid.
    ''' </summary>
    Public Class SoftwareKeys
        ''' <summary>
        ''' Shared by every instance; DemoUsesLeft counts the trial days against it.
        ''' </summary>
        Public Shared TrialDays As Integer = 30
        Public ReadOnly FileName As String, ProductName As String
        Public Property ServiceUrl As String

        Public Sub New(folder As String, productName As String, serviceUrl As String)
            FileName = Path.Combine(folder, "Licence.xml")
            Me.ProductName = productName
            Me.ServiceUrl = serviceUrl
        End Sub

        ''' <summary>The saved key of ProductName ("" when none), as "k1-k2-k3-k4".</summary>
        Public ReadOnly Property SoftwareKey As String
            Get
                ' Entry adds an empty row for an unknown product, whose SoftwareKey is DBNull and
                ' reads as ""; the new row is not saved here.
                Return Entry(ProductName)("SoftwareKey").ToString
            End Get
        End Property

        ''' <summary>Checks the form only: four parts of 4 to 8 letters or digits.</summary>
        Public Function ValidateKeys(productName As String, key1 As String, key2 As String, key3 As String, key4 As String) As Boolean
            ' Each part must be present and match on its own, so "AB12" passes while "AB1" or
            ' "AB12-" fails.
            Return {key1, key2, key3, key4}.All(Function(k) k IsNot Nothing AndAlso Regex.IsMatch(k, "^[A-Za-z0-9]{4,8}$"))
        End Function

        ''' <summary>Asks the licensing service whether the key may be used by this business on this machine.</summary>
        Public Function VerifyKeyAndMachine(fspid As Integer, businessId As Integer, productName As String,
                                            key1 As String, key2 As String, key3 As String, key4 As String) As SubscriptionStatus
            Try
                Dim body As New JObject From {{"FSPID", fspid}, {"BusinessId", businessId}, {"ProductName", productName},
                    {"SoftwareKey", String.Join("-", key1, key2, key3, key4)}, {"MachineName", Environment.MachineName}}
                Using c As New HttpClient With {.BaseAddress = New Uri(ServiceUrl)}
                    ' Blocks on .Result; a failed request or timeout surfaces as an exception and
                    ' ends in the Catch as ServiceError.
                    Dim r = c.PostAsync("api/SubscriptionService/VerifyKeyAndMachine", New StringContent(body.ToString, Text.Encoding.UTF8, "application/json")).Result
                    ' A body that isn't JSON throws and is caught below; JSON without a Status
                    ' gives ServiceError.
                    Dim s = JObject.Parse(r.Content.ReadAsStringAsync.Result)("Status")
                    If s Is Nothing Then Return SubscriptionStatus.ServiceError
                    ' A Status name the enum lacks makes Enum.Parse throw, which also ends as
                    ' ServiceError.
                    Dim result = CType([Enum].Parse(GetType(SubscriptionStatus), s.ToString), SubscriptionStatus)
                    ' Valid counts only with a success HTTP code: a 500 carrying Valid gives
                    ' ServiceError, while a 400 carrying Expired stays Expired.
                    Return If(r.IsSuccessStatusCode OrElse result <> SubscriptionStatus.Valid, result, SubscriptionStatus.ServiceError)
                End Using
            Catch ex As Exception
                Logger.log.Error("Licensing service not reached.", ex)
                Return SubscriptionStatus.ServiceError
            End Try
        End Function

        Public Sub SaveSoftwareKey(productName As String, key1 As String, key2 As String, key3 As String, key4 As String)
            Entry(productName)("SoftwareKey") = String.Join("-", key1, key2, key3, key4)
            Save()
        End Sub

        ''' <summary>Trial days left for productName, counted from its first run (recorded on the first call).</summary>
        Public Function DemoUsesLeft(productName As String) As Integer
            Dim e = Entry(productName)
            ' A new row has DBNull in FirstRun, so the first call stamps today and saves at once.
            If IsDBNull(e("FirstRun")) Then
                e("FirstRun") = Date.Today
                Save()
            End If
            ' With 30 trial days and a first run 10 days ago this gives 20; after 45 days the Max
            ' keeps it at 0.
            Return Math.Max(0, TrialDays - (Date.Today - CDate(e("FirstRun"))).Days)
        End Function

        ''' <summary>
        ''' Loaded once by Entry and holding every product's row; Save writes the whole table.
        ''' </summary>
        Private _table As LicenceTable

        Private Function Entry(productName As String) As DataRow
            If _table Is Nothing Then
                _table = New LicenceTable
                If File.Exists(FileName) Then _table.ReadXml(FileName)
            End If
            Dim r = _table.FirstOrDefault(Function(x) x("Product").ToString = productName)
            ' Rows.Add with one value fills only the first column, Product; SoftwareKey and
            ' FirstRun stay DBNull until set.
            If r Is Nothing Then r = _table.Rows.Add(productName)
            Return r
        End Function

        Private Sub Save()
            ' Only reached after Entry, so _table is already loaded.
            Configuration.Save(Path.GetDirectoryName(FileName), Path.GetFileName(FileName), _table)
        End Sub

        Private Class LicenceTable
            Inherits TypedTable(Of TypedRow)
            Public Sub New()
                ' Product comes first in this list, which lets Entry add a row from the product
                ' name alone.
                MyBase.New("Licence", "Product,SoftwareKey,FirstRun:T")
            End Sub
        End Class
    End Class
End Namespace
