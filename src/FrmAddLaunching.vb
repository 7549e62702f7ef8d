' Collects a program path, arguments, an enabled state and a window state, then either appends a
' new entry through wndMain.INSTANCE_LAUNCHING_Add or rewrites one row of wndMain.lstvLaunching.
' The shared field intSelectedIndex picks the mode: -1 means add, and any other value names the
' row to edit. Load, bAdd_Click and bNew_Click all switch the labels and buttons from that field.
' bAdd_Click validates the path, calls wndAdd, saves the close-window choice, may start the
' engine, and then closes or resets to add mode. The browse buttons fill the text boxes and save
' the last folder used in oXML settings.
Imports System.IO

Public Class FrmAddLaunching
    ''' <summary>
    ''' Must be set before the form loads for the edit labels to appear, because Load reads it once.
    ''' </summary>
    Public intSelectedIndex As Integer = -1

    ''' <summary>
    ''' The radio buttons map to "Enabled" or "Disabled", and to an empty string if neither is
    ''' checked. The row columns are 0 file name, 1 state, 2 full path, 3 arguments and 4 window
    ''' state.
    ''' </summary>
    Public Function wndAdd() As Boolean
        Dim strEnabled As String = ""
        If rbEnabled.Checked Then strEnabled = "Enabled"
        If rbDisabled.Checked Then strEnabled = "Disabled"

        If intSelectedIndex = -1 Then
            wndMain.INSTANCE_LAUNCHING_Add(txtName.Text, txtArguments.Text, strEnabled, _
                                    cbWindowState.Text)
        Else
            With wndMain.lstvLaunching.Items(intSelectedIndex)
                ' Only the last path part is shown, so "C:\Tools\app.exe" displays "app.exe". The
                ' full path goes to column 2, which the duplicate check in bAdd_Click searches.
                .Text = Path.GetFileName(txtName.Text)
                .SubItems(1).Text = strEnabled
                .SubItems(2).Text = txtName.Text
                .SubItems(3).Text = txtArguments.Text
                .SubItems(4).Text = cbWindowState.Text
            End With
            ' Called after the cells change, so grouping uses the new values.
            wndMain.wndSortIntoGroups()
            wndAdd = True
        End If
    End Function

    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        Close()
    End Sub

    Private Sub txtName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.GotFocus
        txtName.SelectAll()
    End Sub

    Private Sub bAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAdd.Click
        Dim strEnabled As String = ""
        Dim strText As String
        ' Rejects an empty path, a path File_Exists reports as missing, and any path containing
        ' this application's assembly name ignoring case. InStr matches anywhere, so a folder with
        ' that name also fails. Or does not short-circuit, so File_Exists runs even on empty text.
        If txtName.Text = "" Or File_Exists(txtName.Text) = False Or InStr(txtName.Text.ToLower, My.Application.Info.AssemblyName.ToLower) <> 0 Then
            strText = "You have not entered a valid program." & vbCrLf & vbCrLf
            strText &= "This function will not continue." & vbCrLf
            wndMain.wndMessage(strText, "Add Program Error")
            txtName.Focus()
            Exit Sub
        End If
        ' An edit is checked only when it changes the path, so an edit may keep its own path.
        If ListView_FindItem(wndMain.lstvLaunching, txtName.Text, 2, False, False, False) = True And (intSelectedIndex = -1 OrElse txtName.Text <> wndMain.lstvLaunching.Items(intSelectedIndex).SubItems(2).Text) Then
            strText = "The process you have entered is already available in the list." & vbCrLf & vbCrLf
            strText &= "This function will not continue." & vbCrLf
            wndMain.wndMessage(strText, "Add Program Error")
            txtName.Focus()
            Exit Sub
        End If

        If rbEnabled.Checked Then strEnabled = "Enabled"
        If rbDisabled.Checked Then strEnabled = "Disabled"

        ' wndAdd reads the radio buttons and text boxes itself.
        Call wndAdd()

        ' CInt(True) is -1 in VB, so the stored value is "-1" or "0", and Load converts it back to
        ' a Boolean.
        oXML.Write("AddLaunchingProgram", "CloseWindow", CInt(chkClose.Checked).ToString)

        If chkStartEngine.Checked = True Then
            ' Each setting string is converted to a Boolean, and the first true one wins. If all
            ' three read false, the engine starts Normal.
            If oXML.Read("Engine", "StartNormally", "1") Then
                wndMain.INSTANCE_LAUNCHING_ENGINE_Start(FrmMain.ENGINE_HowToStart.Normal, True)
            ElseIf oXML.Read("Engine", "StartMinimized", "0") Then
                wndMain.INSTANCE_LAUNCHING_ENGINE_Start(FrmMain.ENGINE_HowToStart.Minimize, True)
            ElseIf oXML.Read("Engine", "StartInSystemTray", "0") Then
                wndMain.INSTANCE_LAUNCHING_ENGINE_Start(FrmMain.ENGINE_HowToStart.SystemTray, True)
            Else
                wndMain.INSTANCE_LAUNCHING_ENGINE_Start(FrmMain.ENGINE_HowToStart.Normal, True)
            End If
        End If

        ' Staying open resets to add mode, so the next press adds a new entry rather than
        ' overwriting the row just edited.
        If chkClose.Checked = True Then
            Close()
            Exit Sub
        Else
            bAdd.Text = "&Add"
            intSelectedIndex = -1
            txtName.Text = ""
            txtArguments.Text = ""
            bNew.Visible = False
            chkClose.Visible = True
            lblBottom.Text = "Press 'Add' to finish."
            Text = "Add Program"
            lblTitle.Text = "Add Program:"
            txtName.Focus()
        End If
    End Sub

    Private Sub FrmAddProgram_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AcceptButton = bAdd
        CancelButton = bClose

        ' Only add mode preselects the first window state. Edit mode keeps whatever cbWindowState
        ' already holds.
        If intSelectedIndex > -1 Then
            bNew.Visible = True
            chkClose.Visible = False
            lblBottom.Text = "Press 'Edit' to finish."
            Text = "Edit Program"
            lblTitle.Text = "Edit Program:"
        Else
            bNew.Visible = False
            chkClose.Visible = True
            lblBottom.Text = "Press 'Add' to finish."
            Text = "Add Program"
            lblTitle.Text = "Add Program:"
            cbWindowState.SelectedIndex = 0
        End If
        ' The default "0" leaves the box unchecked until a choice has been saved.
        chkClose.Checked = oXML.Read("AddLaunchingProgram", "CloseWindow", "0")
    End Sub

    Private Sub bFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFind.Click
        Dim oFind As New OpenFileDialog()
        Dim strFile As String = ""
        ' Starts in the last folder saved, or the Start Menu the first time.
        Dim strPath As String = oXML.Read("Settings", "ApplicationPath", Environment.GetFolderPath(Environment.SpecialFolder.StartMenu))
        Dim oResult As DialogResult

        With oFind
            .Title = "Find Program..."
            .InitialDirectory = strPath
            .FileName = ""
            .Filter = "Programs|*.exe"
            .FilterIndex = 0
            .Multiselect = False
            oResult = .ShowDialog()

            ' Cancel skips saving the folder and leaves txtName unchanged.
            If oResult = DialogResult.Cancel Then GoTo Exit_Sub
            If .FileName <> "" Then strFile = .FileName
            ' Remembers the chosen file's folder for the next browse.
            oXML.Write("Settings", "ApplicationPath", File_GetPath(strFile))

            txtName.Text = strFile
