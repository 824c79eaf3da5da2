Public Class AboutBox1
    Inherits System.Windows.Forms.Form

    Friend WithEvents InfoLabel As New Label
    Friend WithEvents OKButton As New Button

    Public Sub New()
        Text = "About " & My.Application.Info.Title
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(360, 170)
        With My.Application.Info
            InfoLabel.Text = .Title & vbCrLf & "Version " & .Version.ToString & vbCrLf & .Copyright & vbCrLf & .CompanyName & vbCrLf & vbCrLf & .Description
        End With
        InfoLabel.SetBounds(12, 12, 336, 114)
        OKButton.Text = "OK"
        OKButton.SetBounds(273, 135, 75, 23)
        AcceptButton = OKButton
        Controls.AddRange(New Control() {InfoLabel, OKButton})
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Close()
    End Sub

End Class
