Imports COMPortTerminal

''' <summary>
''' The jobs that talk to the board, through MainForm against the board's stand-in.
''' </summary>
Public Class BoardJobTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit disposes the class after every test, so each test ends with the program closed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        RunOnUi(AddressOf CloseProgram)
    End Sub

    <Fact>
    Public Sub ConnectShowsTheInputsTheBoardReports()
        RunOnUi(Sub()
                    StartBoard("--inputs 2 --product TW8801")
                    Dim form As MainForm = StartProgram()
                    ConnectToBoard(form)
                    Assert.Equal(2, TunerData.NumberOfInput)
                    ' Index 1 is the second input. It reads DVBS because the type was left at its
                    ' default.
                    Assert.Equal("DVBS", TunerData.InputTuner(1).Signal)
                    ' With two inputs reported, the labels for inputs three and four show Not
                    ' installed.
                    Assert.Equal("Not installed", form.Label3Freq.Text)
                    Assert.Equal("Not installed", form.Label4Freq.Text)
                    Assert.Equal("TW8801", form.Lbl_ArticoloCodice.Text)
                    Assert.Equal("1.17", form.LblMCUVersion.Text)
                    Assert.Equal("2.04", form.LblFPGAVersion.Text)
                    ' Only the length is compared: four characters, as in 128K.
                    Assert.Equal("128K".Length, form.Lbl_EEPROMSize.Text.Length)
                    ' The log is joined with | so that one search covers every line. The space
                    ' after >5 T shows the command carried fields.
                    Assert.Contains("<< >5 T ", String.Join("|", BoardLog()))
                End Sub)
    End Sub

    <Fact>
    Public Sub DvbsTunerConfigurationSendsFrequencyAndSymbolRateAndRefusesOutOfRange()
        RunOnUi(Sub()
                    StartBoard()
                    Dim form As MainForm = StartProgram()
                    ConnectToBoard(form)
                    ' The symbol rate is typed in thousands and sent multiplied by 1000 (22000
                    ' becomes 22000000), as is the 1200 MHz frequency (sent as 1200000).
                    form.TxtBoxSymbRTun1.Text = "22000"
                    ConfigureTuner1(form, "1200")
                    WaitForBoardLine("<< >1 L 1 ON HOR LOW DSQOFF #")
                    WaitForBoardLine("<< >1 T 1 1200000 22000000 #")
                    WaitUntil(Function() TunerData.InputTuner(0).Frequency = 1200 And TunerData.InputTuner(0).SymbolRate = 22000, "the board to report the tuning")
                    WaitUntil(Function() form.BtnConfigTuner1.Enabled, "the config button")

                    ' The board log is counted before the rejected attempts. The same count
                    ' afterwards shows that nothing was sent.
                    Dim sentBefore As Integer = BoardLog().Length
                    form.TxtBoxFreqInTun1.Text = "3000"
                    form.BtnConfigTuner1.PerformClick()
                    ' 3000 is above 2150, so the value is refused and the box goes back to the
                    ' last accepted 1200.
                    Assert.Contains("Frequency out of range: 950..2150 MHz", Messages)
                    Assert.Equal("1200", form.TxtBoxFreqInTun1.Text)
                    form.TxtBoxFreqInTun1.Text = ""
                    ' An empty frequency and a non-numeric rate are both refused, and both boxes
                    ' are restored.
                    form.TxtBoxSymbRTun1.Text = "fast"
                    form.BtnConfigTuner1.PerformClick()
                    Assert.Equal({"1200", "22000"}, {form.TxtBoxFreqInTun1.Text, form.TxtBoxSymbRTun1.Text})
                    ' This gives any stray send time to reach the board, and DoEvents lets pending
                    ' UI work run before the count.
                    Threading.Thread.Sleep(500)
                    Application.DoEvents()
                    Assert.Equal(sentBefore, BoardLog().Length)
                End Sub)
    End Sub

    <Fact>
    Public Sub TerminalMonitorSendsTheTypedCommandAndShowsTheReply()
        RunOnUi(Sub()
                    StartBoard()
                    Dim form As MainForm = StartProgram()
                    ' A reply to a typed command, with no queued command before it, is reported as out of step.
                    form.rtbMonitor.AppendText(">5 Q #")
                    WaitForBoardLine(">> >5 Q N2 Tuner DVBS CAM ACK#")
                    ' The notice may still be queued under its key or already shown as its
                    ' localized text. Either one passes.
                    WaitUntil(Function() MsgBoxQueueLang.ArrayMsgQueue.Any(Function(m) m.StrMsg1 = "strMsgCmdSyncErr") _
                                  Or Messages.Any(Function(m) m.StartsWith(form.GlobalRM.GetString("strMsgCmdSyncErr"))), "the out-of-step notice")
                    ConnectToBoard(form)
                    ' Received text past the monitor's limit is trimmed, and what is kept is not sent back.
                    Dim received As String = String.Concat(Enumerable.Repeat(">2 V Ver=2.04 ACK#" & vbCr, 600))
                    form.UserPort1.ReceivedDataLength = received.Length
                    ' AccessForm is not public, so it is invoked by reflection with the action the
                    ' receive path uses.
                    GetType(MainForm).GetMethod("AccessForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                        .Invoke(form, {"AppendToMonitorTextBox", received, Color.Black})
                    Assert.InRange(form.rtbMonitor.TextLength, 1, 10000)
                    ' The command comes in two appends. The board logs it as one line, so no line
                    ' end went out after the first part.
                    form.rtbMonitor.AppendText(">5 V 1")
                    form.rtbMonitor.AppendText(" #")
                    WaitForBoardLine("<< >5 V 1 #")
                    ' The monitor may store the line break as CR or LF, so either ending is
                    ' accepted.
                    WaitUntil(Function() form.rtbMonitor.Text.EndsWith(">5 V Ver=1.17 Prod=TW8802 MaxProgs=120 ACK#" & vbCr) _
                                  Or form.rtbMonitor.Text.EndsWith(">5 V Ver=1.17 Prod=TW8802 MaxProgs=120 ACK#" & vbLf),
                              "the reply in the monitor")
                    ' No line the board received contains ACK#. Neither the reply nor the flooded
                    ' text was echoed back.
                    Assert.DoesNotContain(BoardLog(), Function(l) l.StartsWith("<< ") And l.Contains("ACK#"))
                End Sub)
    End Sub

    <Fact>
    Public Sub DvbtOutputConfigurationSendsChannelAndModulation()
        RunOnUi(Sub()
                    StartBoard()
                    Dim form As MainForm = StartProgram()
                    ConnectToBoard(form)
                    form.TabCtrlOutMux.SelectedIndex = 4
                    form.CmbBoxFreqOutCh1.SelectedItem = "CH 30 546000"
                    ' The second output shows the next channel, 8000 above the first.
                    Assert.Equal("31 554000", form.LblFreqOut2.Text)
                    form.CmbBoxCostOut1.SelectedIndex = 1
                    form.CmbBoxCROut1.SelectedIndex = 1
                    form.CmbBoxGIOut1.SelectedIndex = 2
                    form.ChkBoxRFOut1.Checked = True
                    form.BtnConfigDACDVBT.PerformClick()
                    WaitForBoardLine("<< >3 D 546000 8 #")
                    WaitForBoardLine("<< >3 M 1 1 16 23 16 #")
                    ' Cancel is pressed while the reply is still due. The reply still arrives and
                    ' the queue drains.
                    form.BtnAnnullaDACDVBT.PerformClick()
                    WaitForBoardLine(">> >3 M Dest=1 RF=1 Cost=16 CodeRate=23 GuardInterval=16 ACK#")
                    WaitUntil(Function() form.LblWAIT.Visible = False And CmdSchedulerOnCOM.GetHowManyCmdsIntoQueue() = 0, "the queue")
                    ' The first output keeps 546000 even after the cancel.
                    Assert.Equal(546000, MuxOutData.ArrayDacConfig(0).OutFreq)
                End Sub)
    End Sub

    <Fact>
    Public Sub FpgaUpdateSendsTheFileByLinesAndStopsResendingARefusedOne()
        RunOnUi(Sub()
                    StartBoard()
                    Dim form As MainForm = StartProgram()
                    ConnectToBoard(form)
                    Dim mcs As String = IO.Path.Combine(IO.Path.GetTempPath(), "update.MCS")
                    IO.File.WriteAllLines(mcs, {":00000001FF", ":0000000100"})
                    ' The dialog's answer is set up before the click that opens it.
                    AnswerFileDialog(form.OpenFileDialog1, mcs)
                    form.BtnFPGAupdate.PerformClick()
                    WaitForBoardLine(">> >2 L 0 ID=1 ACK#")
                    WaitForBoardLine(">> >2 L 1 ID=2 ACK#")
                    WaitForBoardLine("<< >2 I 0 #")
                    ' The refused record is resent a bounded number of times before the program
                    ' moves on to >2 I 0.
                    Assert.InRange(BoardLog().Count(Function(l) l = "<< >2 L 2 :0000000100 #"), 5, 10)
                    Assert.NotEqual("FLASH aggiornata. Spegnere!", form.LblWAIT.Text)
                    IO.File.Delete(mcs)
                End Sub)
    End Sub

    <Fact>
    Public Sub RfAttenuationIsSent()
        RunOnUi(Sub()
                    StartBoard()
                    Dim form As MainForm = StartProgram()
                    ' Nothing is connected first. Changing the attenuation alone sends >3 A.
                    form.CmbBoxAttRF.SelectedIndex = 3
                    WaitForBoardLine("<< >3 A 550 #")
                End Sub)
    End Sub
End Class
