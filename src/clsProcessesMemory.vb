Imports System.Threading
Imports System.Diagnostics

Public Class clsProcessesMemory
#Region "Declarations"
#Region "Variables"
    Private strName As String
    ''' <summary>
    ''' The thread is created with the object, so Start can run only once per instance.
    ''' </summary>
    Private oThread As New Thread(AddressOf Watch)
    Private strLastBlocked As String = ""
    ''' <summary>
    ''' The limit is in megabytes: Watch compares the working set in kilobytes against this value
    ''' times 1024.
    ''' </summary>
    Private intMaxMemoryUsage As Integer
#End Region
#End Region

#Region "Properties"
    Property MaxMemoryUsage() As Integer
        Set(ByVal value As Integer)
            intMaxMemoryUsage = value
        End Set
        Get
            Return intMaxMemoryUsage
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
        oThread.IsBackground = True
    End Sub

    Public Sub Abort()
        oThread.Abort()
    End Sub

    ''' <summary>
    ''' Each pass, one second apart, closes every matching process whose working set is over the
    ''' limit, in the same loop that finds it. No list is kept, so several processes can be closed
    ''' in one pass. In Debug the Try blocks are left out, so an exception ends the thread.
    ''' </summary>
    Private Sub Watch()
        Do
#If Not CONFIG = "Debug" Then
            Try
#End If
            Wait(1)

            Dim strPath As String
            Dim oProcessModule As ProcessModule
            Dim workingProcess() As Process = Process.GetProcesses
            Dim strFilename As String

            For Each myProcess As Process In workingProcess
                ' A process that ends while the list is read, or whose module can't be read, is left
                ' out, and the scan goes on with the others.
#If Not CONFIG = "Debug" Then
                Try
#End If
                    If File_Extension(ProcessName).Trim = "" Then
                        If myProcess.ProcessName.ToLower = ProcessName.ToLower Then
                            Application.DoEvents()

                            ' WorkingSet64 / 1024 gives a Double in kilobytes. With a limit of 200
                            ' the bound is 204800, and a working set of 220000000 bytes gives
                            ' 214843.75, so the process is closed. MaxMemoryUsage * 1024 is
                            ' Integer arithmetic and fits only while the limit is at most 2097151;
                            ' a limit of 0 closes any matching process.
                            If ((myProcess.WorkingSet64 / 1024) > (MaxMemoryUsage * 1024)) Then
                                myProcess.CloseMainWindow()
                                myProcess.Kill()
                                myProcess.WaitForExit()

                                strLastBlocked = Now.ToString
                                ' BeginInvoke runs Closed and history_Add on the thread that owns
                                ' wndMain.
                                wndMain.BeginInvoke(New MethodInvoker(AddressOf Closed))

                                wndMain.BeginInvoke(New Action(Of String)(AddressOf wndMain.history_Add), ProcessName & " was successfully closed after it exceeded it's assigned memory usage.")
                            End If
                        End If
                    Else
                        ' The prefix test avoids reading MainModule for unrelated processes, and
                        ' the full ModuleName comparison below rules out shorter names that share
                        ' the prefix.
                        If myProcess.ProcessName.ToLower = Microsoft.VisualBasic.Left(ProcessName.ToLower, myProcess.ProcessName.Length) Then
                            Application.DoEvents()

                            oProcessModule = myProcess.MainModule
                            strFilename = oProcessModule.FileName
                            strPath = oProcessModule.ModuleName

                            If strPath.ToLower = ProcessName.ToLower Then
                                Application.DoEvents()

                                If (myProcess.WorkingSet64 / 1024) > (MaxMemoryUsage * 1024) Then
                                    myProcess.CloseMainWindow()
                                    myProcess.Kill()
                                    myProcess.WaitForExit()

                                    strLastBlocked = Now.ToString
                                    wndMain.BeginInvoke(New MethodInvoker(AddressOf Closed))

                                    wndMain.BeginInvoke(New Action(Of String)(AddressOf wndMain.history_Add), ProcessName & " was successfully closed after it exceeded it's assigned memory usage.")
                                End If
                            End If
                        End If
                    End If
#If Not CONFIG = "Debug" Then
                Catch exProcess As Exception
                End Try
#End If
                ' Releases the handle of each process after it has been checked.
                myProcess.Dispose()
            Next
#If Not CONFIG = "Debug" Then
            Catch exp As Exception
            End Try
#End If
        Loop Until oThread.ThreadState = System.Threading.ThreadState.Aborted
    End Sub

    ''' <summary>
    ''' Shows the same tray balloon as clsProcessesAllowed.Closed with the memory message, and only
    ''' when the menu item is checked and ShowSystemTrayWarning is true.
    ''' </summary>
    Public Sub Closed()
        If wndMain.mnuShowInstanceClosedConfirmation.Checked Then
            If CBool(oXML.Read("StartUp", "ShowSystemTrayWarning", "1")) Then
                Dim strMessage As String

                strMessage = "ZALTAZO has closed the listed program for exceeding it's memory usage allowed:" & vbNewLine & vbNewLine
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
