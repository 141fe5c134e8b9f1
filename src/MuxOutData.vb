''' <summary>
''' Keeps, for each of four DAC outputs (indices 0 to 3), a packed list of the programs placed in
''' that output's multiplex and the output's DVB-T modulation settings, and decodes board replies
''' that fill those settings. AddProgramToOut appends programs and RemoveProgramFromOutbyName
''' removes them by shifting later entries down, so OutFreePointers stays both the count and the
''' next free slot. The other queries read only the entries below that count.
''' MuxOutDataDownloadFromBoard writes ArrayDacConfig and TemperaturaDAC from M, D, A and H replies.
''' GetDVBTmaxDataRateOut, the band check and the attenuator lookup read those values back.
''' </summary>
Module MuxOutData

    ''' <summary>
    ''' One program placed in an output multiplex. RemovePrgsFromUnlockSource and
    ''' HowManyPrgIntoMuxOut match on Source, and CheckLCNOutUnique and
    ''' IsProgramAlreadyPlaceintoMuxOutWithLCN search LCNProgramNew.
    ''' </summary>
    Public Structure MuxOutRecord
        Public ProgramNumber As Integer
        Public Service_Name As String
        Public Source As Short
        Public LCNProgramNew As Integer
    End Structure

    ''' <summary>
    ''' Per-output modulation settings. SetDVBTparameters and M replies fill RFON, Costellation,
    ''' CodeRate and GuardInterval. ChSpaceBandwidth and OutFreq come from D replies (OutFreq also
    ''' from SetDVBTparameters), and RFAttenuator comes from A replies.
    ''' </summary>
    Public Structure DACOutConfiguration
        Public OutFreq As Integer                    'upon this frequency depends center frequency of first out finale onr and so others 3 outs upon bw interval
        Public ChSpaceBandwidth As Short             ' BW = 8 -> 8 MHz , BW=7 -> 7 MHz, BW=6 -> 6MHz cand be use others for example for S band
        Public RFON As Short                         ' 1 is on of RF on mux unit
        Public Costellation As Short                 'costellation dvbt QPSK=4 , 16QAM=16 , 64QAM=64
        Public CodeRate As Integer                   'code rate , 12 -> 1/2, 23 -> 2/3 , 34 -> 3/4 , 56 -> 5/6 , 78 -> 7/8
        Public GuardInterval As Integer              ' guard interval can be 32,16,8,4
        ''' <summary>
        ''' Holds the DACmV value of the last A reply, which is the same for every output;
        ''' GetRFAttenuatorValue turns it into an index.
        ''' </summary>
        Public RFAttenuator As Integer
    End Structure

    '256 programs in an array bound at each DAC's output to construct standard multiplex

    Const MaxPrgs As Short = 50
    ''' <summary>
    ''' VB array bounds are inclusive, so MaxOutputs 3 gives outputs 0 to 3 and MaxPrgs 50 gives 51
    ''' slots per output, while AddProgramToOut stops at 50 entries.
    ''' </summary>
    Const MaxOutputs As Short = 3
    Public ArrayMuxOutData(MaxOutputs, MaxPrgs) As MuxOutRecord
    ''' <summary>
    ''' For each output, the number of programs held, which is also the index of the next free slot;
    ''' entries below it are kept contiguous.
    ''' </summary>
    Dim OutFreePointers(MaxOutputs) As Integer
    Public ArrayDacConfig(MaxOutputs) As DACOutConfiguration
    ''' <summary>
    ''' Integer part of the AD9789 reading from the last H reply; it stays 0 until one arrives.
    ''' </summary>
    Public TemperaturaDAC As Integer = 0

    ''' <summary>
    ''' Clears slots 0 through the current count inclusive, so the first free slot is blanked as
    ''' well, then resets the count to zero.
    ''' </summary>
    Sub SetEmptyMuxOut(ByVal Output As Integer)
        Dim i As Integer
        'this sub initialize and empty mux output
        For i = 0 To OutFreePointers(Output)
            ArrayMuxOutData(Output, i).ProgramNumber = 0
            ArrayMuxOutData(Output, i).Service_Name = ""
            ArrayMuxOutData(Output, i).Source = 0
            ArrayMuxOutData(Output, i).LCNProgramNew = 0
        Next
        OutFreePointers(Output) = 0
    End Sub
    ''' <summary>
    ''' Stores the given modulation settings for one output. ChSpaceBandwidth and RFAttenuator are
    ''' left untouched, so GetDVBTmaxDataRateOut still depends on a D reply having set the
    ''' bandwidth.
    ''' </summary>
    Sub SetDVBTparameters(ByVal Output As Integer, ByVal Freq As Integer, _
                          ByVal RFOn As Short, ByVal Cost As Short, _
                          ByVal CodeRate As Integer, ByVal GuardInt As Integer)
        ArrayDacConfig(Output).OutFreq = Freq
        ArrayDacConfig(Output).RFON = RFOn
        ArrayDacConfig(Output).Costellation = Cost
        ArrayDacConfig(Output).CodeRate = CodeRate
        ArrayDacConfig(Output).GuardInterval = GuardInt
    End Sub

    ''' <summary>
    ''' Writes into the slot given by the output's count, then increments the count. Duplicate names
    ''' or LCNs are not checked here; CheckPrgIfExist and CheckLCNOutUnique provide those checks.
    ''' When 50 programs are already held, nothing is stored and a localized message is shown.
    ''' </summary>
    Sub AddProgramToOut(ByVal PrgNum As Integer, ByVal ServiceName As String, _
                        ByVal Source As Integer, ByVal Out As Integer, _
                        ByVal LCN As Integer)

        'insert program into array mux out data
        If OutFreePointers(Out) < 50 Then
            ArrayMuxOutData(Out, OutFreePointers(Out)).ProgramNumber = PrgNum
            ArrayMuxOutData(Out, OutFreePointers(Out)).Service_Name = ServiceName
            ArrayMuxOutData(Out, OutFreePointers(Out)).Source = Source
            ArrayMuxOutData(Out, OutFreePointers(Out)).LCNProgramNew = LCN
            OutFreePointers(Out) += 1
        Else
            MsgBox(MainForm.GlobalRM.GetString("strMsgOutMaxPrgs"))
        End If

    End Sub

    ''' <summary>
    ''' Finds the entry whose name matches ignoring case, keeping the last match if the name
    ''' repeats. It shifts each later entry down one slot, blanks the old last slot and decrements
    ''' the count. Example: with count 4 and a match at index 1, entries 2 and 3 move to 1 and 2,
    ''' slot 3 is cleared and the count becomes 3. An unknown name only shows a message, and an
    ''' empty output is left alone.
    ''' </summary>
    Sub RemoveProgramFromOutbyName(ByVal Out As Integer, ByVal ServiceName As String)
        'remove program from array mux out

        Dim i As Integer
        Dim index As Integer = 0
        Dim found As Boolean

        If OutFreePointers(Out) > 0 Then
            For i = 0 To OutFreePointers(Out) - 1
                If StrComp(ArrayMuxOutData(Out, i).Service_Name, ServiceName, CompareMethod.Text) = 0 Then
                    index = i
                    found = True
                End If
            Next

            'shift all 
            If OutFreePointers(Out) > 1 And found = True Then

                For i = index + 1 To OutFreePointers(Out) - 1
                    ArrayMuxOutData(Out, i - 1).ProgramNumber = ArrayMuxOutData(Out, i).ProgramNumber
                    ArrayMuxOutData(Out, i - 1).Service_Name = ArrayMuxOutData(Out, i).Service_Name
                    ArrayMuxOutData(Out, i - 1).Source = ArrayMuxOutData(Out, i).Source
                    ArrayMuxOutData(Out, i - 1).LCNProgramNew = ArrayMuxOutData(Out, i).LCNProgramNew
                Next

            ElseIf OutFreePointers(Out) = 1 And found = True Then
                ArrayMuxOutData(Out, 0).ProgramNumber = 0
                ArrayMuxOutData(Out, 0).Service_Name = ""
                ArrayMuxOutData(Out, 0).Source = 0
                ArrayMuxOutData(Out, 0).LCNProgramNew = 0
            End If

            If found = True Then
                ArrayMuxOutData(Out, OutFreePointers(Out) - 1).ProgramNumber = 0
                ArrayMuxOutData(Out, OutFreePointers(Out) - 1).Service_Name = ""
                ArrayMuxOutData(Out, OutFreePointers(Out) - 1).Source = 0
                ArrayMuxOutData(Out, OutFreePointers(Out) - 1).LCNProgramNew = 0
                OutFreePointers(Out) -= 1
            Else
                MsgBox(MainForm.GlobalRM.GetString("strMsgAbstPrgToRem1") + ServiceName + _
                       MainForm.GlobalRM.GetString("strMsgAbstPrgToRem2"))
            End If

        Else
            'do nothing output data is empty
        End If
    End Sub

    ''' <summary>
    ''' Reads the slot directly, with no check against the output's count.
    ''' </summary>
    Function GetSourceByMuxOutIndex(ByVal Output As Integer, ByVal MuxOutIndex As Integer) As Integer
        Return ArrayMuxOutData(Output, MuxOutIndex).Source
    End Function

    ''' <summary>
    ''' Walks each output from its last entry backwards. A removal shifts only the entries after it,
    ''' which have already been visited, so no entry still to be checked is skipped.
    ''' </summary>
    Sub RemovePrgsFromUnlockSource(ByVal SourceUnlock As Integer)

        'may be scan all out and remove program that has as source the unlocked source
        Dim iout, i As Integer
        For iout = 0 To 3
            For i = OutFreePointers(iout) - 1 To 0 Step -1
                If ArrayMuxOutData(iout, i).Source = SourceUnlock Then
                    'remove program from mux
                    RemoveProgramFromOutbyName(iout, ArrayMuxOutData(iout, i).Service_Name)
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Case-insensitive name search over the used entries of one output; returns true when any
    ''' entry matches.
    ''' </summary>
    Function CheckPrgIfExist(ByVal Output As Integer, ByVal Name As String) As Boolean

        Dim i As Integer
        Dim PrgExist As Boolean = False
        For i = 0 To OutFreePointers(Output) - 1
            If StrComp(ArrayMuxOutData(Output, i).Service_Name, Name, CompareMethod.Text) = 0 Then
                PrgExist = True
            End If
        Next
        Return PrgExist

    End Function

    Function HowManyOutPrgsPresent(ByVal Output As Integer) As Integer
        Return OutFreePointers(Output)
    End Function

    ''' <summary>
    ''' Checks the LCN against the used entries of all four outputs and returns false on any match.
    ''' </summary>
    Function CheckLCNOutUnique(ByVal LCNnew As Integer) As Boolean

        Dim i, j As Integer
        Dim Unique As Boolean = True
        For i = 0 To 3
            For j = 0 To OutFreePointers(i) - 1
                If ArrayMuxOutData(i, j).LCNProgramNew = LCNnew Then
                    Unique = False
                End If
            Next
        Next
        Return Unique
    End Function

    ''' <summary>
    ''' Decodes one board reply. The table letter is the fourth character, and each value is the
    ''' text from after its 'Key=' marker up to one character before the next marker, converted
    ''' implicitly to a number. Example: in '...GuardInterval=8 ACK#' the extracted text is '8'.
    ''' </summary>
    Sub MuxOutDataDownloadFromBoard(ByVal AnswerToProcess As String)

        Dim table As String
        Dim ChFreq, TempIntData As Integer
        Dim RFON, Cost As Short
        Dim CodeRate, GuardInterval As Integer
        Dim ValStrExtract As String
        Dim ChBw, iout As Short
        Dim iStart, iStop, Rf_Atten_dac As Integer

        ' An error reply is not decoded; a message key and the raw reply are queued under one free
        ' message ID.
        If AnswerToProcess.Contains(" Decode Error menu ") Then
            'in case of error 
            Dim ExceptionMsgQueueIndex As Integer
            ExceptionMsgQueueIndex = MsgBoxQueueLang.GetFreeMsgBoxIDQueue
            MsgBoxQueueLang.SetMsgBoxQueue("strMsgErrDecMenu", ExceptionMsgQueueIndex, True)
            MsgBoxQueueLang.SetMsgBoxQueue(AnswerToProcess, ExceptionMsgQueueIndex, False)
        Else
            ' The character at index 3 selects the table; only M, D, A and H change any state, and
            ' any other letter is ignored.
            table = AnswerToProcess.Substring(3, 1)


            ' An M reply updates the modulation fields of one output only.
            If StrComp(table, "M") = 0 Then
                'decoding M table parameters
                iStart = AnswerToProcess.IndexOf("Dest=", 0) + 5
                iStop = AnswerToProcess.IndexOf("RF=", 0)
                ' Dest is a 1-based output number; it is stored into index Dest-1 below.
                ValStrExtract = AnswerToProcess.Substring(iStart, iStop - iStart - 1)
                TempIntData = ValStrExtract
                ' The RF flag is the single character right after 'RF='.
                ValStrExtract = AnswerToProcess.Substring(iStop + 3, 1)
                RFON = ValStrExtract
                iStart = AnswerToProcess.IndexOf("Cost=", 0) + 5
                iStop = AnswerToProcess.IndexOf("CodeRate=", 0)
                ValStrExtract = AnswerToProcess.Substring(iStart, iStop - iStart - 1)
                Cost = ValStrExtract
                iStart = AnswerToProcess.IndexOf("CodeRate=", 0) + 9
                iStop = AnswerToProcess.IndexOf("GuardInterval=", 0)
                ValStrExtract = AnswerToProcess.Substring(iStart, iStop - iStart - 1)
                CodeRate = ValStrExtract
                iStart = AnswerToProcess.IndexOf("GuardInterval=", 0) + 14
                iStop = AnswerToProcess.IndexOf("ACK#", 0)
                ValStrExtract = AnswerToProcess.Substring(iStart, iStop - iStart - 1)
                GuardInterval = ValStrExtract
                ArrayDacConfig(TempIntData - 1).RFON = RFON
                ArrayDacConfig(TempIntData - 1).Costellation = Cost
                ArrayDacConfig(TempIntData - 1).CodeRate = CodeRate
                ArrayDacConfig(TempIntData - 1).GuardInterval = GuardInterval
            End If

            ' A D reply sets the frequency and bandwidth of all four outputs together.
            If StrComp(table, "D") = 0 Then
                'decoding D table parameters
                iStart = AnswerToProcess.IndexOf("ChFreq=", 0) + 7
                iStop = AnswerToProcess.IndexOf("ChBw=", 0)
                ValStrExtract = AnswerToProcess.Substring(iStart, iStop - iStart - 1)
                ChFreq = ValStrExtract

                iStart = AnswerToProcess.IndexOf("ChBw=", 0) + 5
                iStop = AnswerToProcess.IndexOf("ACK#", 0)
                ValStrExtract = AnswerToProcess.Substring(iStart, iStop - iStart - 1)
                ChBw = ValStrExtract

                For iout = 0 To 3
                    ' Outputs sit on adjacent channels: output i gets ChFreq plus i times
                    ' ChBw*1000. With ChFreq 474000 and ChBw 8 the outputs get 474000, 482000,
                    ' 490000 and 498000.
                    ArrayDacConfig(iout).OutFreq = ChFreq + iout * ChBw * 1000
                    ArrayDacConfig(iout).ChSpaceBandwidth = ChBw
                Next
            End If

            If StrComp(table, "A") = 0 Then
                'decoding A table parameters
                iStart = AnswerToProcess.IndexOf("DACmV=", 0) + 6
                iStop = AnswerToProcess.IndexOf("ACK#", 0)
                ValStrExtract = AnswerToProcess.Substring(iStart, iStop - iStart - 1)
                Rf_Atten_dac = ValStrExtract

                For iout = 0 To 3
                    ArrayDacConfig(iout).RFAttenuator = Rf_Atten_dac
                Next
            End If

            If StrComp(table, "H") = 0 Then
                'decoding H table parameters
                iStart = AnswerToProcess.IndexOf("AD9789=", 0) + 7
                iStop = AnswerToProcess.IndexOf("STM32=", 0)
                ValStrExtract = AnswerToProcess.Substring(iStart, iStop - iStart - 1)
                ' The reading is cut at its first '.', so '45.7' stores 45.
                iStart = ValStrExtract.IndexOf(".", 0)
                TemperaturaDAC = CInt(ValStrExtract.Substring(0, iStart))
                'set in global variable 
            End If
        End If
    End Sub

    ''' <summary>
    ''' Estimates the output rate from the code rate, the bits per carrier of the constellation, the
    ''' guard interval and the channel bandwidth. Unknown codes fall back to 1/2, QPSK (2 bits) and
    ''' 1/4. Example: 2/3, 64QAM, GI 8 and BW 8 give 0.81773 × 2/3 × 1/1.125 × 6 × 8 ≈ 23.26, which
    ''' is returned as 23 when the Double becomes the Integer result.
    ''' </summary>
    Function GetDVBTmaxDataRateOut(ByVal Output As Integer) As Integer

        Dim bw As Double
        Dim RCran As Double
        Dim temp As Double
        Dim GI As Double
        Dim Constel As Double
        ' With payload at 188 the factor payload/188 is exactly 1; changing payload scales the
        ' result proportionally.
        Dim payload As Integer = 188

        Select Case ArrayDacConfig(Output).CodeRate
            Case 12
                RCran = 1 / 2
            Case 23
                RCran = 2 / 3
            Case 34
                RCran = 3 / 4
            Case 56
                RCran = 5 / 6
            Case 78
                RCran = 7 / 8
            Case Else
                RCran = 1 / 2
        End Select

        Select Case ArrayDacConfig(Output).Costellation
            Case 4
                Constel = 2
            Case 16
                Constel = 4
            Case 64
                Constel = 6
            Case Else
                Constel = 2
        End Select

        Select Case ArrayDacConfig(Output).GuardInterval
            Case 4
                GI = 1 / 4
            Case 8
                GI = 1 / 8
            Case 16
                GI = 1 / 16
            Case 32
                GI = 1 / 32
            Case Else
                GI = 1 / 4
        End Select

        bw = ArrayDacConfig(Output).ChSpaceBandwidth       'Mhz 
        temp = (0.8177299088649544 * RCran * (1 / (1 + GI)) * Constel) * (payload / 188) * bw

        ' Every factor except the bandwidth has a nonzero fallback, so zero only arises when
        ' ChSpaceBandwidth is 0, for example before any D reply. In that case 1 is returned and a
        ' message is shown.
        If temp = 0 Then
            temp = 1
            MsgBox(MainForm.GlobalRM.GetString("strMsgDRover"))
        End If
        GetDVBTmaxDataRateOut = temp
    End Function

    ''' <summary>
    ''' Looks for the same ProgramNumber in the other three outputs, scanning outputs 0 to 3 in
    ''' order, and returns the LCN of the last match. A result of 0 means no match was found or the
    ''' matched entry's LCN is 0.
    ''' </summary>
    Function IsProgramAlreadyPlaceintoMuxOutWithLCN(ByVal OutId As Integer, ByVal Index As Integer) As Integer
        'if program is already in one of the others 3two mux outs will return its lcn thereby 
        'when we programm the dvbt program under CA board it will send this LCn 
        Dim i, j, prlcn As Integer
        Dim PrgNum As Integer
        Dim LCN As Integer = 0

        'scan into copy array mux out
        PrgNum = ArrayMuxOutData(OutId, Index).ProgramNumber

        For i = 0 To 3
            If i <> OutId Then
                For j = 0 To OutFreePointers(i) - 1
                    If ArrayMuxOutData(i, j).ProgramNumber = PrgNum Then
                        prlcn = ArrayMuxOutData(i, j).LCNProgramNew
                        LCN = prlcn
                    End If
                Next
            End If
        Next

        IsProgramAlreadyPlaceintoMuxOutWithLCN = LCN

    End Function

    ''' <summary>
    ''' Counts entries on all outputs whose stored Source is one less than the argument, so Source 3
    ''' counts entries stored with Source 2.
    ''' </summary>
    Function HowManyPrgIntoMuxOut(ByVal Source As Integer) As Integer
        Dim i, j, ptr As Integer
        Dim t As Integer = 0
        'scan out program array
        For i = 0 To 3
            ptr = OutFreePointers(i)
            For j = 0 To ptr - 1
                If ArrayMuxOutData(i, j).Source = Source - 1 Then
                    t += 1
                End If
            Next
        Next
        Return t

    End Function

    ''' <summary>
    ''' Refuses the new frequency only when three things hold together: it is below 470000, output 0
    ''' is currently above 470000, and at least one output holds more than two programs. In every
    ''' other case it permits.
    ''' </summary>
    Function CheckJumpOutputBandPermitted(ByVal NewFreq As Integer) As Boolean
        'this function return true if program to be entering did not violete the mux out band jump
        Dim i As Integer
        Dim Permit As Boolean = True
        Dim JumpBand As Boolean = False
        'scaner la out 1 
        i = 0
        For i = 0 To 3
            If OutFreePointers(i) > 2 Then
                JumpBand = True
            End If
        Next

        If NewFreq < 470000 And ArrayDacConfig(0).OutFreq > 470000 And JumpBand Then
            Permit = False
        End If
        CheckJumpOutputBandPermitted = Permit

    End Function

    Function GetTemperaturaDAC() As Integer
        Return TemperaturaDAC
    End Function

    ''' <summary>
    ''' Maps output 1's RFAttenuator, which an A reply sets equally on every output, to an index
    ''' from 0 to 15. Each index accepts its listed value and the two just below it, and any other
    ''' value gives 0.
    ''' </summary>
    Function GetRFAttenuatorValue() As Integer
        Dim RfIndx As Integer = 0
        Select Case ArrayDacConfig(1).RFAttenuator
            Case 2999, 2998, 2997
                RfIndx = 0
            Case 1100, 1099, 1098
                RfIndx = 1
            Case 700, 699, 698
                RfIndx = 2
            Case 550, 549, 548
                RfIndx = 3
            Case 480, 479, 478
                RfIndx = 4
            Case 440, 439, 438
                RfIndx = 5
            Case 405, 404, 403
                RfIndx = 6
            Case 375, 374, 373
                RfIndx = 7
            Case 350, 349, 348
                RfIndx = 8
            Case 328, 327, 326
                RfIndx = 9
            Case 310, 309, 308
                RfIndx = 10
            Case 294, 293, 292
                RfIndx = 11
            Case 280, 279, 278
                RfIndx = 12
            Case 268, 267, 266
                RfIndx = 13
            Case 257, 256, 255
                RfIndx = 14
            Case 245, 244, 243
                RfIndx = 15
            Case Else
                RfIndx = 0
        End Select
        Return RfIndx
    End Function

End Module
