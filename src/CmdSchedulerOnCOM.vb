Module CmdSchedulerOnCOM
	
	Private Const MaxCommands As Integer = 500
	
    'Queue for command request to device board
    Private ArrayCodaComandi(MaxCommands) As String
	Private PointerCmdtoSend As Integer	 'Pointer to the command to be sent
	Private FreePointerCmdtoAdd As Integer	'Pointer where to store the free position
	Private CommandsInCoda As Integer	'Commands in queue waiting to be sent to device
    Private CounterWaitingReplyFromDeviceBoard As Integer
    'Queue for reply from device board
    Private ArrayCodaRisposte(MaxCommands) As String
    Private PointerRispostaFIFO As Integer 'Pointer to reply aviable
    Private FreePointerRispostaFIFO As Integer	 'Pointer to where store the reply
    Private RisposteInCoda As Integer 'Reply in queue number
    
    'For retransmission management
    Private gTimeoutBefore_ReTx As Integer 'Max time for retransmission

    'Set the queue to 0
	Public Sub SetInitQueue()
		Dim i As Integer
		
		For i = 0 To MaxCommands
			ArrayCodaComandi(i) = ""
			ArrayCodaRisposte(i) = ""
		Next 
		PointerCmdtoSend = 0
		FreePointerCmdtoAdd = 0
		CommandsInCoda = 0
		CounterWaitingReplyFromDeviceBoard = 0
		PointerRispostaFIFO = 0
		FreePointerRispostaFIFO = 0
		RisposteInCoda = 0
	End Sub
	
    'Put a command into the queue
	Public Sub SetCommandToQueue(ByRef Command As String)
		
		Dim SameCmdAlredyIntoQueue As Boolean
		Dim SearchCmd As Integer
		Dim FoundCmd As String
		
		'Search in the no transmitted data is there the command to be put inside
		SameCmdAlredyIntoQueue = False
		If FreePointerCmdtoAdd > 0 And FreePointerCmdtoAdd < MaxCommands And PointerCmdtoSend < FreePointerCmdtoAdd Then
			For SearchCmd = PointerCmdtoSend To FreePointerCmdtoAdd - 1
				FoundCmd = ArrayCodaComandi(SearchCmd)
				If StrComp(FoundCmd, Command, CompareMethod.Text) = 0 Then
					SameCmdAlredyIntoQueue = True
				End If
			Next 
		Else
			SameCmdAlredyIntoQueue = False
		End If
		
		'If the command is not in the received queue, put in!!!
		If Not SameCmdAlredyIntoQueue Then
			ArrayCodaComandi(FreePointerCmdtoAdd) = Command
			If FreePointerCmdtoAdd = MaxCommands Then
				FreePointerCmdtoAdd = 0
			Else
				FreePointerCmdtoAdd = FreePointerCmdtoAdd + 1
			End If
			CommandsInCoda = CommandsInCoda + 1
		End If
	End Sub
	
	'Get a command to be send
	Public Function GetCommandFromQueue() As String
		
		Dim CmdToSend As String
		
		If CommandsInCoda > 0 Then
			'Read the next command
			CmdToSend = ArrayCodaComandi(PointerCmdtoSend)
			CommandsInCoda = CommandsInCoda - 1
			If PointerCmdtoSend = MaxCommands Then
                'Reached the end of the queue, return to the head
				PointerCmdtoSend = 0
            Else
                'Increase index within queue
				PointerCmdtoSend = PointerCmdtoSend + 1
			End If
			'NOTE:here set the pointer to indicate that we have to wait the reply to this command from device
            CounterWaitingReplyFromDeviceBoard = 1

            'Set the max time to wait for retransmission
            SetTimerReTxAsCommand(CmdToSend)
        Else
            'Return a empty command
            CmdToSend = ""
        End If

        'Return the command
		GetCommandFromQueue = CmdToSend
	End Function
	
	'Return if a command can be transmitted
	Public Function CanBeSendCmdsIntoQueue() As Boolean
        'If CounterWaitingReplyFromDeviceBoard = 0 then we can tx the ned command
		If CounterWaitingReplyFromDeviceBoard = 0 Then
			CanBeSendCmdsIntoQueue = True
		Else
			CanBeSendCmdsIntoQueue = False
		End If
	End Function
	
	'Return how many commands are into the queue
	Public Function GetHowManyCmdsIntoQueue() As Integer
		GetHowManyCmdsIntoQueue = CommandsInCoda
	End Function
	
	'Check if the queue of command is full
	Public Function GetIfCmdsIntoQueueFull() As Boolean
		
		GetIfCmdsIntoQueueFull = False
		If CommandsInCoda = MaxCommands Then
			GetIfCmdsIntoQueueFull = True
		End If
	End Function
	
	'Set a reply into the reply queue
	Public Sub SetReplyToQueue(ByVal Command As String)
		
		Dim ReplyCmdSync, CodaCmdSync, OldCodaCmdSync As String
		Dim ReplyNuovoSync As Integer
		Dim SameCmdSent, SearchCmdSent As Integer
		Dim ResOverflow As Boolean
		
		'Check if the correct reply is coming from device. We are checking reply header containing ACK
		If StrComp(Command.Substring(0, 1), ">", CompareMethod.Text) = 0 And Command.Contains("ACK#") Then
			ResOverflow = False
			
            'Check and add commands that are time out
            Select Case PointerCmdtoSend
                Case 0
                    'If is a timeout we have the counter on the end and we send again command that in the end of the queue
                    SameCmdSent = MaxCommands
                    SearchCmdSent = 499
                Case 1
                    SameCmdSent = 0
                    SearchCmdSent = MaxCommands 'pointed command was just sent
                Case MaxCommands
                    'evaluate if timeout or not, this is an error and we set the last command sent
                    SameCmdSent = PointerCmdtoSend - 1
                    SearchCmdSent = PointerCmdtoSend - 2
                Case Else
                    'If is a timeout we have the counter on the end and we send again command that in the end of the queue
                    SameCmdSent = PointerCmdtoSend - 1

                    'decrease pointer to find the nextlast command that is the old one that could be resent for timeout
                    SearchCmdSent = PointerCmdtoSend - 2
            End Select
            'Take the first 4 chars identifing the same command sent
            ReplyCmdSync = Command.Substring(0, 4)
            CodaCmdSync = Left(ArrayCodaComandi(SameCmdSent), 4)
            'Compare them
            If StrComp(ReplyCmdSync, CodaCmdSync, CompareMethod.Text) = 0 Then
                'OK reply is in sync with the cmd sent. We do NOT have a TIMEOUT. All is OK

            Else
                'This is a missing reply or timeout or lost frame
                'We have to have the pointer to the oldest command sent. Evaluate if is a timeout
                'Take the first 4 chars identifing the same command sent
                OldCodaCmdSync = Left(ArrayCodaComandi(SearchCmdSent), 4)
                If StrComp(ReplyCmdSync, OldCodaCmdSync, CompareMethod.Text) = 0 Then
                    'The same command fame in reply! This is a Timeout: write error on MsgBox and set ResOverflow=True
                    'discharging the reply and not call the Exec cmd function
                    ReplyNuovoSync = GetFreeMsgBoxIDQueue()
                    SetMsgBoxQueue("strMsgDouleReply", ReplyNuovoSync, True)
                    ResOverflow = True
                Else
                    'The command was lost, or we have lost reply from device or a serious error occurs
                    'Actually we write an error message on MsgBox and set ResOverflow=False
                    ReplyNuovoSync = GetFreeMsgBoxIDQueue()
                    SetMsgBoxQueue("strMsgCmdSyncErr", ReplyNuovoSync, True)
                    SetMsgBoxQueue("CodaCmd[" & SameCmdSent & "]=" & CodaCmdSync & ", Reply=" & ReplyCmdSync, ReplyNuovoSync, False)
                    ResOverflow = False
                End If
            End If

			'If reply from device is waiting to be consumed, put the new one in, pushing the old
			If Not ResOverflow Then
				ArrayCodaRisposte(FreePointerRispostaFIFO) = Command
				If FreePointerRispostaFIFO = MaxCommands Then
					FreePointerRispostaFIFO = 0
				Else
					FreePointerRispostaFIFO = FreePointerRispostaFIFO + 1
				End If
				RisposteInCoda = RisposteInCoda + 1
			Else
				ArrayCodaRisposte(SearchCmdSent) = Command
			End If
		Else
            'There is an error in the received reply. Write a MsgBox.
            ReplyNuovoSync = GetFreeMsgBoxIDQueue()
			SetMsgBoxQueue("strMsgCmdErrProt", ReplyNuovoSync, True)
			SetMsgBoxQueue(Command, ReplyNuovoSync, False)
		End If
        'Set received the reply
        If Not ResOverflow Then
            CounterWaitingReplyFromDeviceBoard = 0
        End If
    End Sub
	
	'Get the first reply into the queue
	Public Function GetReplyFromQueue() As String
		
		Dim Reply As String
		
		Reply = ""
		'Check if there are reply into the queue
		If RisposteInCoda > 0 Then
            Reply = ArrayCodaRisposte(PointerRispostaFIFO)
            RisposteInCoda = RisposteInCoda - 1

            'Increse pointer
            Select Case PointerRispostaFIFO
                Case MaxCommands
                    PointerRispostaFIFO = 0
                Case Else
                    PointerRispostaFIFO = PointerRispostaFIFO + 1
            End Select
		Else
            'There are not reply into the queue
			Reply = ">2 V " 'IF we read somenthing set as GetVoltageAt 0% power
		End If
		
		GetReplyFromQueue = Reply
	End Function
	
	'Return how many replies are into the queue
	Public Function GetHowManyReplyIntoQueue() As Integer
		GetHowManyReplyIntoQueue = RisposteInCoda
	End Function
	
	'Check if the queue of reply is full
	Public Function GetIfReplyIntoQueueFull() As Boolean
		GetIfReplyIntoQueueFull = False
		If RisposteInCoda = MaxCommands Then
			GetIfReplyIntoQueueFull = True
		End If
	End Function
	
	'Check if the last command sent has the same value of CmdCompare
	Public Function CompareLastCmdSend(ByVal CmdCompare As String) As Boolean
		Dim LastSentPointer As Integer
		
		CompareLastCmdSend = False
		
		Select Case PointerCmdtoSend
			Case 0
				LastSentPointer = MaxCommands
			Case MaxCommands
				LastSentPointer = PointerCmdtoSend - 1
			Case Else
				LastSentPointer = PointerCmdtoSend - 1
		End Select
		
		If StrComp(CmdCompare, ArrayCodaComandi(LastSentPointer), CompareMethod.Text) = 0 Then
			CompareLastCmdSend = True
		Else
			CompareLastCmdSend = False
		End If
	End Function
	
	'Get the last command sent
	Public Function GetLastCmdSend() As String
		Dim LastSentPointer As Integer
		
		Select Case PointerCmdtoSend
			Case 0
				LastSentPointer = MaxCommands
			Case MaxCommands
				LastSentPointer = PointerCmdtoSend - 1
			Case Else
				LastSentPointer = PointerCmdtoSend - 1
		End Select
		
		GetLastCmdSend = ArrayCodaComandi(LastSentPointer)
	End Function
	
	'Reset the Queue Counters
	Public Sub ResetQueueCounter()
		
		CommandsInCoda = 0
		RisposteInCoda = 0
	End Sub
	
    'Reduce a counter to reset again the same command on the environment
	Public Sub SetAgainLastCmdCounter()
		Dim LastSentPointer As Integer
		
		Select Case PointerCmdtoSend
			Case 0
				LastSentPointer = MaxCommands
			Case MaxCommands
				LastSentPointer = PointerCmdtoSend - 1
			Case Else
				LastSentPointer = PointerCmdtoSend - 1
		End Select
		PointerCmdtoSend = LastSentPointer
		CommandsInCoda = CommandsInCoda + 1

        'Reset also the reply counter
		If FreePointerRispostaFIFO - 1 < 0 Then
            FreePointerRispostaFIFO = MaxCommands
        Else
            FreePointerRispostaFIFO = FreePointerRispostaFIFO - 1
        End If
		
		If PointerRispostaFIFO - 1 < 0 Then
            PointerRispostaFIFO = MaxCommands
        Else
            PointerRispostaFIFO = PointerRispostaFIFO - 1
        End If
        CounterWaitingReplyFromDeviceBoard = 0
	End Sub

    'Set the timeout for retransmissions by passign the CMD
    Private Sub SetTimerReTxAsCommand(ByVal StringCmd As String)
        'Verify the possible timeout of this command
        Dim LastCmd As Integer
        If StrComp(StringCmd.Substring(0, 5), ">1 T ", CompareMethod.Text) = 0 Then
            LastCmd = 1
        End If
        If StrComp(StringCmd.Substring(0, 5), ">2 S ", CompareMethod.Text) = 0 Then
            LastCmd = 2
        End If
        If StrComp(StringCmd.Substring(0, 5), ">5 Q ", CompareMethod.Text) = 0 Then
            LastCmd = 3
        End If
        If StrComp(StringCmd.Substring(0, 5), ">2 W ", CompareMethod.Text) = 0 Then
            LastCmd = 1
        End If

        Select Case LastCmd
            Case 1 'Timeout are the same for the ENV monitor, power and frequency set
                gTimeoutBefore_ReTx = 260 * 1000  'should be enough for TX & RX at very low bitrates
            Case 2 'Autocalib seems slower that other operations
                gTimeoutBefore_ReTx = 30 * 1000
            Case 3 'autocalib seems slower that others operations
                gTimeoutBefore_ReTx = 90 * 1000
            Case Else
                gTimeoutBefore_ReTx = 5000
        End Select
    End Sub
	
    'Return the tiemout counter to re-trunsmign the command if necessary
	Public Function GetTimeoutForLastCmd() As Integer
		GetTimeoutForLastCmd = gTimeoutBefore_ReTx
	End Function
	
End Module
