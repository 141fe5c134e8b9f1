Imports System.IO
Imports COMPortTerminal

''' <summary>
''' What the board answers reaches the main window: tuner state, program lists, outputs, CAM,
''' temperature and the messages the decoders queue.
''' </summary>
Public Class FormRefreshTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        RunOnUi(AddressOf CloseProgram)
    End Sub

    Private Function ConnectedProgram(Optional ByVal board As String = "", Optional ByVal service As Boolean = False) As MainForm
        StartBoard(board)
        Dim form As MainForm = StartProgram(service:=service)
        ConnectToBoard(form)
        Return form
    End Function

    <Fact>
    Public Sub TunerStatusShowsLockLevelAndQuality()
        RunOnUi(Sub()
                    Dim form As MainForm = ConnectedProgram()
                    ' Before any tuner is configured, the lock label keeps its initial text.
                    Assert.Equal("No lock", form.LblInput1Lock.Text)
                    ConfigureTuner1(form, "1200")
                    WaitForProgramList(form, 3)
                    form.ButtonTuner1.PerformClick()
                    WaitForBoardLine("<< >1 T 1 #")
                    Assert.Equal("Locked", form.LblInput1Lock.Text)
                    Assert.Equal("Level -45 dBm", form.LblSignalLevelInput1.Text)
                    ' The level bar holds 55 while the label shows -45 dBm, so the bar is not the
                    ' raw dBm figure; the quality bar, by contrast, equals the 12 dB shown.
                    Assert.Equal(55, form.PrgsBarTuner1Level.Value)
                    Assert.Equal("Quality 12 dB", form.LblSignalQualityInput1.Text)
                    Assert.Equal(12, form.PrgsBarTuner1Quality.Value)
                    Assert.Equal("LNB OK", form.LblALARMInput1.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub ProgramListOfALockedInputArrivesByItself()
        RunOnUi(Sub()
                    Dim form As MainForm = ConnectedProgram()
                    ConfigureTuner1(form, "1200")
                    WaitForProgramList(form, 3)
                    ' The three lists run in parallel by index. The radio program's LCN of 0 is
                    ' the no-LCN case used later when it is added to an output.
                    Assert.Equal({"News One", "Sport HD", "Radio Uno"}, form.ListBoxPrgsInput1.Items.Cast(Of String)())
                    Assert.Equal({"VideoMPEG2", "VideoH264", "Radio\audio"}, form.ListBoxServiceInput1.Items.Cast(Of String)())
                    Assert.Equal({1, 2, 0}, form.ListBoxLCN_Input1.Items.Cast(Of Integer)())
                    ' The test never asks for the list; the program sends the N command for source
                    ' 1 by itself once the input locks.
                    Assert.Contains("<< >2 N 1 2 #", BoardLog())
                    ' CAM priority can only be set once there is a program list to tag.
                    Assert.True(form.ChkBoxCAM11.Enabled)
                End Sub)
    End Sub

    <Fact>
    Public Sub ProgramIsAddedToAnOutputRenumberedAndRemoved()
        RunOnUi(Sub()
                    Dim form As MainForm = ConnectedProgram()
                    ConfigureTuner1(form, "1200")
                    WaitForProgramList(form, 3)
                    form.ListBoxPrgsInput1.SelectedIndex = 0
                    form.BtnAddMux.PerformClick()
                    ' The output list changes at once, before the board has acknowledged the add.
                    Assert.Equal({"News One"}, form.ListBoxPrgsOut1.Items.Cast(Of String)())
                    ' The add carries source 1, program number 101 (News One), destination output
                    ' 1 and bandwidth 3000.
                    WaitForBoardLine(">> >2 A Src=1 PrgN=101 Dest=1 Bw=3000 ACK#")
                    WaitForBoardLine("<< >2 M 1 1 #")

                    Answer(Of InputTextForm)(Sub(dialog)
                                                 dialog.MskTxtBoxInput.Text = ""
                                                 dialog.ButtonOK.PerformClick()
                                                 dialog.MskTxtBoxInput.Text = "42"
                                                 dialog.ButtonOK.PerformClick()
                                             End Sub)
                    form.ListBoxLCN_Output1.SelectedIndex = 0
                    ' OnMouseDoubleClick is protected on Control, so reflection raises it
                    ' directly: left button, two clicks, at point 5,5.
                    GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                        .Invoke(form.ListBoxLCN_Output1, {New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)})
                    Assert.Equal(42, form.ListBoxLCN_Output1.Items(0))
                    WaitForBoardLine(">> >2 C Src=1 PrgN=101 LCN=42 ACK#")

                    form.BtnRemoveMux.PerformClick()
                    Assert.Empty(form.ListBoxPrgsOut1.Items)
                    WaitForBoardLine(">> >2 R Src=1 PrgN=101 Dest=1 ACK#")
                    ' LblWAIT stays visible while commands wait in the queue, so the monitor line
                    ' is typed only once that queue is empty.
                    WaitUntil(Function() Not form.LblWAIT.Visible, "the queue")
                    form.rtbMonitor.AppendText(">2 P 1 0 #")
                    ' After the removal, the board still keeps program 101 at index 0 with LCN 42,
                    ' but its destination is now 00.
                    WaitForBoardLine(">> >2 P Idx=0 PrgN=101 Src=1 Dest=00 StrType=2 Bw=3000 LCN=42 Scramble=0 ACK#")

                    ' A program with no LCN of its own gets the first free one, kept under its program number.
                    form.ListBoxPrgsInput1.SelectedIndex = 2
                    form.BtnAddMux.PerformClick()
                    ' Radio Uno had LCN 0, so adding it gives it 500. That value is also stored
                    ' for input 0, program index 2, in the program data.
                    Assert.Equal(500, form.ListBoxLCN_Output1.Items(0))
                    Assert.Equal(500, ProgramData.ArrayProgramsData(0, 2).LCNProgramNew)

                    MuxOutData.AddProgramToOut(101, "News One", 0, 0, 42)
                    ' Emptying output 0 straight after a direct add leaves no programs counted on
                    ' it.
                    MuxOutData.SetEmptyMuxOut(0)
                    Assert.Equal(0, MuxOutData.HowManyOutPrgsPresent(0))
                End Sub)
    End Sub

    <Fact>
    Public Sub CamPrioritySendsItsCommandAndTagsTheProgram()
        RunOnUi(Sub()
                    Dim form As MainForm = ConnectedProgram()
                    ConfigureTuner1(form, "1200")
                    WaitForProgramList(form, 3)
                    form.ListBoxPrgsInput1.SelectedIndex = 1
                    form.ChkBoxCAM11.Checked = True
                    ' Checking CAM slot 1 while Sport HD is selected appends the CAM tag to that
                    ' list entry and keeps the name at its start.
                    Assert.EndsWith(" CAM=1.....", CStr(form.ListBoxPrgsInput1.Items(1)))
                    Assert.StartsWith("Sport HD", CStr(form.ListBoxPrgsInput1.Items(1)))
                    ' The V command names input 1 and program 102, the second program in the list.
                    WaitForBoardLine("<< >6 V 1 102 1 1 #")
                    WaitUntil(Function() Messages.Contains("Program 102 CAM state: ScramblingBit=0x1"), "the CAM state message")
                End Sub)
    End Sub

    <Fact>
    Public Sub ServiceModeKeepsPollingAndShowsTheTemperature()
        RunOnUi(Sub()
                    Dim form As MainForm = ConnectedProgram(service:=True)
                    ' In service mode the DAC temperature is already shown once the connect
                    ' sequence ends.
                    Assert.Equal("Temp DAC 45 °C", form.LblTempDAC.Text)
                    ' The polling timer is not public, so reflection fetches it. Shortening it to
                    ' 50 ms and pumping after 200 ms lets several ticks run; the timer must still
                    ' be enabled afterwards, so a reading does not stop the polling.
                    Dim poll As Timer = CType(GetType(MainForm).GetProperty("TimerTempDAC", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form), Timer)
                    poll.Interval = 50
                    Threading.Thread.Sleep(200)
                    Application.DoEvents()
                    Assert.True(poll.Enabled)
                End Sub)
    End Sub

    <Fact>
    Public Sub AnInputWithNoProgramsIsReportedToTheUser()
        RunOnUi(Sub()
                    Dim services As String = Path.GetTempFileName()
                    File.WriteAllText(services, "2 201 2 3500 5 0 Film Plus" & vbLf)
                    Dim form As MainForm = ConnectedProgram("--services " & services)
                    ConfigureTuner1(form, "1200")
                    WaitForBoardLine(">> >2 S Src=1 Prgs=0 ACK#")
                    WaitUntil(Function() Messages.Contains("No programs found on the input."), "the message")
                    File.Delete(services)
                End Sub)
    End Sub

    <Fact>
    Public Sub MessagePartsAreJoinedAndUnknownKeysShowAsTheyAre()
        RunOnUi(Sub()
                    Dim form As MainForm = ConnectedProgram()
                    Dim id As Integer = MsgBoxQueueLang.GetFreeMsgBoxIDQueue()
                    ' Parts added under one ID are joined in order. "101" is passed as plain text.
                    ' "4" is passed as a key but has no resource, so it appears unchanged in the
                    ' joined text.
                    MsgBoxQueueLang.SetMsgBoxQueue("strMsgPrgNotAdd1", id, True)
                    MsgBoxQueueLang.SetMsgBoxQueue("101", id, False)
                    MsgBoxQueueLang.SetMsgBoxQueue("strMsgPrgNotAdd2", id, True)
                    MsgBoxQueueLang.SetMsgBoxQueue("4", id, True)
                    ' Any later UI action gives the queue a chance to show its message; the tuner
                    ' button supplies one.
                    form.ButtonTuner1.PerformClick()
                    WaitUntil(Function() Messages.Contains("Program 101 not added: 4"), "the joined message")
                End Sub)
    End Sub

    <Fact>
    Public Sub ANewConfigurationEmptiesTheListsAndButtonsWaitForTheQueue()
        RunOnUi(Sub()
                    Dim form As MainForm = ConnectedProgram()
                    ConfigureTuner1(form, "1200")
                    ' While tuner 1's configuration runs, tuner 2 cannot be configured.
                    Assert.False(form.BtnConfigTuner2.Enabled)
                    WaitForProgramList(form, 3)
                    ConfigureTuner1(form, "1300")
                    WaitUntil(Function() form.ListBoxPrgsInput1.Items.Count = 0, "the lists to empty")
                    WaitUntil(Function()
                                  ' At the moment the button comes back, the command queue must
                                  ' already be empty and open for new commands.
                                  If form.BtnConfigTuner1.Enabled Then
                                      Assert.Equal(0, CmdSchedulerOnCOM.GetHowManyCmdsIntoQueue())
                                      Assert.True(CmdSchedulerOnCOM.CanBeSendCmdsIntoQueue())
                                  End If
                                  Return form.BtnConfigTuner1.Enabled
                              End Function, "the config buttons")
                    WaitForProgramList(form, 3)
                    ' After the reconfiguration, the stored frequency of the first input follows
                    ' the new value.
                    Assert.Equal(1300, TunerData.InputTuner(0).Frequency)
                End Sub)
    End Sub
End Class
