' Configures tuner inputs and the board link by building text commands and pushing them onto the
' CmdSchedulerOnCOM queue; every push first checks whether the queue is full and shows the
' strMsgCodaPiena message instead. UserInterfaceSetup shows or hides each input's controls from
' the reported signal type and input count, sets the shared frequency limits, then queues one
' query per input. The DVB-T channel combo handlers derive the frequency and bandwidth fields that
' the DVBT branch of BtnConfigTuner4_Click sends. That click handler resets tuner and programme
' data for index 3 and clears CommandsForPATCreated(3), which lets TimerPATdownload_Tick rebuild
' the per-programme requests for that input. The timer asks for PAT lists, then for each
' programme's info and name, and stops once every input holds programmes.
Option Strict On
Option Explicit On
Imports Microsoft.VisualBasic.Devices
Imports System.IO.Ports


Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Input 4 uses index 3 in TunerData, ProgramData and CommandsForPATCreated, while the command
    ''' text uses the number 4. Reconfiguration is refused while MuxOutData.HowManyPrgIntoMuxOut(4)
    ''' is nonzero, so the output must be emptied first.
    ''' </summary>
    Private Sub BtnConfigTuner4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnConfigTuner4.Click
        If MuxOutData.HowManyPrgIntoMuxOut(4) <> 0 Then
            MsgBox(GlobalRM.GetString("strMsgOutNotEmty"))
        Else
            ' FreqValid starts True and only the two DVBS checks clear it. The DVBT branch and any
            ' other signal value therefore still show the wait display at the end. For another
            ' signal value no command is queued, but CommandsForPATCreated(3) is still cleared.
            Dim FreqInRange, SRvalid As Boolean
            Dim FreqValid As Boolean = True
            Dim Tone, Polarization, Power, SAT As String

            'setta nuova configurazione tuner

            If StrComp(TunerData.InputTuner(3).Signal, "DVBS") = 0 Then   ' configurazione LNB

                ' Both bounds are exclusive and come from the shared MinInputFreq and
                ' MaxInputFreq, which UserInterfaceSetup sets from input 1's signal type. With 950
                ' and 2150, an entry of 1200 passes, while 950 or 2150 is rejected. AndAlso keeps
                ' CInt from running on non-numeric text, and CInt rounds a decimal entry such as
                ' 1200.6 to 1201.
                If IsNumeric(TxtBoxFreqInTun4.Text) AndAlso (CInt(TxtBoxFreqInTun4.Text) > MinInputFreq And CInt(TxtBoxFreqInTun4.Text) < MaxInputFreq) Then
                    FreqInTuner4 = CInt(TxtBoxFreqInTun4.Text)
                    FreqInRange = True
                Else
                    FreqInRange = False
                    MsgBox(GlobalRM.GetString("strMsgFreqRange") & CStr(MinInputFreq) & ".." & CStr(MaxInputFreq) & " MHz")
                    ' On rejection the textbox goes back to the last accepted value, because
                    ' FreqInTuner4 is only assigned when the check passes.
                    TxtBoxFreqInTun4.Text = CStr(FreqInTuner4)
                    FreqValid = False
                End If

                ' Same exclusive-range rule for the symbol rate, using MinSymbolRate and
                ' MaxSymbolRate. It is checked even when the frequency already failed, so the user
                ' can get two message boxes in a row.
                If IsNumeric(TxtBoxSymbRTun4.Text) AndAlso ((CInt(TxtBoxSymbRTun4.Text) > MinSymbolRate) And (CInt(TxtBoxSymbRTun4.Text) < MaxSymbolRate)) Then
                    SymbolRateInTuner4 = CInt(TxtBoxSymbRTun4.Text)
                    SRvalid = True
                Else
                    SRvalid = False
                    MsgBox(GlobalRM.GetString("strMsgSRRange"))
                    TxtBoxSymbRTun4.Text = CStr(SymbolRateInTuner4)
                    FreqValid = False
                End If

                ' Commands are built only when both entries passed. A single failure leaves tuner
                ' data, program data and the board untouched.
                If FreqInRange = True And SRvalid = True Then
                    ' CStr of a combo with no selection gives an empty string, which leaves two
                    ' adjacent spaces in the command text.
                    Power = CStr(CmbBoxTun4LNBPower.SelectedItem)  ' configurazione result pannel
                    Polarization = CStr(CmbBoxTun4Polarity.SelectedItem)
                    Tone = CStr(CmbBoxTun4Tone.SelectedItem)
                    SAT = CStr(CmbBoxTun4SAT.SelectedItem)

                    ' Tuner and programme data for index 3 are cleared before the new settings are
                    ' queued, so information from the previous tuning is not mixed with the new
                    ' lock.
                    TunerData.SetEmptyTunerData(3)                  'set tuner data
                    Call ProgramData.SetEmptyProgramStructure(3)    ' set program structure

                    ' The LNB settings command is queued ahead of the tune command. Each enqueue
                    ' checks the queue separately, so if this one is rejected the tune command may
                    ' still be queued on its own.
                    CommandToBoard = ">1 L 4 " & Power & " " & Polarization & " " & Tone & " " & SAT & " #" & CR
                    If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then
                        CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
                    Else
                        MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                    End If

                    ' Frequency and symbol rate are both multiplied by 1000 before sending. The
                    ' DVBT branch sends its frequency unscaled.
                    CommandToBoard = ">1 T 4 " & CStr(FreqInTuner4 * 1000) & " " & CStr(SymbolRateInTuner4 * 1000) & " #" & CR
                    ' With FreqInTuner4 = 1200 and SymbolRateInTuner4 = 27500, the queued text is
                    ' ">1 T 4 1200000 27500000 #" followed by CR.
                    If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then
                        CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
                    Else
                        MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                    End If

                End If

            ElseIf StrComp(TunerData.InputTuner(3).Signal, "DVBT") = 0 Then ' configurazione DVBT
                ' The DVBT branch does no range check. It sends FreqInTuner4 and BandwidthTuner4
                ' as last set by CmbBoxTun4DVBTChs_SelectedIndexChanged, or whatever those fields
                ' held before.
                Power = CStr(CmbBoxTun4TelePower.SelectedItem)

                TunerData.SetEmptyTunerData(3)
                Call ProgramData.SetEmptyProgramStructure(3)

                CommandToBoard = ">1 A 4 " & Power & " #" & CR
                If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then    ' send command
                    CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
                Else
                    MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                End If

                ' The frequency is the six-digit value cut from the channel item text and goes out
                ' unscaled, followed by a bandwidth of 7 or 8.
                CommandToBoard = ">1 T 4 " & CStr(FreqInTuner4) & " " & CStr(BandwidthTuner4) & " #" & CR ' code for tune
                If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then
                    CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
                Else
                    MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                End If

            End If

            ' Clearing this flag makes TimerPATdownload_Tick queue the programme info and name
            ' requests for index 3 again once new programmes are counted.
            CommandsForPATCreated(3) = False 'cambio tuner -> cambio la configurazione -> devo ricreare i comandi ricostruisci programma

            ' show rotation wheel
            If FreqValid = True Then
                ' Only made visible here. The DVBS path skips this when either entry was rejected,
                ' which leaves the config buttons usable for a retry.
                LblWAIT.Visible = True
                ProgressBarWait.Visible = True

                'disable button config tuner
                Call DisableButtonConfigTuner()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Queues a fixed sequence of board commands in order. A full queue shows a message for that
    ''' command only, and the sequence then carries on, so part of the sequence may be queued.
    ''' </summary>
    Private Sub BtnConnectToBoard_Click(sender As System.Object, e As System.EventArgs) Handles BtnConnectToBoard.Click

        ' collegati alla board
        Dim BoardCmd As String = ">5 Q #" & CR
        If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then CmdSchedulerOnCOM.SetCommandToQueue(BoardCmd) Else MsgBox(GlobalRM.GetString("strMsgCodaPiena"))

        ' abilita la veriica della connessione
        BoardCmd = ">5 V 1 #" & CR
        If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then CmdSchedulerOnCOM.SetCommandToQueue(BoardCmd) Else MsgBox(GlobalRM.GetString("strMsgCodaPiena"))

        ' istruzioni per la scheda       
        BoardCmd = ">3 D #" & CR
        If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then CmdSchedulerOnCOM.SetCommandToQueue(BoardCmd) Else MsgBox(GlobalRM.GetString("strMsgCodaPiena"))

        ' ricerca scheda        
        Dim k As Int16

        ' Four commands with the numbers 1 to 4 are queued regardless of TunerData.NumberOfInput.
        ' The wait display is shown as soon as any of them is accepted.
        For k = 1 To 4
            BoardCmd = ">3 M " & CStr(k) & " #" & CR
            If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then
                CmdSchedulerOnCOM.SetCommandToQueue(BoardCmd)

                LblWAIT.Visible = True
                ProgressBarWait.Visible = True
            Else
                MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
            End If
        Next k

        BoardCmd = ">3 A #" & CR
        If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then

            CmdSchedulerOnCOM.SetCommandToQueue(BoardCmd)
        Else
            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
        End If


        ' The text holds two spaces before '#' and is sent as written.
        BoardCmd = ">3 H  #" & CR
        If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then
            CmdSchedulerOnCOM.SetCommandToQueue(BoardCmd)

        Else
            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
        End If

        'imposta dei parametri nel CfgN
        BoardCmd = ">2 V 1 #" & CR
        If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then
            CmdSchedulerOnCOM.SetCommandToQueue(BoardCmd)

        Else
            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
        End If

        ' update hour 
        Dim DayOfMonth As Int32
        ' Each date and time part below is read from a separate DateAndTime.Now call.
        DayOfMonth = DateAndTime.Day(DateAndTime.Now)

        Dim str, YY As String
        str = CStr(DateAndTime.Year(DateAndTime.Now))
        ' For a four-digit year, Substring(2) keeps the last two digits, so the command carries a
        ' two-digit year.
        YY = str.Substring(2)
        ' Weekday with FirstDayOfWeek.Sunday yields 1 for Sunday through 7 for Saturday. Hour,
        ' minute, second, day and month are sent without zero padding, for example 9 rather than
        ' 09.
        BoardCmd = ">5 T " & CStr(DateAndTime.Hour(DateAndTime.Now)) & " " & CStr(DateAndTime.Minute(DateAndTime.Now)) & " " & CStr(DateAndTime.Second(DateAndTime.Now)) & " " & CStr(DateAndTime.Weekday(DateAndTime.Now, FirstDayOfWeek.Sunday)) & " " & CStr(DayOfMonth) & " " & CStr(DateAndTime.Month(DateAndTime.Now)) & " " & YY & " #" & Chr(13)
        If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then
            CmdSchedulerOnCOM.SetCommandToQueue(BoardCmd)
        Else
            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
        End If

        ' abilita il check input 1 e 2  
        BoardCmd = ">6 S 1 #" & CR
        ' The check is enabled only for inputs 1 and 2, even on boards that report more inputs.
        If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then
            CmdSchedulerOnCOM.SetCommandToQueue(BoardCmd)

        Else
            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
        End If

        BoardCmd = ">6 S 2 #" & CR
        If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then
            CmdSchedulerOnCOM.SetCommandToQueue(BoardCmd)

        Else
            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
        End If

    End Sub


    ''' <summary>
    ''' Input 1 (index 0) is always laid out. Inputs 2 to 4 depend on NumberOfInput and on whether
    ''' their Signal contains "DVB". InterfaceStateON is set afterwards, and one query per input is
    ''' then queued.
    ''' </summary>
    Private Sub UserInterfaceSetup()
        ' setta l'interfaccia grafica in modo da mostrare solo quello che ci serve

        ' !!! setta interfaccia per input 1      
        If StrComp(TunerData.InputTuner(0).Signal, "DVBS") = 0 Then
            ' These limits are shared and are later used by the config button's exclusive range
            ' check. The else branch sets 177..865 for any signal that is not exactly "DVBS".
            MaxInputFreq = 2150
            MinInputFreq = 950

            ' The DVBS branches set only Enabled on the symbol rate box and the LNB panel, so
            ' their visibility is whatever it already was. The other branch hides them outright.
            TxtBoxSymbRTun1.Enabled = True
            Lbl2Tun1SmblRate.Visible = True

            PanelLNBTune1.Enabled = True
            LabelLNB1.Visible = True
            TxtBoxFreqInTun1.Visible = True

            CmbBoxTun1DVBTChs.Visible = False
            LabelTelealimDVBT1.Visible = False
            CmbBoxTun1TelePower.Visible = False

            ' The quality bar maximum is 20 for DVBS and 100 for every other signal.
            PrgsBarTuner1Quality.Maximum = 20

        Else
            MaxInputFreq = 865
            MinInputFreq = 177

            TxtBoxSymbRTun1.Visible = False
            Lbl2Tun1SmblRate.Visible = False

            PanelLNBTune1.Visible = False
            LabelLNB1.Visible = False
            TxtBoxFreqInTun1.Visible = False

            CmbBoxTun1DVBTChs.Visible = True
            LabelTelealimDVBT1.Visible = True
            CmbBoxTun1TelePower.Visible = True

            PrgsBarTuner1Quality.Maximum = 100

            ' All four alarm labels are hidden only when input 1 is not DVBS. A DVBS input 1
            ' leaves them as they were.
            LblALARMInput1.Visible = False    ' input 1
            LblALARMInput2.Visible = False
            LblALARMInput3.Visible = False
            LblALARMInput4.Visible = False

        End If

        ' !!! Setta interfaccia per Input(1) 
        If TunerData.NumberOfInput > 1 Then

            ' A Signal without "DVB" hides the whole input and labels it not installed. Any DVB
            ' value other than exactly "DVBS" gets the terrestrial layout.
            If TunerData.InputTuner(1).Signal.Contains("DVB") Then

                If StrComp(TunerData.InputTuner(1).Signal, "DVBS") = 0 Then
                    TxtBoxSymbRTun2.Enabled = True
                    Lbl2Tun2SmblRate.Visible = True

                    PanelLNBTune2.Enabled = True
                    LabelLNB2.Visible = True
                    TxtBoxFreqInTun2.Visible = True

                    CmbBoxTun2DVBTChs.Visible = False
                    LabelTelealimDVBT2.Visible = False
                    CmbBoxTun2TelePower.Visible = False

                    PrgsBarTuner2Quality.Maximum = 20
                Else
                    TxtBoxSymbRTun2.Visible = False
                    Lbl2Tun2SmblRate.Visible = False

                    PanelLNBTune2.Visible = False
                    LabelLNB2.Visible = False
                    TxtBoxFreqInTun2.Visible = False

                    CmbBoxTun2DVBTChs.Visible = True
                    LabelTelealimDVBT2.Visible = True
                    CmbBoxTun2TelePower.Visible = True

                    PrgsBarTuner2Quality.Maximum = 100

                End If

            Else    ' Togli display dalla grafica 
                TxtBoxFreqInTun2.Visible = False ' setta leinterfaccia a seconda dei tuner montati
                TxtBoxSymbRTun2.Visible = False
                Lbl2Tun2SmblRate.Visible = False

                PanelLNBTune2.Visible = False
                LabelLNB2.Visible = False

                CmbBoxTun2DVBTChs.Visible = False

                ButtonTuner2.Visible = False
                BtnConfigTuner2.Visible = False

                LblInput2Lock.Visible = False
                LblALARMInput2.Visible = False
                LblSignalLevelInput2.Visible = False
                LblSignalQualityInput2.Visible = False

                LabelTelealimDVBT2.Visible = False
                CmbBoxTun2TelePower.Visible = False

                ' The frequency label is reused to show the localized not-installed text.
                Label2Freq.Text = GlobalRM.GetString("strLblNotInst")
            End If

        Else
            ' With fewer than two inputs, input 2 is hidden the same way as an input without a DVB
            ' signal.
            TxtBoxFreqInTun2.Visible = False ' setta leinterfaccia a seconda dei tuner montati
            TxtBoxSymbRTun2.Visible = False
            Lbl2Tun2SmblRate.Visible = False

            PanelLNBTune2.Visible = False
            LabelLNB2.Visible = False

            CmbBoxTun2DVBTChs.Visible = False

            ButtonTuner2.Visible = False
            BtnConfigTuner2.Visible = False

            LblInput2Lock.Visible = False
            LblALARMInput2.Visible = False
            LblSignalLevelInput2.Visible = False
            LblSignalQualityInput2.Visible = False

            LabelTelealimDVBT2.Visible = False
            CmbBoxTun2TelePower.Visible = False

            Label2Freq.Text = GlobalRM.GetString("strLblNotInst")

        End If

        ' !!! setta interfaccia per Input(2) 
        If TunerData.NumberOfInput > 2 Then

            If TunerData.InputTuner(2).Signal.Contains("DVB") Then

                If StrComp(TunerData.InputTuner(2).Signal, "DVBS") = 0 Then
                    TxtBoxSymbRTun3.Enabled = True
                    Lbl2Tun3SmblRate.Visible = True

                    PanelLNBTune3.Enabled = True
                    LabelLNB3.Visible = True
                    TxtBoxFreqInTun3.Visible = True

                    CmbBoxTun3DVBTChs.Visible = False
                    LabelTelealimDVBT3.Visible = False
                    CmbBoxTun3TelePower.Visible = False

                    PrgsBarTuner3Quality.Maximum = 20
                Else
                    TxtBoxSymbRTun3.Visible = False
                    Lbl2Tun3SmblRate.Visible = False

                    PanelLNBTune3.Visible = False
                    LabelLNB3.Visible = False
                    TxtBoxFreqInTun3.Visible = False

                    CmbBoxTun3DVBTChs.Visible = True
                    LabelTelealimDVBT3.Visible = True
                    CmbBoxTun3TelePower.Visible = True

                    PrgsBarTuner3Quality.Maximum = 100

                End If
            Else    ' Togli displa dalla grafica 
                TxtBoxFreqInTun3.Visible = False ' setta leinterfaccia a seconda dei tuner montati
                TxtBoxSymbRTun3.Visible = False
                Lbl2Tun3SmblRate.Visible = False

                PanelLNBTune3.Visible = False
                LabelLNB3.Visible = False

                CmbBoxTun3DVBTChs.Visible = False

                ButtonTuner3.Visible = False
                BtnConfigTuner3.Visible = False

                LblInput3Lock.Visible = False
                LblALARMInput3.Visible = False
                LblSignalLevelInput3.Visible = False
                LblSignalQualityInput3.Visible = False

                LabelTelealimDVBT3.Visible = False
                CmbBoxTun3TelePower.Visible = False

                Label3Freq.Text = GlobalRM.GetString("strLblNotInst")

            End If

            ' !!! setta interdaccia per Input(3) 
            If TunerData.InputTuner(3).Signal.Contains("DVB") Then

                ' Input 4 is evaluated whenever NumberOfInput exceeds 2, so with exactly three
                ' inputs InputTuner(3) is still read and must hold a Signal.
                If StrComp(TunerData.InputTuner(3).Signal, "DVBS") = 0 Then
                    TxtBoxSymbRTun4.Enabled = True
                    Lbl2Tun4SmblRate.Visible = True

                    PanelLNBTune4.Enabled = True
                    LabelLNB4.Visible = True
                    TxtBoxFreqInTun4.Visible = True

                    CmbBoxTun4DVBTChs.Visible = False
                    LabelTelealimDVBT4.Visible = False
                    CmbBoxTun4TelePower.Visible = False

                    PrgsBarTuner4Quality.Maximum = 20
                Else
                    TxtBoxSymbRTun4.Visible = False
                    Lbl2Tun4SmblRate.Visible = False

                    PanelLNBTune4.Visible = False
                    LabelLNB4.Visible = False
                    TxtBoxFreqInTun4.Visible = False

                    CmbBoxTun4DVBTChs.Visible = True


                    LabelTelealimDVBT4.Visible = True
                    CmbBoxTun4TelePower.Visible = True

                    PrgsBarTuner4Quality.Maximum = 100

                End If
            Else    ' Togli displa dalla grafica 
                TxtBoxFreqInTun4.Visible = False ' setta leinterfaccia a seconda dei tuner montati
                TxtBoxSymbRTun4.Visible = False
                Lbl2Tun4SmblRate.Visible = False

                PanelLNBTune4.Visible = False
                LabelLNB4.Visible = False

                CmbBoxTun4DVBTChs.Visible = False

                ButtonTuner4.Visible = False
                BtnConfigTuner4.Visible = False

                LblInput4Lock.Visible = False
                LblALARMInput4.Visible = False
                LblSignalLevelInput4.Visible = False
                LblSignalQualityInput4.Visible = False

                LabelTelealimDVBT4.Visible = False
                CmbBoxTun4TelePower.Visible = False

                Label4Freq.Text = GlobalRM.GetString("strLblNotInst")

            End If

        Else
            ' With fewer than three inputs, both input 3 and input 4 are hidden, and the first tab
            ' is selected.
            TxtBoxFreqInTun3.Visible = False ' setta leinterfaccia a seconda dei tuner montati
            TxtBoxSymbRTun3.Visible = False
            Lbl2Tun3SmblRate.Visible = False

            PanelLNBTune3.Visible = False
            LabelLNB3.Visible = False

            CmbBoxTun3DVBTChs.Visible = False

            ButtonTuner3.Visible = False
            BtnConfigTuner3.Visible = False

            LblInput3Lock.Visible = False
            LblALARMInput3.Visible = False
            LblSignalLevelInput3.Visible = False
            LblSignalQualityInput3.Visible = False

            LabelTelealimDVBT3.Visible = False
            CmbBoxTun3TelePower.Visible = False

            Label3Freq.Text = GlobalRM.GetString("strLblNotInst")

            TxtBoxFreqInTun4.Visible = False ' setta leinterfaccia a seconda dei tuner montati
            TxtBoxSymbRTun4.Visible = False
            Lbl2Tun4SmblRate.Visible = False

            PanelLNBTune4.Visible = False
            LabelLNB4.Visible = False

            CmbBoxTun4DVBTChs.Visible = False

            ButtonTuner4.Visible = False
            BtnConfigTuner4.Visible = False

            LblInput4Lock.Visible = False
            LblALARMInput4.Visible = False
            LblSignalLevelInput4.Visible = False
            LblSignalQualityInput4.Visible = False

            LabelTelealimDVBT4.Visible = False
            CmbBoxTun4TelePower.Visible = False

            Label4Freq.Text = GlobalRM.GetString("strLblNotInst")

            TabCtrlInputMux.SelectTab(0)
        End If

        ' Set only after the layout has been applied.
        InterfaceStateON = True                                        ' stato di interfaccia attivo

        ' setta i parametri del tuner con dei comandi

        Dim InputChs As Int32
        Dim Chs As String

        ' Input numbers in the command are 1-based, from 1 to NumberOfInput. With zero inputs
        ' nothing is queued.
        For InputChs = 1 To TunerData.NumberOfInput
            Chs = ">1 T " & CStr(InputChs) & " #" & CR
            If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then
                CmdSchedulerOnCOM.SetCommandToQueue(Chs)
            Else
                MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
            End If
        Next InputChs

    End Sub

    ''' <summary>
    ''' Characters 6 to 11 of the item text are read as the frequency, so each item must be at least
    ''' 12 characters long with digits in that span. A value above 470000 gives bandwidth 8 and one
    ''' below gives 7. Exactly 470000 leaves the previous bandwidth unchanged; for example 474000
    ''' gives 8 and 177500 gives 7.
    ''' </summary>
    Private Sub CmbBoxTun1DVBTChs_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbBoxTun1DVBTChs.SelectedIndexChanged
        ' cambia il canale sull'input 1
        Dim Chs As String
        Chs = CmbBoxTun1DVBTChs.SelectedItem.ToString

        FreqInTuner1 = CInt(Chs.Substring(6, 6))

        If FreqInTuner1 > 470000 Then
            BandwidthTuner1 = 8
        ElseIf FreqInTuner1 < 470000 Then
            BandwidthTuner1 = 7
        End If

    End Sub

    ''' <summary>
    ''' Same parsing and bandwidth rule for input 2.
    ''' </summary>
    Private Sub CmbBoxTun2DVBTChs_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbBoxTun2DVBTChs.SelectedIndexChanged
        Dim Chs As String
        Chs = CmbBoxTun2DVBTChs.SelectedItem.ToString

        FreqInTuner2 = CInt(Chs.Substring(6, 6))

        If FreqInTuner2 > 470000 Then
            BandwidthTuner2 = 8
        ElseIf FreqInTuner2 < 470000 Then
            BandwidthTuner2 = 7
        End If
    End Sub

    ''' <summary>
    ''' Same parsing and bandwidth rule for input 3.
    ''' </summary>
    Private Sub CmbBoxTun3DVBTChs_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbBoxTun3DVBTChs.SelectedIndexChanged
        Dim Chs As String
        Chs = CmbBoxTun3DVBTChs.SelectedItem.ToString

        FreqInTuner3 = CInt(Chs.Substring(6, 6))

        If FreqInTuner3 > 470000 Then
            BandwidthTuner3 = 8
        ElseIf FreqInTuner3 < 470000 Then
            BandwidthTuner3 = 7
        End If
    End Sub

    ''' <summary>
    ''' Same parsing and bandwidth rule for input 4. Its fields are what BtnConfigTuner4_Click sends
    ''' in the DVBT branch.
    ''' </summary>
    Private Sub CmbBoxTun4DVBTChs_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbBoxTun4DVBTChs.SelectedIndexChanged
        Dim Chs As String
        Chs = CmbBoxTun4DVBTChs.SelectedItem.ToString

        FreqInTuner4 = CInt(Chs.Substring(6, 6))

        If FreqInTuner4 > 470000 Then
            BandwidthTuner4 = 8
        ElseIf FreqInTuner4 < 470000 Then
            BandwidthTuner4 = 7
        End If
    End Sub


    ''' <summary>
    ''' Runs in three passes over the inputs: PAT list requests, then per-programme info and name
    ''' requests, then a completeness count that decides whether the timer stops.
    ''' </summary>
    Private Sub TimerPATdownload_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerPATdownload.Tick
        ' ' scarica lista dei programmi per controllare se sono mandati correttamente

        Dim LocktunerFatta As Boolean = False
        Dim InputID As Int32
        Dim input As Int32

        For InputID = 0 To (TunerData.NumberOfInput - 1) 'dl input disponibli

            'controlla se c'è un canale che sta' effettivamente inviando info PAT e non è ancora stato verificato da coda
            If WaitingPATfromBoard(InputID) = True And ProgramData.ProgramsAvailableOnInputs(InputID) = -1 And TunerData.InputTuner(InputID).TSLocked = True Then
                ' A PAT request is made only when the input is flagged as waiting, its programme
                ' count is still -1 and its transport stream is locked. Command numbers are the
                ' index plus one.
                input = InputID + 1

                CommandToBoard = ">2 S " & input & " " & "#" & CR     ' richiede programmi PAT 
                ' The request is skipped when CompareLastCmdSend matches this text, so repeated
                ' ticks do not keep queuing the same request.
                If Not CmdSchedulerOnCOM.CompareLastCmdSend(CommandToBoard) Then
                    If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then
                        CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)

                        LblWAIT.Visible = True
                    Else
                        MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                    End If
                End If

            End If

        Next InputID

        'costruisce comandi per vedere le info dei programmi che sono arrivate 
        For InputID = 0 To (TunerData.NumberOfInput - 1) 'dl input

            ' Runs once per input after a positive programme count arrives and before any
            ' programme is stored. For a count of 3, six commands are queued: P and N for indexes
            ' 0, 1 and 2.
            If ProgramData.ProgramsAvailableOnInputs(InputID) > 0 And ProgramData.GetProgramAvaliableOnInput(InputID) = 0 And CommandsForPATCreated(InputID) = False Then
                input = InputID + 1
                Dim InputChs As Int32
                For InputChs = 0 To (ProgramData.ProgramsAvailableOnInputs(InputID) - 1)

                    ' richiede le informazioni 
                    CommandToBoard = ">2 P " & input & " " & CStr(InputChs) & " #" & CR
                    If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then
                        CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
                    Else
                        MsgBox(GlobalRM.GetString("strMsgCodaPiena"))

                    End If


                    ' richiede il nome
                    CommandToBoard = ">2 N " & input & " " & CStr(InputChs) & " #" & CR
                    If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then
                        CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
                    Else
                        MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                    End If


                Next InputChs
                ' The flag is set even if some enqueues were refused, so those requests are not
                ' rebuilt until the flag is cleared again, as BtnConfigTuner4_Click does for index
                ' 3.
                CommandsForPATCreated(InputID) = True

            End If

        Next

        'cerca se sono arrivati tutti programmi 
        Dim Waiting As Int32 = TunerData.NumberOfInput
        ' Waiting counts down from NumberOfInput. With two inputs where only index 0 has stored
        ' programmes, it ends at 1.
        For InputID = 0 To (TunerData.NumberOfInput - 1)
            ' An input with no stored programmes keeps Waiting above zero, so the timer keeps
            ' running.
            If ProgramData.GetProgramAvaliableOnInput(InputID) > 0 Then
                Waiting -= 1
            End If
        Next InputID

        ' verifica se si staccano i timers
        If Waiting = 0 Then
            ' The timer stops only when every input has stored programmes. With NumberOfInput of 0
            ' none of the loops run, Waiting starts at 0 and the first tick stops it.
            TimerPATdownload.Stop()
        End If

    End Sub


End Class
