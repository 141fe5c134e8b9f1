Imports System.Threading
Imports System.IO.Ports

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

'Constants for changing the colors of user input and program output:

Private colorReceive As Color = Color.Green
Private colorTransmit As Color = Color.Red

Private FreqInTuner1 As Integer = 1166
Private FreqInTuner2 As Integer = 1319
Private FreqInTuner3 As Integer = 1242
Private FreqInTuner4 As Integer = 1204

Private SymbolRateInTuner1 As Integer = 27500
Private SymbolRateInTuner2 As Integer = 27500
Private SymbolRateInTuner3 As Integer = 27500
Private SymbolRateInTuner4 As Integer = 27500

Private BandwidthTuner1 As Integer = 8
Private BandwidthTuner2 As Integer = 8
Private BandwidthTuner3 As Integer = 8
Private BandwidthTuner4 As Integer = 8

Private MaxInputFreq As Integer = 0
Private MinInputFreq As Integer = 0

Private InterfaceStateON As Boolean = False
Private strConnectMsgState As String = ""
''' <summary>
''' Upper bound 3 gives four elements, one per tuner.
''' </summary>
Public WaitingPATfromBoard(3) As Boolean
Private CommandsForPATCreated(3) As Boolean

Private Default_LCN As Integer = 500
Private FileNameToOpen As String = ""
Private CI_ID_PrimoPrgElenco(1) As Integer

''' <summary>
''' System.Threading.Timer calls CheckStatus_Timeout on a thread-pool thread, not the UI thread. It
''' starts running at construction with due time 0, and MainForm_Load later reschedules it.
''' </summary>
Private myTimer_Timeout As New System.Threading.Timer(AddressOf CheckStatus_Timeout, Nothing, 0, 2000)

Private UserCultIdx As Integer = -1

Private gServiceMode As Boolean = False

Private gCounterMsgBoxBWLimit(3) As Integer


Public Sub New()


    'create login form
    If UserCultIdx = -1 Then
        Call StartLoginForm.ShowDialog()
        gServiceMode = StartLoginForm.CheckServiceMode()
        UserCultSelected = StartLoginForm.CheckUserCulture()
        UserCultIdx = StartLoginForm.CheckUserCultureIdx()

        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(UserCultSelected)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(UserCultSelected)

        ' The base name must match the embedded resource name, or GetString fails at run time.
        GlobalRM = New Resources.ResourceManager("COMPortTerminal.WinFormStrings", GetType(MainForm).Assembly)

        InitializeComponent()

    End If

End Sub


Private Sub AccessForm(ByVal action As String, ByVal formText As String, _
                       ByVal textColor As Color)
    'Control all access requests to the form from any module.

    Select Case action

        ' Received text is drawn in colorReceive, and the selection color is then reset so that
        ' text the user types next shows in colorTransmit.
        Case "AppendToMonitorTextBox"
            'Data received from the COM port.
            'Display text in the form's Monitor textbox.

            rtbMonitor.SelectionColor = colorReceive

            rtbMonitor.AppendText(formText)

            rtbMonitor.SelectionColor = colorTransmit

            If rtbMonitor.TextLength > maximumTextBoxLength Then
                TrimTextBoxContents()
            End If

        Case "DisplayStatus"
            'Display a message on the form.
            DisplayStatus(formText, textColor)

        Case "DisplayCurrentSettings"
            DisplayCurrentSettings()

    End Select

End Sub

Private Sub AccessFormMarshal(ByVal action As String, ByVal formText As String, ByVal textColor As Color)
    'Marshal the call to the form if necessary. Otherwise the form could lock.

    AccessFormMarshalDelegate1 = AddressOf AccessForm

    ' Invoke runs AccessForm on the UI thread and blocks the caller until it finishes. It needs
    ' the form handle, which exists because the handlers are added only at the end of MainForm_Load,
    ' after Me.Show.
    Invoke(AccessFormMarshalDelegate1, New Object() {action, formText, textColor})

End Sub

Private Sub DisplayCurrentSettings()

    Dim portStatus As String
    portStatus = ""
    If ComPorts.comPortExists Then
        If UserPort1.SelectedPort IsNot Nothing Then

            If UserPort1.SelectedPort.IsOpen Then
                portStatus = "OPEN"
                ' btnOpenOrClosePort_Click decides open or close by comparing the button text with
                ' "strMsgBtnCOMopen". Both button texts must therefore come from the same resource
                ' strings.
                btnOpenOrClosePort.Text = GlobalRM.GetString("strMsgBtnCOMclose")
            Else
                portStatus = "CLOSED"
                btnOpenOrClosePort.Text = GlobalRM.GetString("strMsgBtnCOMopen")
            End If
        End If

        'display selected port, bit rate, format and handshaking
        UpdateStatusLabel(CStr(MyPortSettingsDialog.cmbPort.SelectedItem) _
                          & "   " & CStr(MyPortSettingsDialog _
                          .cmbBitRate.SelectedItem) & "   N 8 1" _
                          & "   Handshake: " & MyPortSettingsDialog.cmbHandshaking.SelectedItem.ToString & "   " _
                          & portStatus)

    Else
        DisplayStatus(ComPorts.noComPortsMessage, Color.Red)
        UpdateStatusLabel("")
    End If

End Sub

Private Sub DisplayException(ByVal moduleName As String, _
                             ByVal ex As Exception)
    'Create an error message and display it on the form.

    Dim message As String

    message = "Exception: " & ex.Message & " Module: " & moduleName _
              & ". Method: " & ex.TargetSite.Name

    DisplayStatus(message, Color.Red)

End Sub
Private Sub DisplayStatus(ByVal status As String, ByVal textColor As Color)
    'Display connection status

    rtbStatus.ForeColor = textColor
    rtbStatus.Text = status

End Sub

Private Sub GetPreferences()
    'Retrieve stored user preferences.
    'Saved preferences include the most recently selected Serial Port.

    UserPort1.SavedPortName = My.Settings.ComPort
    UserPort1.SavedBitRate = My.Settings.BitRate
    UserPort1.SavedHandshake = My.Settings.Handshaking
    savedOpenPortOnStartup = My.Settings.OpenComPortOnStartup

End Sub

Private Sub InitializeDisplayElements()

    'Sets the maximum length for the Monitor textbox.
    'At length max, data will be trimmed to max minus trim.
    maximumTextBoxLength = 10000

    'Set the color for transmitted text in the RTB Monitor.
    rtbMonitor.SelectionColor = colorTransmit

End Sub
Private Sub ProcessTextboxInput()
    'Check new contents of Monitor textbox and send data to the COM port.

    Dim inputText As String
    Dim inputLength As Integer

    'Retrieve the text just entered or pasted in from the end of the previous user input location.

    If rtbMonitor.Text.Length > userInputIndex + UserPort1.ReceivedDataLength And ComPorts.comPortExists Then

        'More characters were added. Send the new characters to the COM port.
        inputLength = rtbMonitor.Text.Length - userInputIndex

        'Get the new characters.
        inputText = rtbMonitor.Text.Substring(userInputIndex, inputLength)

        If inputText.Contains("#") Then
            'Command terminator found. Transmit the text to the COM port.
            Call UserPort1.WriteToComPort(strManualCommandLine + inputText + vbCr)
            'Empty the string.
            strManualCommandLine = ""
        Else
            'aggiunge carattere per carattere
            strManualCommandLine = strManualCommandLine + inputText
        End If

        'Display status.
        AccessForm("UpdateStatusLabel", "", Color.Black)
    Else
        ' The change came from received data, so the count is reset and that text is not sent back
        ' to the port.
        UserPort1.ReceivedDataLength = 0
    End If

        'Don't let txtDisplay become too full.
        If rtbMonitor.TextLength > maximumTextBoxLength Then
            TrimTextBoxContents()
        End If

        'Save the current text for next time.
        userInputIndex = rtbMonitor.Text.Length

End Sub


Private Sub SavePreferences()
    'Save the current preferences.
    'cmbPort could be empty if a USB-Serial port was removed from the system.

    If MyPortSettingsDialog.cmbPort.SelectedIndex > -1 Then
        My.Settings.ComPort = MyPortSettingsDialog.cmbPort.SelectedItem.ToString
        My.Settings.BitRate = CInt(MyPortSettingsDialog.cmbBitRate.SelectedItem)
        ' The combo items must be boxed Handshake values for DirectCast to succeed.
        My.Settings.Handshaking = DirectCast(MyPortSettingsDialog.cmbHandshaking.SelectedItem, IO.Ports.Handshake)
        My.Settings.OpenComPortOnStartup = MyPortSettingsDialog.chkOpenComPortOnStartup.Checked

        My.Settings.Save()
    End If

End Sub
Private Sub SetInitialPortParameters()
    'Initialize the communications parameters.
    'Retrieve stored user preferences.

    GetPreferences()

    If ComPorts.comPortExists Then
        'USB port(s) exist.
        'Configure the serial port using settings in the Preferences dialog.
        UsePreferencesToSelectParameters()
        MyPortSettingsDialog.SavePortParameters()
    Else
        'No USB ports exist.
        tmrLookForPortChanges.Start()
        DisplayStatus(ComPorts.noComPortsMessage, Color.Red)
    End If

    UserPort1.ParameterChanged = False

End Sub

Private Sub SetPortParameters(ByVal userPort As String, ByVal userBitRate As Integer,
        ByVal userHandshake As Handshake)
    'The user has changed a communications parameter.

    Try

        If ComPorts.comPortExists Then

            If MyPortSettingsDialog.ParameterChanged Then
                'COM port exists.
                'May have changed one of the parameters.
                'Close the previous port, change the parameters and re-open the port.

                If String.Compare(MyPortSettingsDialog.oldPortName, userPort, True) <> 0 Then
                    UserPort1.PreviousPort = UserPort1.SelectedPort
                    UserPort1.CloseComPort(UserPort1.SelectedPort)
                    UserPort1.SelectedPort.PortName = userPort
                    UserPort1.PortChanged = True

                End If

                UserPort1.SelectedPort.BaudRate = userBitRate
                UserPort1.SelectedPort.Handshake = userHandshake

                MyPortSettingsDialog.SavePortParameters()
                UserPort1.ParameterChanged = True
            Else
                UserPort1.ParameterChanged = False
            End If

        End If

    Catch ex As System.InvalidOperationException
        UserPort1.ParameterChanged = True
        DisplayException(ModuleName, ex)

    Catch ex As UnauthorizedAccessException
        UserPort1.ParameterChanged = True
        DisplayException(ModuleName, ex)
        ' After an access error the port is also closed, so it is not left half-configured.
        UserPort1.CloseComPort(UserPort1.SelectedPort)

    Catch ex As System.IO.IOException
        UserPort1.ParameterChanged = True
        DisplayException(ModuleName, ex)

    End Try
End Sub
''' <summary>
''' With the 10,000 limit and TrimSize 1,000, charsToTrim is 9,000. The selection starts at
''' TextLength - 9,000 + 1, so 10,005 characters start it at 1,006. Clear and the Rtf assignment
''' each raise TextChanged, which re-enters ProcessTextboxInput.
''' </summary>
Private Sub TrimTextBoxContents()
    'Reduce the amount of data in the Monitor textbox.
    'Preserve the most recent data.

    Dim charsToTrim As Integer
    Dim tempTextBox As New RichTextBox

    'Find the point at which to trim.
    Const TrimSize As Integer = 1000  'Define how many characters to trim.

    charsToTrim = maximumTextBoxLength - TrimSize

    'Select trimming point.
    rtbMonitor.Select(rtbMonitor.TextLength - charsToTrim + 1, charsToTrim)
    'Copy to the temp textbox.

    tempTextBox.Rtf = rtbMonitor.SelectedRtf
    rtbMonitor.Clear()

    'Load trimmed text. The kept text is not new user input, so ProcessTextboxInput must not send it.
    userInputIndex = maximumTextBoxLength
    rtbMonitor.Rtf = tempTextBox.Rtf
    userInputIndex = rtbMonitor.Text.Length

    'Release temporary resources.
    tempTextBox.Dispose()

    'Scroll to the end of the textbox.
    rtbMonitor.SelectionStart = rtbMonitor.TextLength

