' Provides a dialog for adding or changing one QuickBooks company file entry: company name,
' description, QuickBooks version, year and country version. The caller fills the fields with
' SetData or blanks them with ClearData, shows the form, and reads the values back through
' GetData. OK closes the dialog only after ValidData passes. The shared error provider marks every
' empty required field, both on OK and as each control loses focus. Choosing "QuickBooks Online
' Edition" blanks and disables the year, and every year check then accepts the empty year.
Imports EVRETIX_Frameworks.CommonClasses
Imports System.ComponentModel

Public Class fmAddModQBFile
    Private _QBSuccessful As Boolean
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeConfig()

    End Sub
    Private Sub InitializeConfig()
        ' The label colours come from integer ARGB values in the configuration, so the alpha
        ' channel sits in the high byte of each value.
        lblQBCompany.ForeColor = System.Drawing.Color.FromArgb(AppConfig.GFIConfig.SectionLblFontColor)
        lblQBCompany.BackColor = System.Drawing.Color.FromArgb(AppConfig.GFIConfig.SectionLblBGColor)
    End Sub
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' DialogResult is set to OK before Close so that the FormClosing handler does not veto the
        ' close. On failure the form stays open, with error icons beside the empty fields.
        If ValidData() Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

            Me.Close()

        Else
            MessageBox.Show("Some required information is missing.  Please complete the form.", "Missing Information")
        End If


        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' If DialogResult is Cancel at this point, FormClosing vetoes the Close, so Hide is the
        ' step that takes the form off screen.
        Me.Hide()
        Me.Close()

        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    Private Sub CB_QBVersion_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_QBVersion.SelectedValueChanged
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        'if QBO then we want the year to be empty so it will be connected to all years

        If CB_QBVersion.Text.Equals("QuickBooks Online Edition") Then
            CB_QBYear.Enabled = False
            ' An empty year is the value the later year checks accept for this edition.
            CB_QBYear.Text = ""
        Else
            CB_QBYear.Enabled = True
        End If


        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Public Sub SetData(ByVal companyname As String, description As String, ByVal filename As String, ByVal version As String, ByVal year As String, ByVal country As String)
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' Values are assigned to Text rather than selected from the lists, so text that is not a
        ' list item still shows.
        TB_description.Text = description
        TB_CompanyName.Text = companyname
        CB_QBVersion.Text = version
        CB_QBYear.Text = year
        cbCountryVersion.Text = country

        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    Public Sub ClearData()
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        TB_description.Text = ""
        TB_CompanyName.Text = ""
        CB_QBVersion.Text = ""
        CB_QBYear.Text = ""
        cbCountryVersion.Text = ""
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    ''' <summary>
    ''' The values are returned through ByRef parameters. Read them only after the dialog returns
    ''' OK, since only then has ValidData passed.
    ''' </summary>
    Public Sub GetData(ByRef companyName As String, ByRef description As String, ByRef fullfilename As String, ByRef version As String, ByRef year As String, ByRef country As String)
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        description = TB_description.Text
        fullfilename = ""
        version = CB_QBVersion.Text
        year = CB_QBYear.Text
        companyName = TB_CompanyName.Text
        country = cbCountryVersion.Text
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Function ValidData() As Boolean
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' All four checks run even after one fails, so every missing field gets its icon in one
        ' pass. Calling SetError with "" clears the icon of a field that is now filled.
        Dim BadData As Boolean = False
        'Do Validation on controls
        If TB_CompanyName.TextLength > 0 Then
            epRequiredData.SetError(TB_CompanyName, "")
        Else
            epRequiredData.SetError(TB_CompanyName, "Company Name Required")
            BadData = True
        End If
        If CB_QBVersion.Text.Length > 0 Then
            epRequiredData.SetError(CB_QBVersion, "")
        Else
            epRequiredData.SetError(CB_QBVersion, "QuickBooks Version Required")
            BadData = True
        End If
        ' Example: version "QuickBooks Online Edition" with year "" passes, while version "Pro"
        ' with year "" fails. Or evaluates both sides, which has no side effects here.
        If CB_QBYear.Text.Length > 0 Or CB_QBVersion.Text.Equals("QuickBooks Online Edition") Then
            epRequiredData.SetError(CB_QBYear, "")
        Else
            epRequiredData.SetError(CB_QBYear, "QuickBooks Year Required")
            BadData = True
        End If
        If cbCountryVersion.Text.Length > 0 Then
            epRequiredData.SetError(cbCountryVersion, "")
        Else
            epRequiredData.SetError(cbCountryVersion, "QuickBooks Country Version Required")
            BadData = True
        End If

        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Return Not BadData
    End Function

    Private Sub fmAddModQBFile_FormClosing(sender As System.Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Setting e.Cancel keeps the form alive whenever DialogResult is Cancel, including when
        ' Close is called from Cancel_Button_Click.
        If Me.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The Validating handlers never set e.Cancel, so focus can still leave an empty field. They
    ''' only refresh that field's error icon, using the same rules as ValidData.
    ''' </summary>
    Private Sub CB_QBVersion_Validating(sender As System.Object, e As CancelEventArgs) Handles CB_QBVersion.Validating
        If CB_QBVersion.Text.Length > 0 Then
            epRequiredData.SetError(CB_QBVersion, "")
        Else
            epRequiredData.SetError(CB_QBVersion, "QuickBooks Version Required")
        End If
    End Sub

    Private Sub CB_QBYear_Validating(sender As System.Object, e As CancelEventArgs) Handles CB_QBYear.Validating
        If CB_QBYear.Text.Length > 0 Or CB_QBVersion.Text.Equals("QuickBooks Online Edition") Then
            epRequiredData.SetError(CB_QBYear, "")
        Else
            epRequiredData.SetError(CB_QBYear, "QuickBooks Year Required")
        End If
    End Sub
    Private Sub cbCountryVersion_Validating(sender As System.Object, e As CancelEventArgs) Handles cbCountryVersion.Validating

        If cbCountryVersion.Text.Length > 0 Then
            epRequiredData.SetError(cbCountryVersion, "")
        Else
            epRequiredData.SetError(cbCountryVersion, "QuickBooks Country Version Required")
        End If

    End Sub

    Private Sub TB_CompanyName_Validating(sender As System.Object, e As CancelEventArgs) Handles TB_CompanyName.Validating
        If TB_CompanyName.TextLength > 0 Then
            epRequiredData.SetError(TB_CompanyName, "")
        Else
            epRequiredData.SetError(TB_CompanyName, "Company Name Required")
        End If
    End Sub

    Private Sub fmAddModQBFile_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Logger.log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' Opens the help topic for this window under the keys "AddQBFile" and "Window".
        CCImportUIProcess.ShowHelp("AddQBFile", "Window")
        Logger.log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

    End Sub

    Private Sub TableLayoutPanel1_Paint(sender As Object, e As PaintEventArgs) Handles TableLayoutPanel1.Paint

    End Sub
End Class
