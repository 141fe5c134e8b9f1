' Refreshes the main form from the shared tuner, program and output-mux stores, and turns the
' tuner configuration buttons into board commands. A form timer starts BackgroundWorker1 when the
' command scheduler holds commands to send or replies to handle. When the worker finishes, the
' completion handler shows queued messages, each input's lock, level, quality and program lists,
' and re-enables the configuration buttons once the command queue is empty. Each tuner button
' validates its fields, resets that input's stored data, queues an LNB or antenna command followed
' by a tune command, and disables the buttons until that refresh turns them back on.
Imports System.ComponentModel
Imports System.Threading

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "GLOBAL VARIABLES AND STRUCTURES"
#Region "GLOBAL VARIABLES FOR DVB MODULATORS AND OUTMUX MANAGEMENT"
#Region "VARIABLES DECLARATION FOR UPDATE INFORMATION GRID ON FORM"

    'Input Data on Tuners

#End Region
#End Region

#End Region


#Region "UPDATE GRID FUNCTION"

    ''' <summary>
    ''' Rebuilds the four output program lists and their LCN lists from MuxOutData. For output k,
    ''' row i of both lists comes from ArrayMuxOutData(k, i), so the two lists stay aligned and
    ''' index i in either one refers to the same entry.
    ''' </summary>
    Private Sub UpdateTxtBoxMuxOut()

        'Clear all listboxes
        ListBoxPrgsOut1.Items.Clear()
        ListBoxLCN_Output1.Items.Clear()
        ListBoxPrgsOut2.Items.Clear()
        ListBoxLCN_Output2.Items.Clear()
        ListBoxPrgsOut3.Items.Clear()
        ListBoxLCN_Output3.Items.Clear()
        ListBoxPrgsOut4.Items.Clear()
        ListBoxLCN_Output4.Items.Clear()

        Dim i As Integer

        'Manage MuxOut data and present it on the output listboxes

        For OutIndex As Integer = 0 To 3 Step 1
            ' An output with a count of zero or less adds nothing, so its lists stay empty after
            ' the clear above.
            If MuxOutData.HowManyOutPrgsPresent(OutIndex) > 0 Then
                For i = 0 To (MuxOutData.HowManyOutPrgsPresent(OutIndex) - 1) Step 1
                    ' Only one of the four branches matches each OutIndex; for example OutIndex 2
                    ' writes into ListBoxPrgsOut3 and ListBoxLCN_Output3.
                    If OutIndex = 0 Then
                        ListBoxPrgsOut1.Items.Add(MuxOutData.ArrayMuxOutData(0, i).Service_Name)
                        ListBoxLCN_Output1.Items.Add(MuxOutData.ArrayMuxOutData(0, i).LCNProgramNew)
                    End If
                    If OutIndex = 1 Then
                        ListBoxPrgsOut2.Items.Add(MuxOutData.ArrayMuxOutData(1, i).Service_Name)
                        ListBoxLCN_Output2.Items.Add(MuxOutData.ArrayMuxOutData(1, i).LCNProgramNew)
                    End If
                    If OutIndex = 2 Then
                        ListBoxPrgsOut3.Items.Add(MuxOutData.ArrayMuxOutData(2, i).Service_Name)
                        ListBoxLCN_Output3.Items.Add(MuxOutData.ArrayMuxOutData(2, i).LCNProgramNew)
                    End If
                    If OutIndex = 3 Then
                        ListBoxPrgsOut4.Items.Add(MuxOutData.ArrayMuxOutData(3, i).Service_Name)
                        ListBoxLCN_Output4.Items.Add(MuxOutData.ArrayMuxOutData(3, i).LCNProgramNew)
                    End If
                Next
            End If
        Next

    End Sub
#End Region

#Region "UPDATE FORM EVENT HANDLER"
    'timer event handler for grid update
    Private Sub TimerFormUpdate_Tick(sender As Object, e As EventArgs) Handles TimerFormUpdate.Tick

        ' RunWorkerAsync throws InvalidOperationException while the worker is still running, so a
        ' tick during a run is skipped and the work waits for a later tick.
        If BackgroundWorker1.IsBusy <> True Then

            'check if there are commands to send to board or that were received by board
            If (CmdSchedulerOnCOM.GetHowManyCmdsIntoQueue > 0 Or (CmdSchedulerOnCOM.GetHowManyReplyIntoQueue > 0)) Then
                ' Start the asynchronous operation.
                BackgroundWorker1.RunWorkerAsync()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after each BackgroundWorker1 run and shows what the decoders stored:
    ''' the queued messages, each input's tuner and program lists, the board's identity and counters.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        ' An exception from the worker is reported but does not stop the refresh; the rest of the
        ' handler still redraws from whatever the stores hold.
        If e.Error IsNot Nothing Then
            DisplayException(ModuleName, e.Error)
        End If

        'messages queued by the decoders, the parts of one ID in one message box
        Dim MsgBoxID As Integer = MsgBoxQueueLang.GetFirstMsgBoxIDQueue()
        ' Messages are taken one ID at a time until GetFirstMsgBoxIDQueue returns zero or less.
        ' Each MsgBox call blocks until the user closes it, so the rest of the refresh waits
        ' behind every message.
        While MsgBoxID > 0
            Dim MsgParts As New List(Of String)
            ' GetQuantityMsgBoxIDQueue gives the part count for this ID, and GetStrMsgBoxQueue is
            ' called that many times, one part per call.
            For i As Integer = 1 To MsgBoxQueueLang.GetQuantityMsgBoxIDQueue(MsgBoxID)
                Dim MsgPart As MsgBoxQueueLang.MsgBoxLangElement = MsgBoxQueueLang.GetStrMsgBoxQueue(MsgBoxID)
                Dim MsgText As String = Nothing
                If MsgPart.ResxString Then
                    MsgText = GlobalRM.GetString(MsgPart.StrMsg1)
                End If
                ' A part flagged as a resource key is looked up in GlobalRM. If it is not flagged,
                ' or the lookup returns Nothing, the stored text itself is used. For example a key
                ' part and a plain part "3" join as the resource text, a space, then 3.
                MsgParts.Add(If(MsgText, MsgPart.StrMsg1))
            Next
            MsgBox(String.Join(" ", MsgParts))
            MsgBoxID = MsgBoxQueueLang.GetFirstMsgBoxIDQueue()
        End While

        ' Each array holds the controls of inputs 0 to 3 in that order, so Input selects the
        ' matching control in the loop below.
        Dim LockLabels() As Label = {LblInput1Lock, LblInput2Lock, LblInput3Lock, LblInput4Lock}
        Dim LevelLabels() As Label = {LblSignalLevelInput1, LblSignalLevelInput2, LblSignalLevelInput3, LblSignalLevelInput4}
        Dim QualityLabels() As Label = {LblSignalQualityInput1, LblSignalQualityInput2, LblSignalQualityInput3, LblSignalQualityInput4}
        Dim AlarmLabels() As Label = {LblALARMInput1, LblALARMInput2, LblALARMInput3, LblALARMInput4}
        Dim LevelBars() As ProgressBar = {PrgsBarTuner1Level, PrgsBarTuner2Level, PrgsBarTuner3Level, PrgsBarTuner4Level}
        Dim QualityBars() As ProgressBar = {PrgsBarTuner1Quality, PrgsBarTuner2Quality, PrgsBarTuner3Quality, PrgsBarTuner4Quality}
        Dim PrgLists() As ListBox = {ListBoxPrgsInput1, ListBoxPrgsInput2, ListBoxPrgsInput3, ListBoxPrgsInput4}
        Dim ServiceLists() As ListBox = {ListBoxServiceInput1, ListBoxServiceInput2, ListBoxServiceInput3, ListBoxServiceInput4}
        Dim LCNLists() As ListBox = {ListBoxLCN_Input1, ListBoxLCN_Input2, ListBoxLCN_Input3, ListBoxLCN_Input4}

        For Input As Integer = 0 To TunerData.NumberOfInput - 1
            Dim InputTuner As TunerData.Tuner = TunerData.InputTuner(Input)

            If InputTuner.TSLocked Then
                LockLabels(Input).Text = GlobalRM.GetString("strLblInputLocked")
                ' The level is in dBm: -100 dBm and below is an empty bar.
                LevelBars(Input).Value = Math.Max(LevelBars(Input).Minimum, Math.Min(LevelBars(Input).Maximum, 100 + InputTuner.PowerLevel))
                ' Both bar values are clamped into the bar's Minimum..Maximum because setting
                ' ProgressBar.Value outside that range throws. For example a level of -65 dBm
                ' gives 100 - 65 = 35. CInt rounds the SNR to a whole number before it is clamped,
                ' while the label shows it unrounded.
                QualityBars(Input).Value = Math.Max(QualityBars(Input).Minimum, Math.Min(QualityBars(Input).Maximum, CInt(InputTuner.CarrierToNoise_SNR)))
                LevelLabels(Input).Text = GlobalRM.GetString("strLblInputLevel") & " " & InputTuner.PowerLevel & " dBm"
                QualityLabels(Input).Text = GlobalRM.GetString("strLblInputQuality") & " " & InputTuner.CarrierToNoise_SNR & " dB"
            Else
                ' Unlocked inputs show empty bars and the no-signal texts, whatever level or SNR
                ' the tuner record still holds.
                LockLabels(Input).Text = GlobalRM.GetString("strLblInputNoLocked")
                LevelBars(Input).Value = LevelBars(Input).Minimum
                QualityBars(Input).Value = QualityBars(Input).Minimum
                LevelLabels(Input).Text = GlobalRM.GetString("strLblNoSignalInput")
                QualityLabels(Input).Text = GlobalRM.GetString("strLblNoQualityInput")
            End If
            ' Only DVB-S inputs update the alarm label, and either OLF or OTF being set shows the
            ' LNB short text. For other signal types the label keeps its last text.
            If StrComp(InputTuner.Signal, "DVBS") = 0 Then
                AlarmLabels(Input).Text = GlobalRM.GetString(If(InputTuner.OLF Or InputTuner.OTF, "strLblLNBShort", "strLblLNBok"))
            End If

            ' A locked input with no program list yet: TimerPATdownload asks the board for it.
            If InputTuner.TSLocked And ProgramData.ProgramsAvailableOnInputs(Input) = -1 Then
                ' This runs on every completion while the input is locked and its table is still
                ' -1. Calling Start on a timer that is already running leaves it running.
                WaitingPATfromBoard(Input) = True
                TimerPATdownload.Start()
            End If

            ' Row i of the three lists is ArrayProgramsData(Input, i).
            Dim PrgsOnInput As Integer = ProgramData.GetProgramAvaliableOnInput(Input)
            ' An emptied table (a new tuner configuration) empties the lists.
            If (ProgramData.ProgramsAvailableOnInputs(Input) = -1 And PrgLists(Input).Items.Count > 0) Or
                (PrgsOnInput > 0 And PrgLists(Input).Items.Count <> PrgsOnInput) Then
                ' The lists are rebuilt when the shown row count differs from the stored program
                ' count; for example 5 rows shown and 7 programs stored rebuilds all 7. When the
                ' count is zero or less the loop adds nothing, so the lists are left cleared.
                PrgLists(Input).Items.Clear()
                ServiceLists(Input).Items.Clear()
                LCNLists(Input).Items.Clear()
                For i As Integer = 0 To PrgsOnInput - 1
                    PrgLists(Input).Items.Add(ProgramData.ArrayProgramsData(Input, i).Service_Name)
                    ' The service column is looked up by the program's own number rather than by
                    ' its row.
                    ServiceLists(Input).Items.Add(ProgramData.GetESType(Input, ProgramData.ArrayProgramsData(Input, i).ProgramNumber))
                    LCNLists(Input).Items.Add(ProgramData.ArrayProgramsData(Input, i).LCNProgramOriginal)
                Next
                ' CAM priority boxes are handled for inputs 0 and 1 only. They are enabled here,
                ' after the tuner 1 and tuner 2 handlers disabled them, and only once a program
                ' list has arrived.
                If InputTuner.CAM And Input <= 1 And PrgsOnInput > 0 Then
                    For Priority As Integer = 1 To 9
                        ' Boxes are found by name: "ChkBoxCAM", then the input number, then the
                        ' priority, so input 1 with priority 4 is ChkBoxCAM24. The search includes
                        ' child containers and takes the first match.
                        Controls.Find("ChkBoxCAM" & (Input + 1) & Priority, True)(0).Enabled = True
                    Next
                    For i As Integer = 0 To PrgsOnInput - 1
                        ' Only programs with a positive CAMDescrambleValue set a CAM flag, and
                        ' that value is passed to SetCAMFlagState with the input index.
                        If ProgramData.ArrayProgramsData(Input, i).CAMDescrambleValue > 0 Then
                            SetCAMFlagState(Input, ProgramData.ArrayProgramsData(Input, i).CAMDescrambleValue)
                        End If
                    Next
                End If
            End If
        Next

        ' The wait indicators and configuration buttons come back only when no command is queued
        ' and the scheduler accepts commands. This undoes what a tuner configuration handler set
        ' when it queued its commands.
        If CmdSchedulerOnCOM.GetHowManyCmdsIntoQueue() = 0 And CmdSchedulerOnCOM.CanBeSendCmdsIntoQueue() Then
            LblWAIT.Visible = False
            ProgressBarWait.Visible = False
            EnableButtonConfigTuner()
        End If

        ' The board identity, firmware, temperature and retransmission labels are rewritten on
        ' every completion from the stored values, whether or not they changed.
        Lbl_ArticoloCodice.Text = TunerData.GetBoardName()
        LblMCUVersion.Text = TunerData.GetMCUFirmwareVer()
        Lbl_EEPROMSize.Text = TunerData.GetEEPROMSize()
        LblFPGAVersion.Text = ProgramData.GetBistreamVer()
        LblTempDAC.Text = "Temp DAC " & MuxOutData.GetTemperaturaDAC() & " °C"
        LblReTxCounter.Text = "ReTx " & gLabelCounterReTx

    End Sub