End Sub
Private Sub UpdateStatusLabel(ByVal status As String)
    'Display connection and port settings in the status strip at the bottom of the form.

    ToolStripStatusLabel1.Text = status
    StatusStrip1.Update()

End Sub

Private Sub UsePreferencesToSelectParameters()
    'Set initial communications parameters using the dialog box default (most-recently-used) values.
    'If the values don't exist, use the first on the list.

    MyPortSettingsDialog.SelectComPort(UserPort1.SavedPortName)
    MyPortSettingsDialog.SelectBitRate(UserPort1.SavedBitRate)
    UserPort1.SelectedPort.BaudRate = UserPort1.SavedBitRate
    MyPortSettingsDialog.SelectHandshaking(UserPort1.SavedHandshake)
    UserPort1.SelectedPort.Handshake = UserPort1.SavedHandshake
    MyPortSettingsDialog.chkOpenComPortOnStartup.Checked = savedOpenPortOnStartup

End Sub

Private Sub btnOpenOrClosePort_Click _
  (ByVal sender As System.Object, ByVal e As System.EventArgs) _
  Handles btnOpenOrClosePort.Click
    'Open or close a port.

    Dim CompareText As String = GlobalRM.GetString("strMsgBtnCOMopen")
    Dim partialStr As String = btnOpenOrClosePort.Text

    If (StrComp(CompareText, partialStr, CompareMethod.Binary)) = 0 Then

        UserPort1.OpenComPort()

        If UserPort1.SelectedPort.IsOpen() Then
            btnOpenOrClosePort.Text = GlobalRM.GetString("strMsgBtnCOMclose")
            BtnConnectToBoard.Visible = True
            TimerUSBcableRemove.Start()
        End If

    Else
        BtnConnectToBoard.Visible = False
        TimerUSBcableRemove.Stop()
        'Close the selected port.
        UserPort1.CloseComPort(UserPort1.SelectedPort)

        If Not UserPort1.SelectedPort.IsOpen Then
            btnOpenOrClosePort.Text = GlobalRM.GetString("strMsgBtnCOMopen")
        End If
    End If

