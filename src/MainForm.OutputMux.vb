Imports System.Resources
Imports System.IO.Ports

Partial Public Class MainForm
	Inherits System.Windows.Forms.Form
	
	'Add prg to Multiplex
	Private Sub BtnAddMux_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddMux.Click
		Dim PrgCounter, I_S, I_O, Indx, Prg_Avaliable, Cnt As Integer
		Dim PrgMuxName As String
		Dim DestProgram_LCN As Integer
		Dim PrgNumber As Integer
		
		'Find the Source Selected
		I_S = TabCtrlInputMux.SelectedIndex
		'Find the Destination selected
		I_O = TabCtrlOutMux.SelectedIndex
		
		Prg_Avaliable = GetProgramAvaliableOnInput(I_S)
		If (Prg_Avaliable <= 0) Then
			Exit Sub
		End If
		
		Indx = -1
		For PrgCounter = 0 To Prg_Avaliable - 1
			If (I_S = 0) Then
				If (ListBoxPrgsInput1.GetSelected(PrgCounter) = True ) Then
					Indx = PrgCounter
				End If
			End If
			If (I_S = 1) Then
				If (ListBoxPrgsInput2.GetSelected(PrgCounter) = True ) Then
					Indx = PrgCounter
				End If
			End If
			If (I_S = 2) Then
				If (ListBoxPrgsInput3.GetSelected(PrgCounter) = True ) Then
					Indx = PrgCounter
				End If
			End If
			If (I_S = 3) Then
				If (ListBoxPrgsInput4.GetSelected(PrgCounter) = True ) Then
					Indx = PrgCounter
				End If
			End If
		Next
		' The loop keeps the last selected row, and -1 means no program was selected on the input.
		If (Indx = -1) Then
			MsgBox(GlobalRM.GetString("strMsgDoPrgSel"))
			Exit Sub
		End If
		
		' For inputs 1 and 2 the index is replaced by SelectedIndex, the lowest selected row. For
		' inputs 3 and 4 the last selected row found by the loop stands.
		If (I_S = 0) Then
			Indx = ListBoxPrgsInput1.SelectedIndex()
		End If
		If (I_S = 1) Then
			Indx = ListBoxPrgsInput2.SelectedIndex()
		End If

		' Only programs whose Active flag is exactly 1 can be placed on an output.
		If ArrayProgramsData(I_S,Indx).Active <> 1 Then
			MsgBox(GlobalRM.GetString("strMsgPrgNotExist1") & vbCr & GlobalRM.GetString("strMsgPrgNotExist2"))
			Exit Sub
		End If

		'Check if the program is already distributed and on which output
		'Check if the program selected is already distributed on the other MUX
		'OPPURE
		'Program don't match with selected input
		Cnt = GetPrgDestinationMatch(I_S, Indx, I_O)
		
		'Check if the program is already present into mux
		'&& Check 2 programs with different name and tha same lcn
		'Find an avaliable LCN
		DestProgram_LCN = ArrayProgramsData(I_S, Indx).LCNProgramOriginal
		' An LCN of 0 means the program has none. Default_LCN is a form field, so the search
		' resumes from the last value handed out. It climbs until CheckLCNOutUnique accepts a
		' number.
		If (DestProgram_LCN = 0) Then
			'Se programma non completo (Non ha LCN)
			While CheckLCNOutUnique(Default_LCN) = False
				Default_LCN += 1
			End While
			DestProgram_LCN = Default_LCN
			SetNewLCNOut(I_S, ArrayProgramsData(I_S, Indx).ProgramNumber, DestProgram_LCN)
		End If

		' The program is added only when the match result differs from the selected output number
		' plus one. A program already on this output gives no list entry and no command.
		If (Cnt <> I_O + 1) Then
			If (I_O = 0) Then
				'Set program into listbox
				ListBoxPrgsOut1.Items.Add(ArrayProgramsData(I_S,Indx).Service_Name)
				'Set program lcn
				ListBoxLCN_Output1.Items.Add(DestProgram_LCN)
			End If
			If (I_O = 1) Then
				'Set program into listbox
				ListBoxPrgsOut2.Items.Add(ArrayProgramsData(I_S,Indx).Service_Name)
				'Set program lcn
				ListBoxLCN_Output2.Items.Add(DestProgram_LCN)
			End If
			If (I_O = 2) Then
				'Set program into listbox
				ListBoxPrgsOut3.Items.Add(ArrayProgramsData(I_S,Indx).Service_Name)
				'Set program lcn
				ListBoxLCN_Output3.Items.Add(DestProgram_LCN)
			End If
			If (I_O = 3) Then
				'Set program into listbox
				ListBoxPrgsOut4.Items.Add(ArrayProgramsData(I_S, Indx).Service_Name)
				'Set program lcn
				ListBoxLCN_Output4.Items.Add(DestProgram_LCN)
			End If
			
			'Put destination program (on the same input) into Out avaliable
			SetNewDestinationProgram(I_S, Indx, I_O)
			PrgNumber = ArrayProgramsData(I_S, Indx).ProgramNumber
			PrgMuxName = ArrayProgramsData(I_S, Indx).Service_Name
			AddProgramToOut(PrgNumber, PrgMuxName, I_S, I_O, DestProgram_LCN)
			
			'Aggiungi programma al multiplex (Gestire cliente del comando)
			CommandToBoard = ">2 A " & I_S + 1 & " " & PrgNumber & " " & I_O + 1 & " #" & vbCr
			' Each command checks the queue on its own. A full queue drops only that command with
			' a message, and the later commands in the sequence may still be queued.
			If CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull() = True Then
				MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
			Else
				CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
			End If
			
			'Assign a new LCN to a program (30000 non è possibile usarlo come lcn, verra corretto)
			CommandToBoard = ">2 C " & I_S + 1 & " " & PrgNumber & " " & DestProgram_LCN & " #" & vbCr
			If CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull() = True Then
				MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
			Else
				CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
			End If

			'Se il programma da aggiungere è il primo di un DVBT quindi sia abilita il multiplex
			If (HowManyOutPrgsPresent(I_O) = 1) Then
				CommandToBoard = ">2 T " & I_S+1 & " " & I_O+1 & " #" & vbCr
				If (CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull() = True) Then
					MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
				Else
					CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
				End If
			End If

			CommandToBoard = ">2 M " & I_S+1 & " " & I_O+1 & " #" & vbCr
			If (CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull() = True) Then
				MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
			Else
				CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
			End If
			
			'If you set all correctly the set the with
			LblWAIT.Visible = True
			ProgressBarWait.Visible = True
		End If
	End Sub

	'Remove prg to Multiplex
	Private Sub BtnRemoveMux_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveMux.Click
		Dim PrgCounter, I_S, I_O, Indx, OutputAvaliable As Integer
		Dim PrgName As String = ""
		'Find the Source Selected
		I_S = TabCtrlInputMux.SelectedIndex
		'Find the Destination selected
		I_O = TabCtrlOutMux.SelectedIndex
		'Delete selected service
		OutputAvaliable = HowManyOutPrgsPresent(I_O)
		If (OutputAvaliable <= 0) Then
			'Print a messagge that not possible to remove program
			Exit Sub
		End If
		
		Indx = - 1
		'Find 
		If (I_O = 0) Then
			For PrgCounter = 0 To OutputAvaliable - 1
				If (ListBoxPrgsOut1.GetSelected(PrgCounter) = True ) Then
					Indx = PrgCounter
				End If
			Next
			' With nothing selected, the last program on the output is selected and removed.
			If(Indx = -1) Then
				Indx = ListBoxPrgsOut1.Items.Count() - 1
				ListBoxPrgsOut1.SetSelected(Indx,True)
			End If
			' The name is read before RemoveAt, since SelectedItem no longer exists once the row
			' is gone.
			PrgName = ListBoxPrgsOut1.SelectedItem.ToString()
			ListBoxPrgsOut1.Items.RemoveAt(Indx)
			' The LCN list is removed at the same index to keep it parallel with the program list.
			ListBoxLCN_Output1.Items.RemoveAt(Indx)
		End If
		If (I_O = 1) Then
			For PrgCounter = 0 To OutputAvaliable - 1
				If (ListBoxPrgsOut2.GetSelected(PrgCounter) = True ) Then
					Indx = PrgCounter
				End If
			Next
			If(Indx = -1) Then
				Indx = ListBoxPrgsOut2.Items.Count() - 1
				ListBoxPrgsOut2.SetSelected(Indx,True)
			End If
			PrgName = ListBoxPrgsOut2.SelectedItem.ToString()
			ListBoxPrgsOut2.Items.RemoveAt(Indx)
			ListBoxLCN_Output2.Items.RemoveAt(Indx)
		End If
		If (I_O = 2) Then
			For PrgCounter = 0 To OutputAvaliable - 1
				If (ListBoxPrgsOut3.GetSelected(PrgCounter) = True) Then
					Indx = PrgCounter
				End If
			Next
			If(Indx = -1) Then
				Indx = ListBoxPrgsOut3.Items.Count() - 1
				ListBoxPrgsOut3.SetSelected(Indx,True)
			End If
			PrgName = ListBoxPrgsOut3.SelectedItem.ToString()
			ListBoxPrgsOut3.Items.RemoveAt(Indx)
			ListBoxLCN_Output3.Items.RemoveAt(Indx)
		End If
		If (I_O = 3) Then
			For PrgCounter = 0 To OutputAvaliable - 1
				If (ListBoxPrgsOut4.GetSelected(PrgCounter) = True ) Then
					Indx = PrgCounter
				End If
			Next
			If(Indx = -1) Then
				Indx = ListBoxPrgsOut4.Items.Count() - 1
				ListBoxPrgsOut4.SetSelected(Indx,True)
			End If
			PrgName = ListBoxPrgsOut4.SelectedItem.ToString()
			ListBoxPrgsOut4.Items.RemoveAt(Indx)
			ListBoxLCN_Output4.Items.RemoveAt(Indx)
		End If
		' Read the program number and source before the next two calls remove the entry by name.
		' Indx still points at the removed row, because the list boxes and ArrayMuxOutData share
		' one row order.
		Dim PrgNumber As Integer = ArrayMuxOutData(I_O,Indx).ProgramNumber
		
		' The source comes from the stored output entry, so the input tab selected on screen plays
		' no part in the removal.
		I_S = ArrayMuxOutData(I_O,Indx).Source
		
		RemoveProgramFromOutbyName(I_O, PrgName)
		RemoveDestinationProgrambyName(I_S, PrgName, I_O)
			
		' The list boxes and the output data are already cleared at this point. If the program is
		' not active, no R command is sent and only the message is shown.
		If (IsProgramActive(I_S,PrgNumber) = 1) Then
			CommandToBoard = ">2 R " & I_S + 1 & " " & PrgNumber & " " & I_O + 1 & " #" & vbCr
			If (CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull() = True) Then
				MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
			Else
				CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
			End If
			'If you set all correctly the set the with
			LblWAIT.Visible = True
			ProgressBarWait.Visible = True
		Else
			MsgBox(GlobalRM.GetString("strMsgPrgNotExist1"))
		End If
	End Sub


	'Change LCN Output1
	Private Sub ListBoxLCN_Output1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBoxLCN_Output1.MouseDoubleClick
		Dim MuxPrograms,OutPutSelected, I_O,I_S, PrgCounter As Integer
		Dim LCN_Select As Integer
		Dim PrgNumber As Integer
		
		I_O = 0
		MuxPrograms = HowManyOutPrgsPresent(I_O)
		' With no row selected, the first entry of the output (index 0) is the one edited.
		OutPutSelected = 0
		'Find the programs selected
		
		For PrgCounter = 0 To MuxPrograms - 1
			If (ListBoxLCN_Output1.GetSelected(PrgCounter) = True) Then
				OutPutSelected = PrgCounter
			End If
		Next

		' The LCN can be changed only when this check returns 0, and any other value shows the
		' cannot-change message.
		If (IsProgramAlreadyPlaceintoMuxOutWithLCN(0, OutPutSelected) = 0) Then
			InputTextForm.SetValueITF(ArrayMuxOutData(0, OutPutSelected).LCNProgramNew)
			InputTextForm.SetPrgNameITF(ArrayMuxOutData(0, OutPutSelected).Service_Name)
			' The dialog is modal, so GetValueITF reads the value the operator confirmed.
			InputTextForm.ShowDialog()
			LCN_Select = InputTextForm.GetValueITF()
			
			' Uniqueness is checked on the LCN value alone, across all outputs.
			If (CheckLCNOutUnique(LCN_Select) = True) Then
				ListBoxLCN_Output1.Items(OutPutSelected) = LCN_Select
				ArrayMuxOutData(0, OutPutSelected).LCNProgramNew = LCN_Select			
				SetNewLCNOut(0, ArrayMuxOutData(0, OutPutSelected).ProgramNumber,LCN_Select)

				'Inviare comando per cambio LCN
				PrgNumber = ArrayMuxOutData(0, OutPutSelected).ProgramNumber
				' The C command uses the program's own source from the output entry, not the input
				' tab.
				I_S = ArrayMuxOutData(0, OutPutSelected).Source
				CommandToBoard = ">2 C " & I_S+1 & " " & PrgNumber & " " & LCN_Select & " #" & vbCr
				If (CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull() = True) Then
					MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
				Else
					CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
				End If

			Else
				MsgBox(GlobalRM.GetString("strMsgLCNExist"))
			End If
		else
			MsgBox(GlobalRM.GetString("strMsgLCNCanotChg"))
		End If
	End Sub
	
	'Change LCN Output2
	Private Sub ListBoxLCN_Output2_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBoxLCN_Output2.MouseDoubleClick
		Dim MuxPrograms, OutPutSelected, I_O, I_S, PrgCounter As Integer
		Dim LCN_Select As Integer
		Dim PrgNumber As Integer

		I_O = 1
		MuxPrograms = HowManyOutPrgsPresent(I_O)
		OutPutSelected = 0

		'Find the programs selected
		For PrgCounter = 0 To MuxPrograms - 1
			If (ListBoxLCN_Output2.GetSelected(PrgCounter) = True) Then
				OutPutSelected = PrgCounter
			End If
		Next

		If (IsProgramAlreadyPlaceintoMuxOutWithLCN(1, OutPutSelected) = 0) Then
			InputTextForm.SetValueITF(ArrayMuxOutData(1, OutPutSelected).LCNProgramNew)
			InputTextForm.SetPrgNameITF(ArrayMuxOutData(1, OutPutSelected).Service_Name)
			InputTextForm.ShowDialog()
			LCN_Select = InputTextForm.GetValueITF()
			If (CheckLCNOutUnique(LCN_Select) = True) Then
				ListBoxLCN_Output2.Items(OutPutSelected) = LCN_Select
				ArrayMuxOutData(1, OutPutSelected).LCNProgramNew = LCN_Select
				'Set new LCN for program to use for process LCN
				SetNewLCNOut(1, ArrayMuxOutData(1, OutPutSelected).ProgramNumber, LCN_Select)
				
				'Inviare comando per cambio LCN
				PrgNumber = ArrayMuxOutData(1, OutPutSelected).ProgramNumber
				I_S = ArrayMuxOutData(1, OutPutSelected).Source
				CommandToBoard = ">2 C " & I_S+1 & " " & PrgNumber & " " & LCN_Select & " #" & vbCr
				If (CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull() = True) Then
					MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
				Else
					CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
				End If
			Else
				MsgBox(GlobalRM.GetString("strMsgLCNExist"))
			End If
		else
			MsgBox(GlobalRM.GetString("strMsgLCNCanotChg"))
		End If
	End Sub
	
	'Change LCN Output3
	Private Sub ListBoxLCN_Output3_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBoxLCN_Output3.MouseDoubleClick
		Dim MuxPrograms, OutPutSelected, I_O, I_S, PrgCounter As Integer
		Dim LCN_Select As Integer
		Dim PrgNumber As Integer

		I_O = 2
		MuxPrograms = HowManyOutPrgsPresent(I_O)
		OutPutSelected = 0

		'Find the programs selected
		For PrgCounter = 0 To MuxPrograms - 1
			If (ListBoxLCN_Output3.GetSelected(PrgCounter) = True) Then
				OutPutSelected = PrgCounter
			End If
		Next

		If (IsProgramAlreadyPlaceintoMuxOutWithLCN(2, OutPutSelected) = 0) Then
			InputTextForm.SetValueITF(ArrayMuxOutData(2, OutPutSelected).LCNProgramNew)
			InputTextForm.SetPrgNameITF(ArrayMuxOutData(2, OutPutSelected).Service_Name)
			InputTextForm.ShowDialog()
			LCN_Select = InputTextForm.GetValueITF()
			If (CheckLCNOutUnique(LCN_Select) = True) Then
				ListBoxLCN_Output3.Items(OutPutSelected) = LCN_Select
				ArrayMuxOutData(2, OutPutSelected).LCNProgramNew = LCN_Select
				'Set new LCN for program to use for process LCN
				SetNewLCNOut(2, ArrayMuxOutData(2, OutPutSelected).ProgramNumber, LCN_Select)
			
				'Inviare comando per cambio LCN
				PrgNumber = ArrayMuxOutData(2, OutPutSelected).ProgramNumber
				I_S = ArrayMuxOutData(2, OutPutSelected).Source
				CommandToBoard = ">2 C " & I_S+1 & " " & PrgNumber & " " & LCN_Select & " #" & vbCr
				If (CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull() = True) Then
					MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
				Else
					CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
				End If
			Else
				MsgBox(GlobalRM.GetString("strMsgLCNExist"))
			End If
		else
			MsgBox(GlobalRM.GetString("strMsgLCNCanotChg"))
		End If
	End Sub

	'Change LCN Output4
	Private Sub ListBoxLCN_Output4_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBoxLCN_Output4.MouseDoubleClick
		Dim MuxPrograms, OutPutSelected, I_O, PrgCounter, I_S As Integer
		Dim LCN_Select As Integer
		Dim PrgNumber As Integer

		I_O = 3
		MuxPrograms = HowManyOutPrgsPresent(I_O)
		OutPutSelected = 0

		'Find the programs selected
		For PrgCounter = 0 To MuxPrograms - 1
			If (ListBoxLCN_Output4.GetSelected(PrgCounter) = True) Then
				OutPutSelected = PrgCounter
			End If
		Next
		If (IsProgramAlreadyPlaceintoMuxOutWithLCN(3, OutPutSelected) = 0) Then
			InputTextForm.SetValueITF(ArrayMuxOutData(3, OutPutSelected).LCNProgramNew)
			InputTextForm.SetPrgNameITF(ArrayMuxOutData(3, OutPutSelected).Service_Name)
			InputTextForm.ShowDialog()
			LCN_Select = InputTextForm.GetValueITF()
			If (CheckLCNOutUnique(LCN_Select) = True) Then
				ListBoxLCN_Output4.Items(OutPutSelected) = LCN_Select
				ArrayMuxOutData(3, OutPutSelected).LCNProgramNew = LCN_Select
				'Set new LCN for program to use for process LCN
				SetNewLCNOut(3, ArrayMuxOutData(3, OutPutSelected).ProgramNumber, LCN_Select)

				'Inviare comando per cambio LCN
				PrgNumber = ArrayMuxOutData(3, OutPutSelected).ProgramNumber
				I_S = ArrayMuxOutData(3, OutPutSelected).Source
				CommandToBoard = ">2 C " & I_S+1 & " " & PrgNumber & " " & LCN_Select & " #" & vbCr
				If (CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull() = True) Then
					MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
				Else
					CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
				End If
			Else
				MsgBox(GlobalRM.GetString("strMsgLCNExist"))
			End If
		else
			MsgBox(GlobalRM.GetString("strMsgLCNCanotChg"))
		End If
	End Sub



	'Do arrangment to decode using this frequency step
	Private Sub CmbBoxFreqOutCh1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBoxFreqOutCh1.SelectedIndexChanged
		Dim FreqOutputTemp As String
		Dim FreqOutput1 As Integer
		Dim postemp As Integer

		FreqOutputTemp = CmbBoxFreqOutCh1.SelectedItem.ToString()
		' Six characters from position 6 hold the frequency, so an item shorter than 12 characters
		' throws.
		FreqOutput1 = CInt(FreqOutputTemp.Substring(6,6))

		'Find if it is possible perform the jump in output band
		If (CheckJumpOutputBandPermitted(FreqOutput1) = True) Then
			' Above 460000 the outputs are spaced 8000 apart and labelled with a channel number.
			' Example: channel 21 at 474000 gives 22 482000, 23 490000 and 24 498000. At or below
			' 460000 the spacing is 7000 and only the frequency is shown.
			If (FreqOutput1 > 460000) Then
				' Two characters from position 3 hold the channel number of the first output.
				postemp = CInt(FreqOutputTemp.Substring(3,2))
				
				LblFreqOut2.Text = (postemp + 1) & " " & (FreqOutput1 + 8000)
				LblFreqOut3.Text = (postemp + 2) & " " & (FreqOutput1 + 2 * 8000)
				LblFreqOut4.Text = (postemp + 3) & " " & (FreqOutput1 + 3 * 8000)
			Else
				LblFreqOut2.Text = FreqOutput1 + 1 * 7000
				LblFreqOut3.Text = FreqOutput1 + 2 * 7000
				LblFreqOut4.Text = FreqOutput1 + 3 * 7000
			End If

		Else
			'Print message not possible jump output band
			MsgBox(GlobalRM.GetString("strMsgChgOutBand"))
		End If
	End Sub
	
	'Configure the DAC/DVBT
	Private Sub BtnConfigDACDVBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnConfigDACDVBT.Click
		' SelectedIndex is -1 when no output frequency has been chosen.
		If (CmbBoxFreqOutCh1.SelectedIndex > -1) Then
			Dim FreqOutputTemp, CommandToBoard As String
			Dim COut1,Temp As Integer
			Dim idx, costellation, coderate, guardinterval, onoff, sr_to_rf_freq As Integer
	
			FreqOutputTemp = CmbBoxFreqOutCh1.SelectedItem.ToString()
			COut1 = CInt(FreqOutputTemp.Substring(6,6))

			' The same 460000 threshold as the frequency list decides the step of 8 or 7 sent with
			' the D command.
			If (COut1 > 460000) Then
				Temp = 8
			Else
				Temp = 7
			End If
			CommandToBoard = ">3 D " & COut1 & " " & Temp & " #" & vbCr
			If (CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull() = True) Then
				MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
			Else
				CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
			End If

			'Costellation
			'3ý parametro: 0 a 3 per astra 4 per dvbC - A 3 per dvbt nolimit- due -- 3 -- due -- 4,16,64
			'4ý parametro: 0 a 3 per astra 4 per dvbC 0 per dvbt "non lo convertire"
			'5ý parametro: 0 a 3 per astra 4 per dvbC 0 per dvbt n lo convertire

			'Setto i valori nella matrice e una volta calcolate le frequenze vado ad inviare i comandi	

			'idx = 0...3
			For idx = 0 To 3 Step 1
				' Each output is offset by idx * Temp * 1000 from the first. Example:
				' output 3 (idx 2) with Temp 8 is COut1 + 16000.
				ArrayDacConfig(idx).OutFreq = COut1 + (idx * Temp * 1000)
			Next

			For idx = 0 To 3 Step 1
				costellation = ArrayDacConfig(idx).Costellation
				coderate = ArrayDacConfig(idx).CodeRate
				guardinterval = ArrayDacConfig(idx).GuardInterval
				onoff = ArrayDacConfig(idx).RFON

				' The board numbers outputs 1 to 4.
				sr_to_rf_freq = idx + 1

				' One M command per output carries on/off, constellation, code rate and guard
				' interval from ArrayDacConfig, in that order.
				CommandToBoard = ">3 M " & sr_to_rf_freq & " " & onoff & " " & costellation & " " & coderate & " " & guardinterval & " #" & vbCr
				If (CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull() = True) Then
					MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
				Else
					CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
				End If
			Next
		Else 
			MsgBox(GlobalRM.GetString("strMsgSelOutFreq"))
		End If
	End Sub

	'Cancel the configuration of the DAC if the use push the config button and none of the
	' hardware inside it
	Private Sub BtnAnnullaDACDVBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAnnullaDACDVBT.Click
		Dim SRFreq As Short
		Dim CommandToBoard As String

		For SRFreq = 1 To 4 Step 1
			' The M command is sent with no parameters for every output 1 to 4.
			CommandToBoard = ">3 M " & SRFreq & " #" & vbCr
			If (CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull() = True) Then
				MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
			Else
				CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
			End If
		Next
	End Sub

	'Info out to DVBT costellation output 1
	Private Sub CmbBoxCostOut1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBoxCostOut1.SelectedIndexChanged
		Select Case CmbBoxCostOut1.SelectedIndex
		Case 0
			ArrayDacConfig(0).Costellation = 4
		Case 1
			ArrayDacConfig(0).Costellation = 16
		Case 2
			ArrayDacConfig(0).Costellation = 64
		' Any other index, including -1 when the selection is cleared, falls back to 64.
		Case Else
			ArrayDacConfig(0).Costellation = 64
			CmbBoxCostOut1.SelectedIndex = 2
		End Select

		' The constellation is stored first because the data rate shown is computed from
		' ArrayDacConfig.
		LblmaxDataRateOut1.Text = "MaxDataRate=" & GetDVBTmaxDataRateOut(0) & "Mbit/s"
	End Sub

	'Info out to DVBT costellation output 2
	Private Sub CmbBoxCostOut2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBoxCostOut2.SelectedIndexChanged
		Select Case CmbBoxCostOut2.SelectedIndex
		Case 0
			ArrayDacConfig(1).Costellation = 4
		Case 1
			ArrayDacConfig(1).Costellation = 16
		Case 2
			ArrayDacConfig(1).Costellation = 64
		Case Else
			ArrayDacConfig(1).Costellation = 64
			CmbBoxCostOut2.SelectedIndex = 2
		End Select

		LblmaxDataRateOut2.Text = "MaxDataRate=" & GetDVBTmaxDataRateOut(1) & "Mbit/s"
	End Sub

	'Info out to DVBT costellation output 3
	Private Sub CmbBoxCostOut3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBoxCostOut3.SelectedIndexChanged
		Select Case CmbBoxCostOut3.SelectedIndex
		Case 0
			ArrayDacConfig(2).Costellation = 4
		Case 1
			ArrayDacConfig(2).Costellation = 16
		Case 2
			ArrayDacConfig(2).Costellation = 64
		Case Else
			ArrayDacConfig(2).Costellation = 64
			CmbBoxCostOut3.SelectedIndex = 2
		End Select

		LblmaxDataRateOut3.Text = "MaxDataRate=" & GetDVBTmaxDataRateOut(2) & "Mbit/s"
	End Sub
End Class
