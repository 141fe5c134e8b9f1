' Handles part of the main form's work: it limits which output tab a board may use, keeps each
' input's program, service and LCN lists on the same row, and sends polling and status commands
' through the shared CmdSchedulerOnCOM queue. It also flashes an MCS file to the board on
' BackgroundWorker_FPGAupdate, sending each line over the serial port and waiting for that line's
' acknowledgement. The flash stops TimerTempDAC and TimerFormUpdate before sending; the completed
' handler restarts both and queues the closing commands. A System.Threading timer callback resends
' the last command while gRetransmitCmdTimeout is set. The MsgBoxQueueLang module keeps a fixed
' table of messages grouped by ID, so several replies that raise the same message can be read out
' together.
Option Strict On
Imports System.IO.Ports
Imports System.ComponentModel ' Background task
Imports System.Threading.Thread 'Pauses and delays
Imports System.Threading

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ' Making an object from the other classes in order to call them

    Private Sub TabCtrlOutMux_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabCtrlOutMux.SelectedIndexChanged
        'Se OUTPUT impostati su (VC7 o VC8) e il sintonizzatore ha solo 2 INPUT
        If TunerData.NumberOfInput = 2 And (TabCtrlOutMux.SelectedIndex = 2 Or TabCtrlOutMux.SelectedIndex = 3) And
            (TunerData.GetBoardName.Contains("8802") Or TunerData.GetBoardName.Contains("8801")) Then
            ' Boards whose name contains 8802 or 8801 and that report two inputs may not use tabs
            ' 2 and 3. SelectTab(0) changes the index again and raises this handler once more, and
            ' index 0 passes both checks.
            MsgBox(GlobalRM.GetString("strMsgNoOutput"))
            TabCtrlOutMux.SelectTab(0)
        End If

        'Se con 850H e se scelta la tabella output (da 2 a 4)
        If TunerData.NumberOfInput = 1 And (TabCtrlOutMux.SelectedIndex > 0 And TabCtrlOutMux.SelectedIndex < 4) And
            (TunerData.GetBoardName.Contains("8806")) Then
            ' Boards whose name contains 8806 and that report one input may use only tab 0. For
            ' example, NumberOfInput = 1 with SelectedIndex = 2 shows the message and moves back
            ' to tab 0.
            MsgBox(GlobalRM.GetString("strMsgNoOutput"))
            TabCtrlOutMux.SelectTab(0)
        End If
    End Sub
    Private Sub SetCAMFlagState(ByVal InputSlot As Integer, ByVal CAMpriority As Integer)
        ' InputSlot = numero ingresso ricevuto in formato 0 o 1
        ' CAMpriority = numero ingresso ricevuto in formato 1,2,...

        If InputSlot = 0 Then

            ' Each slot has nine checkboxes, named with the slot (1 or 2) and then the priority.
            ' For example, InputSlot = 1 with CAMpriority = 3 shows ChkBoxCAM23. This method only
            ' makes boxes visible and never hides them.
            Select Case CAMpriority

                Case 1
                    ChkBoxCAM11.Visible = True
                Case 2
                    ChkBoxCAM12.Visible = True
                Case 3
                    ChkBoxCAM13.Visible = True
                Case 4
                    ChkBoxCAM14.Visible = True
                Case 5
                    ChkBoxCAM15.Visible = True
                Case 6
                    ChkBoxCAM16.Visible = True
                Case 7
                    ChkBoxCAM17.Visible = True
                Case 8
                    ChkBoxCAM18.Visible = True
                Case 9
                    ChkBoxCAM19.Visible = True
                Case Else
                    MsgBox("CAM priority of of range!")
            End Select

        ElseIf InputSlot = 1 Then

            Select Case CAMpriority

                Case 1
                    ChkBoxCAM21.Visible = True
                Case 2
                    ChkBoxCAM22.Visible = True
                Case 3
                    ChkBoxCAM23.Visible = True
                Case 4
                    ChkBoxCAM24.Visible = True
                Case 5
                    ChkBoxCAM25.Visible = True
                Case 6
                    ChkBoxCAM26.Visible = True
                Case 7
                    ChkBoxCAM27.Visible = True
                Case 8
                    ChkBoxCAM28.Visible = True
                Case 9
                    ChkBoxCAM29.Visible = True
                Case Else
                    MsgBox("CAM priority of of range!")
            End Select
        Else
            MsgBox("error checkbox CAM out of range")
        End If
    End Sub

    ''' <summary>
    ''' The program, service and LCN lists are filled row for row, so one index picks the same
    ''' program in all three. Clearing the selection passes -1, which clears the other two lists as
    ''' well. An index past the end of a shorter list makes ListBox throw
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub ListBoxPrgsInput1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListBoxPrgsInput1.SelectedIndexChanged
        Dim SelectedPrg As Integer = ListBoxPrgsInput1.SelectedIndex
        ListBoxServiceInput1.SelectedIndex = SelectedPrg
        ListBoxLCN_Input1.SelectedIndex = SelectedPrg
    End Sub

    ''' <summary>
    ''' Same row sync as input 1, for the input 2 lists.
    ''' </summary>
    Private Sub ListBoxPrgsInput2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListBoxPrgsInput2.SelectedIndexChanged
        Dim SelectedPrg As Integer = ListBoxPrgsInput2.SelectedIndex
        ListBoxServiceInput2.SelectedIndex = SelectedPrg
        ListBoxLCN_Input2.SelectedIndex = SelectedPrg
    End Sub

    ''' <summary>
    ''' Same row sync as input 1, for the input 3 lists.
    ''' </summary>
    Private Sub ListBoxPrgsInput3_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListBoxPrgsInput3.SelectedIndexChanged
        Dim SelectedPrg As Integer = ListBoxPrgsInput3.SelectedIndex
        ListBoxServiceInput3.SelectedIndex = SelectedPrg
        ListBoxLCN_Input3.SelectedIndex = SelectedPrg
    End Sub

    ''' <summary>
    ''' Same row sync as input 1, for the input 4 lists.
    ''' </summary>
    Private Sub ListBoxPrgsInput4_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListBoxPrgsInput4.SelectedIndexChanged
        Dim SelectedPrg As Integer = ListBoxPrgsInput4.SelectedIndex
        ListBoxServiceInput4.SelectedIndex = SelectedPrg
        ListBoxLCN_Input4.SelectedIndex = SelectedPrg
    End Sub

    Private Sub BtnEventAlarm_Click(sender As System.Object, e As System.EventArgs) Handles BtnEventAlarm.Click
        ' ShowDialog is modal, so the main form waits until the alarm window is closed.
        AlarmWindows.ShowDialog()
    End Sub

    Private Sub TimerTempDAC_Tick(sender As System.Object, e As System.EventArgs) Handles TimerTempDAC.Tick
        Dim RequestTempInputDAC As String

        RequestTempInputDAC = ">3 H  #" + Chr(13)

        ' The request is queued only when the queue is empty and gRetransmitCmdTimeout is True. A
        ' temperature poll therefore never waits in line behind other commands, and ticks that
        ' fail the test are skipped instead of piling up.
        If ((CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull() = False) And (CmdSchedulerOnCOM.GetHowManyCmdsIntoQueue() = 0) _
            And (gRetransmitCmdTimeout = True)) Then
            CmdSchedulerOnCOM.SetCommandToQueue(RequestTempInputDAC)
        End If

        ' Once gServiceMode is False, which SetStartAccessMode sets, the timer stops itself. The
        ' FPGA completed handler starts it again, and the next tick then applies this same test.
        If (gServiceMode = False) Then
            TimerTempDAC.Stop()
        End If

    End Sub


    Private Sub BtnFPGAupdate_Click(sender As System.Object, e As System.EventArgs) Handles BtnFPGAupdate.Click


        LabelCount.Visible = True
        LblWAIT.Text = "Attendere istruzioni!"

        OpenFileDialog1.Filter = "Text file (*.MCS)|*.MCS"
        ' When the dialog is cancelled the file name is cleared, so the length test below rejects
        ' it.
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then OpenFileDialog1.FileName = ""
        FileNameToOpen = OpenFileDialog1.FileName

        ' The mux controls are hidden while the flash runs. Only the rejected-file branch shows
        ' them again; the completed handler leaves them hidden and tells the user to close the
        ' program.
        TabCtrlOutMux.Visible = False
        TabCtrlInputMux.Visible = False
        BtnAddMux.Visible = False
        BtnRemoveMux.Visible = False

        If OpenFileDialog1.FileName.Length > 3 Then
            BackgroundWorker_FPGAupdate.RunWorkerAsync()
        Else
            MsgBox("File non selezionato o nome inferiore a 3 caratteri!")
            TabCtrlOutMux.Visible = True
            TabCtrlInputMux.Visible = True
            BtnAddMux.Visible = True
            BtnRemoveMux.Visible = True
        End If

    End Sub


    Private Sub BackgroundWorker_FPGAupdate_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker_FPGAupdate.DoWork
        Dim CommandReply As String
        Dim CommandSend As String
        Dim retval As Integer
        Dim McsLine As String
        Dim ReplyID As String
        Dim McsRowCounter As Integer = 0
        Dim RetrySendCounter As Integer
        Dim RetryCmdCounter As Integer = 0
        Dim LineCounter As Integer
        Dim RetryRowCounter As Integer
        Dim NoAsknowlegedCounter As Integer = 0
        Dim NumeroRipetizioneCmd As Integer
        Dim TimeCalcFirst As Integer


        Dim AsknowlegedOk As Boolean = True

        NumeroRipetizioneCmd = 0

        ' Temperature polling is stopped first so that no other reply enters the reply queue while
        ' the lines are sent.
        TimerTempDAC.Stop()

        CommandToBoard = ">2 I 1 #" + Chr(13)

        If CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull() = False Then
            CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
        Else
            MsgBox("[FPGA_Update]:Coda comandi piena!")
        End If

        ' Busy-waits until the scheduler has taken the command out of its queue. The next two
        ' loops wait for a reply and then for the reply queue to empty again, which relies on
        ' other code reading the replies. ResetQueueCounter then starts the line transfer from a
        ' clean counter.
        Do
            'Attende che parta e esce
        Loop While CmdSchedulerOnCOM.GetHowManyCmdsIntoQueue() > 0

        ' Se nella coda è presente una risposta valida la legge.
        Do
            ' Attende risposta da finirmare
        Loop While CmdSchedulerOnCOM.GetHowManyReplyIntoQueue() = 0
        'Cancello la risposta che era presente in coda
        ' la cancelliamo senza analisi perchè è la risposta del comando scrittura in corso
        Do
            'reinizializza la coda di ricezione
        Loop While CmdSchedulerOnCOM.GetHowManyReplyIntoQueue() > 0
        CmdSchedulerOnCOM.ResetQueueCounter()

        ' Stopping TimerFormUpdate keeps the form's periodic commands out of the serial traffic
        ' until RunWorkerCompleted starts it again.
        TimerFormUpdate.Stop()

        LineCounter = 0
        retval = 0

        CommandSend = CommandToBoard
        CommandReply = ">2 L "

        'Check if selectedFile from user is a valid MCS
        If Not OpenFileDialog1.FileName = "" Then
            Try
                ' File channel 1 is used here; the Finally block closes it on both success and
                ' error.
                FileOpen(1, OpenFileDialog1.FileName, OpenMode.Input)
                'Do until file is not ended and read all line
                Do Until EOF(1)
                    McsLine = LineInput(1)
                    McsRowCounter = McsRowCounter + 1
                    LineCounter = LineCounter + 1

                    ' 1)check if char letter = ":" in the line ->this char represent first letter of MCS byte
                    If (McsLine.Contains(":")) Then
                        ' Each valid line is sent as ">2 L ", then the 1-based line number, then
                        ' the line itself, then " #" and CR. LineCounter counts every line read,
                        ' so a skipped line without ":" still uses up a number.
                        CommandToBoard = ">2 L " + CStr(LineCounter) + " " + McsLine + " #" + Chr(13)

                        AsknowlegedOk = False
                        RetrySendCounter = 0
                        RetryRowCounter = 0
                        ' Ripete fino a quando riceve l'asknoledge
                        Do Until ((AsknowlegedOk = True) And (RetrySendCounter >= 5)) Or (RetryRowCounter >= 5)

                            ' 2) try SendCommand()
                            CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)

                            ' The command is sent straight to the port from here, not by the
                            ' scheduler's normal path, so this worker alone controls the timing of
                            ' each line.
                            If CmdSchedulerOnCOM.CanBeSendCmdsIntoQueue() = True Then
                                'new permantontha state machine of start to send to uC----> they are commands
                                CommandSend = CmdSchedulerOnCOM.GetCommandFromQueue()
                                If CommandSend.Length > 0 Then
                                    UserPort1.WriteToComPort(CommandSend)
                                Else
                                    MsgBox("Empty CommandToSend")
                                End If

                            End If

                            ' 4)Wait to get reply, sending the command again every second
                            TimeCalcFirst = Second(Now)

                            ' The command is resent each time the clock's seconds value changes. A
                            ' line therefore goes out again about once a second until any reply
                            ' arrives, and RetryCmdCounter counts these resends.
                            Do Until (CmdSchedulerOnCOM.GetHowManyReplyIntoQueue() <> 0)
                                ' We lose a command so repeat until an Asknowlede is received
                                If TimeCalcFirst <> Second(Now) Then
                                    ' Write again the command
                                    UserPort1.WriteToComPort(CommandSend)
                                    RetryCmdCounter = RetryCmdCounter + 1
                                    TimeCalcFirst = Second(Now)
                                End If

                            Loop
                            If CmdSchedulerOnCOM.GetHowManyReplyIntoQueue() > 0 Then
                                CommandReply = CmdSchedulerOnCOM.GetReplyFromQueue()
                            Else
                                CommandReply = ">2 L 1 ACK#"
                            End If

                            ' The reply must contain "ID=" followed by this line's number to count
                            ' as the answer to this line.
                            ReplyID = "ID=" + CStr(LineCounter)

                            ' 6)The command// check reply ID=xxx inside Reply
                            retval = InStr(CommandReply, ReplyID, CompareMethod.Text)

                            ' The status digit is expected two characters before "ID=". For
                            ' example, in ">2 L 0 ID=12" InStr returns 8, and Substring(5, 1)
                            ' gives "0", which means accepted. A character there that is not a
                            ' digit makes CInt throw, and the Catch below then cancels the flash.
                            If retval > 0 Then
                                ' 7-1)the ID is find Retrieve Ok or error char
                                ReplyID = CommandReply.Substring(retval - 3, 1)
                                NumeroRipetizioneCmd = CInt(ReplyID)

                                If NumeroRipetizioneCmd = 0 Then
                                    AsknowlegedOk = True
                                    ' Both counters are pushed past 5 here, so a status 0 reply
                                    ' ends the line loop. A NACK, or a reply without this line's
                                    ' ID, resends the same line at most five times.
                                    RetrySendCounter = 8
                                    RetryRowCounter = 8
                                Else
                                    AsknowlegedOk = False
                                    RetryRowCounter = RetryRowCounter + 1
                                    NoAsknowlegedCounter = NoAsknowlegedCounter + 1
                                End If
                            Else
                                ' 7-2)the ID isn'f find reply
                                AsknowlegedOk = False
                                RetryRowCounter = RetryRowCounter + 1
                                NoAsknowlegedCounter = NoAsknowlegedCounter + 1
                            End If

                        Loop
                        ' A line still refused after five tries leaves the flash incomplete.
                        If Not AsknowlegedOk Then e.Cancel = True
                    Else
                        'Wrong line
                        MsgBox("WrongLine: " + McsLine)
                    End If




                Loop
                FileClose(1)

                'Success
            Catch
                ' Any error while reading or sending lands here. Setting e.Cancel makes
                ' RunWorkerCompleted skip the success text.
                MsgBox("Error input file ", , Err.Description)
                e.Cancel = True


            Finally
                FileClose(1)
            End Try
        Else
            'Not a MCS file
            MsgBox("File MCS sconosciuto")
        End If

        ' "NumeroRipetizioni Cmd" shows the replies that refused a line or lacked its ID. "Mancati
        ' ACK" shows the timed resends made while no reply had arrived.
        MsgBox("Numero righe MCS=" + CStr(McsRowCounter) + ", NumeroRipetizioni Cmd=" + CStr(NoAsknowlegedCounter) + " Mancati ACK=" + CStr(RetryCmdCounter))

        ' CommandReply holds the last reply read. If it reports bad line writes, it is shown in
        ' full.
        If CommandReply.Contains("BadLineWrite=") = True Then
            MsgBox(CommandReply)
        End If


    End Sub

    Private Sub BackgroundWorker_FPGAupdate_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker_FPGAupdate.RunWorkerCompleted

        ' Runs after DoWork ends, whether it finished, was cancelled or failed. It restores queue
        ' counting and the form timer, then queues two closing commands in order.
        LabelCount.Text = "1)Chiudere Programma, 2)Sollegare USB, 3)Riavviare scheda"
        CmdSchedulerOnCOM.ResetQueueCounter()
        TimerFormUpdate.Start()

        CommandToBoard = ">2 I 0 #" + Chr(13)

        If (CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull() = False) Then
            CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
        Else
            MsgBox("[FPGA_Update]:Coda comandi piena!")
        End If

        CommandToBoard = ">2 V 1 #" + Chr(13)

        If (CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull() = False) Then
            CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
        Else
            MsgBox("Coda comandi piena!")
        End If

        ' The DAC poll restarts here, but its own tick stops it again if gServiceMode is False.
        TimerTempDAC.Start()

        ' e.Cancelled is True when DoWork set e.Cancel, so the success text appears only when
        ' every line was accepted and no read error occurred.
        If Not e.Cancelled Then LblWAIT.Text = "FLASH aggiornata. Spegnere!"
    End Sub

    Private Sub BtnDFUmode_Click(sender As System.Object, e As System.EventArgs) Handles BtnDFUmode.Click
        'COMANDO2 DFU
        CommandToBoard = ">7 D 1 #" + Chr(13)
        ' The command is queued only if there is room; otherwise the localized queue-full message
        ' is shown.
        If CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull() = False Then
            CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
        Else
            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
        End If
    End Sub

    Private Sub DisableButtonConfigTuner()
        ' Disables all four tuner configuration buttons together; EnableButtonConfigTuner below
        ' undoes it.
        BtnConfigTuner1.Enabled = False
        BtnConfigTuner2.Enabled = False
        BtnConfigTuner3.Enabled = False
        BtnConfigTuner4.Enabled = False
    End Sub

    Private Sub EnableButtonConfigTuner()
        BtnConfigTuner1.Enabled = True
        BtnConfigTuner2.Enabled = True
        BtnConfigTuner3.Enabled = True
        BtnConfigTuner4.Enabled = True

    End Sub

    'testo se è stato  scollegato il cavo senza sconnettere la scheda
    Private Sub TimerUSBcableRemove_Tick(sender As System.Object, e As System.EventArgs) Handles TimerUSBcableRemove.Tick
        ' The port counts as removed when its name is no longer among the available ports. The
        ' port is then closed and the form is shut.
        If UserPort1.GetComPortsIfAvailable(UserPort1.SelectedPort.PortName) = False Then
            MsgBox("E' stato rimosso il cavo USB senza chiudere l'applicazione")
            UserPort1.CloseComPort(UserPort1.SelectedPort)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The signature matches a System.Threading TimerCallback; ChangeTimer_CheckStatus sets its
    ''' period. While gRetransmitCmdTimeout is True, each call resends the scheduler's last command.
    ''' gLabelCounterReTx keeps a running total that is not reset here.
    ''' </summary>
    Private Sub CheckStatus_Timeout(ByVal state As Object)
        Dim CmdSend As String

        If gRetransmitCmdTimeout = True Then
            CmdSend = CmdSchedulerOnCOM.GetLastCmdSend()
            UserPort1.WriteToComPort(CmdSend)
            gCounterRetrasmission = gCounterRetrasmission + 1
            gLabelCounterReTx = gLabelCounterReTx + 1
        End If

        ' The counter is lowered with each warning, so it shows again only after four more resends.
        If (gCounterRetrasmission > 3) Then
            ' For example, the fourth resend raises gCounterRetrasmission to 4, which is above 3,
            ' so the warning appears and counting starts again from 0.
            gCounterRetrasmission = 0
            MsgBox(GlobalRM.GetString("strMsgReplyAbsent1") + Chr(13) + GlobalRM.GetString("strMsgReplyAbsent2"))
        End If

    End Sub

    Public Sub ChangeTimer_CheckStatus(ByVal NewTimeout As Integer)
        ' The due time and the period are both set to NewTimeout milliseconds, so the first call
        ' comes after one full period. Timeout.Infinite (-1) stops the callbacks.
        myTimer_Timeout.Change(NewTimeout, NewTimeout)
    End Sub

    Private Sub TimerCAMmonitor_Tick(sender As System.Object, e As System.EventArgs) Handles TimerCAMmonitor.Tick

        Dim CmdCAMStatus As String

        ' Possibile CAM in slot0
        If TunerData.InputTuner(0).CAM = True And TunerData.InputTuner(0).CAMStatus = 1 Then
            'Vedere se necessario ricevere nuovo stato
            CmdCAMStatus = ">6 S 1 #" & Chr(13)

            ' The status request goes out only for a slot that has a CAM and whose CAMStatus is 1.
            ' The slot number in the command is 1-based, so slot 0 sends 1. If the queue is full,
            ' the message is shown on every tick until there is room.
            If CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull() = False Then
                CmdSchedulerOnCOM.SetCommandToQueue(CmdCAMStatus)

            Else
                MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
            End If

        End If

        ' Possibile CAM in slot1
        If TunerData.InputTuner(1).CAM = True And TunerData.InputTuner(1).CAMStatus = 1 Then
            'Vedere se necessario ricevere nuovo stato
            CmdCAMStatus = ">6 S 2 #" & Chr(13)

            If CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull() = False Then
                CmdSchedulerOnCOM.SetCommandToQueue(CmdCAMStatus)

            Else
                MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
            End If

        End If

    End Sub

    Public Sub SetStartAccessMode(ByVal StartMode As Boolean)
        ' gServiceMode is read by TimerTempDAC_Tick, which stops temperature polling once it is
        ' False.
        gServiceMode = StartMode
    End Sub

    ''' <summary>
    ''' Delegate signature with an action name, the text to add and its color.
    ''' </summary>
    Private Delegate Sub AccessFormMarshalDelegate(ByVal action As String, ByVal textToAdd As String,
                                                   ByVal textColor As System.Drawing.Color)

End Class

''' <summary>
''' Gestisce una coda di msg visto che nel buffer possono arrivare piu' comandi
''' separati e quindi piu' comandi che devono produrre lo stesso errore 
''' oppure risposte anche con tipi di errori di trasmissione dello stesso tipo.
''' Ad esempio i 4 ingressi con potenza IF sotto soglia.
''' </summary>
Module MsgBoxQueueLang
    ''' <summary>
    ''' Loops and SetMsgBoxQueue use slots 0 to MaxMsgElement - 1 only, so the table holds eight
    ''' messages.
    ''' </summary>
    Const MaxMsgElement As Int16 = 8
    ''' <summary>
    ''' A MsgID of 0 marks a free slot. ResxString is stored with the text and handed back unchanged
    ''' for the reader to interpret.
    ''' </summary>
    Public Structure MsgBoxLangElement
        Public MsgID As Integer
        Public StrMsg1 As String
        Public ResxString As Boolean
    End Structure
    ' problem of overwrite the same messagebox SetMsgBox to handle togheter
    Public ArrayMsgQueue(MaxMsgElement) As MsgBoxLangElement
    ''' <summary>
    ''' The next ID to hand out. It starts at 1 so that 0 stays free as the empty marker.
    ''' </summary>
    Private FreeID As Integer
    ''' <summary>
    ''' The next slot to append into. It only grows, until InitMsgQueue or an empty-queue check in
    ''' GetFirstMsgBoxIDQueue resets it.
    ''' </summary>
    Private CurrentAvailableID As Integer
    ''' <summary>
    ''' Initialize the msgbox queue
    ''' </summary>
    Public Sub InitMsgQueue()
        Dim ElementMsg As Integer
        ' Clears every used slot and restarts both counters. Call it before the first use of the
        ' queue.
        For ElementMsg = 0 To (MaxMsgElement - 1)
            ArrayMsgQueue(ElementMsg).MsgID = 0
            ArrayMsgQueue(ElementMsg).StrMsg1 = ""
            ArrayMsgQueue(ElementMsg).ResxString = False
        Next
        FreeID = 1
        CurrentAvailableID = 0
    End Sub
    ''' <summary>
    ''' Return a Free Msg ID if not used
    ''' </summary>
    Public Function GetFreeMsgBoxIDQueue() As Integer
        ' Returns the current ID and then advances it, with no check against the table. Callers
        ' add every message of one kind under the same ID; for example, four inputs with low IF
        ' power could give four entries with ID 2.
        GetFreeMsgBoxIDQueue = FreeID
        FreeID = FreeID + 1
    End Function
    ''' <param name="MsgStringLang"></param>
    ''' <param name="ID">using Getfreemsgbox get a valid ID</param>
    ''' <param name="TypeStr">True-> Get from .resx False-> get from string of reply</param>
    Public Sub SetMsgBoxQueue(ByVal MsgStringLang As String, ByVal ID As Integer, ByVal TypeStr As Boolean)
        ' Entries are always appended at CurrentAvailableID. Slots emptied by reading are not
        ' reused until the counters reset, so after eight adds any further message is reported as
        ' lost.
        If CurrentAvailableID < MaxMsgElement Then
            ArrayMsgQueue(CurrentAvailableID).MsgID = ID
            ArrayMsgQueue(CurrentAvailableID).StrMsg1 = MsgStringLang
            ArrayMsgQueue(CurrentAvailableID).ResxString = TypeStr
            CurrentAvailableID = CurrentAvailableID + 1
        Else
            MsgBox("[MsgBoxQueueLang]:Lost Msg =" + MsgStringLang)
        End If

    End Sub
    Public Function GetFirstMsgBoxIDQueue() As Integer
        Dim ElementMsg As Integer
        Dim ElementData As Boolean
        Dim PosInQueue As Integer
        GetFirstMsgBoxIDQueue = 0
        ElementData = False
        ' Setting the loop variable to the last index ends the For after this pass, so the lowest
        ' slot with a nonzero ID wins. For example, with slots 0 free and 1 holding ID 3, the
        ' result is 3.
        For ElementMsg = 0 To (MaxMsgElement - 1)
            If ArrayMsgQueue(ElementMsg).MsgID > 0 Then
                ElementData = True
                PosInQueue = ElementMsg
                ElementMsg = MaxMsgElement - 1
            End If
        Next
        If ElementData = True Then
            GetFirstMsgBoxIDQueue = ArrayMsgQueue(PosInQueue).MsgID
        Else
            ' An empty table resets FreeID and CurrentAvailableID, which makes all eight slots
            ' usable again and restarts IDs at 1.
            GetFirstMsgBoxIDQueue = 0
            FreeID = 1
            CurrentAvailableID = 0
        End If
    End Function
    Public Function GetQuantityMsgBoxIDQueue(ByVal ID As Integer) As Integer
        Dim ElementMsg As Integer
        GetQuantityMsgBoxIDQueue = 0
        ElementMsg = 0
        ' Counts the slots holding this ID, so a caller knows how many reads of that ID to make.
        ' Passing 0 counts the free slots.
        For ElementMsg = 0 To (MaxMsgElement - 1)
            If ArrayMsgQueue(ElementMsg).MsgID = ID Then
                GetQuantityMsgBoxIDQueue = GetQuantityMsgBoxIDQueue + 1
            End If
        Next
    End Function
    Public Function GetMsgBoxQueue(ByVal ID As Integer) As String
        Dim StringMsgBox As String
        GetMsgBoxQueue = ""
        Dim i As Integer
        Dim DataAvailable As Boolean
        StringMsgBox = ""
        DataAvailable = False
        i = 0
        ' Takes the lowest slot with this ID, frees it and returns its text; if none matches, it
        ' returns "". For example, ID 3 in slots 1 and 4 returns slot 1 first and slot 4 on the
        ' next call. ResxString is left as it was.
        Do Until DataAvailable = True Or i >= MaxMsgElement
            If ArrayMsgQueue(i).MsgID = ID Then
                StringMsgBox = ArrayMsgQueue(i).StrMsg1
                'Unreference the eleme
                ArrayMsgQueue(i).MsgID = 0
                ArrayMsgQueue(i).StrMsg1 = " "
                DataAvailable = True
            End If
            i = i + 1
        Loop
        GetMsgBoxQueue = StringMsgBox
    End Function
    Public Function GetStrMsgBoxQueue(ByVal ID As Integer) As MsgBoxLangElement
        Dim i As Integer
        Dim DataAvailable As Boolean
        i = 0
        DataAvailable = False
        GetStrMsgBoxQueue.MsgID = 0
        GetStrMsgBoxQueue.StrMsg1 = ""
        GetStrMsgBoxQueue.ResxString = False
        ' Works like GetMsgBoxQueue but returns the whole element and also clears ResxString. If
        ' no slot matches, the result has MsgID 0, an empty text and False.
        Do Until DataAvailable = True Or i >= MaxMsgElement
            If ArrayMsgQueue(i).MsgID = ID Then
                GetStrMsgBoxQueue = ArrayMsgQueue(i)
                'Unreference the eleme
                ArrayMsgQueue(i).MsgID = 0
                ArrayMsgQueue(i).StrMsg1 = " "
                ArrayMsgQueue(i).ResxString = False
                DataAvailable = True
            End If
            i = i + 1
        Loop
    End Function
End Module
