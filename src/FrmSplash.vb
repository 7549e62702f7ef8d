''' <summary>
''' Shown by modMain while the program starts; the texts are filled when it is shown, after
''' modMain has set strTestInfo.
''' </summary>
Public Class FrmSplash

    Private Sub FrmSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblTitle.Text = My.Application.Info.Title
        lblVersion.Text = "Version " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "  (Build #" & My.Application.Info.Version.Build & ")"
        lblTestInfo.Text = strTestInfo
    End Sub

End Class
