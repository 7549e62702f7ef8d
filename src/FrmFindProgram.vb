''' <summary>
''' Lists the running programs for the Find buttons of the Add dialogs. After ShowDialog,
''' ProcessName and Path hold the chosen program, or empty strings when nothing was chosen.
''' </summary>
Public Class FrmFindProgram

    Public Enum View
        All
    End Enum

    Public oView As View = View.All
    Public ProcessName As String = ""
    Public Path As String = ""

    Private Sub FrmFindProgram_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim strName As String
        Dim strPath As String

        For Each p As Process In Process.GetProcesses
            strName = ""
            strPath = ""
            ' Some processes refuse their module to this program, so such a row has no path; one
            ' that ends while the list is read has no name either, and is left out.
            Try
                strName = p.ProcessName
                strName = p.MainModule.ModuleName
                strPath = p.MainModule.FileName
            Catch ex As Exception
            End Try

            If strName <> "" Then lstvPrograms.Items.Add(strName).SubItems.Add(strPath)
        Next
    End Sub

    Private Sub bOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bOK.Click, lstvPrograms.DoubleClick
        If lstvPrograms.SelectedItems.Count = 0 Then Exit Sub

        ProcessName = lstvPrograms.SelectedItems(0).Text
        Path = lstvPrograms.SelectedItems(0).SubItems(1).Text
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