End Sub
Private Sub btnPort_Click _
  (ByVal sender As System.Object, ByVal e As System.EventArgs) _
  Handles btnPort.Click

    ComPorts.FindComPorts()

    MyPortSettingsDialog.DisplayComPorts()
    ' The dialog is preloaded with the live port values. ParameterChanged is cleared so only edits
    ' made in the dialog mark a change.
    MyPortSettingsDialog.SelectComPort(UserPort1.SelectedPort.PortName)
    MyPortSettingsDialog.SelectBitRate(UserPort1.SelectedPort.BaudRate)
    MyPortSettingsDialog.SelectHandshaking(UserPort1.SelectedPort.Handshake)
    UserPort1.ParameterChanged = False

    'Display the Settings dialog box.
    MyPortSettingsDialog.ShowDialog()
End Sub


Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load

    Me.Show()
    UserPort1 = New ComPorts

    AlarmWindows = New FormAlarm
    AlarmWindows.FormAlarm_Init()

    'Create an instance of the Preferences dialog box
    MyPortSettingsDialog = New PortSettingsDialog

    ' Indexes 0 to 3 cover the four tuners, matching the arrays declared with upper bound 3.
    Dim indexTuner As Integer = 0
    While indexTuner <= 3

        WaitingPATfromBoard(indexTuner) = False
        CommandsForPATCreated(indexTuner) = False

        ProgramData.SetEmptyProgramStructure(indexTuner)
        gCounterMsgBoxBWLimit(indexTuner) = 0

        indexTuner = indexTuner + 1
    End While

    gAnswerFromDevicetoString = ""
    gAnswerfromDeviceReady = True


    Call CmdSchedulerOnCOM.SetInitQueue()
    Call MsgBoxQueueLang.InitMsgQueue()

    TimerPATdownload.Enabled = True
    ' Stop sets Enabled back to False, so the PAT download timer is off after this line.
    TimerPATdownload.Stop()
    LblWAIT.Visible = False
    ProgressBarWait.Visible = False

    TimerTempDAC.Enabled = True
    TimerTempDAC.Start()

    CI_ID_PrimoPrgElenco(0) = -1
    CI_ID_PrimoPrgElenco(1) = -1

    TimerCAMmonitor.Enabled = True
    TimerCAMmonitor.Start()

    ' Missing ports are polled once a second.
    tmrLookForPortChanges.Interval = 1000
    tmrLookForPortChanges.Stop()

    TimerFormUpdate.Enabled = True
    TimerFormUpdate.Start()

    ' From here the first timeout check comes after 10 s and then repeats every 3 s.
    Call myTimer_Timeout.Change(10000, 3000)
    gRetransmitCmdTimeout = False
    gCounterRetrasmission = 0

    'Form initializations.
    Call InitializeDisplayElements()

    'Set the initial port parameters.
    Call SetInitialPortParameters()



    If ComPorts.comPortExists Then

        ' The combo list and ComPorts.myPortNames must be in the same order, and a port must be
        ' selected.
        UserPort1.SelectedPort.PortName = ComPorts.myPortNames(MyPortSettingsDialog.cmbPort.SelectedIndex)

        If MyPortSettingsDialog.chkOpenComPortOnStartup.Checked = True Then

            UserPort1.PortOpen = UserPort1.OpenComPort()
            TimerUSBcableRemove.Enabled = UserPort1.PortOpen
            BtnConnectToBoard.Visible = UserPort1.PortOpen


            ' MainForm_Load runs on the UI thread, so AccessForm is called directly without
            ' marshaling.
            Call AccessForm("DisplayCurrentSettings", "", Color.Black)
            Call AccessForm("DisplayStatus", "", Color.Black)

        Else
            Call DisplayCurrentSettings()


        End If

    End If

    ' The handlers are added only after the initial port setup, so port events cannot reach the
    ' form earlier.
    AddHandler ComPorts.UserInterfaceData, AddressOf AccessFormMarshal
    AddHandler PortSettingsDialog.UserInterfaceData, AddressOf AccessFormMarshal
    AddHandler PortSettingsDialog.UserInterfacePortSettings, AddressOf SetPortParameters

    'locale definitions
    AddHandler ComPorts.DeviceAnswerReadyToDecode, AddressOf DecodeMsgFromDevice


