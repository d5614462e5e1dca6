Imports EVRETIX_Frameworks.CommonClasses

Public Class fmcompanyselect

    Public Sub New(ByVal tb_datamaps As EVRETIX.DataMap.DataMap.DMGroupsDataTable)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeConfig(tb_datamaps)
    End Sub

    Private Sub InitializeConfig(ByVal tb_datamaps As EVRETIX.DataMap.DataMap.DMGroupsDataTable)
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        lblPnl.ForeColor = Color.FromArgb(AppConfig.GFIConfig.SectionLblFontColor)
        lblPnl.BackColor = Color.FromArgb(AppConfig.GFIConfig.SectionLblBGColor)

        ' bind data to company combo box
        Dim dvTmp As New DataView(tb_datamaps)
        ' Only active configurations can be picked.
        dvTmp.RowFilter = "Active = True"
        cbCompanyFile.DataSource = dvTmp
        cbCompanyFile.DisplayMember = "DisplayName"
        cbCompanyFile.ValueMember = "GroupID"
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' SelectedValue is Nothing when no active configuration exists or no item is selected.
        If cbCompanyFile.SelectedValue Is Nothing Then
            MsgBox("Please select a company file.", MsgBoxStyle.Exclamation, "Missing Required Information")
        Else
            ' set the selected config group id
            StartUp.GConfigFileID = CInt(cbCompanyFile.SelectedValue)

            ' load the company file info
            StartUp.GDataMapper.ReadDataMapFile(CStr(StartUp.GConfigFileID))

            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        If MessageBox.Show("You must select a company file configuration to proeceed.  Do you want to exit the application?", "Missing Required Information", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' exit application
            Me.DialogResult = DialogResult.Cancel
            ' -1 marks that no company was chosen.
            StartUp.GConfigFileID = -1
            Me.Close()
        Else
            ' Cancel_Button has no DialogResult of its own (a modal form closes as soon as one is set),
            ' so the dialog stays open and a company can still be picked.
            Me.Visible = True
        End If

    End Sub

    Private Sub fmcompanyselect_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        CCImportUIProcess.ShowHelp("CompanySelect", "Window")
        ' Cancelling the event suppresses the default help mode, in which the cursor changes and
        ' the next click raises HelpRequested.
        e.Cancel = True
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

End Class
