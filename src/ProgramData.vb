''' <summary>
''' Keeps a per-input table of program records and their stream types, filled by parsing text
''' answers from a board and read back by query helpers. ProgramDataDownloadFromBoard chooses a
''' branch from the fourth character of each answer. An "S" answer announces how many programs an
''' input carries, "P" and "N" answers fill the record at the index the board sends, and the other
''' letters mostly queue user messages through GetFreeMsgBoxIDQueue and SetMsgBoxQueue.
''' PrgFreePointers counts the "N" records received per input, capped at the announced total, and
''' most lookups scan only that many slots, so the "S" answer has to arrive before the "N" answers.
''' Destination holds one bit per output, which the destination helpers set, clear and test, while
''' HandleCAM_Message parses CAM answers the same way and updates CAMDescrambleValue and the
''' CAMStatus of InputTuner entries.
''' </summary>
Module ProgramData
    ''' <summary>
    ''' Upper bound of the third dimension of the stream tables, so each program has nine slots (0
    ''' to 8); the code here reads and writes only slot 0.
    ''' </summary>
    Private Const MaxPIDxPMT As Short = 8
    ''' <summary>
    ''' Upper bound of the program index, giving 91 slots (0 to 90) per input;
    ''' GetIndexByProgramNumber scans all of them, not just the received ones.
    ''' </summary>
    Private Const MaxPrgs As Short = 90
    ''' <summary>
    ''' Upper bound of the input index, so every per-input array has four entries (0 to 3), matching
    ''' the 0-based inputs 0 to 3 that the "P" and "N" branches accept.
    ''' </summary>
    Private Const MaxInputs As Short = 3
    ''' <summary>
    ''' One program as reported by the board. Destination is a bitmask with bit n set when the
    ''' program goes to output n; Scrambled and CAMDescrambleValue are both decoded from the single
    ''' Scramble= field of a "P" answer; Active is copied from Status= of an "N" answer;
    ''' LCNProgramNew is written only by SetNewLCNOut.
    ''' </summary>
    Structure ProgramRecord
        Dim ProgramNumber As Integer
        Dim PMT_PID As Integer
        Dim Service_Name As String
        Dim Source As Short
        Dim Destination As Short
        Dim TotalEstimateBandwidth As Integer
        Dim LCNProgramOriginal As Integer
        Dim LCNProgramNew As Integer
        Dim Scrambled As Boolean
        Dim CAMDescrambleValue As Integer
        Dim Active As Integer
    End Structure
    'array di Strutture di programmi e bistreams ottenute tramite l'analisi programmata
    Public ArrayProgramsData(MaxInputs, MaxPrgs) As ProgramRecord
    'array di tabelle associate ad ogni programma (MaxInputs=3, MaxPrgs=90)
    Private ESPIDTable(MaxInputs, MaxPrgs, MaxPIDxPMT) As Integer
    ''' <summary>
    ''' Stream type code per program, stored in slot 0 from the StrType= field of a "P" answer and
    ''' translated by GetESType and IsProgramVideoOrRadioESType.
    ''' </summary>
    Public ESStreamType(MaxInputs, MaxPrgs, MaxPIDxPMT) As Integer
    'array che descrive il n° di programmi disponibili sui singoli streams(MaxInputs=3)
    Public ProgramsAvailableOnInputs(MaxInputs) As Integer
    'array che indica quanti programmi sono sullo stesso inputs(MaxInputs=3)
    Private PrgFreePointers(MaxInputs) As Integer
    'stringa contenente la versione del bitstream in versione demo
    Private BistreamVersionInstalled As String = "???"
    'variabile globale che contiene un counter dei programmi
    Private CounterPrg As Integer = 1
    'variabile globale che contiene l'indice dell'ingress senza programmi
    Private gEmptyPATInput As Integer = -1
    ''' <summary>
    ''' Returns the announced count only once the download for the input is complete: -1, set by
    ''' SetEmptyProgramStructure, gives 0, and so does a count that PrgFreePointers has not reached
    ''' yet. Example: 12 announced and 7 "N" answers received gives 0; after the twelfth it gives
    ''' 12.
    ''' </summary>
    Public Function GetProgramAvaliableOnInput(ByVal Input As Integer) As Integer
        If ProgramsAvailableOnInputs(Input) = -1 Then
            Return 0
        ElseIf PrgFreePointers(Input) < ProgramsAvailableOnInputs(Input) Then
            Return 0
        Else
            Return ProgramsAvailableOnInputs(Input)
        End If
    End Function
    'funzione che ritorna il valore dell'array PrgFreePointers(MaxInputs)
    Public Function GetProgramFreePointer(ByVal Input As Integer) As Integer
        ' The value is the number of "N" answers recorded so far for the input, which the search
        ' loops in this module use as their slot bound.
        Return PrgFreePointers(Input)
    End Function
    ''' <summary>
    ''' Resets an input before a new download so that stale records do not survive.
    ''' </summary>
    Public Sub SetEmptyProgramStructure(ByVal Input As Integer)
        Dim I As Integer

        ' -1 makes GetProgramAvaliableOnInput return 0 until a new "S" answer stores a real count.
        ProgramsAvailableOnInputs(Input) = -1
        ' The loop runs to PrgFreePointers inclusive, so it clears one slot beyond the received
        ' records. Source and LCNProgramNew are not reset, and only slot 0 of the stream tables is
        ' zeroed.
        For I = 0 To PrgFreePointers(Input)
            ArrayProgramsData(Input, I).ProgramNumber = 0
            ArrayProgramsData(Input, I).LCNProgramOriginal = 0
            ArrayProgramsData(Input, I).PMT_PID = 0
            ArrayProgramsData(Input, I).Destination = 0
            ArrayProgramsData(Input, I).Scrambled = False
            ArrayProgramsData(Input, I).CAMDescrambleValue = 0
            ArrayProgramsData(Input, I).Service_Name = "n.d."
            ArrayProgramsData(Input, I).TotalEstimateBandwidth = 0
            ESStreamType(Input, I, 0) = 0
            ESPIDTable(Input, I, 0) = 0
            ArrayProgramsData(Input, I).Active = 0
        Next
        ' Starting the pointer again at 0 lets the next series of "N" answers count up from
        ' scratch.
        PrgFreePointers(Input) = 0
        'azzera il contatore dei PrgName
        CounterPrg = 1
    End Sub
    ''' <summary>
    ''' Splits the four low bits of Destination by successive division and returns OutputMux + 1
    ''' when bit OutputMux is set, otherwise 0. Example: Destination 6 gives outputx(3)=0,
    ''' outputx(2)=1, outputx(1)=1 and outputx(0)=0, so OutputMux 2 returns 3 and OutputMux 0
    ''' returns 0. OutputMux must be 0 to 3 to index outputx.
    ''' </summary>
    Public Function GetPrgDestinationMatch(ByVal InputMux As Integer, ByVal indexPrgSelIn As Integer, _
                                    ByVal OutputMux As Integer) As Integer
        Dim outputx(3), provd As Short
        Dim provModulo As Integer

        provd = ArrayProgramsData(InputMux, indexPrgSelIn).Destination
        ' The whole quotient by 8 is taken for bit 3, so for a Destination of 16 or more this
        ' value is above 1 and the equality test below reports no match for output 3.
        outputx(3) = provd \ 8
        provModulo = provd - (8 * outputx(3))
        outputx(2) = provModulo \ 4
        provModulo = provModulo - (4 * outputx(2))
        outputx(1) = provModulo \ 2
        provModulo = provModulo - (2 * outputx(1))
        outputx(0) = provModulo \ 1
        If outputx(OutputMux) = 1 Then
            Return (OutputMux + 1)
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Adds 2^OutputMux to Destination arithmetically, which equals setting that bit only while it
    ''' is clear. Example: Destination 5 (outputs 0 and 2) with OutputMux 1 becomes 7 (outputs 0, 1
    ''' and 2).
    ''' </summary>
    Public Sub SetNewDestinationProgram(ByVal InputMux As Integer, ByVal indexPrgSelIn As Integer, _
                                        ByVal OutputMux As Integer)
        Dim provdest As Short
        Dim outputmask As Short
        provdest = ArrayProgramsData(InputMux, indexPrgSelIn).Destination
        ' The ^ operator yields a Double that is narrowed to Short on assignment, for example
        ' OutputMux 3 gives 8.
        outputmask = 2 ^ OutputMux
        ArrayProgramsData(InputMux, indexPrgSelIn).Destination = provdest + outputmask
    End Sub
    ''' <summary>
    ''' Subtracts 2^OutputMux, the inverse of SetNewDestinationProgram, which equals clearing that
    ''' bit only while it is set. Example: Destination 7 with OutputMux 0 becomes 6.
    ''' </summary>
    Public Sub RemoveDestinationProgram(ByVal InputMux As Integer, ByVal indexPrgSelIn As Integer, _
                                        ByVal OutputMux As Integer)
        Dim provdest As Short
        Dim outputmask As Short
        provdest = ArrayProgramsData(InputMux, indexPrgSelIn).Destination
        outputmask = 2 ^ OutputMux
        ArrayProgramsData(InputMux, indexPrgSelIn).Destination = provdest - outputmask

    End Sub
    ''' <summary>
    ''' Clears output OutputMux on every record whose Service_Name equals ServiceName, ignoring case
    ''' through CompareMethod.Text, over slots 0 to PrgFreePointers inclusive; when several records
    ''' share the name, each of them loses the bit.
    ''' </summary>
    Public Sub RemoveDestinationProgrambyName(ByVal InputMux As Integer, ByVal ServiceName As String, _
                                            ByVal OutputMux As Integer)
        Dim I As Integer
        For I = 0 To PrgFreePointers(InputMux)
            If StrComp(ServiceName, ArrayProgramsData(InputMux, I).Service_Name, CompareMethod.Text) = 0 Then
                RemoveDestinationProgram(InputMux, I, OutputMux)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns Active of the last matching record in slots 0 to PrgFreePointers, or 0 when none
    ''' matches; a cleared slot has ProgramNumber 0, so PrgNum 0 can match one.
    ''' </summary>
    Public Function IsProgramActive(ByVal InputMux As Integer, ByVal PrgNum As Integer) As Integer
        Dim I As Integer
        Dim isActive As Integer = 0
        For I = 0 To PrgFreePointers(InputMux)
            If ArrayProgramsData(InputMux, I).ProgramNumber = PrgNum Then
                isActive = ArrayProgramsData(InputMux, I).Active
            End If
        Next
        Return isActive
    End Function
    'setta un nuovo numero LCN nell'array definito contenente i dati dei programmi
    Public Sub SetNewLCNOut(ByVal InputMux As Integer, ByVal ProgramId As Integer, _
                            ByVal NewLCNValue As Integer)
        Dim I As Integer

        ' Every record carrying ProgramId receives the new LCN, not only the first; an unknown
        ' ProgramId changes nothing.
        For I = 0 To PrgFreePointers(InputMux)
            If ProgramId = ArrayProgramsData(InputMux, I).ProgramNumber Then
                ArrayProgramsData(InputMux, I).LCNProgramNew = NewLCNValue
            End If
        Next
    End Sub
    'ritorna l'indice della tabella dei programmi dato il numero programma
    Private Function GetIndexByProgramNumber(ByVal Input As Integer, ByVal ProgramNumbertoFind As Integer) As Integer
        Dim iv As Integer
        Dim Idx As Integer = 0
        ' iv starts at 0 by default and the loop scans all 91 slots, keeping the last match; when
        ' nothing matches Idx stays 0, so callers then act on slot 0.
        Do While iv <= MaxPrgs
            If ArrayProgramsData(Input, iv).ProgramNumber = ProgramNumbertoFind Then
                Idx = iv
            End If
            iv = iv + 1
        Loop
        Return Idx
    End Function
    'funzione che riempira' le strutture del programma
    Public Sub ProgramDataDownloadFromBoard(ByVal CommandAnswer As String)
        Dim answerOpCode As String
        Dim DestSWAnswer As Integer
        Dim ProgrammandAns As String
        Dim SwitchOffOnAns As Integer
        Dim InputsAns As Integer
        Dim BandwidthAns As Integer
        Dim LCNAns As Integer
        Dim ScramblingAns As Integer
        Dim CAMValueAns As Integer
        Dim ValueIdx As Integer
        Dim EndIdx As Integer
        Dim IdxPrg As Integer
        Dim ProgramId As Integer

        'extract the words from the input
        answerOpCode = CommandAnswer.Substring(3, 1)

        ' Each field below is cut from just after its "Key=" to one character before the position
        ' of the next key, so that separator is dropped: "Prgs=12" followed by one separator and
        ' "ACK#" yields "12". An unrecognised letter falls through every branch and changes
        ' nothing.
        If StrComp(answerOpCode, "S") = 0 Then
            'extract the "sources" value from the input
            ValueIdx = CommandAnswer.IndexOf("Src=", 0) + 4
            ' Src= supplies one character, converted implicitly to Integer and then made 0-based,
            ' so "Src=1" means index 0 and only one-digit inputs are read.
            InputsAns = CommandAnswer.Substring(ValueIdx, 1)
            InputsAns = InputsAns - 1
            'extract the "Programs" value from the input
            ValueIdx = CommandAnswer.IndexOf("Prgs=", 0) + 5
            EndIdx = CommandAnswer.IndexOf("ACK#", 0)
            ' If ACK# or Prgs= is absent, IndexOf returns -1 and the computed length goes
            ' negative, so Substring throws and the exception leaves this sub.
            ProgrammandAns = CommandAnswer.Substring(ValueIdx, EndIdx - ValueIdx - 1)
            ' Inputs above 3 are not stored; they only queue a message.
            If InputsAns <= MaxInputs Then
                'setta il totale dei programmi disponibili a bordo scheda
                ProgramsAvailableOnInputs(InputsAns) = CInt(ProgrammandAns)
                ' A zero count queues a message and records the input in gEmptyPATInput, which
                ' GetEmptyPAT then reports once.
                If ProgramsAvailableOnInputs(InputsAns) = 0 Then
                    IdxPrg = GetFreeMsgBoxIDQueue()
                    SetMsgBoxQueue("strMsgNoPrgPAT", IdxPrg, True)
                    gEmptyPATInput = InputsAns
                End If
                ' A count at or above GetMaxProgramxTuner is still stored above; the three message
                ' parts go under the same queue id.
                If ProgramsAvailableOnInputs(InputsAns) >= GetMaxProgramxTuner() Then
                    IdxPrg = GetFreeMsgBoxIDQueue()
                    SetMsgBoxQueue("strMsgInPrgOverEESize1", IdxPrg, True)
                    SetMsgBoxQueue("strMsgInPrgOverEESize2", IdxPrg, True)
                    SetMsgBoxQueue("strMsgInPrgOverEESize3", IdxPrg, True)
                End If
            Else
                IdxPrg = GetFreeMsgBoxIDQueue()
                SetMsgBoxQueue("strMsgNumInputOver", IdxPrg, True)
            End If


        ElseIf StrComp(answerOpCode, "P") = 0 Then
            ' "P" answers fill the record at the slot given by the board's Idx= value, used
            ' directly as the array index.
            Dim PrgIndex As Integer
            Dim ProgramIdAns As Integer
            'estraggo il numero PrgIdx
            ValueIdx = CommandAnswer.IndexOf("Idx=", 0) + 4
            EndIdx = CommandAnswer.IndexOf("PrgN=", 0)
            ProgrammandAns = CommandAnswer.Substring(ValueIdx, EndIdx - ValueIdx - 1)
            PrgIndex = CInt(ProgrammandAns)
            'estraggo il numero Programma e lo converto in int
            ValueIdx = CommandAnswer.IndexOf("PrgN=", 0) + 5
            EndIdx = CommandAnswer.IndexOf("Src=", 0)
            ProgrammandAns = CommandAnswer.Substring(ValueIdx, EndIdx - ValueIdx - 1)
            ProgramIdAns = CInt(ProgrammandAns)
            'estraggo il numero sorgente in cui si trova il programma
            ValueIdx = CommandAnswer.IndexOf("Src=", 0) + 4
            InputsAns = CommandAnswer.Substring(ValueIdx, 1)
            InputsAns = InputsAns - 1
            ' An input outside 0 to 3 is replaced by index 1 after an error message is queued, so
            ' the record is still written, into input index 1.
            If InputsAns < 0 Or InputsAns > 3 Then
                InputsAns = 1
                'stampa messaggio e richiedi di inserire in codice corretto
                IdxPrg = GetFreeMsgBoxIDQueue()
                SetMsgBoxQueue("strMsgInputIdError", IdxPrg, True)
            End If
            'scrivi dentro l'array il campo Input
            ArrayProgramsData(InputsAns, PrgIndex).Source = InputsAns
            'scrivi dentro l'array il campo "numero programma"
            ArrayProgramsData(InputsAns, PrgIndex).ProgramNumber = ProgramIdAns
            'scrivi dentro l'array il campo "destination"
            ValueIdx = CommandAnswer.IndexOf("Dest=", 0) + 5
            ' Dest= is read as exactly two characters and stored as the destination bitmask, using
            ' BandwidthAns as a scratch Integer; "Dest=05" stores 5, meaning outputs 0 and 2.
            BandwidthAns = CommandAnswer.Substring(ValueIdx, 2)
            ArrayProgramsData(InputsAns, PrgIndex).Destination = BandwidthAns
            'scrivi dentro l'array il campo del tipo di stream associato al programma
            ValueIdx = CommandAnswer.IndexOf("StrType=", 0) + 8
            EndIdx = CommandAnswer.IndexOf("Bw=", 0)
            ProgrammandAns = CommandAnswer.Substring(ValueIdx, EndIdx - ValueIdx - 1)
            Dim ESTypeVal As Integer = CInt(ProgrammandAns)
            ' Only slot 0 of the per-program table is set, which is the slot GetESType and
            ' IsProgramVideoOrRadioESType read.
            ESStreamType(InputsAns, PrgIndex, 0) = ESTypeVal
            'scrivi dentro l'array il campo "Bw"
            ValueIdx = CommandAnswer.IndexOf("Bw=", 0) + 3
            EndIdx = CommandAnswer.IndexOf("LCN=", 0)
            ProgrammandAns = CommandAnswer.Substring(ValueIdx, EndIdx - ValueIdx - 1)
            BandwidthAns = CInt(ProgrammandAns)
            ArrayProgramsData(InputsAns, PrgIndex).TotalEstimateBandwidth = BandwidthAns
            'scrivi dentro l'array il campo LCN
            ValueIdx = CommandAnswer.IndexOf("LCN=", 0) + 4
            EndIdx = CommandAnswer.IndexOf("Scramble=", 0)
            ProgrammandAns = CommandAnswer.Substring(ValueIdx, EndIdx - ValueIdx - 1)
            LCNAns = CInt(ProgrammandAns)
            ' The board's LCN goes to LCNProgramOriginal; LCNProgramNew is left for SetNewLCNOut.
            ArrayProgramsData(InputsAns, PrgIndex).LCNProgramOriginal = LCNAns
            'scrivi dentro l'array il campo "scrambling"
            ValueIdx = CommandAnswer.IndexOf("Scramble=", 0) + 9
            EndIdx = CommandAnswer.IndexOf("ACK#", 0)
            ProgrammandAns = CommandAnswer.Substring(ValueIdx, EndIdx - ValueIdx - 1)
            ScramblingAns = CInt(ProgrammandAns)
            ' Bit 0 of Scramble= alone decides Scrambled.
            If (ScramblingAns And 1) = 1 Then
                'indica che e' scrambled
                ArrayProgramsData(InputsAns, PrgIndex).Scrambled = True
            Else
                'indica che e' libero
                ArrayProgramsData(InputsAns, PrgIndex).Scrambled = False
            End If
            'scrivi dentro l'array il campo "CAM_descramble"
            If ScramblingAns > 15 Then
                'estrae il setting del camdescramble
                CAMValueAns = (ScramblingAns And 30) >> 1
                ' Above 15, bits 1 to 4 become CAMDescrambleValue: Scramble=21 (binary 10101)
                ' gives 21 And 30 = 20, shifted right once = 10, and Scrambled is True from bit 0.
                ' Values up to 15 leave the previous CAMDescrambleValue in place.
                ArrayProgramsData(InputsAns, PrgIndex).CAMDescrambleValue = CAMValueAns
            End If
        ElseIf StrComp(answerOpCode, "N") = 0 Then
            ' "N" answers supply program number, on/off status and service name for slot Idx;
            ' Status= has to come right before ServiceName= because its value ends there.
            Dim PrgIndex As Integer
            Dim ProgramIdAns As Integer
            'estraggo il numero PrgIdx
            ValueIdx = CommandAnswer.IndexOf("Idx=", 0) + 4
            EndIdx = CommandAnswer.IndexOf("PrgN=", 0)
            ProgrammandAns = CommandAnswer.Substring(ValueIdx, EndIdx - ValueIdx - 1)
            PrgIndex = CInt(ProgrammandAns)
            'estraggo il numero Programma e lo converto in int
            ValueIdx = CommandAnswer.IndexOf("PrgN=", 0) + 5
            EndIdx = CommandAnswer.IndexOf("Src=", 0)
            ProgrammandAns = CommandAnswer.Substring(ValueIdx, EndIdx - ValueIdx - 1)
            ProgramIdAns = CInt(ProgrammandAns)
            'estraggo lo stato del programma
            ValueIdx = CommandAnswer.IndexOf("Status=", 0) + 7
            EndIdx = CommandAnswer.IndexOf("ServiceName=", 0)
            ProgrammandAns = CommandAnswer.Substring(ValueIdx, EndIdx - ValueIdx - 1)
            SwitchOffOnAns = CInt(ProgrammandAns)
            'estraggo il numero sorgente in cui si trova il programma
            ValueIdx = CommandAnswer.IndexOf("Src=", 0) + 4
            InputsAns = CommandAnswer.Substring(ValueIdx, 1)
            InputsAns = InputsAns - 1
            If InputsAns < 0 Or InputsAns > 3 Then
                InputsAns = 1
                'stampa messaggio e richiedi di inserire in codice corretto
                IdxPrg = GetFreeMsgBoxIDQueue()
                SetMsgBoxQueue("strMsgInputIdError", IdxPrg, True)
            End If
            'estraggo il nome del servizio
            ValueIdx = CommandAnswer.IndexOf("ServiceName=", 0) + 12
            ' The name ends one character before the first "ACK" anywhere in the answer, searched
            ' without the "#" that the other fields use.
            EndIdx = CommandAnswer.IndexOf("ACK", 0)
            ProgrammandAns = CommandAnswer.Substring(ValueIdx, EndIdx - ValueIdx - 1)
            ' Names shorter than two characters get a generated name from the shared CounterPrg,
            ' for example "Prg1" and then "Prg2", until SetEmptyProgramStructure resets the
            ' counter.
            If ProgrammandAns.Length < 2 Then
                ProgrammandAns = "Prg" & CounterPrg
                CounterPrg += 1
            End If
            'scrivo nome servizio
            ArrayProgramsData(InputsAns, PrgIndex).ProgramNumber = ProgramIdAns
            ArrayProgramsData(InputsAns, PrgIndex).Service_Name = ProgrammandAns
            ArrayProgramsData(InputsAns, PrgIndex).Active = SwitchOffOnAns
            ' Each "N" answer advances PrgFreePointers by one up to the announced count, so the
            ' pointer counts records received rather than following Idx; with no prior "S" answer
            ' the count is 0 or -1 and the pointer does not advance.
            If PrgFreePointers(InputsAns) < (ProgramsAvailableOnInputs(InputsAns)) Then
                PrgFreePointers(InputsAns) = PrgFreePointers(InputsAns) + 1
            End If
        ElseIf StrComp(answerOpCode, "A") = 0 Then
            ' "A" answers carry a bandwidth override for a program found by number through
            ' GetIndexByProgramNumber, which falls back to slot 0 when the number is not present.
            Dim iPrg As Integer
            'extract the "sources" value from the input
            ValueIdx = CommandAnswer.IndexOf("Src=", 0) + 4
            InputsAns = CommandAnswer.Substring(ValueIdx, 1)
            InputsAns = InputsAns - 1
            'estraggo il numero Programma e lo converto in int
            ValueIdx = CommandAnswer.IndexOf("PrgN=", 0) + 5
            EndIdx = CommandAnswer.IndexOf("Dest=", 0)
            ProgrammandAns = CommandAnswer.Substring(ValueIdx, EndIdx - ValueIdx - 1)
            ProgramId = CInt(ProgrammandAns)
            'estraggo la correzione "Overwrite" di banda
            ValueIdx = CommandAnswer.IndexOf("Bw=", 0) + 3
            EndIdx = CommandAnswer.IndexOf("ACK#", 0)
            ProgrammandAns = CommandAnswer.Substring(ValueIdx, EndIdx - ValueIdx - 1)
            BandwidthAns = CInt(ProgrammandAns)
            iPrg = GetIndexByProgramNumber(InputsAns, ProgramId)
            ArrayProgramsData(InputsAns, iPrg).TotalEstimateBandwidth = BandwidthAns
            ValueIdx = CommandAnswer.IndexOf("Dest=", 0) + 5
            DestSWAnswer = CommandAnswer.Substring(ValueIdx, 1)
            ' A Dest digit of 0 queues a multi-part message; the program number is queued as a
            ' literal with False between parts queued with True.
            If DestSWAnswer = 0 Then
                IdxPrg = GetFreeMsgBoxIDQueue()
                SetMsgBoxQueue("strMsgPrgNotAdd1", IdxPrg, True)
                SetMsgBoxQueue(CStr(ProgramId), IdxPrg, False)
                SetMsgBoxQueue("strMsgPrgNotAdd2", IdxPrg, True)
                SetMsgBoxQueue("strMsgPrgNotAdd3", IdxPrg, True)
                SetMsgBoxQueue("strMsgPrgNotAdd4", IdxPrg, True)
            End If
        ElseIf StrComp(answerOpCode, "R") = 0 Then
            ' "R" answers change no record; a Dest digit above 4 only queues an error naming the
            ' program.
            ValueIdx = CommandAnswer.IndexOf("Src=", 0) + 4
            InputsAns = CommandAnswer.Substring(ValueIdx, 1)
            InputsAns = InputsAns - 1
            'estraggo il numero Programma
            ValueIdx = CommandAnswer.IndexOf("PrgN=", 0) + 5
            EndIdx = CommandAnswer.IndexOf("Dest=", 0)
            ProgrammandAns = CommandAnswer.Substring(ValueIdx, EndIdx - ValueIdx - 1)
            ProgramId = CInt(ProgrammandAns)
            'estraggo l'uscita spuria del programma
            ValueIdx = CommandAnswer.IndexOf("Dest=", 0) + 5
            DestSWAnswer = CommandAnswer.Substring(ValueIdx, 1)
            If DestSWAnswer > 4 Then
                IdxPrg = GetFreeMsgBoxIDQueue()
                SetMsgBoxQueue("strMsgErrRem1", IdxPrg, True)
                SetMsgBoxQueue(CStr(ProgramId), IdxPrg, False)
                SetMsgBoxQueue("strMsgErrRem2", IdxPrg, True)
            End If
        ElseIf StrComp(answerOpCode, "C") = 0 Then
            'estraggo la sorgente
            ValueIdx = CommandAnswer.IndexOf("Src=", 0) + 4
            ' "C" answers store nothing; an LCN of 0 queues a message carrying the program number.
            InputsAns = CommandAnswer.Substring(ValueIdx, 1)
            InputsAns = InputsAns - 1
            'estraggo il numero Programma e lo converto in int
            ValueIdx = CommandAnswer.IndexOf("PrgN=", 0) + 5
            EndIdx = CommandAnswer.IndexOf("LCN=", 0)
            ProgrammandAns = CommandAnswer.Substring(ValueIdx, EndIdx - ValueIdx - 1)
            ProgramId = CInt(ProgrammandAns)
            ValueIdx = CommandAnswer.IndexOf("LCN=", 0) + 4
            EndIdx = CommandAnswer.IndexOf("ACK#", 0)
            ProgrammandAns = CommandAnswer.Substring(ValueIdx, EndIdx - ValueIdx - 1)
            LCNAns = CInt(ProgrammandAns)
            If LCNAns = 0 Then
                IdxPrg = GetFreeMsgBoxIDQueue()
                SetMsgBoxQueue("strMsgLCNnoAssigned", IdxPrg, True)
                SetMsgBoxQueue(CStr(ProgramId), IdxPrg, False)
            End If
        ElseIf StrComp(answerOpCode, "W") = 0 Then
            ' State= is read as one character; 0 queues one message key and any other digit
            ' another.
            ValueIdx = CommandAnswer.IndexOf("State=", 0) + 6
            InputsAns = CommandAnswer.Substring(ValueIdx, 1)
            If InputsAns = 0 Then
                IdxPrg = GetFreeMsgBoxIDQueue()
                SetMsgBoxQueue("strMsgBitStrTimeout", IdxPrg, True)
            Else
                IdxPrg = GetFreeMsgBoxIDQueue()
                SetMsgBoxQueue("strMsgBitStrLoad", IdxPrg, True)
            End If
        ElseIf StrComp(answerOpCode, "V") = 0 Then
            'estraggo la versione del bitstream
            ValueIdx = CommandAnswer.IndexOf("Ver=", 0) + 4
            EndIdx = CommandAnswer.IndexOf("ACK#", 0)
            ProgrammandAns = CommandAnswer.Substring(ValueIdx, EndIdx - ValueIdx - 1)
            ' Kept for GetBistreamVer, replacing the initial "???".
            BistreamVersionInstalled = ProgrammandAns
        ElseIf StrComp(answerOpCode, "T") = 0 Then
            'estraggo l'output ttdt
            ValueIdx = CommandAnswer.IndexOf("Src=", 0) + 4
            ' "T" answers change no record; a Dest digit of 0 queues a message.
            InputsAns = CommandAnswer.Substring(ValueIdx, 1)
            InputsAns = InputsAns - 1
            'estraggo la destinazione come result ok/fail
            ValueIdx = CommandAnswer.IndexOf("Dest=", 0) + 5
            DestSWAnswer = CommandAnswer.Substring(ValueIdx, 1)
            If DestSWAnswer = 0 Then
                IdxPrg = GetFreeMsgBoxIDQueue()
                SetMsgBoxQueue("strMsgTOTTDT", IdxPrg, True)
            End If
        ElseIf StrComp(answerOpCode, "I") = 0 Then
            'estraggo il valore inizializzazione flash on bitstream update
            Dim ProgrammandAns2 As String
            ' This flag is taken by position, the character at index 5, not by key; only "1"
            ' selects the first message.
            ProgrammandAns2 = CommandAnswer.Substring(5, 1)
            If StrComp(ProgrammandAns2, "1") = 0 Then
                MsgBox("Inizializzazione FLASH all'aggiornamento. Attivato SPI2")
            Else
                MsgBox("Terminato aggiornamento FLASH")
            End If
        ElseIf StrComp(answerOpCode, "F") = 0 Then
            MsgBox("Cancellata FLASH, ora pronta per upload")

        ElseIf StrComp(answerOpCode, "L") = 0 Then
            ' "L" answers are shown whole in a message box.
            MsgBox(CommandAnswer)

        ElseIf StrComp(answerOpCode, "M") = 0 Then
            'estraggo l'output che subisce l'overflow
            Dim PcksLost As Integer
            ' Dest gives the affected output digit and PckLost the count of lost packets; only a
            ' count above 0 queues the message, which embeds both as literals, for example "(37)!"
            ' for 37.
            ValueIdx = CommandAnswer.IndexOf("Dest=", 0) + 5
            DestSWAnswer = CommandAnswer.Substring(ValueIdx, 1)
            'estraggo i pacchetti persi da questa uscita
            ValueIdx = CommandAnswer.IndexOf("PckLost=", 0) + 8
            EndIdx = CommandAnswer.IndexOf("ACK#", 0)
            PcksLost = CommandAnswer.Substring(ValueIdx, EndIdx - ValueIdx - 1)
            If PcksLost > 0 Then
                IdxPrg = GetFreeMsgBoxIDQueue()
                SetMsgBoxQueue("strMsgOutPcksLost1", IdxPrg, True)
                SetMsgBoxQueue("(" & CStr(PcksLost) & ")!", IdxPrg, False)
                SetMsgBoxQueue("strMsgOutPcksLost2", IdxPrg, True)
                SetMsgBoxQueue(CStr(DestSWAnswer), IdxPrg, False)
            End If
            'braodcast Output fifo overflow for services over Dest (DestSW)
        End If
    End Sub
    'funzione che torna il tipo di stream associato al programma programID nell'input data
    Public Function GetESType(ByVal Input As Integer, ByVal ProgramID As Integer) As String
        Dim ESIndex As Integer = 0
        Dim PrgIndex As Integer
        Dim IdxMsg As Integer
        Dim StreamType As String
        Dim PrgScanEnded As Boolean = False
        StreamType = "no type"
        ' Only slots 0 to PrgFreePointers - 1, the received records, are searched and the last
        ' match wins; with no match the result stays "no type" and a message is queued.
        For PrgIndex = 0 To PrgFreePointers(Input) - 1
            If ArrayProgramsData(Input, PrgIndex).ProgramNumber = ProgramID Then
                ESIndex = PrgIndex
                PrgScanEnded = True
            End If
        Next
        If PrgScanEnded = True Then
            ' Codes 1 and 2 map to VideoMPEG2, 27 to VideoH264, 3 and 4 to Radio\audio and 6 to
            ' Teletext. Every other code, including the 0 of a cleared slot, maps to "private";
            ' the explicit list and Case Else give the same result.
            Select Case ESStreamType(Input, ESIndex, 0)
                Case 1
                    StreamType = "VideoMPEG2"
                Case 2
                    StreamType = "VideoMPEG2"
                Case 27
                    StreamType = "VideoH264"
                Case 3
                    StreamType = "Radio\audio"
                Case 4
                    StreamType = "Radio\audio"
                Case 6
                    StreamType = "Teletext"
                Case 5, 7, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26
                    StreamType = "private"
                Case Else
                    StreamType = "private"
            End Select
        Else
            IdxMsg = GetFreeMsgBoxIDQueue()
            SetMsgBoxQueue("strMsgSIDnotFound", IdxMsg, True)
        End If
        Return StreamType
    End Function
    ''' <summary>
    ''' Handles CAM answers by the same key parsing: "V" reports the CAM state of one program and
    ''' may set its CAMDescrambleValue, "S" stores a slot state, and other letters are ignored.
    ''' </summary>
    Public Sub HandleCAM_Message(ByVal CommandAnswer As String)
        Dim answerOpCode As String
        Dim CAMPrgval As String
        Dim StateAns As Integer
        Dim InputsAns As Integer
        Dim ProgramAns As Integer
        Dim ValueIdx As Integer
        Dim EndIdx As Integer
        Dim IdxMsg As Integer

        'extract the words from the input
        answerOpCode = CommandAnswer.Substring(3, 1)
        'parametrizza il messaggio stato di un particoalre programma
        If StrComp(answerOpCode, "V") = 0 Then
            ValueIdx = CommandAnswer.IndexOf("Src=", 0) + 4
            InputsAns = CommandAnswer.Substring(ValueIdx, 1)
            InputsAns = InputsAns - 1
            ' An index above 2 only queues a message and processing continues; index 3 is still
            ' within the arrays.
            If InputsAns > 2 Then
                'errore, serve solo per i debug
                IdxMsg = GetFreeMsgBoxIDQueue()
                SetMsgBoxQueue("strMsgCAMindexErr", IdxMsg, True)
            End If
            'estrai il numero del programma che ha generato il messaggio
            ValueIdx = CommandAnswer.IndexOf("PrgN=", 0) + 5
            EndIdx = CommandAnswer.IndexOf("ACK#", 0)
            ' PrgN= runs to one character before ACK#, while CAMState= ends one character before
            ' PrgN=, so CAMState has to precede PrgN in the answer.
            CAMPrgval = CommandAnswer.Substring(ValueIdx, EndIdx - ValueIdx - 1)
            ProgramAns = CInt(CAMPrgval)
            'estrai il codice di attivita' CAM su questo programma
            ValueIdx = CommandAnswer.IndexOf("CAMState=", 0) + 9
            EndIdx = CommandAnswer.IndexOf("PrgN=", 0)
            CAMPrgval = CommandAnswer.Substring(ValueIdx, EndIdx - ValueIdx - 1)
            StateAns = CInt(CAMPrgval)

            ' Every state queues "strMsgPrgtoCAM1" and the program number. State 0 then adds
            ' "strMsgPrgtoCAM2", while states 1 to 3 add a literal scrambling-bit text, 4 a
            ' literal SPI text, 5 to 7 their own keys and any other value "strMsgPrgtoCAM7", each
            ' after "strMsgPrgtoCAM3".
            Select Case StateAns
                Case 0
                    'il programma non e' mandato al cam perche' e' cleare e non ha subito mai scrambling
                    IdxMsg = GetFreeMsgBoxIDQueue()
                    SetMsgBoxQueue("strMsgPrgtoCAM1", IdxMsg, True)
                    SetMsgBoxQueue(CStr(ProgramAns), IdxMsg, False)
                    SetMsgBoxQueue("strMsgPrgtoCAM2", IdxMsg, True)
                Case 1
                    IdxMsg = GetFreeMsgBoxIDQueue()
                    SetMsgBoxQueue("strMsgPrgtoCAM1", IdxMsg, True)
                    SetMsgBoxQueue(CStr(ProgramAns), IdxMsg, False)
                    SetMsgBoxQueue("strMsgPrgtoCAM3", IdxMsg, True)
                    SetMsgBoxQueue("ScramblingBit=0x1", IdxMsg, False)
                Case 2
                    IdxMsg = GetFreeMsgBoxIDQueue()
                    SetMsgBoxQueue("strMsgPrgtoCAM1", IdxMsg, True)
                    SetMsgBoxQueue(CStr(ProgramAns), IdxMsg, False)
                    SetMsgBoxQueue("strMsgPrgtoCAM3", IdxMsg, True)
                    SetMsgBoxQueue("ScramblingBit=0x2", IdxMsg, False)
                Case 3
                    IdxMsg = GetFreeMsgBoxIDQueue()
                    SetMsgBoxQueue("strMsgPrgtoCAM1", IdxMsg, True)
                    SetMsgBoxQueue(CStr(ProgramAns), IdxMsg, False)
                    SetMsgBoxQueue("strMsgPrgtoCAM3", IdxMsg, True)
                    SetMsgBoxQueue("ScramblingBit=0x3", IdxMsg, False)
                Case 4
                    IdxMsg = GetFreeMsgBoxIDQueue()
                    SetMsgBoxQueue("strMsgPrgtoCAM1", IdxMsg, True)
                    SetMsgBoxQueue(CStr(ProgramAns), IdxMsg, False)
                    SetMsgBoxQueue("strMsgPrgtoCAM3", IdxMsg, True)
                    SetMsgBoxQueue("Scrambling bit error on SPI", IdxMsg, False)
                Case 5
                    IdxMsg = GetFreeMsgBoxIDQueue()
                    SetMsgBoxQueue("strMsgPrgtoCAM1", IdxMsg, True)
                    SetMsgBoxQueue(CStr(ProgramAns), IdxMsg, False)
                    SetMsgBoxQueue("strMsgPrgtoCAM3", IdxMsg, True)
                    SetMsgBoxQueue("strMsgPrgtoCAM4", IdxMsg, True)
                Case 6
                    IdxMsg = GetFreeMsgBoxIDQueue()
                    SetMsgBoxQueue("strMsgPrgtoCAM1", IdxMsg, True)
                    SetMsgBoxQueue(CStr(ProgramAns), IdxMsg, False)
                    SetMsgBoxQueue("strMsgPrgtoCAM3", IdxMsg, True)
                    SetMsgBoxQueue("strMsgPrgtoCAM5", IdxMsg, True)
                Case 7
                    IdxMsg = GetFreeMsgBoxIDQueue()
                    SetMsgBoxQueue("strMsgPrgtoCAM1", IdxMsg, True)
                    SetMsgBoxQueue(CStr(ProgramAns), IdxMsg, False)
                    SetMsgBoxQueue("strMsgPrgtoCAM3", IdxMsg, True)
                    SetMsgBoxQueue("strMsgPrgtoCAM6", IdxMsg, True)
                Case Else
                    IdxMsg = GetFreeMsgBoxIDQueue()
                    SetMsgBoxQueue("strMsgPrgtoCAM1", IdxMsg, True)
                    SetMsgBoxQueue(CStr(ProgramAns), IdxMsg, False)
                    SetMsgBoxQueue("strMsgPrgtoCAM3", IdxMsg, True)
                    SetMsgBoxQueue("strMsgPrgtoCAM7", IdxMsg, True)

            End Select
            Dim Idxd As Integer
            ' Found through GetIndexByProgramNumber, so an unknown program number acts on slot 0.
            Idxd = GetIndexByProgramNumber(InputsAns, ProgramAns)
            'se c'era un errore di mancata descambiatura iniziale e' segnalato sul programma la mancata esecuzione
            If (ArrayProgramsData(InputsAns, Idxd).CAMDescrambleValue = 0) And (StateAns = 0) Then
                ' With state 0 and no CAM value yet, the program gets CAMDescrambleValue 1 and an
                ' extra message; a program that already has a nonzero value keeps it.
                ArrayProgramsData(InputsAns, Idxd).CAMDescrambleValue = 1
                IdxMsg = GetFreeMsgBoxIDQueue()
                SetMsgBoxQueue("strMsgCAmPriorMissing", IdxMsg, True)
                SetMsgBoxQueue(CStr(ProgramAns), IdxMsg, False)

            End If

            'NOTA: il value =0 identifica il programma che era tagliato fuori dal broadcast: quindi quando il programma
            'e' di scrambling(StateAns=0) l'ultimo SetUp tra gli n programmi registrati e' quello rimasto non spento, 
            'rilevato dell'interfaccia utente
        ElseIf StrComp(answerOpCode, "S") = 0 Then
            ' "S" answers read SlotID as one digit and make it 0-based; an index above 2 only
            ' shows a message box and does not stop processing.
            ValueIdx = CommandAnswer.IndexOf("SlotID=", 0) + 7
            InputsAns = CommandAnswer.Substring(ValueIdx, 1)
            InputsAns = InputsAns - 1
            If InputsAns > 2 Then
                'Messaggio informativo errore, serve solo per il debug
                MsgBox("[ProgramData.vb]: CAM index wrong!")
            End If
            'estrai lo stato sullo slot scheda che identifica un input specifico
            ValueIdx = CommandAnswer.IndexOf("SlotState=", 0) + 10
            EndIdx = CommandAnswer.IndexOf("ACK#", 0)
            CAMPrgval = CommandAnswer.Substring(ValueIdx, EndIdx - ValueIdx - 1)
            StateAns = CInt(CAMPrgval)
            ' States 0 to 2 are stored in the CAMStatus of the InputTuner entry for that slot; 3
            ' and above are shown in a message box and not stored.
            If StateAns < 3 Then
                InputTuner(InputsAns).CAMStatus = StateAns
            Else
                MsgBox("[ProgramData.vb]: Stato modulo cam " & InputsAns & " sconosciuto" & "(" & StateAns & ")")
            End If

        End If

    End Sub
    'imposta manualmente la priorita' di CAM cambiando la variabile del programma
    Public Sub SetCAMPriority(ByVal Input As Integer, ByVal PrgIdx As Integer, ByVal Priority As Integer)
        ' Writes by slot index rather than by program number, with no range check on Input or
        ' PrgIdx.
        ArrayProgramsData(Input, PrgIdx).CAMDescrambleValue = Priority
    End Sub
    'resetta la priorita' CAM rimettendo a 0 i programmi che hanno la priorita' indicata (CurrentPriority)
    Public Sub ResetCAMPriority(ByVal Input As Integer, ByVal CurrentPriority As Integer)
        Dim Idx As Integer

        ' Scans received slots 0 to PrgFreePointers - 1 and clears every program holding
        ' CurrentPriority: values 2, 1, 2 with CurrentPriority 2 become 0, 1, 0.
        For Idx = 0 To PrgFreePointers(Input) - 1
            If ArrayProgramsData(Input, Idx).CAMDescrambleValue = CurrentPriority Then
                ArrayProgramsData(Input, Idx).CAMDescrambleValue = 0
            End If
        Next
    End Sub
    'funzione che ritorna il tipo di stream associato al programma programID sull'input ed e' o video mpeg2(0x1 or 2) 
    'h.264(0x1Bh) o audio/radio(0x4 o 0x3) o altro. ritorna il codice del tipo (1, 2, 27, 3, 4) or altro=0
    Public Function IsProgramVideoOrRadioESType(ByVal Input As Integer, ByVal ProgramID As Integer) As Integer
        Dim ESIndex As Integer
        Dim PrgIndex As Integer
        Dim IdxMsg As Integer
        Dim StreamType As Integer = 0
        Dim PrgScanEnded As Boolean = False

        ' Same last-match search as GetESType. A found program returns its code only for 1, 2, 27,
        ' 3 or 4 and 0 otherwise, so 0 comes back both for other types and, with a queued message,
        ' for an unknown program.
        For PrgIndex = 0 To PrgFreePointers(Input) - 1
            If ArrayProgramsData(Input, PrgIndex).ProgramNumber = ProgramID Then
                ESIndex = PrgIndex
                PrgScanEnded = True
            End If
        Next
        If PrgScanEnded = True Then
            Select Case ESStreamType(Input, ESIndex, 0)
                Case 1
                    StreamType = 1
                Case 2
                    StreamType = 2
                Case 27
                    StreamType = 27
                Case 3
                    StreamType = 3
                Case 4
                    StreamType = 4
                Case 6
                    StreamType = 0
                Case 5, 7, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26
                    StreamType = 0
                Case Else
                    StreamType = 0
            End Select
        Else
            IdxMsg = GetFreeMsgBoxIDQueue()
            SetMsgBoxQueue("strMsgServiceNotFound", IdxMsg, True)
        End If
        Return StreamType
    End Function
    Public Function GetBistreamVer() As String
        ' Returns "???" until a "V" answer has been parsed.
        Return BistreamVersionInstalled
    End Function
    ''' <summary>
    ''' Returns the input that the last "S" answer reported with zero programs, or -1 for none, and
    ''' clears it, so each report is returned once and a second call gives -1.
    ''' </summary>
    Public Function GetEmptyPAT() As Integer
        Dim SingleInput As Integer = gEmptyPATInput
        If gEmptyPATInput > -1 Then
            gEmptyPATInput = -1
        End If
        Return SingleInput
    End Function
End Module