End Sub

Private Sub MainForm_FormClosing(ByVal sender As Object, _
  ByVal e As System.Windows.Forms.FormClosingEventArgs) _
  Handles MyBase.FormClosing
    'The form is closing. Save settings.
    UserPort1.CloseComPort(UserPort1.SelectedPort)
    ' The port is closed before the settings are saved.
    Call SavePreferences()
End Sub

Private Sub rtbMonitor_TextChanged _
  (ByVal sender As System.Object, ByVal e As System.EventArgs) _
  Handles rtbMonitor.TextChanged
    'The Monitor textbox contents have changed.
    Call ProcessTextboxInput()

End Sub

Private Sub tmrLookForPortChanges_Tick(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) _
    Handles tmrLookForPortChanges.Tick
    'Tick event for portConnectionChanged timer.

    'Check to see if a SERIAL  port has been connected.

    Call ComPorts.FindComPorts()

    If ComPorts.comPortExists Then

        ' Polling stops once a port appears, and the saved settings are then applied to it.
        tmrLookForPortChanges.Stop()

        DisplayStatus("COM port(s) found.", Color.Black)

        MyPortSettingsDialog.DisplayComPorts()
        MyPortSettingsDialog.SelectComPort(UserPort1.SavedPortName)
        MyPortSettingsDialog.SelectBitRate(UserPort1.SavedBitRate)
        MyPortSettingsDialog.SelectHandshaking(UserPort1.SavedHandshake)

        SetPortParameters(UserPort1.SavedPortName, UserPort1.SavedBitRate,
            UserPort1.SavedHandshake)

        DisplayCurrentSettings()


        UserPort1.ParameterChanged = True

    End If

