''' <summary>
''' Help > About: the running version and build, shown as modMain stores them.
''' </summary>
Public Class FrmAbout

    Private Sub FrmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = "About " & My.Application.Info.Title
        lblTitle.Text = My.Application.Info.Title & ":"
        lblVersion.Text = "Version " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "  (Build #" & My.Application.Info.Version.Build & ")"
        ' The test label is only shown for a test release.
        lblTestInfo.Text = strTestInfo
        lblTestInfo.Visible = (strTestInfo <> "")
        lblDescription.Text = My.Application.Info.Description
        lblCopyright.Text = My.Application.Info.Copyright
    End Sub

End Class