Exit_Sub:
        End With
    End Sub

    Private Sub bFindProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFindProgram.Click
        Dim oFind As New FrmFindProgram()
        oFind.oView = FrmFindProgram.View.All
        oFind.ShowDialog()
        ' Cancel leaves the typed path unchanged.
        If oFind.ProcessName <> "" Then txtName.Text = oFind.Path
        ' The dialog was shown modally, so it is disposed here explicitly.
        oFind.Dispose()
        oFind = Nothing
    End Sub

    Private Sub bBrowseArguments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBrowseArguments.Click
        Dim strFile As String = ""
        Dim strPath As String = ""
        Dim oResult As Integer
        Dim oFind As New OpenFileDialog()
        Try
            strPath = oXML.Read("Settings", "ArgumentsPath", Environment.GetFolderPath(Environment.SpecialFolder.Personal))

            With oFind
                .Title = "Find File..."
                .InitialDirectory = strPath
                .FileName = ""
                .Filter = "All Files|*.*"
                .FilterIndex = 0
                .Multiselect = False
                oResult = .ShowDialog()

                ' 2 is the value of DialogResult.Cancel, so cancelling leaves the arguments and
                ' the saved folder unchanged.
                If oResult = 2 Then GoTo Exit_Sub
                If .FileName <> "" Then strFile = .FileName
                oXML.Write("Settings", "ArgumentsPath", File_GetPath(strFile))

                txtArguments.Text = strFile
Exit_Sub:
            End With
        Catch ex As Exception
            ' Any exception from reading the setting or showing the dialog ends here, and
            ' txtArguments stays as it was.
            Dim strText As String
            strText = "An error occured while while trying to open." & vbCrLf & vbCrLf
            strText &= "This function will not continue." & vbCrLf
            wndMain.wndMessage(strText, "Open Error")
        End Try
    End Sub

    ''' <summary>
    ''' Repeats the reset that bAdd_Click does when the form stays open. The radio buttons and
    ''' window state keep their last values.
    ''' </summary>
    Private Sub bNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNew.Click
        bAdd.Text = "&Add"
        intSelectedIndex = -1
        txtName.Text = ""
        txtArguments.Text = ""
        bNew.Visible = False
        chkClose.Visible = True
        lblBottom.Text = "Press 'Add' to finish."
        Text = "Add Program"
        lblTitle.Text = "Add Program:"
        txtName.Focus()
    End Sub
End Class