#End Region

#Region "TUNER 1 CONFIGURATION"
    ''' <summary>
    ''' Retunes input index 0 only when output 1 holds no programs. The signal type stored for the
    ''' input picks the commands. DVB-S validates frequency and symbol rate, then sends an LNB
    ''' command and a tune command. DVB-T sends an antenna power command and a tune command. The PAT
    ''' state and CAM boxes are reset in every allowed case, and the wait display appears unless a
    ''' field was rejected.
    ''' </summary>
    Private Sub BtnConfigTuner1_Click(sender As Object, e As EventArgs) Handles BtnConfigTuner1.Click

        Dim LocalLNBPwr As String
        Dim LocalPolarity As String
        Dim LocalTone As String
        Dim LocalSAT As String

        Dim FreqCorrect As Boolean
        Dim SRCorrect As Boolean

        Dim IfEverythingCorrect As Boolean = True

        ' Output numbers start at 1 while tuner indexes start at 0, so tuner 1 checks output 1 and
        ' uses index 0.
        If (MuxOutData.HowManyPrgIntoMuxOut(1) = 0) Then

            If StrComp(TunerData.InputTuner(0).Signal, "DVBS") = 0 Then ' build the right command for a DVB-S card

                'check if data on form are correct
                If IsNumeric(TxtBoxFreqInTun1.Text) AndAlso (CInt(TxtBoxFreqInTun1.Text) > MinInputFreq And CInt(TxtBoxFreqInTun1.Text) < MaxInputFreq) Then
                    ' Both bounds in the check above are exclusive, and AndAlso keeps CInt from
                    ' running on non-numeric text. CInt rounds a decimal entry such as "1550.6" to
                    ' 1551 before it is compared.
                    FreqInTuner1 = CInt(TxtBoxFreqInTun1.Text)
                    FreqCorrect = True

                Else
                    FreqCorrect = False
                    Dim MsgStringRange As String = GlobalRM.GetString("strMsgFreqRange") & MinInputFreq & ".." & MaxInputFreq & " MHz"
                    MsgBox(MsgStringRange)
                    ' A rejected value shows the range message and puts the last accepted
                    ' frequency back in the box. The symbol rate is still checked, so one click
                    ' can raise two messages.
                    TxtBoxFreqInTun1.Text = CStr(FreqInTuner1)
                    IfEverythingCorrect = False
                End If

                If IsNumeric(TxtBoxSymbRTun1.Text) AndAlso (CInt(TxtBoxSymbRTun1.Text) > MinSymbolRate And CInt(TxtBoxSymbRTun1.Text) < MaxSymbolRate) Then
                    SymbolRateInTuner1 = CInt(TxtBoxSymbRTun1.Text)
                    SRCorrect = True
                Else
                    SRCorrect = False
                    MsgBox(GlobalRM.GetString("strMsgSRRange"))
                    TxtBoxSymbRTun1.Text = CStr(SymbolRateInTuner1)
                    IfEverythingCorrect = False
                End If


                ' Nothing is reset or queued unless both fields passed, so the stored values used
                ' below are the ones just accepted.
                If FreqCorrect And SRCorrect Then

                    ' The combo selections go into the command as text. An unselected combo gives
                    ' Nothing, which concatenates as an empty field.
                    LocalLNBPwr = CStr(CmbBoxTun1LNBPower.SelectedItem)
                    LocalPolarity = CStr(CmbBoxTun1Polarity.SelectedItem)
                    LocalTone = CStr(CmbBoxTun1Tone.SelectedItem)
                    LocalSAT = CStr(CmbBoxTun1SAT.SelectedItem)

                    'reset old tuner data configuration
                    TunerData.SetEmptyTunerData(0)
                    'reset old tuner program list out
                    ProgramData.SetEmptyProgramStructure(0)

                    'set the command to the board

                    CommandToBoard = ">1 L 1 " & LocalLNBPwr & " " & LocalPolarity & " " & LocalTone & " " & LocalSAT & " " & "#" & vbCr

                    ' A full queue drops this command after the message. The tune command is
                    ' checked separately, so it can still be queued without the LNB command before
                    ' it.
                    If (CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull = False) Then
                        CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
                    Else
                        MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                    End If

                    ' Scaled by 1000, for example 1200 and 27500 become 1200000 and 27500000. This
                    ' is Integer arithmetic: 45000 * 1000 fits, but the frequency must stay below
                    ' 2147484 for the product to fit.
                    CommandToBoard = ">1 T 1 " & FreqInTuner1 * 1000 & " " & SymbolRateInTuner1 * 1000 & " " & "#" & vbCr

                    If (CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull = False) Then
                        CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
                    Else
                        MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                    End If

                End If

            ElseIf StrComp(TunerData.InputTuner(0).Signal, "DVBT") = 0 Then ' build the right command for a DVB-T card
                ' The DVB-T path reads no text box. It tunes with the FreqInTuner1 and
                ' BandwidthTuner1 already stored, unscaled, and leaves IfEverythingCorrect True,
                ' so the wait display always follows.
                LocalLNBPwr = CStr(CmbBoxTun1TelePower.SelectedItem)

                'reset tuner data configuration
                TunerData.SetEmptyTunerData(0)
                'reset program list out
                ProgramData.SetEmptyProgramStructure(0)

                'set the command for the board
                CommandToBoard = ">1 A 1 " & LocalLNBPwr & " " & "#" & vbCr

                If (CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull = False) Then
                    CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
                Else
                    MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                End If

                ' For example, a stored 474 and 8 send ">1 T 1 474 8 #" followed by a carriage
                ' return.
                CommandToBoard = ">1 T 1 " & FreqInTuner1 & " " & BandwidthTuner1 & " " & "#" & vbCr
                If (CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull = False) Then
                    CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
                Else
                    MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                End If

            End If

            'at the beginning there are no commands for PAT creation, this information is relative at each tuner
            CommandsForPATCreated(0) = False
            'CI ID 
            CI_ID_PrimoPrgElenco(0) = -1

            ' The nine CAM priority boxes of input 1 are cleared whatever the signal type, even
            ' when validation failed above.
            ChkBoxCAM11.Checked = False
            ChkBoxCAM12.Checked = False
            ChkBoxCAM13.Checked = False
            ChkBoxCAM14.Checked = False
            ChkBoxCAM15.Checked = False
            ChkBoxCAM16.Checked = False
            ChkBoxCAM17.Checked = False
            ChkBoxCAM18.Checked = False
            ChkBoxCAM19.Checked = False

            ''''''''' CAM Devices '''''''''
            If TunerData.InputTuner(0).CAM = False Then
                'config set to invisible
                ChkBoxCAM11.Visible = False
                ChkBoxCAM12.Visible = False
                ChkBoxCAM13.Visible = False
                ChkBoxCAM14.Visible = False
                ChkBoxCAM15.Visible = False
                ChkBoxCAM16.Visible = False
                ChkBoxCAM17.Visible = False
                ChkBoxCAM18.Visible = False
                ChkBoxCAM19.Visible = False
            Else
                'config set to not enabled
                ChkBoxCAM11.Enabled = False
                ' Disabled boxes on a CAM input are enabled again by the completion handler once a
                ' program list for this input is shown.
                ChkBoxCAM12.Enabled = False
                ChkBoxCAM13.Enabled = False
                ChkBoxCAM14.Enabled = False
                ChkBoxCAM15.Enabled = False
                ChkBoxCAM16.Enabled = False
                ChkBoxCAM17.Enabled = False
                ChkBoxCAM18.Enabled = False
                ChkBoxCAM19.Enabled = False
            End If


            ' The buttons stay disabled until the completion handler finds the command queue empty
            ' and accepting commands.
            If IfEverythingCorrect Then
                'set wait label visible
                LblWAIT.Visible = True
                'set progressbar visible
                ProgressBarWait.Visible = True
                'disable buttons for tuner configuration
                DisableButtonConfigTuner()
            End If
        Else

            ' Retuning is refused while output 1 carries programs from the mux.
            MsgBox(GlobalRM.GetString("strMsgOutNotEmty"))

        End If

    End Sub
#End Region

#Region "TUNER 2 CONFIGURATION"
    ''' <summary>
    ''' Follows the same sequence as the tuner 1 handler, using input index 1, output 2, and the "2"
    ''' command field and control names.
    ''' </summary>
    Private Sub BtnConfigTuner2_Click(sender As Object, e As EventArgs) Handles BtnConfigTuner2.Click

        Dim LocalLNBPwr As String
        Dim LocalPolarity As String
        Dim LocalTone As String
        Dim LocalSAT As String

        Dim FreqCorrect As Boolean
        Dim SRCorrect As Boolean

        Dim IfEverythingCorrect As Boolean = True

        If (MuxOutData.HowManyPrgIntoMuxOut(2) = 0) Then

            If StrComp(TunerData.InputTuner(1).Signal, "DVBS") = 0 Then
                'check if data on form are correct
                If IsNumeric(TxtBoxFreqInTun2.Text) AndAlso (CInt(TxtBoxFreqInTun2.Text) > MinInputFreq And CInt(TxtBoxFreqInTun2.Text) < MaxInputFreq) Then
                    FreqInTuner2 = CInt(TxtBoxFreqInTun2.Text)
                    FreqCorrect = True

                Else
                    FreqCorrect = False
                    Dim MsgStringRange As String = GlobalRM.GetString("strMsgFreqRange") & MinInputFreq & ".." & MaxInputFreq & " MHz"
                    MsgBox(MsgStringRange)
                    TxtBoxFreqInTun2.Text = CStr(FreqInTuner2)
                    IfEverythingCorrect = False
                End If

                If IsNumeric(TxtBoxSymbRTun2.Text) AndAlso (CInt(TxtBoxSymbRTun2.Text) > MinSymbolRate And CInt(TxtBoxSymbRTun2.Text) < MaxSymbolRate) Then
                    SymbolRateInTuner2 = CInt(TxtBoxSymbRTun2.Text)
                    SRCorrect = True
                Else
                    SRCorrect = False
                    MsgBox(GlobalRM.GetString("strMsgSRRange"))
                    TxtBoxSymbRTun2.Text = CStr(SymbolRateInTuner2)
                    IfEverythingCorrect = False
                End If

                If FreqCorrect And SRCorrect Then

                    LocalLNBPwr = CStr(CmbBoxTun2LNBPower.SelectedItem)
                    LocalPolarity = CStr(CmbBoxTun2Polarity.SelectedItem)
                    LocalTone = CStr(CmbBoxTun2Tone.SelectedItem)
                    LocalSAT = CStr(CmbBoxTun2SAT.SelectedItem)

                    'reset tuner data configuration
                    TunerData.SetEmptyTunerData(1)
                    'reset program list out
                    ProgramData.SetEmptyProgramStructure(1)

                    CommandToBoard = ">1 L 2 " & LocalLNBPwr & " " & LocalPolarity & " " & LocalTone & " " & LocalSAT & " " & "#" & vbCr

                    If (CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull = False) Then
                        CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
                    Else
                        MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                    End If

                    ' With 1550 and 22000 accepted, this queues ">1 T 2 1550000 22000000 #"
                    ' followed by a carriage return.
                    CommandToBoard = ">1 T 2 " & FreqInTuner2 * 1000 & " " & SymbolRateInTuner2 * 1000 & " " & "#" & vbCr
                    If (CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull = False) Then
                        CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
                    Else
                        MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                    End If
                End If

            ElseIf StrComp(TunerData.InputTuner(1).Signal, "DVBT") = 0 Then
                LocalLNBPwr = CStr(CmbBoxTun2TelePower.SelectedItem)

                'reset tuner data configuration
                TunerData.SetEmptyTunerData(1)
                'reset program list out
                ProgramData.SetEmptyProgramStructure(1)

                CommandToBoard = ">1 A 2 " & LocalLNBPwr & " " & "#" & vbCr
                If (CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull = False) Then
                    CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
                Else
                    MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                End If

                CommandToBoard = ">1 T 2 " & FreqInTuner2 & " " & BandwidthTuner2 & " " & "#" & vbCr

                If (CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull = False) Then
                    CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
                Else
                    MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                End If

            End If

            ' The PAT state for input index 1 is reset after either branch. It is also reset when
            ' the signal type is neither DVBS nor DVBT, where no command is queued but the wait
            ' display still appears.
            CommandsForPATCreated(1) = False
            CI_ID_PrimoPrgElenco(1) = -1

            ChkBoxCAM21.Checked = False
            ChkBoxCAM22.Checked = False
            ChkBoxCAM23.Checked = False
            ChkBoxCAM24.Checked = False
            ChkBoxCAM25.Checked = False
            ChkBoxCAM26.Checked = False
            ChkBoxCAM27.Checked = False
            ChkBoxCAM28.Checked = False
            ChkBoxCAM29.Checked = False

            ''''''''' CAM Devices '''''''''
            If TunerData.InputTuner(1).CAM = False Then
                'config set to invisible
                ChkBoxCAM21.Visible = False
                ChkBoxCAM22.Visible = False
                ChkBoxCAM23.Visible = False
                ChkBoxCAM24.Visible = False
                ChkBoxCAM25.Visible = False
                ChkBoxCAM26.Visible = False
                ChkBoxCAM27.Visible = False
                ChkBoxCAM28.Visible = False
                ChkBoxCAM29.Visible = False
            Else
                'config set to not enabled
                ChkBoxCAM21.Enabled = False
                ChkBoxCAM22.Enabled = False
                ChkBoxCAM23.Enabled = False
                ChkBoxCAM24.Enabled = False
                ChkBoxCAM25.Enabled = False
                ChkBoxCAM26.Enabled = False
                ChkBoxCAM27.Enabled = False
                ChkBoxCAM28.Enabled = False
                ChkBoxCAM29.Enabled = False
            End If

            If IfEverythingCorrect Then
                'set wait label visible
                LblWAIT.Visible = True
                'set progressbar visible
                ProgressBarWait.Visible = True
                'disable buttons for tuner configuration
                DisableButtonConfigTuner()
            End If

        Else

            MsgBox(GlobalRM.GetString("strMsgOutNotEmty"))

        End If

    End Sub
#End Region

#Region "TUNER 3 CONFIGURATION"

    ''' <summary>
    ''' Follows the tuner 1 handler for input index 2 and output 3, but resets neither the CI ID nor
    ''' any CAM boxes. The completion handler likewise handles CAM boxes only for inputs 0 and 1.
    ''' </summary>
    Private Sub BtnConfigTuner3_Click(sender As Object, e As EventArgs) Handles BtnConfigTuner3.Click

        Dim LocalLNBPwr As String
        Dim LocalPolarity As String
        Dim LocalTone As String
        Dim LocalSAT As String

        Dim FreqCorrect As Boolean
        Dim SRCorrect As Boolean

        Dim IfEverythingCorrect As Boolean = True

        If (MuxOutData.HowManyPrgIntoMuxOut(3) = 0) Then

            If StrComp(TunerData.InputTuner(2).Signal, "DVBS") = 0 Then
                'check if data on form are correct
                If IsNumeric(TxtBoxFreqInTun3.Text) AndAlso (CInt(TxtBoxFreqInTun3.Text) > MinInputFreq And CInt(TxtBoxFreqInTun3.Text) < MaxInputFreq) Then
                    FreqInTuner3 = CInt(TxtBoxFreqInTun3.Text)
                    FreqCorrect = True

                Else
                    FreqCorrect = False
                    Dim MsgStringRange As String = GlobalRM.GetString("strMsgFreqRange") & MinInputFreq & ".." & MaxInputFreq & " MHz"
                    MsgBox(MsgStringRange)
                    TxtBoxFreqInTun3.Text = CStr(FreqInTuner3)
                    IfEverythingCorrect = False
                End If

                If IsNumeric(TxtBoxSymbRTun3.Text) AndAlso (CInt(TxtBoxSymbRTun3.Text) > MinSymbolRate And CInt(TxtBoxSymbRTun3.Text) < MaxSymbolRate) Then
                    SymbolRateInTuner3 = CInt(TxtBoxSymbRTun3.Text)
                    SRCorrect = True
                Else
                    SRCorrect = False
                    MsgBox(GlobalRM.GetString("strMsgSRRange"))
                    TxtBoxSymbRTun3.Text = CStr(SymbolRateInTuner3)
                    IfEverythingCorrect = False
                End If

                If FreqCorrect And SRCorrect Then

                    LocalLNBPwr = CStr(CmbBoxTun3LNBPower.SelectedItem)
                    LocalPolarity = CStr(CmbBoxTun3Polarity.SelectedItem)
                    LocalTone = CStr(CmbBoxTun3Tone.SelectedItem)
                    LocalSAT = CStr(CmbBoxTun3SAT.SelectedItem)

                    'reset tuner data configuration
                    TunerData.SetEmptyTunerData(2)
                    'reset program list out
                    ProgramData.SetEmptyProgramStructure(2)

                    'set the command
                    CommandToBoard = ">1 L 3 " & LocalLNBPwr & " " & LocalPolarity & " " & LocalTone & " " & LocalSAT & " " & "#" & vbCr

                    If (CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull = False) Then
                        CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
                    Else
                        MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                    End If

                    CommandToBoard = ">1 T 3 " & FreqInTuner3 * 1000 & " " & SymbolRateInTuner3 * 1000 & " " & "#" & vbCr
                    If (CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull = False) Then
                        CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
                    Else
                        MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                    End If

                End If

            ElseIf StrComp(TunerData.InputTuner(2).Signal, "DVBT") = 0 Then
                LocalLNBPwr = CStr(CmbBoxTun3TelePower.SelectedItem)

                'reset tuner data configuration
                TunerData.SetEmptyTunerData(2)
                'reset program list out
                ProgramData.SetEmptyProgramStructure(2)

                CommandToBoard = ">1 A 3 " & LocalLNBPwr & " " & "#" & vbCr
                If (CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull = False) Then
                    CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
                Else
                    MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                End If

                CommandToBoard = ">1 T 3 " & FreqInTuner3 & " " & BandwidthTuner3 & " " & "#" & vbCr

                If (CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull = False) Then
                    CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
                Else
                    MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                End If
            End If

            ' Only the PAT command flag is reset for this input; the wait display then follows as
            ' in the other handlers.
            CommandsForPATCreated(2) = False


            If IfEverythingCorrect Then
                'set wait label visible
                LblWAIT.Visible = True
                'set progressbar visible
                ProgressBarWait.Visible = True
                'disable buttons for tuner configuration
                DisableButtonConfigTuner()
            End If

        Else

            MsgBox(GlobalRM.GetString("strMsgOutNotEmty"))

        End If
    End Sub
#End Region
End Class
