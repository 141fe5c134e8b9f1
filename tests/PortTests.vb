Imports System.IO
Imports COMPortTerminal

''' <summary>
''' Jobs 2 and 3 where the board plays no part: port errors and the port settings dialog.
''' </summary>
Public Class PortTests
    Implements IDisposable

    ''' <summary>
    ''' The port-settings test creates /dev/ttyUSB1 as a link, and it is removed here. File.Delete
    ''' does not throw when the path is absent, so this runs after every test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        RunOnUi(AddressOf CloseProgram)
        File.Delete("/dev/ttyUSB1")
    End Sub

    <Fact>
    Public Sub AnAbsentPortIsReportedInRed()
        ' Only red DisplayStatus reports are collected, so other status updates raised while
        ' opening do not count.
        Dim reported As New List(Of String)
        Dim handler As ComPorts.UserInterfaceDataEventHandler = Sub(action, text, color)
                                                                    If action = "DisplayStatus" And color = Color.Red Then reported.Add(text)
                                                                End Sub
        AddHandler ComPorts.UserInterfaceData, handler
        Dim port As New ComPorts
        port.SelectedPort.PortName = "/dev/ttyUSB9"
        Assert.False(port.OpenComPort())
        ' The static handler is removed before asserting, so a failure cannot leave it attached
        ' for later tests.
        RemoveHandler ComPorts.UserInterfaceData, handler
        ' Opening an absent port must raise exactly one red report, and it must name that port.
        Assert.Single(reported)
        Assert.Contains("/dev/ttyUSB9", reported(0))
    End Sub

    <Fact>
    Public Sub TheChosenSettingsAreAppliedShownAndSaved()
        RunOnUi(Sub()
                    StartBoard()
                    ' The link to /dev/null makes /dev/ttyUSB1 exist, so the settings dialog can
                    ' list and select it.
                    Process.Start("ln", "-s /dev/null /dev/ttyUSB1").WaitForExit()
                    Dim form As MainForm = StartProgram()
                    Answer(Of PortSettingsDialog)(Sub(dialog)
                                                      dialog.cmbPort.SelectedItem = "/dev/ttyUSB1"
                                                      dialog.cmbBitRate.SelectedItem = 9600
                                                      dialog.btnOK.PerformClick()
                                                  End Sub)
                    form.btnPort.PerformClick()
                    Assert.Equal("/dev/ttyUSB1", form.UserPort1.SelectedPort.PortName)
                    Assert.Equal(9600, form.UserPort1.SelectedPort.BaudRate)
                    ' Applying the chosen settings does not open the port; the status line shows
                    ' them with CLOSED.
                    Assert.False(form.UserPort1.SelectedPort.IsOpen)
                    Assert.StartsWith("/dev/ttyUSB1   9600   N 8 1   Handshake: None   CLOSED", form.ToolStripStatusLabel1.Text)
                    ' Settings are checked only after the program has closed, so the saved values
                    ' are the ones read.
                    CloseProgram()
                    Assert.Equal("/dev/ttyUSB1", Settings.Default.ComPort)
                    Assert.Equal(9600, Settings.Default.BitRate)
                End Sub)
    End Sub
End Class
