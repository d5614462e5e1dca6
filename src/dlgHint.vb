Public Class dlgHint

#Region "Public Mehtods"
    Public Sub SetText(ByVal title As String, ByVal message As String)
        Me.Text = title
        lblInformation.Text = message
    End Sub

#End Region

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Ending the dialog by its result hides it, so the caller can still read DontShowAgain after
        ' it returns; a bare Hide leaves the other windows disabled under Mono.
        Me.DialogResult = DialogResult.OK
    End Sub

    Public Function DontShowAgain() As Boolean
        Return cbxHide.Checked()
    End Function

End Class