End Sub

Private Sub ButtonTuner1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTuner1.Click

    ' This local CommandToBoard hides the field of the same name. Each queued command is checked
    ' separately, so a full queue drops only that one command after showing the message.
    Dim CommandToBoard As String = ">1 T 1 #" & vbCr
    If CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull = False Then
        CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
    Else
        MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
    End If
    CommandsForPATCreated(0) = False
    'Request status
    CommandToBoard = ">3 H  #" & vbCr
    If CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull = False Then
        CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
    Else
        MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
    End If

    'Request measure
    CommandToBoard = ">6 S 1 #" & vbCr
    If CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull = False Then
        CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
    Else
        MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
    End If

End Sub


Private Sub ButtonTuner2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTuner2.Click
    Dim CommandToBoard As String = ">1 T 2 #" & vbCr
    If CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull = False Then
        CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
    Else
        MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
    End If
    CommandsForPATCreated(1) = False
    'Request status
    CommandToBoard = ">3 H  #" & vbCr
    If CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull = False Then
        CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
    Else
        MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
    End If

    'Request measure
    CommandToBoard = ">6 S 2 #" & vbCr
    If CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull = False Then
        CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
    Else
        MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
    End If


End Sub


Private Sub ButtonTuner3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTuner3.Click
    Dim CommandToBoard As String = ">1 T 3 #" & vbCr
    If CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull = False Then
        CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
    Else
        MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
    End If

    ' Tuners 3 and 4 queue no measure request, unlike tuners 1 and 2.
    CommandsForPATCreated(2) = False
    'Request status
    CommandToBoard = ">3 H  #" & vbCr
    If CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull = False Then
        CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
    Else
        MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
    End If


