Imports System.Threading
Imports System.Diagnostics

Public Class clsProcessesAllowed
#Region "Declarations"
#Region "Variables"
    Private strName As String
    ''' <summary>
    ''' The thread is created with the object, so Start can run only once per instance; a second
    ''' call makes Thread.Start throw.
    ''' </summary>
    Private oThread As New Thread(AddressOf Watch)
    ''' <summary>
    ''' Holds Now.ToString from the most recent kill, and stays blank until Watch closes a process.
    ''' </summary>
    Private strLastBlocked As String = ""
    ''' <summary>
    ''' Highest number of matching processes allowed to run; a scan that finds more closes the
    ''' newest one.
    ''' </summary>
    Private intAllowed As Integer
#End Region
#End Region

#Region "Properties"
    Property Allowed() As Integer
        Set(ByVal value As Integer)
            intAllowed = value
        End Set
        Get
            Return intAllowed
        End Get
    End Property
    ReadOnly Property LastBlocked() As String
        Get
            Return strLastBlocked.Trim
        End Get
    End Property
    Property ProcessName() As String
        Set(ByVal value As String)
            strName = value.Trim
        End Set
        Get
            Return strName.Trim
        End Get
    End Property
#End Region

#Region "Instance Methods"
    Public Sub Start()
        oThread.Start()
        ' IsBackground is set after Start, so this thread does not keep the application alive once
        ' its foreground threads end.
        oThread.IsBackground = True
    End Sub

    Public Sub Abort()
        ' Abort raises ThreadAbortException inside Watch, and the runtime raises it again after
        ' any Catch that takes it, so the loop ends there.
        oThread.Abort()
    End Sub

    ''' <summary>
    ''' Each pass waits a second, records the ID and start time of every matching process, and when
    ''' there are more than Allowed closes the one that started last. At most one process is closed
    ''' per pass, so with Allowed 1 and three instances it takes two passes to leave one.
    ''' </summary>
    Private Sub Watch()
        Dim arProcessesFound As New ArrayList

        Do
#If Not CONFIG = "Debug" Then
            ' Outside Debug, an error anywhere in a pass clears the list and the next pass starts
            ' over; in Debug the Try blocks are left out, so an exception ends the thread.
            Try
#End If
            Wait(1)

            Dim strPath As String
            Dim oProcessModule As ProcessModule
            Dim workingProcess() As Process = Process.GetProcesses
            Dim strFilename As String
            Dim oProcessesFound As clsProcessesFound

            For Each myProcess As Process In workingProcess
                ' A process that ends while the list is read, or whose module or start time can't be
                ' read, is left out, and the scan goes on with the others.
#If Not CONFIG = "Debug" Then
                Try
#End If
                    ' When File_Extension gives a blank result, ProcessName is compared with
                    ' Process.ProcessName directly; otherwise the main module name must match as
                    ' well.
                    If File_Extension(ProcessName).Trim = "" Then
                        If myProcess.ProcessName.ToLower = ProcessName.ToLower Then
                            Application.DoEvents()

                            oProcessesFound = New clsProcessesFound
                            oProcessesFound.ID = myProcess.Id.ToString
                            ' The "o" format keeps fractions of a second, so CDate can still order
                            ' instances started within the same second.
                            oProcessesFound.Time = myProcess.StartTime.ToString("o")
                            arProcessesFound.Add(oProcessesFound)
                        End If
                    Else
                        ' A prefix test runs before MainModule is read: for "notepad.exe", a
                        ' process named "notepad" takes the first 7 characters, "notepad", and
                        ' passes. A process named "note" would also pass, which is why ModuleName
                        ' is then compared in full.
                        If myProcess.ProcessName.ToLower = Microsoft.VisualBasic.Left(ProcessName.ToLower, myProcess.ProcessName.Length) Then
                            Application.DoEvents()

                            oProcessModule = myProcess.MainModule
                            strFilename = oProcessModule.FileName
                            strPath = oProcessModule.ModuleName

                            If strPath.ToLower = ProcessName.ToLower Then
                                oProcessesFound = New clsProcessesFound
                                oProcessesFound.ID = myProcess.Id.ToString
                                oProcessesFound.Time = myProcess.StartTime.ToString("o")
                                arProcessesFound.Add(oProcessesFound)
                            End If
                        End If
                    End If
#If Not CONFIG = "Debug" Then
                Catch exProcess As Exception
                End Try
