Imports System.Threading

''' <summary>
''' Runs the program's forms on one thread with a message loop, as the program does, and starts
''' the main window the way modMain.Main does before Application.Run, against a settings file in
''' the test output folder.
''' </summary>
Public Module TestApp
    Private oInvoker As Control
    Private bStarted As Boolean
    Private ReadOnly oChildren As New List(Of Process)

    Public ReadOnly Property Folder As String
        Get
            Return Path.GetDirectoryName(GetType(FrmMain).Assembly.Location)
        End Get
    End Property

    ''' <summary>Runs the test body on the forms' thread and hands back any failure.</summary>
    Public Sub RunUi(ByVal oBody As Action)
        If oInvoker Is Nothing Then
            Dim oReady As New ManualResetEvent(False)
            Dim oThread As New Thread(Sub()
                                          ' As under a debugger: a control used from another thread throws.
                                          Control.CheckForIllegalCrossThreadCalls = True
                                          oInvoker = New Control()
                                          oInvoker.CreateControl()
                                          oReady.Set()
                                          Application.Run()
                                      End Sub)
            oThread.IsBackground = True
            oThread.SetApartmentState(ApartmentState.STA)
            oThread.Start()
            oReady.WaitOne()
        End If

        Dim oFailure As Exception = Nothing
        oInvoker.Invoke(CType(Sub()
                                  Try
                                      oBody()
                                  Catch ex As Exception
                                      oFailure = ex
                                  End Try
                              End Sub, MethodInvoker))
        If oFailure IsNot Nothing Then Throw New Exception(oFailure.Message, oFailure)
    End Sub

    ''' <summary>
    ''' The first call starts the main window as modMain.Main does; every call then stops the
    ''' engines and empties the lists, so each test begins from a fresh start.
    ''' </summary>
    Public Sub StartMain()
        If wndMain.IsDisposed Then
            ' A test closed the main window, as File > Exit does: start a new one.
            wndMain = New FrmMain
            bStarted = False
        End If
        If Not bStarted Then
            oXML.Filename = Folder & "\settings.xml"
            oXML.Delete()
            For Each strFile As String In {"controlling", "launching", "memory", "history"}
                File.Delete(Folder & "\" & strFile & ".zaltazo")
            Next
            modMain.Settings()
            wndMain.wndCreateGroup()
            modMain.Open()
            wndMain.wndGetColumnSizes()
            wndMain.Show()
            bStarted = True
        End If
        wndMain.INSTANCE_CONTROLLING_ENGINE_Stop(False, False)
        wndMain.INSTANCE_LAUNCHING_ENGINE_Stop(False, False)
        wndMain.INSTANCE_MEMORY_ENGINE_Stop(False, False)
        wndMain.lstvControlling.Items.Clear()
        wndMain.lstvLaunching.Items.Clear()
        wndMain.lstvMemory.Items.Clear()
        wndMain.lstvHistory.Items.Clear()
        wndMain.strPassword = ""
        wndMain.bIsProtected = False
    End Sub

    ''' <summary>
    ''' The text of the last message box that AnswerNextDialog answered, or the title of any other
    ''' dialog.
    ''' </summary>
    Public strAnswered As String = ""

    ''' <summary>Answers the next dialog that opens, from inside its modal loop.</summary>
    Public Sub AnswerNextDialog(ByVal eResult As DialogResult)
        Dim oTimer As New Windows.Forms.Timer
        oTimer.Interval = 100
        AddHandler oTimer.Tick, Sub()
                                    For Each oForm As Form In Application.OpenForms
                                        If oForm.Modal Then
                                            oTimer.Stop()
                                            ' Mono's MessageBox keeps its text in this field.
                                            Dim oText = oForm.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                            strAnswered = If(oText IsNot Nothing, oText.GetValue(oForm), oForm.Text)
                                            oForm.DialogResult = eResult
                                            Exit For
                                        End If
                                    Next
                                End Sub
        oTimer.Start()
    End Sub

    ''' <summary>Keeps the message loop running until the condition holds or the time is up.</summary>
    Public Function WaitFor(ByVal oCondition As Func(Of Boolean), Optional ByVal intSeconds As Integer = 15) As Boolean
        Dim dtEnd As Date = Now.AddSeconds(intSeconds)
        While Now < dtEnd
            If oCondition() Then Return True
            Application.DoEvents()
            Thread.Sleep(50)
        End While
        Return oCondition()
    End Function

    ''' <summary>
    ''' Copies /bin/sleep, or the program given, under a name of the test's own, so that no other
    ''' process shares it.
    ''' </summary>
    Public Function ChildProgram(ByVal strName As String, Optional ByVal strFrom As String = "/bin/sleep") As String
        Dim strPath As String = Path.Combine(Path.GetTempPath(), strName)
        If Not File.Exists(strPath) Then File.Copy(strFrom, strPath)
        Return strPath
    End Function

    Public Function StartChild(ByVal strPath As String, Optional ByVal strArguments As String = "60") As Process
        Dim oChild As Process = Process.Start(strPath, strArguments)
        oChildren.Add(oChild)
        Return oChild
    End Function

    Public Function Running(ByVal strName As String) As Process()
        Return Process.GetProcessesByName(strName)
    End Function

    ''' <summary>Ends every copy of the test's own programs that is left.</summary>
    Public Sub EndChildren(ByVal ParamArray strNames() As String)
        For Each oChild As Process In oChildren
            If Not oChild.HasExited Then oChild.Kill()
        Next
        oChildren.Clear()
        For Each strName As String In strNames
            For Each oChild As Process In Process.GetProcessesByName(strName)
                oChild.Kill()
            Next
        Next
    End Sub
End Module
