Public Class ImportStatus

    Public Sub New(ByVal attempt As Integer, ByVal imported As Integer, ByVal errors As Integer)
        InitializeComponent()
        AttemptLbl.Text = attempt.ToString
        ImportLbl.Text = imported.ToString
        ErrLbl.Text = errors.ToString
    End Sub

    ' While the import runs the button reads Cancel: the import loop reads DialogResult after each row.
    Private Sub CloseBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseBtn.Click
        If CloseBtn.Text = "Cancel" Then
            DialogResult = DialogResult.Cancel
        Else
            Close()
        End If
    End Sub

End Class
