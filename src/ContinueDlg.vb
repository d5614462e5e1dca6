''' <summary>Asks whether to continue, with a check box such as "Don't show this warning again."</summary>
Public Class ContinueDlg

    Public Sub SetText(ByVal message As String, ByVal checkBoxText As String)
        lblMessage.Text = message
        CheckBox.Text = checkBoxText
    End Sub

End Class
