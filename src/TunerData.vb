''' <summary>
''' Holds the state of up to four board inputs and the board's identity, and fills both by parsing
''' text answers from the board. InizializeBoard reads the Q answer (input count, input type, signal
''' standard, CAM) and the V answer (firmware version, product code, program capacity). Because
''' TunerDataDownloadFromBoard branches on the Signal that the Q answer set, the Q answer must be
''' handled before tuner answers are parsed. SetEmptyTunerData clears an input and raises the search
''' flag, and the first answer that reports Locked or NoLock lowers it again. The getter functions
''' expose the private values.
''' </summary>
Module TunerData
    ''' <summary>
    ''' Set from the single digit after the first "N" in the Q answer. It bounds the loop that
    ''' stamps type and signal onto the inputs, so it has to stay between 0 and 4 to fit InputTuner.
    ''' </summary>
    Public NumberOfInput As Integer                                            ' only for Q boards
    ''' <summary>
    ''' Indexes 0 to 3. Every TunerID passed to the subs below is an index into this array.
    ''' </summary>
    Public InputTuner(3) As Tuner                                              ' define Tuner array with 4 occurency
    ''' <summary>
    ''' Placeholder until a V answer is parsed.
    ''' </summary>
    Private MCUVersionInstalled As String = "MCUFW"                            ' actual firmware version
    Private BoardHardwareCode As String = "TWxxxx"                             ' xxxx = board type                 
    ''' <summary>
    ''' Raised by SetEmptyTunerData and lowered only when an answer contains "Locked" or "NoLock".
    ''' Any other answer leaves it unchanged.
    ''' </summary>
    Private TunerRunningSearch As Boolean = False                              ' tuner search in progress
    ''' <summary>
    ''' Stays 10 until a V answer arrives. A V answer without MaxProgs sets it to 60, and
    ''' GetEEPROMSize reads the size from it.
    ''' </summary>
    Private EEPROM_MaxPrograms As Integer = 10                                 ' EEPROM max number of program

    '*********************************************
    ' Tuner structure                            *
    '*********************************************
    Public Structure Tuner
        ''' <summary>
        ''' HardwareInputType and Signal come only from the Q answer. The remaining fields are
        ''' filled by TunerDataDownloadFromBoard, depending on Signal.
        ''' </summary>
        Dim HardwareInputType As String
        Dim Signal As String
        Dim CAM As Boolean      ' True = is installed
        Dim CAMStatus As Integer
        ''' <summary>
        ''' For DVBS the received value is divided by 1000 and rounded. For DVBT it is stored
        ''' exactly as received.
        ''' </summary>
        Dim Frequency As Integer
        ''' <summary>
        ''' For DVBT this field holds the single bandwidth digit instead of a symbol rate.
        ''' </summary>
        Dim SymbolRate As Integer
        Dim TSLocked As Boolean
        Dim Voltage As Boolean
        Dim Polarity As Boolean
        Dim Tone As Boolean         ' only for S 
        Dim DiseqC As Short
        Dim IMON As Boolean
        Dim VMON As Boolean
        Dim TMON As Boolean
        Dim OTF As Boolean          ' Voltage over current
        Dim OLF As Boolean          ' current < 60mA limit with S board
        Dim PowerLevel As Integer
        ''' <summary>
        ''' For DVBT, a C/N value overwrites SNRLevel when the answer has both, because C/N is
        ''' parsed second.
        ''' </summary>
        Dim CarrierToNoise_SNR As Short
        ''' <summary>
        ''' Only the number before the "*10E-7" (DVBS) or "*10E-9" (DVBT) suffix is stored, so the
        ''' exponent depends on Signal.
        ''' </summary>
        Dim BER As Integer
        Dim Modulation As String
        Dim Manufactor As String
    End Structure
    '------------------------------------------------------
    ' Reset the tuner data before a new search    
    '------------------------------------------------------
    Public Sub SetEmptyTunerData(ByVal TunerID As Integer)

        ' CAM, Tone, Voltage and the monitor flags are deliberately left unchanged; they are
        ' overwritten by the next DVBS answer instead.
        InputTuner(TunerID).BER = 0
        InputTuner(TunerID).Frequency = 0
        InputTuner(TunerID).Polarity = False
        InputTuner(TunerID).SymbolRate = 0
        InputTuner(TunerID).TSLocked = False
        InputTuner(TunerID).DiseqC = 0
        InputTuner(TunerID).PowerLevel = 0
        InputTuner(TunerID).CarrierToNoise_SNR = 0
        ' A CAMStatus of 2 steps down to 1, and any other value becomes 0.
        If InputTuner(TunerID).CAMStatus = 2 Then
            InputTuner(TunerID).CAMStatus = 1
        Else
            InputTuner(TunerID).CAMStatus = 0
        End If
        ' Marks a search in progress until a Locked or NoLock answer clears it.
        TunerRunningSearch = True

    End Sub
    '------------------------------------------------------
    ' Analyse the answer to T? commend spread on board    
    '------------------------------------------------------
    Public Sub TunerDataDownloadFromBoard(ByVal TunerID As Integer, ByVal CommandAnswer As String)
        ' Values are cut out between one key and the next key. Each parse therefore depends on the
        ' keys appearing in the order the code expects; otherwise the computed length goes
        ' negative and Substring throws.
        Dim StringPart, TestString As String
        Dim IndexFirst, IndexLast As Integer
        Dim OutStringLenght As Integer
        ' check the puls locked
        If CommandAnswer.Contains("Locked") Then  'puls locked
            ' "NoLock" does not contain "Locked", so the two tests cannot both match. If neither
            ' word appears, TSLocked keeps its previous value.
            InputTuner(TunerID).TSLocked = True
            TunerRunningSearch = False
        ElseIf CommandAnswer.Contains("NoLock") Then
            InputTuner(TunerID).TSLocked = False
            TunerRunningSearch = False
        End If
        ' Action for board selected   ************************************
        If StrComp(InputTuner(TunerID).Signal, "DVBS") = 0 Then  ' SAT ****

            ' Each flag below is set only by an exact "=ON"/"=HOR"/"=HIGH"/"=1" match. A missing
            ' key therefore reads as False.
            If CommandAnswer.Contains("LNBPower=ON") Then
                InputTuner(TunerID).Voltage = True
            Else
                InputTuner(TunerID).Voltage = False
            End If

            If CommandAnswer.Contains("Polarity=HOR") Then
                InputTuner(TunerID).Polarity = True
            Else
                InputTuner(TunerID).Polarity = False
            End If

            If CommandAnswer.Contains("Tone=HIGH") Then
                InputTuner(TunerID).Tone = True
            Else
                InputTuner(TunerID).Tone = False
            End If

            ' These three tests are independent. If none matches, DiseqC keeps its value; if more
            ' than one matches, DATA wins because it is tested last.
            If CommandAnswer.Contains("DiseqC=DSQOFF") Then
                InputTuner(TunerID).DiseqC = 0
            End If
            If CommandAnswer.Contains("DiseqC=TONE") Then
                InputTuner(TunerID).DiseqC = 1
            End If
            If CommandAnswer.Contains("DiseqC=DATA") Then
                InputTuner(TunerID).DiseqC = 2
            End If

            If CommandAnswer.Contains("OLF=1") Then
                InputTuner(TunerID).OLF = True
            Else
                InputTuner(TunerID).OLF = False
            End If
            If CommandAnswer.Contains("OTF=1") Then
                InputTuner(TunerID).OTF = True
            Else
                InputTuner(TunerID).OTF = False
            End If
            If CommandAnswer.Contains("IMON=1") Then
                InputTuner(TunerID).IMON = True
            Else
                InputTuner(TunerID).IMON = False
            End If
            If CommandAnswer.Contains("VMON=1") Then
                InputTuner(TunerID).VMON = True
            Else
                InputTuner(TunerID).VMON = False
            End If
            If CommandAnswer.Contains("TMON=1") Then
                InputTuner(TunerID).TMON = True
            Else
                InputTuner(TunerID).TMON = False
            End If

            If CommandAnswer.Contains("SymbRate=") Then
                ' The search starts at index 10 and the text ends one character before "IMON=".
                ' Example: "SymbRate=27500000 IMON=1" gives "SymbRate=27500000", which becomes
                ' "27500000" after the 9-character key, then 27500.
                IndexFirst = CommandAnswer.IndexOf("SymbRate=", 10)
                IndexLast = CommandAnswer.IndexOf("IMON=", 0)
                StringPart = CommandAnswer.Substring(IndexFirst, IndexLast - IndexFirst - 1)
                OutStringLenght = StringPart.Length
                TestString = StringPart.Substring(9, OutStringLenght - 9)
                InputTuner(TunerID).SymbolRate = CType(CType(TestString, Double) / 1000, Integer)    ' convert String to Integer in KHz
            End If

            If CommandAnswer.Contains("Freq=") Then
                ' Freq must come before SymbRate. Example: "Freq=11778000 SymbRate=" gives
                ' "11778000", which is divided by 1000 to give 11778.
                IndexFirst = CommandAnswer.IndexOf("Freq=", 6)
                IndexLast = CommandAnswer.IndexOf("SymbRate=", 0)
                StringPart = CommandAnswer.Substring(IndexFirst, IndexLast - IndexFirst - 1)
                OutStringLenght = StringPart.Length
                TestString = StringPart.Substring(5, OutStringLenght - 5)
                InputTuner(TunerID).Frequency = CType(CType(TestString, Double) / 1000, Integer)
            End If

            ' Power, C/N and BER are read only while the transport stream is locked. Otherwise
            ' they keep their previous values, which SetEmptyTunerData zeroes at the start of a
            ' search.
            If InputTuner(TunerID).TSLocked = True Then 'puls locked
                ' get the power level
                If CommandAnswer.Contains("InputPower=") Then
                    ' Example: "InputPower=-45 dBm" gives "InputPower=-45", then "-45" after the
                    ' 11-character key, then -45.
                    IndexFirst = CommandAnswer.IndexOf("InputPower=", 12)
                    IndexLast = CommandAnswer.IndexOf("dBm", 0)
                    StringPart = CommandAnswer.Substring(IndexFirst, IndexLast - IndexFirst - 1)
                    TestString = StringPart.Substring(11, StringPart.Length - 11)
                    InputTuner(TunerID).PowerLevel = CInt(TestString)
                Else : InputTuner(TunerID).PowerLevel = 0
                End If
                ' get Carrier to Noise
                If CommandAnswer.Contains("C/N=") Then
                    ' Exactly two characters follow "C/N=", so "C/N=12.4" yields 12. A
                    ' single-digit value needs a trailing character to fill the two places.
                    IndexFirst = CommandAnswer.IndexOf("C/N=", 0) + 4
                    StringPart = CommandAnswer.Substring(IndexFirst, 2)
                    InputTuner(TunerID).CarrierToNoise_SNR = CShort(StringPart)
                End If
                ' get the BER
                If CommandAnswer.Contains("BER=") Then
                    ' The length has no -1 because the suffix follows directly. Example:
                    ' "BER=15*10E-7" gives "BER=15", then 15.
                    IndexFirst = CommandAnswer.IndexOf("BER=", 5)
                    IndexLast = CommandAnswer.IndexOf("*10E-7", 0)
                    StringPart = CommandAnswer.Substring(IndexFirst, IndexLast - IndexFirst)
                    OutStringLenght = StringPart.Length
                    TestString = StringPart.Substring(4, OutStringLenght - 4)
                    InputTuner(TunerID).BER = CType(TestString, Integer)
                Else : InputTuner(TunerID).BER = 0
                End If
            End If

        End If
        ' This test is separate from the DVBS one, but Signal can match only one of them. Other
        ' values such as "BaseBand" or the default "DVB" update only the lock state.
        If StrComp(InputTuner(TunerID).Signal, "DVBT") = 0 Then
            ' DVBT board **************

            If CommandAnswer.Contains("Voltage=ON") Then
                InputTuner(TunerID).Voltage = True
            Else
                InputTuner(TunerID).Voltage = False
            End If

            If CommandAnswer.Contains("Freq=") Then
                ' Freq must come before Bandwidth. Example: "Freq=474000 Bandwidth=8" gives
                ' 474000, stored without scaling.
                IndexFirst = CommandAnswer.IndexOf("Freq=", 6)
                IndexLast = CommandAnswer.IndexOf("Bandwidth=", 0)
                StringPart = CommandAnswer.Substring(IndexFirst, IndexLast - IndexFirst - 1)
                OutStringLenght = StringPart.Length
                TestString = StringPart.Substring(5, OutStringLenght - 5)
                InputTuner(TunerID).Frequency = CType(TestString, Integer)
            End If
            If CommandAnswer.Contains("Bandwidth=") Then
                ' Only the one character after the key is read. Example: "Bandwidth=8" gives 8.
                IndexFirst = CommandAnswer.IndexOf("Bandwidth=", 0) + 10
                StringPart = CommandAnswer.Substring(IndexFirst, 1)
                InputTuner(TunerID).SymbolRate = CType(StringPart, Integer)
            End If

            If InputTuner(TunerID).TSLocked = True Then
                'puls locked
                ' get the power level 
                If CommandAnswer.Contains("InputPower=") Then
                    IndexFirst = CommandAnswer.IndexOf("InputPower=", 12)
                    IndexLast = CommandAnswer.IndexOf("dBm", 0)
                    StringPart = CommandAnswer.Substring(IndexFirst, IndexLast - IndexFirst - 1)
                    TestString = StringPart.Substring(11, StringPart.Length - 11)
                    InputTuner(TunerID).PowerLevel = CInt(TestString)
                Else : InputTuner(TunerID).PowerLevel = 0
                End If

                If CommandAnswer.Contains("SNRLevel=") Then
                    ' Takes 11 characters from the key, then the two characters after "SNRLevel=".
                    ' Example: "SNRLevel=25dB" gives 25. At least 11 characters must remain after
                    ' the key's position.
                    IndexFirst = CommandAnswer.IndexOf("SNRLevel=", 10)
                    StringPart = CommandAnswer.Substring(IndexFirst, 11)
                    TestString = StringPart.Substring(9, 2)
                    InputTuner(TunerID).CarrierToNoise_SNR = CShort(TestString)
                Else : InputTuner(TunerID).CarrierToNoise_SNR = 0
                End If

                If CommandAnswer.Contains("C/N=") Then
                    ' The two digits are read at offset 5, one character past "C/N=". Example:
                    ' "C/N= 18dB.." gives 18, which replaces any SNRLevel value read above.
                    IndexFirst = CommandAnswer.IndexOf("C/N=", 5)
                    StringPart = CommandAnswer.Substring(IndexFirst, 11)
                    TestString = StringPart.Substring(5, 2)
                    InputTuner(TunerID).CarrierToNoise_SNR = CShort(TestString)
                End If

                ' get the BER
                If CommandAnswer.Contains("BER=") Then
                    IndexFirst = CommandAnswer.IndexOf("BER=", 5)
                    ' Uses the DVBT suffix "*10E-9". Example: "BER=3*10E-9" gives 3.
                    IndexLast = CommandAnswer.IndexOf("*10E-9", 0)
                    StringPart = CommandAnswer.Substring(IndexFirst, IndexLast - IndexFirst)
                    OutStringLenght = StringPart.Length
                    TestString = StringPart.Substring(4, OutStringLenght - 4)
                    InputTuner(TunerID).BER = CInt(TestString)
                Else : InputTuner(TunerID).BER = 0
                End If

            End If
        End If

    End Sub
    '------------------------------------------------------
    ' Return the actual Firmware MCU Version loaded  
    '------------------------------------------------------
    Public Function GetMCUFirmwareVer() As String
        Return MCUVersionInstalled
    End Function
    '------------------------------------------------------
    ' Return the actual board name           
    '------------------------------------------------------
    Public Function GetBoardName() As String
        Return BoardHardwareCode
    End Function
    '------------------------------------------------------
    ' Get Status of Tuner search command               
    '------------------------------------------------------
    Public Function GetTunerSearchState() As Boolean
        Return TunerRunningSearch
    End Function
    '------------------------------------------------------
    ' Get Max number of Program for every tuner            
    '------------------------------------------------------
    Public Function GetMaxProgramxTuner() As Integer
        Return EEPROM_MaxPrograms
    End Function
    '------------------------------------------------------
    ' Get EEPROM size            
    '------------------------------------------------------
    Public Function GetEEPROMSize() As String
        Dim Out As String
        ' Example: the default 10 and the fallback 60 both give "128K", while MaxProgs=100 gives
        ' "256K".
        If EEPROM_MaxPrograms < 70 Then       ' are 128K
            Out = "128K"
        Else
            Out = "256K"                      ' is 256K
        End If
        Return Out
    End Function
    '------------------------------------------------------
    ' Analyse the answer to Q, T and V requests    
    '------------------------------------------------------
    Public Function InizializeBoard(ByVal TypeOfBoard As String) As Integer

        ' Returns 1 only for the wrong-firmware answer and 0 for every other answer. Board data is
        ' stored in the module fields, not returned.
        Dim EndIndex, StartIndex As Integer
        Dim AccString, WorkString, Conv_Level As String
        Dim QueueID As Integer
        Dim ReturnCode As Integer = 0

        ' These defaults remain when the Q answer names no known type or standard. In particular,
        ' Signal "DVB" matches neither branch of TunerDataDownloadFromBoard.
        AccString = "1"
        WorkString = "Tuner"
        Conv_Level = "DVB"

        ' Setup the board type class
        If TypeOfBoard.Contains(">5 Q Wrong Installed firmware") Then
            ' This test must come before the plain ">5 Q" test, because the wrong-firmware answer
            ' also contains ">5 Q". It requests a free message queue ID, adds three message keys
            ' to it, and calls SetInitQueue.
            QueueID = MsgBoxQueueLang.GetFreeMsgBoxIDQueue()
            MsgBoxQueueLang.SetMsgBoxQueue("strMsgWrongInstallFW1", QueueID, True)
            MsgBoxQueueLang.SetMsgBoxQueue("strMsgWrongInstallFW2", QueueID, True)
            MsgBoxQueueLang.SetMsgBoxQueue("strMsgWrongInstallFW3", QueueID, True)
            Call CmdSchedulerOnCOM.SetInitQueue()
            ReturnCode = 1

        Else
            If TypeOfBoard.Contains(">5 Q") Then  ' answer to Q query
                ' The input count is the character right after the first "N" in the answer.
                ' Example: "N2" gives 2 inputs.
                StartIndex = TypeOfBoard.IndexOf("N")
                AccString = TypeOfBoard.Substring(StartIndex + 1, 1)
                NumberOfInput = CType(AccString, Integer)
                ' Tests run in order and the first match wins, so an answer containing both
                ' "Tuner" and "ASI" is recorded as Tuner.
                If TypeOfBoard.Contains("Tuner") Then
                    WorkString = "Tuner"
                ElseIf TypeOfBoard.Contains("ASI") Then
                    WorkString = "ASI"
                ElseIf TypeOfBoard.Contains("ETH") Then
                    WorkString = "Ethernet"
                End If

                If TypeOfBoard.Contains("DVBT") Then
                    Conv_Level = "DVBT"
                ElseIf TypeOfBoard.Contains("DVBS") Then
                    Conv_Level = "DVBS"
                ElseIf TypeOfBoard.Contains("BB") Then
                    Conv_Level = "BaseBand"
                End If

                ' Only inputs 0 and 1 are set, whatever the input count.
                If TypeOfBoard.Contains("CAM") Then
                    InputTuner(0).CAM = True
                    InputTuner(1).CAM = True
                Else
                    InputTuner(0).CAM = False
                    InputTuner(1).CAM = False
                End If

                ' Inputs beyond NumberOfInput keep their earlier type and signal.
                For i As Integer = 0 To (NumberOfInput - 1)
                    InputTuner(i).HardwareInputType = WorkString        '  save type of board installed
                    InputTuner(i).Signal = Conv_Level
                Next

                ' Setup the board type class
            ElseIf TypeOfBoard.Contains(">5 T Set=1 ACK#") Then
                QueueID = MsgBoxQueueLang.GetFreeMsgBoxIDQueue()
                MsgBoxQueueLang.SetMsgBoxQueue("strMsgDateSetOK", QueueID, True)
            ElseIf TypeOfBoard.Contains(">5 T Set=0 ACK#") Then

            ElseIf TypeOfBoard.Contains(">5 V Ver=") Then    ' answer to V query
                ' Example: ">5 V Ver=1.2 Prod=TW1234 MaxProgs=100 ACK#" gives version "1.2",
                ' product "TW1234" and 100 programs. Each value ends one character before the next
                ' key.
                StartIndex = TypeOfBoard.IndexOf("Ver=", 0) + 4
                EndIndex = TypeOfBoard.IndexOf("Prod", 0)
                AccString = TypeOfBoard.Substring(StartIndex, EndIndex - StartIndex - 1)
                MCUVersionInstalled = AccString
                If TypeOfBoard.Contains("MaxProgs=") Then
                    StartIndex = TypeOfBoard.IndexOf("Prod=", 0) + 5
                    EndIndex = TypeOfBoard.IndexOf("MaxProgs", 0)
                    AccString = TypeOfBoard.Substring(StartIndex, EndIndex - StartIndex - 1)
                    BoardHardwareCode = AccString
                    StartIndex = TypeOfBoard.IndexOf("MaxProgs=", 0) + 9
                    EndIndex = TypeOfBoard.IndexOf("ACK#", 0)
                    AccString = TypeOfBoard.Substring(StartIndex, EndIndex - StartIndex - 1)
                    EEPROM_MaxPrograms = CType(AccString, Integer)
                Else
                    ' Older answers without MaxProgs end the product code at "ACK#" and assume 60
                    ' programs.
                    StartIndex = TypeOfBoard.IndexOf("Prod=", 0) + 5
                    EndIndex = TypeOfBoard.IndexOf("ACK#", 0)
                    AccString = TypeOfBoard.Substring(StartIndex, EndIndex - StartIndex - 1)
                    BoardHardwareCode = AccString
                    EEPROM_MaxPrograms = 60
                End If


            Else
                ' Any answer not matched above queues the unknown-answer message.
                QueueID = MsgBoxQueueLang.GetFreeMsgBoxIDQueue()
                MsgBoxQueueLang.SetMsgBoxQueue("strMsgAnswUnknow", QueueID, True)
            End If

        End If
        Return ReturnCode
    End Function

End Module
