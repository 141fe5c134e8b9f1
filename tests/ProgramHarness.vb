Imports System.IO
Imports System.Diagnostics
Imports COMPortTerminal

''' <summary>
''' Test helper: puts the board's stand-in on /dev/ttyUSB0 behind socat, starts the program as its
''' users do (login answered, port opened) and closes it again.
''' </summary>
Public Module ProgramHarness
    Public Const BoardPort As String = "/dev/ttyUSB0"
    Private Board As Process
    Private ReadOnly BoardLines As New List(Of String)

    Public ReadOnly Property RepoRoot As String
        Get
            Return Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
        End Get
    End Property

    Public Sub StartBoard(Optional ByVal args As String = "")
        StopBoard()
        BoardLines.Clear()
        Dim standIn As String = Path.Combine(RepoRoot, "stubs", "BoardStandIn", "bin", "Debug", "net48", "BoardStandIn.exe")
        Dim info As New ProcessStartInfo("socat", "PTY,link=" & BoardPort & ",raw,echo=0 ""EXEC:mono " & standIn & " " & args & """")
        info.UseShellExecute = False
        info.RedirectStandardError = True
        info.EnvironmentVariables.Remove("LD_PRELOAD")
        Board = Process.Start(info)
        AddHandler Board.ErrorDataReceived, Sub(s, e)
                                                If e.Data IsNot Nothing Then SyncLock BoardLines : BoardLines.Add(e.Data) : End SyncLock
                                            End Sub
        Board.BeginErrorReadLine()
        WaitUntil(Function() File.Exists(BoardPort), "the stand-in's port")
    End Sub

    Public Sub StopBoard()
        If Board IsNot Nothing AndAlso Not Board.HasExited Then
            ' socat removes its link when it is stopped this way.
            Process.Start("kill", "-TERM " & Board.Id).WaitForExit()
            Board.WaitForExit()
        End If
        Board = Nothing
        File.Delete(BoardPort)
    End Sub

    ''' <summary>
    ''' What the stand-in logged: "&lt;&lt; command" and "&gt;&gt; reply" lines.
    ''' </summary>
    Public Function BoardLog() As String()
        SyncLock BoardLines
            Return BoardLines.ToArray()
        End SyncLock
    End Function

    Public Sub WaitForBoardLine(ByVal line As String)
        WaitUntil(Function() BoardLog().Contains(line), "the stand-in to log " & line)
    End Sub

    ''' <summary>
    ''' Starts MainForm as the program does, logging in with the given language and role, and
    ''' opens the saved port when asked.
    ''' </summary>
    Public Function StartProgram(Optional ByVal language As Integer = 0, Optional ByVal service As Boolean = False,
                                 Optional ByVal openPort As Boolean = True) As MainForm
        For output As Integer = 0 To 3
            MuxOutData.SetEmptyMuxOut(output)
        Next
        Settings.Default.ComPort = BoardPort
        Settings.Default.BitRate = 115200
        Settings.Default.OpenComPortOnStartup = False
        Answer(Of StartLoginForm)(Sub(login)
                                      login.CmbBoxLang.SelectedIndex = language
                                      login.ComboBoxLogin.SelectedIndex = If(service, 1, 0)
                                      login.TextBoxPWD.Text = "l05w1"
                                      login.ButtonLogin.PerformClick()
                                  End Sub)
        Dim form As MainForm = COMPortTerminal.My.MyProject.Forms.MainForm
        Diag = Function() " Status: " & form.rtbStatus.Text & " Board: " & String.Join(" | ", BoardLog())
        form.Show()
        WaitUntil(Function() form.Visible, "the main window")
        If openPort Then
            form.btnOpenOrClosePort.PerformClick()
            WaitUntil(Function() form.UserPort1.SelectedPort.IsOpen And form.BtnConnectToBoard.Visible, "the port to open")
        End If
        Return form
    End Function

    Public Sub ConnectToBoard(ByVal form As MainForm)
        form.BtnConnectToBoard.PerformClick()
        WaitUntil(Function() TunerData.NumberOfInput > 0 And Not form.LblWAIT.Visible, "the connect sequence")
    End Sub

    ''' <summary>
    ''' Configures DVB-S tuner 1 as a user does and waits until the board has answered.
    ''' </summary>
    Public Sub ConfigureTuner1(ByVal form As MainForm, ByVal frequency As String)
        form.TxtBoxFreqInTun1.Text = frequency
        form.CmbBoxTun1LNBPower.SelectedItem = "ON"
        form.CmbBoxTun1Polarity.SelectedItem = "HOR"
        form.CmbBoxTun1Tone.SelectedItem = "LOW"
        form.CmbBoxTun1SAT.SelectedItem = "DSQOFF"
        form.BtnConfigTuner1.PerformClick()
    End Sub

    Public Sub WaitForProgramList(ByVal form As MainForm, ByVal count As Integer)
        WaitUntil(Function() form.ListBoxPrgsInput1.Items.Count = count And form.BtnConfigTuner1.Enabled, "the program list of input 1")
    End Sub

    ''' <summary>
    ''' Closes the program's window and forgets it, so the next test starts a new one.
    ''' </summary>
    Public Sub CloseProgram()
        Dim form As MainForm = COMPortTerminal.My.MyProject.Forms.m_MainForm
        If form IsNot Nothing Then
            ' MainForm has no Dispose of its own, so its timers would run on after the window closes.
            For Each timers As String In {"myTimer_Timeout", "components"}
                CType(GetType(MainForm).GetField(timers, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form), IDisposable).Dispose()
            Next
            If Not form.IsDisposed Then form.Close()
            COMPortTerminal.My.MyProject.Forms.MainForm = Nothing
        End If
        For Each eventField As String In {"UserInterfaceDataEvent", "DeviceAnswerReadyToDecodeEvent"}
            GetType(ComPorts).GetField(eventField, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, Nothing)
        Next
        For Each eventField As String In {"UserInterfaceDataEvent", "UserInterfacePortSettingsEvent"}
            GetType(PortSettingsDialog).GetField(eventField, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, Nothing)
        Next
        StopBoard()
    End Sub
End Module