End Sub

Private Sub ButtonTuner4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTuner4.Click
    Dim CommandToBoard As String = ">1 T 4 #" & vbCr
    If CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull = False Then
        CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
    Else
        MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
    End If

    CommandsForPATCreated(3) = False
    'Request status
    CommandToBoard = ">3 H  #" & vbCr
    If CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull = False Then
        CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
    Else
        MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
    End If

End Sub

Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click

    If UserPort1.SelectedPort.IsOpen Then

        UserPort1.CloseComPort(UserPort1.SelectedPort)

    End If
    ' End skips FormClosing, so the preferences are saved here.
    Call SavePreferences()

    End

End Sub


''' <summary>
''' Rebuilds one board reply from serial chunks. A chunk that starts with "&gt;" and holds "ACK#" is
''' complete at once. A chunk that starts with "&gt;" without "ACK#" opens a buffer. The next chunk
''' is appended, and if " ACK#" is still absent the buffer is dropped and SetAgainLastCmdCounter is
''' called. So a reply may span at most two chunks.
''' </summary>
Private Sub DecodeMsgFromDevice(ByVal txtAnswerMsg As String)
    Dim AnswerDeviceComplete As Boolean = False

    If gAnswerfromDeviceReady Then
        ' Expects at least one character, since Substring(0, 1) is taken before any length check.
        If StrComp((txtAnswerMsg.Substring(0, 1)), ">", CompareMethod.Text) = 0 And txtAnswerMsg.Contains("ACK#") Then
            gAnswerfromDeviceReady = True
            AnswerDeviceComplete = True

        ElseIf StrComp((txtAnswerMsg.Substring(0, 1)), ">", CompareMethod.Text) = 0 Then
            gAnswerfromDeviceReady = False
        End If

        gAnswerFromDevicetoString = txtAnswerMsg
    Else
        gAnswerFromDevicetoString = gAnswerFromDevicetoString + txtAnswerMsg

        If (gAnswerFromDevicetoString.Contains(" ACK#")) Then
            AnswerDeviceComplete = True
        Else
            AnswerDeviceComplete = False
            gAnswerFromDevicetoString = ""
            gAnswerfromDeviceReady = True 'completed response
            CmdSchedulerOnCOM.SetAgainLastCmdCounter()
        End If
    End If

    If AnswerDeviceComplete Then
        If CmdSchedulerOnCOM.GetIfReplyIntoQueueFull = False Then 'there is space in queue

            ' A complete reply always contains "ACK#", so it has at least four characters and this
            ' Substring cannot run past the end.
            Dim answerHeader As String = gAnswerFromDevicetoString.Substring(0, 4)
            ' Alarms never enter the reply queue, which is why BackgroundWorker1_DoWork reports
            ' any ">9 A" it finds there. Alarms also leave the retransmit flag and counter alone,
            ' so an alarm does not count as the answer to a pending command.
            If StrComp(answerHeader, ">9 A", CompareMethod.Text) = 0 Then
                Call HandleAlarm_Message(gAnswerFromDevicetoString)

            Else 'insert reply inside the queue
                Call CmdSchedulerOnCOM.SetReplyToQueue(gAnswerFromDevicetoString)
                ' A non-alarm reply answers the last command sent, so the retransmit state armed
                ' after WriteToComPort is cleared here.
                gRetransmitCmdTimeout = False
                gCounterRetrasmission = 0
            End If

            gAnswerFromDevicetoString = ""
            gAnswerfromDeviceReady = True 'completed response
        Else 'coda di risposte piena
            MsgBox(GlobalRM.GetString("strMsgCodaReplyPiena"))
        End If
    End If
