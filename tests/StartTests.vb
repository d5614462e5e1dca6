Imports EVRETIX_Frameworks.CommonClasses

''' <summary>The start of the program, behind the licence step.</summary>
Public Class StartTests

    <Fact>
    Public Sub StartReachesAccountSelectionWithTheCompanysCreditCardAccounts()
        TestEnv.Fresh()
        Dim accounts As New List(Of String)
        TestEnv.RunProgram(Sub()
                               For Each r As Infragistics.Win.UltraWinGrid.UltraGridRow In App.Forms.fmAccountSel.ucbCCAccts.Rows
                                   accounts.Add(CStr(r.Cells("FullName").Value))
                               Next
                           End Sub)
        Assert.Equal({"MasterCard", "Visa Card"}, accounts.OrderBy(Function(a) a).ToArray)
        ' The first run made the settings row of the configuration.
        Assert.Equal(1, Configuration.ReadImportSettings(TestEnv.Folder)(0).ConfigID)
    End Sub

End Class
