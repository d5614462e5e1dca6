Imports EVRETIX_Frameworks.CommonClasses

''' <summary>The start of the program, behind the licence step.</summary>
Public Class StartTests

    ''' <summary>
    ''' Checks that the account list shows the credit card accounts of the sample company, and that
    ''' the first run creates the configuration's settings row.
    ''' </summary>
    <Fact>
    Public Sub StartReachesAccountSelectionWithTheCompanysCreditCardAccounts()
        TestEnv.Fresh()
        Dim accounts As New List(Of String)
        TestEnv.RunProgram(Sub()
                               For Each r As Infragistics.Win.UltraWinGrid.UltraGridRow In App.Forms.fmAccountSel.ucbCCAccts.Rows
                                   accounts.Add(CStr(r.Cells("FullName").Value))
                               Next
                           End Sub)
        ' The names are sorted because the grid's row order is not part of the check.
        Assert.Equal({"MasterCard", "Visa Card"}, accounts.OrderBy(Function(a) a).ToArray)
        ' The first run made the settings row of the configuration.
        Assert.Equal(1, Configuration.ReadImportSettings(TestEnv.Folder)(0).ConfigID)
    End Sub

    ' On screen: the Browse button and the CSV/Excel format list lie inside their panels.
    <Fact>
    Public Sub FileBrowseAndFormatListLieInsideTheirPanels()
        TestEnv.Fresh()
        ' Bounds and the parent's ClientRectangle are both in the parent's coordinates, so
        ' Contains tests that the control lies fully inside its panel.
        Dim inside = Function(c As Control) c.Parent.ClientRectangle.Contains(c.Bounds)
        Dim browse, format As Boolean
        TestEnv.RunProgram(Sub()
                               browse = inside(App.Forms.fmAccountSel.ImportBrowseBtn)
                               ' The check is queued before ShowDialog so that it runs inside the
                               ' dialog's modal loop once the dialog is up. It then closes the
                               ' dialog so that ShowDialog returns.
                               App.Forms.fmAccountSel.BeginInvoke(Sub()
                                                                      format = inside(App.Forms.GettingStarted_XLS_CVS.ucFileFormat)
                                                                      App.Forms.GettingStarted_XLS_CVS.CloseBtn.PerformClick()
                                                                  End Sub)
                               App.Forms.GettingStarted_XLS_CVS.ShowDialog()
                           End Sub)
        Assert.True(browse AndAlso format)
    End Sub

End Class
