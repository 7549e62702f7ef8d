' Draws a caption followed by a two-tone horizontal line that fills the rest of the control's
' width. Setting Caption, changing the font or resizing reruns ctlSize, which fits the height to
' the label and lays out both lines.
Imports vb = Microsoft.VisualBasic

Public Class ctlLabelLine

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private strText As String = "LabelLine"
    Private Sub ctlSize()
        Height = lblText.Height
        lDarkLine.Top = Height / 2 - lDarkLine.Height / 2
        lLightLine.Top = lDarkLine.Top + 1
        lDarkLine.Left = lblText.Width + 2
        lLightLine.Left = lblText.Width + 2
        lLightLine.Width = Width - lDarkLine.Left
        lDarkLine.Width = Width - lLightLine.Left
    End Sub
    Public Property Caption() As String
        Get
            Caption = strText
        End Get
        Set(ByVal Value As String)
            strText = Value
            lblText.Text = strText
            ctlSize()
        End Set
    End Property

    Private Sub ctlLabelLine_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FontChanged
        ctlSize()
    End Sub

    Private Sub ctlLabelLine_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ctlSize()
    End Sub
End Class
