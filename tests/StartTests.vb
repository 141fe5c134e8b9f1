Imports COMPortTerminal

''' <summary>
''' Job 1 and the resources the forms load: the login, the main window and its dialogs.
''' </summary>
Public Class StartTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        RunOnUi(AddressOf CloseProgram)
    End Sub

    <Fact>
    Public Sub MainWindowComesUpWithItsTextsAndLists()
        RunOnUi(Sub()
                    ' With the port left closed, the main window shows the open-port text, and the
                    ' connect button stays hidden.
                    Dim form As MainForm = StartProgram(openPort:=False)
                    Assert.Equal("Open port", form.GlobalRM.GetString("strMsgBtnCOMopen"))
                    Assert.Equal("Open port", form.btnOpenOrClosePort.Text)
                    ' The combo counts and the default tuner frequency come from the forms' own
                    ' lists and defaults.
                    Assert.Equal(60, form.CmbBoxTun3DVBTChs.Items.Count)
                    Assert.Equal(51, form.CmbBoxFreqOutCh1.Items.Count)
                    Assert.Equal("1166", form.TxtBoxFreqInTun1.Text)
                    Assert.False(form.BtnConnectToBoard.Visible)
                End Sub)
    End Sub

    <Fact>
    Public Sub IFCalculatorPutsTheIFIntoTheTunerFrequency()
        RunOnUi(Sub()
                    Dim form As MainForm = StartProgram(openPort:=False)
                    ' The calculator is modal, so its answer is queued first. Calculating with no
                    ' RF frequency gives the strMsgIFWrong message. RF 11000 then yields 1250,
                    ' which OK puts into tuner 1's frequency.
                    Answer(Of IFCalculator)(Sub(calc)
                                                calc.BtnCalcolaIF.PerformClick()
                                                calc.MskTxtBoxRFreq.Text = "11000"
                                                calc.BtnCalcolaIF.PerformClick()
                                                calc.ButtonOK.PerformClick()
                                            End Sub)
                    form.BtnCalcolaIF1.PerformClick()
                    Assert.Equal("1250", form.TxtBoxFreqInTun1.Text)
                    ' That wrong-IF box is the only message shown during the whole exchange.
                    Assert.Equal({form.GlobalRM.GetString("strMsgIFWrong")}, Messages)
                End Sub)
    End Sub
End Class
