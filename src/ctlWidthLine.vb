Imports vb = Microsoft.VisualBasic

Public Class ctlWidthLine

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub ctlWidthLine_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Every resize restores height 16, so only the width can change.
        Height = 16
        lLightLine.Width = Width
        lDarkLine.Width = Width
    End Sub

End Class