End Sub


Public Sub HandleAlarm_Message(ByVal AlarmString As String)
    Dim MsgBoxID As Integer

    AlarmWindows.SetNewAlarm(AlarmString)

    If InStr(AlarmString, ">9 A [FPGA_reset]", CompareMethod.Text) > 0 Then

        ' The three reconfigure messages share one MsgBoxID, so they are queued as one group.
        Call ChangeTimer_CheckStatus(260000) 'waiting period of 4 min 20 s, in ms

        MsgBoxID = MsgBoxQueueLang.GetFreeMsgBoxIDQueue()
        MsgBoxQueueLang.SetMsgBoxQueue("strMsgReconfig1", MsgBoxID, True)
        MsgBoxQueueLang.SetMsgBoxQueue("strMsgReconfig2", MsgBoxID, True)
        MsgBoxQueueLang.SetMsgBoxQueue("strMsgReconfig3", MsgBoxID, True)

    ElseIf InStr(AlarmString, ">9 A [CAM_INT]", CompareMethod.Text) > 0 Then
        ' Only tuners 0 and 1 are checked for a CAM here. A measure request for tuner 1 is then
        ' queued to refresh the status.
        If TunerData.InputTuner(0).CAM Then
            TunerData.InputTuner(0).CAMStatus = 1
        End If
        If TunerData.InputTuner(1).CAM Then
            TunerData.InputTuner(1).CAMStatus = 1
        End If

        CommandToBoard = ">6 S 1 #" & vbCr
        If CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull = False Then
            CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
        Else
            MsgBoxID = MsgBoxQueueLang.GetFreeMsgBoxIDQueue()
            MsgBoxQueueLang.SetMsgBoxQueue("strMsgCodaPiena", MsgBoxID, True)
        End If

    End If

End Sub