#End If
                myProcess.Dispose()
            Next

            If arProcessesFound.Count > Allowed Then
                Dim strNewestID As String = ""
                Dim strNewestTime As String = ""
                Dim strOlderID As String = ""
                Dim intCounter As Integer
                Dim strCurTime As String

                ' The entry with the latest start time wins, and on a tie the first one scanned
                ' stays. For A 10:00, B 10:05, C 10:02, B is newest and strOlderID ends as A;
                ' strOlderID stays blank when the first entry is already the newest.
                For intCounter = 0 To arProcessesFound.Count - 1
                    strCurTime = CType(arProcessesFound.Item(intCounter), clsProcessesFound).Time

                    If strNewestTime = "" Then
                        strNewestID = CType(arProcessesFound.Item(intCounter), clsProcessesFound).ID
                        strNewestTime = CType(arProcessesFound.Item(intCounter), clsProcessesFound).Time
                    ElseIf CDate(strCurTime) > CDate(strNewestTime) Then
                        strOlderID = strNewestID
                        strNewestID = CType(arProcessesFound.Item(intCounter), clsProcessesFound).ID
                        strNewestTime = CType(arProcessesFound.Item(intCounter), clsProcessesFound).Time
                    End If
                Next

                ' Processes are listed again and the target is found by its saved ID, using the
                ' same name tests as the scan.
                workingProcess = Process.GetProcesses
                For Each myProcess As Process In workingProcess

                    If File_Extension(ProcessName).Trim = "" Then
                        If myProcess.ProcessName.ToLower = ProcessName.ToLower Then
                            If myProcess.Id.ToString = strNewestID Then
                                Application.DoEvents()

                                ' CloseMainWindow asks the window to close before Kill ends the
                                ' process; WaitForExit blocks until it is gone, so the next scan
                                ' does not count it.
                                myProcess.CloseMainWindow()
                                myProcess.Kill()
                                myProcess.WaitForExit()

                                strLastBlocked = Now.ToString
                                ' BeginInvoke runs Closed and history_Add on the thread that owns
                                ' wndMain, since its controls and tray icon must not be touched
                                ' from this worker thread.
                                wndMain.BeginInvoke(New MethodInvoker(AddressOf Closed))

                                wndMain.BeginInvoke(New Action(Of String)(AddressOf wndMain.history_Add), ProcessName & " was successfully blocked from loading a new instance.")
                            End If
                        End If
                    Else
                        If myProcess.ProcessName.ToLower = Microsoft.VisualBasic.Left(ProcessName.ToLower, myProcess.ProcessName.Length) Then
                            If myProcess.Id.ToString = strNewestID Then
                                Application.DoEvents()

                                oProcessModule = myProcess.MainModule
                                strFilename = oProcessModule.FileName
                                strPath = oProcessModule.ModuleName

                                If strPath.ToLower = ProcessName.ToLower Then
                                    If myProcess.Id.ToString = strNewestID Then
                                        myProcess.CloseMainWindow()
                                        myProcess.Kill()
                                        myProcess.WaitForExit()

                                        strLastBlocked = Now.ToString
                                        wndMain.BeginInvoke(New MethodInvoker(AddressOf Closed))

                                        wndMain.BeginInvoke(New Action(Of String)(AddressOf wndMain.history_Add), ProcessName & " was successfully blocked from loading a new instance.")
                                    End If
                                End If
                            End If
                        End If
                    End If
                    myProcess.Dispose()
                Next

                ' With ActivateNewerInstance on and an older entry recorded, AppActivate focuses
                ' that process; when Allowed is 0 this step is skipped.
                If CBool(oXML.Read("Settings", "ActivateNewerInstance", "0")) Then
                    If Not (strOlderID = "") Then
                        If Allowed > 0 Then
                            AppActivate(CInt(strOlderID))
                        End If
                    End If
                End If
            Else
                arProcessesFound.Clear()
            End If

            ' The list is cleared on every path, so each pass counts only what it finds itself.
            arProcessesFound.Clear()
#If Not CONFIG = "Debug" Then
            Catch exp As Exception
                arProcessesFound.Clear()
            End Try
#End If
        Loop Until oThread.ThreadState = System.Threading.ThreadState.Aborted
    End Sub

    ''' <summary>
    ''' Runs on the UI thread through BeginInvoke. It shows the balloon only when the menu item is
    ''' checked and ShowSystemTrayWarning, which defaults to "1", is true.
    ''' </summary>
    Public Sub Closed()
        If wndMain.mnuShowInstanceClosedConfirmation.Checked Then
            If CBool(oXML.Read("StartUp", "ShowSystemTrayWarning", "1")) Then
                Dim strMessage As String

                strMessage = "ZALTAZO has closed the listed program for exceeding it's instances allowed:" & vbNewLine & vbNewLine
                strMessage = strMessage & ProcessName & vbNewLine & vbNewLine
                strMessage = strMessage & "(Right click and select 'Exit' from the context menu if you want to close ZALTAZO, or 'Open' to re-open it)"

                wndMain.niSystemTray.BalloonTipText = strMessage
                wndMain.niSystemTray.BalloonTipTitle = "ZALTAZO Closed Confirmation:"
                wndMain.niSystemTray.BalloonTipIcon = ToolTipIcon.Info
                wndMain.niSystemTray.ShowBalloonTip(5)
            End If
        End If
    End Sub

    Public Sub Wait(ByVal intSeconds As Integer)
        System.Threading.Thread.Sleep(intSeconds * 1000)
    End Sub
#End Region
End Class
