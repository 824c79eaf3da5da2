'Form that shows the Set File Message.  Displays helpful message.
Public Class msgForm

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Caller's ShowDialog returns OK; Enter also triggers this through AcceptButton.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