''' <summary>
''' Each run decodes at most one queued reply and then sends at most one queued command. Alarms are
''' handled in DecodeMsgFromDevice instead.
''' </summary>
Private Sub BackgroundWorker1_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

    Dim CmdAnswerDecoded As Integer
    Dim ReplyFromBoard As String
    Dim CmdToBoard As String
    Dim MsgBoxID As Integer

    Dim check_restart_needed As Integer

    If CmdSchedulerOnCOM.GetHowManyReplyIntoQueue() > 0 Then
        ReplyFromBoard = CmdSchedulerOnCOM.GetReplyFromQueue()

        ' there is a reply
        If Char.IsNumber(ReplyFromBoard, 1) Then
            CmdAnswerDecoded = CInt(ReplyFromBoard.Substring(1, 1))
        Else
            CmdAnswerDecoded = 10
        End If

        Select Case CmdAnswerDecoded
            Case 0

            Case 1
                'rispota [Tuner :0]
                Dim PositionTunerSubString, PositionIn As Integer
                Dim NumTuner As String
                PositionTunerSubString = ReplyFromBoard.IndexOf("Tuner")
                ' The single character right after "Tuner" is read as a 1-based tuner number and
                ' turned into a 0-based index for TunerData.
                NumTuner = ReplyFromBoard.Substring(PositionTunerSubString + 5, 1)
                PositionIn = CInt(NumTuner) - 1
                TunerData.TunerDataDownloadFromBoard(PositionIn, ReplyFromBoard)

            Case 2
                If ReplyFromBoard.Contains(">2 ") Then
                    ProgramData.ProgramDataDownloadFromBoard(ReplyFromBoard)
                End If

            Case 3

                If ReplyFromBoard.Contains(">3 ") Then
                    MuxOutData.MuxOutDataDownloadFromBoard(ReplyFromBoard)
                End If

            Case 4
                ' actually not used

            Case 5
                If ReplyFromBoard.Contains(">5 ") Then
                    ' A result of 1 queues the close-application message. Only a result of 0 on a
                    ' ">5 Q " reply rebuilds the user interface.
                    check_restart_needed = TunerData.InizializeBoard(ReplyFromBoard)

                    If check_restart_needed = 1 Then
                        MsgBoxID = MsgBoxQueueLang.GetFreeMsgBoxIDQueue()
                        MsgBoxQueueLang.SetMsgBoxQueue("strMsgCloseApp", MsgBoxID, True)
                    End If

                    If ReplyFromBoard.Contains(">5 Q ") And check_restart_needed = 0 Then ' Completed ReHello
                        Call UserInterfaceSetup()
                    End If
                Else ' wrong board baud rate
                    MsgBoxID = MsgBoxQueueLang.GetFreeMsgBoxIDQueue()
                    MsgBoxQueueLang.SetMsgBoxQueue("strMsgWrongBoard", MsgBoxID, True)
                End If

            Case 6
                If ReplyFromBoard.Contains(">6 ") Then
                    ProgramData.HandleCAM_Message(ReplyFromBoard)
                End If

            Case 7
                ' Update ready
                If ReplyFromBoard.Contains(">7 D") Then
                    MsgBoxID = MsgBoxQueueLang.GetFreeMsgBoxIDQueue()
                    MsgBoxQueueLang.SetMsgBoxQueue("strMsgUpdateReady1", MsgBoxID, True)
                    MsgBoxQueueLang.SetMsgBoxQueue("strMsgUpdateReady2", MsgBoxID, True)
                    MsgBoxQueueLang.SetMsgBoxQueue("strMsgUpdateReady3", MsgBoxID, True)
                    MsgBoxQueueLang.SetMsgBoxQueue("strMsgUpdateReady4", MsgBoxID, True)
                End If

            Case 9
                If ReplyFromBoard.Contains(">9 A") Then
                    MsgBox("Errore: nella coda risposte non devono essere presenti allarmi!")
                End If

            Case Else
                MsgBox("[MainForm]:Errore decodifica menu BackgroundWorker1_DoWork " + ReplyFromBoard)

        End Select

    End If

    ' Once a command is written, the timeout timer is re-armed with that command's own timeout as
    ' both due time and period. gRetransmitCmdTimeout stays True until a non-alarm reply clears
    ' it.
    If CmdSchedulerOnCOM.CanBeSendCmdsIntoQueue() Then
        BeginInvoke(New MethodInvoker(Sub() LblWAIT.Enabled = True))
        CmdToBoard = CmdSchedulerOnCOM.GetCommandFromQueue()

        If CmdToBoard.Length > 0 Then
            Call UserPort1.WriteToComPort(CmdToBoard)
            Call myTimer_Timeout.Change(CmdSchedulerOnCOM.GetTimeoutForLastCmd(), CmdSchedulerOnCOM.GetTimeoutForLastCmd())
            gRetransmitCmdTimeout = True
        End If

    End If

End Sub

End Class
