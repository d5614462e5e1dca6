Imports System.Threading
Imports EVRETIX_Frameworks.CommonClasses

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program behind the licence step against a fresh copy of the QuickBooks stand-in's sample
''' company, in a folder of its own, on a UI thread of its own; answers its message boxes.
''' </summary>
Public Module TestEnv

    Public ReadOnly DataDir As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data")
    Public Folder As String
    Public Messages As New List(Of String)
    ''' <summary>What the next message boxes are answered with.</summary>
    Public Answer As DialogResult = DialogResult.OK

    ''' <summary>A fresh data folder and company; a desktop company configuration saved for ConfigID 1.</summary>
    Public Sub Fresh(Optional version As String = "QuickBooks Pro")
        Folder = Path.Combine(Path.GetTempPath(), "ccimport-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleCompany.xml"), Path.Combine(Folder, "company.xml"))
        Environment.SetEnvironmentVariable("QB_COMPANY_FILE", Path.Combine(Folder, "company.xml"))
        AppSettings.Settings.SharedDataPath = Folder
        AppSettings.Settings.DisplayAcctSelect = False
        AppSettings.Settings.DisplaygsReview = False
        AppSettings.Settings.QBMapping = True
        AppSettings.Settings.ShareQBO = False
        StartUp._MyAppDataPath = Folder
        StartUp.ShowDemo = False
        StartUp.GDemoImportNbr = 0
        Call New AppConfig().GetConfiguration()
        StartUp.GRegConfig = New RegCommon.RegConfiguration.RegistrationConfig With {.BusinessID = 7}
        StartUp.GRegConfig.BusRegInfo.BusinessName = "Sample Company"
        StartUp._SoftwareKey = New RegCommon.SoftwareKeys(Folder, "test", AppConfig.GFIConfig.App_Url_Base)
        CCImportUIProcess.GAcctSoftProvider = Nothing
        Dim companies As New CommonTables.CompanyFilesDataTable
        Dim row = companies.NewCompanyFilesRow
        row.ConfigID = 1 : row.CompanyName = "Sample Company" : row.Description = "Sample Company"
        row.Version = version : row.Year = "2024" : row.Country = "US"
        companies.AddCompanyFilesRow(row)
        Configuration.SaveQBSettings(Folder, companies)
        Messages.Clear()
        Answer = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Starts the program behind the licence step (StartUp.RunProgram) and, once the account
    ''' selection window shows, runs steps inside its message loop; then ends the loop.
    ''' </summary>
    Public Sub RunProgram(steps As Action)
        RunUI(Sub()
                  Dim failure As Exception = Nothing
                  AddHandler App.Forms.fmAccountSel.Shown,
                      Sub()
                          App.Forms.fmAccountSel.BeginInvoke(Sub()
                                                                Try
                                                                    steps()
                                                                Catch ex As Exception
                                                                    failure = ex
                                                                End Try
                                                                Application.ExitThread()
                                                            End Sub)
                      End Sub
                  StartUp.RunProgram()
                  If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
              End Sub)
    End Sub

    ''' <summary>Runs work on a UI thread of its own that answers message boxes, and waits for it.</summary>
    Public Sub RunUI(work As Action)
        Dim failure As Exception = Nothing
        Dim t As New Thread(Sub()
                                Dim answering As New Windows.Forms.Timer With {.Interval = 100}
                                AddHandler answering.Tick, Sub() AnswerMessageBoxes()
                                answering.Start()
                                Try
                                    work()
                                Catch ex As Exception
                                    failure = ex
                                End Try
                                answering.Stop()
                                For Each f In Application.OpenForms.Cast(Of Form).ToList
                                    f.Dispose()
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        If Not t.Join(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("The program did not finish.")
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Records and answers every open message box (Mono's MessageBoxForm).</summary>
    Private Sub AnswerMessageBoxes()
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType.Name = "MessageBoxForm").ToList
            Dim text = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Messages.Add(If(text Is Nothing, f.Text, CStr(text.GetValue(f))))
            ' Mono's OK, Yes and No buttons carry no DialogResult: they are found by their text too.
            Dim buttons = f.Controls.OfType(Of Button)
            Call If(buttons.FirstOrDefault(Function(b) b.DialogResult = Answer OrElse b.Text.Replace("&", "") = Answer.ToString), buttons.First).PerformClick()
        Next
    End Sub

    ''' <summary>Picks a file of tests/data and an account in the account selection window and reviews them.</summary>
    Public Sub Review(file As String, Optional account As String = "Visa Card")
        Dim sel = App.Forms.fmAccountSel
        sel.ucbCCAccts.Value = account
        sel.ImportFileTxt.Text = Path.Combine(DataDir, file)
        sel.ReviewBtn.PerformClick()
    End Sub

    ''' <summary>Acts in the first shown window of type T that match accepts (a modal one blocks the step that opens it).</summary>
    Public Sub WhenShown(Of T As Form)(act As Action(Of T), Optional match As Func(Of T, Boolean) = Nothing)
        Dim done = 0
        Dim timer As Threading.Timer = Nothing
        timer = New Threading.Timer(Sub()
                                        Try
                                            Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible AndAlso x.IsHandleCreated AndAlso (match Is Nothing OrElse match(x)))
                                            If f Is Nothing OrElse Threading.Interlocked.Exchange(done, 1) = 1 Then Return
                                            timer.Dispose()
                                            f.BeginInvoke(Sub() act(f))
                                        Catch ex As InvalidOperationException
                                        End Try
                                    End Sub, Nothing, 100, 100)
    End Sub

End Module
