Imports System.IO
Imports COMPortTerminal

''' <summary>
''' Alarms reach the alarm window, a pulled cable is noticed, an unchosen tuner list is sent empty,
''' code rate 3/4 is sent as 34.
''' </summary>
Public Class FaultTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit disposes the class after each test, so the program is closed between tests.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        RunOnUi(AddressOf CloseProgram)
    End Sub

    <Fact>
    Public Sub FpgaResetAlarmShowsInTheAlarmWindowAndIsSaved()
        RunOnUi(Sub()
                    StartBoard()
                    Dim form As MainForm = StartProgram()
                    form.BtnFPGAReset.PerformClick()
                    WaitForBoardLine(">> >9 A [FPGA_reset] ACK#")
                    ' The program queues its reset message right after storing the alarm.
                    WaitUntil(Function() MsgBoxQueueLang.ArrayMsgQueue.Any(Function(m) m.StrMsg1 = "strMsgReconfig1"), "the alarm to be stored")

                    ' GetTempFileName creates the file. Deleting it leaves a free path, so
                    ' File.Exists can later show whether a save wrote anything.
                    Dim saved As String = Path.GetTempFileName()
                    File.Delete(saved)
                    Dim shown As New List(Of String)
                    ' The window's actions are set up before the BtnEventAlarm click below opens
                    ' it.
                    Answer(Of FormAlarm)(Sub(window)
                                             window.BtnShowListAlarm.PerformClick()
                                             shown.AddRange(window.ListBoxAlarm.Items.Cast(Of String)())
                                             AnswerFileDialog(window.SaveFileDialogEvents, saved)
                                             window.BtnSaveAlarm.PerformClick()
                                             ' The saved text is read, then the file is deleted,
                                             ' so the cancelled save can be checked afterwards.
                                             shown.Add(File.ReadAllText(saved))
                                             File.Delete(saved)
                                             ' Answering the dialog with Nothing cancels the
                                             ' second save.
                                             AnswerFileDialog(window.SaveFileDialogEvents, Nothing)
                                             window.BtnSaveAlarm.PerformClick()
                                             window.BtnAlarmOK.PerformClick()
                                         End Sub)
                    form.BtnEventAlarm.PerformClick()
                    ' One entry comes from the list and one from the saved file.
                    Assert.Equal(2, shown.Count)
                    Assert.StartsWith("0=>9 A [FPGA_reset] ACK#", shown(0))
                    Assert.Contains("0=>9 A [FPGA_reset] ACK#", shown(1))
                    ' A cancelled save writes nothing.
                    Assert.False(File.Exists(saved))
                End Sub)
    End Sub

    <Fact>
    Public Sub APulledCableClosesThePort()
        RunOnUi(Sub()
                    StartBoard()
                    Dim form As MainForm = StartProgram()
                    ' With the board's end gone, the form must close itself and its port and tell
                    ' the user the cable was pulled.
                    StopBoard()
                    WaitUntil(Function() form.IsDisposed, "the program to notice")
                    Assert.False(form.UserPort1.SelectedPort.IsOpen)
                    Assert.Contains("E' stato rimosso il cavo USB senza chiudere l'applicazione", Messages)
                End Sub)
    End Sub

    <Fact>
    Public Sub ConfigureTunerWithAListLeftUnchosenSendsAnEmptyFieldAndGoesOn()
        RunOnUi(Sub()
                    StartBoard()
                    Dim form As MainForm = StartProgram()
                    ConnectToBoard(form)
                    form.TxtBoxFreqInTun1.Text = "1000"
                    form.CmbBoxTun1Polarity.SelectedItem = "HOR"
                    form.CmbBoxTun1Tone.SelectedItem = "HIGH"
                    form.CmbBoxTun1SAT.SelectedItem = "DSQOFF"
                    form.BtnConfigTuner1.PerformClick()
                    WaitForBoardLine("<< >1 L 1  HOR HIGH DSQOFF #")
                    WaitForBoardLine(">> >1 L Decode Error menu ACK#")
                    WaitUntil(Function() form.BtnConfigTuner1.Enabled, "the config button")
                    ' A normal configuration still goes through after the decode error.
                    ConfigureTuner1(form, "1200")
                    WaitForBoardLine("<< >1 L 1 ON HOR LOW DSQOFF #")
                    Assert.False(form.IsDisposed)
                End Sub)
    End Sub

    <Fact>
    Public Sub CodeRateThreeQuartersIsSentAs34()
        RunOnUi(Sub()
                    StartBoard()
                    Dim form As MainForm = StartProgram()
                    ConnectToBoard(form)
                    form.TabCtrlOutMux.SelectedIndex = 4
                    form.CmbBoxFreqOutCh1.SelectedItem = "CH 21 474000"
                    form.CmbBoxCROut1.SelectedIndex = 2
                    ' The data rate label updates as soon as the code rate is chosen.
                    Assert.Equal("MaxDataRate=29Mbit/s", form.LblmaxDataRateOut1.Text)
                    form.BtnConfigDACDVBT.PerformClick()
                    ' RF is 0 because its box is unchecked. Constellation 64 and guard interval 32
                    ' are left as they were, and code rate index 2 is sent as 34.
                    WaitForBoardLine("<< >3 M 1 0 64 34 32 #")
                End Sub)
    End Sub
End Class
