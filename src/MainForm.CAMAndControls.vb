Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'ESCLUSIVE PER IL COM

#Region "CAM_Setting"
    ''' <summary>
    ''' Assigns decoding module 8 to the program selected on input 0 (board input 1). Checking the
    ''' box queues the board command, stores the priority and tags the list row. Unchecking clears
    ''' the priority. If the input has no programs or no row is selected, nothing happens and the
    ''' box stays checked.
    ''' </summary>
    Private Sub ChkBoxCAM18_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBoxCAM18.CheckedChanged
        Dim i As Integer
        Dim NumOfSize As Integer

        If ChkBoxCAM18.Checked = True Then
            'controllo se ci sono programmi di audio+video o radio selezionati sull'ingresso
            Dim ProgramsMax As Integer = ProgramData.GetProgramAvaliableOnInput(0)
            If ProgramsMax > 0 Then
                Dim IDprogramSelected As Integer = -1
                'cerco l'indice del programma selezionato
                For i = 0 To ProgramsMax - 1
                    ' GetSelected throws ArgumentOutOfRangeException if the list holds fewer than
                    ' ProgramsMax rows. The list must therefore hold a row for every program
                    ' available on input 0.
                    If ListBoxPrgsInput1.GetSelected(i) Then
                        IDprogramSelected = i
                    End If
                Next
                'mando il comando per settare il CAM per il programma selezionato
                If IDprogramSelected > -1 Then
                    ' This is only a warning. When the selected row lies before the row recorded
                    ' as this input's first program, the message is shown and the command is still
                    ' built and queued. A record of -1 never raises it, because the selected row
                    ' is at least 0.
                    If CI_ID_PrimoPrgElenco(0) > IDprogramSelected Then
                        MsgBox(GlobalRM.GetString("strMsgCAMsort1") & Chr(13) & GlobalRM.GetString("strMsgCAMsort2"))
                    End If

                    ' From here on the index comes from SelectedIndex, which is the lowest
                    ' selected row. The loop above kept the highest selected row among the first
                    ' ProgramsMax rows. The two agree when exactly one row is selected. The loop
                    ' result only decides whether anything is selected and feeds the order
                    ' warning.
                    IDprogramSelected = ListBoxPrgsInput1.SelectedIndex()
                    ' For each input, list rows and ArrayProgramsData rows share one order. Row i
                    ' of the list must describe ArrayProgramsData(0, i), or the wrong program
                    ' number is sent.
                    Dim CurrProgID As Integer = ProgramData.ArrayProgramsData(0, IDprogramSelected).ProgramNumber

                    ' This check takes the program number, not the list index. A result of 0 or
                    ' less means the program is neither video nor radio; then nothing is stored,
                    ' queued or relabelled, and the box stays checked.
                    If ProgramData.IsProgramVideoOrRadioESType(0, CurrProgID) > 0 Then
                        'preparazione comando da inviare su COM
                        CommandToBoard = ">6 V 1 " & _
                            CStr(CurrProgID) & " 4 8 #" & Chr(13)

                        'invio comando su COM
                        If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then

                            ' Board inputs are numbered from 1, so tuner index 0 sends "V 1". The
                            ' last digit of the command, the priority stored here and the "CAM=8"
                            ' label carry the same value. With program number 305 the queued text
                            ' is ">6 V 1 305 4 8 #" followed by a carriage return. The priority is
                            ' stored only when the queue has room, so stored state, queued command
                            ' and list label change together or not at all.
                            ProgramData.SetCAMPriority(0, IDprogramSelected, 8)
                            CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)

                            'preparazione [nome programma] + parametro + paramVal da inserire nella lista programmi
                            Dim NewLine As String
                            ' After the name is inserted, CompLine is never shorter than 30
                            ' characters, so the Insert at 30 below always stays in range.
                            ' Example: a 10-character name gives 40 characters, which are cut to
                            ' 35. The tag then follows the name and 20 dots, with 5 dots after it.
                            ' A name of 30 or more characters is cut to 35 and split by the tag
                            ' after its 30th character. Insert throws ArgumentNullException if
                            ' Service_Name is Nothing.
                            Dim CompLine As String = ".............................."

                            '-metto il nome del programma nel nuovo valore della linea
                            CompLine = CompLine.Insert(0, ProgramData.ArrayProgramsData(0, IDprogramSelected).Service_Name)

                            '-controllo che il nome del programma non debordi, eventualmente lo tronco
                            NumOfSize = CompLine.Length
                            If NumOfSize > 35 Then
                                CompLine = CompLine.Substring(0, 35)
                            End If

                            '-aggiungo il parametro e il suo valore
                            NewLine = CompLine.Insert(30, " " & "CAM=8")

                            'immissione riga modificata all'indice del programma selezionato stando attento che i check siano compilati
                            ListBoxPrgsInput1.Items.Item(IDprogramSelected) = NewLine
                        Else
                            ' With the queue full, nothing is stored or sent and the box stays
                            ' checked.
                            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                        End If
                    Else
                        MsgBox(GlobalRM.GetString("strMsgNoVidAud"))
                    End If
                End If
            End If
        Else
            ' Unchecking only clears the stored priority 8 on input 0. No command goes to the
            ' board, and the list row keeps its "CAM=8" tag.
            ProgramData.ResetCAMPriority(0, 8)
            MostrMsgCAM_deflag(0)
        End If
    End Sub
    ''' <summary>
    ''' Module 9 on input 0, with the same steps and rules as box 18. The last command digit, the
    ''' stored priority and the "CAM=9" tag must stay equal.
    ''' </summary>
    Private Sub ChkBoxCAM19_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBoxCAM19.CheckedChanged
        Dim i As Integer
        Dim NumOfSize As Integer

        If ChkBoxCAM19.Checked = True Then
            'controllo se ci sono programmi di audio+video o radio selezionati sull'ingresso
            Dim ProgramsMax As Integer = ProgramData.GetProgramAvaliableOnInput(0)
            If ProgramsMax > 0 Then
                Dim IDprogramSelected As Integer = -1
                'cerco l'indice del programma selezionato
                For i = 0 To ProgramsMax - 1
                    If ListBoxPrgsInput1.GetSelected(i) Then
                        IDprogramSelected = i
                    End If
                Next
                'mando il comando per settare il CAM per il programma selezionato
                If IDprogramSelected > -1 Then
                    If CI_ID_PrimoPrgElenco(0) > IDprogramSelected Then
                        MsgBox(GlobalRM.GetString("strMsgCAMsort1") & Chr(13) & GlobalRM.GetString("strMsgCAMsort2"))
                    End If

                    IDprogramSelected = ListBoxPrgsInput1.SelectedIndex()
                    Dim CurrProgID As Integer = ProgramData.ArrayProgramsData(0, IDprogramSelected).ProgramNumber

                    If ProgramData.IsProgramVideoOrRadioESType(0, CurrProgID) > 0 Then
                        'preparazione comando da inviare su COM
                        CommandToBoard = ">6 V 1 " & _
                            CStr(CurrProgID) & " 4 9 #" & Chr(13)

                        'invio comando su COM
                        If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then

                            ProgramData.SetCAMPriority(0, IDprogramSelected, 9)
                            CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)

                            'preparazione [nome programma] + parametro + paramVal da inserire nella lista programmi
                            Dim NewLine As String
                            Dim CompLine As String = ".............................."

                            '-metto il nome del programma nel nuovo valore della linea
                            CompLine = CompLine.Insert(0, ProgramData.ArrayProgramsData(0, IDprogramSelected).Service_Name)

                            '-controllo che il nome del programma non debordi, eventualmente lo tronco
                            NumOfSize = CompLine.Length
                            If NumOfSize > 35 Then
                                CompLine = CompLine.Substring(0, 35)
                            End If

                            '-aggiungo il parametro e il suo valore
                            NewLine = CompLine.Insert(30, " " & "CAM=9")

                            'immissione riga modificata all'indice del programma selezionato stando attento che i check siano compilati
                            ListBoxPrgsInput1.Items.Item(IDprogramSelected) = NewLine
                        Else
                            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                        End If
                    Else
                        MsgBox(GlobalRM.GetString("strMsgNoVidAud"))
                    End If
                End If
            End If
        Else
            ProgramData.ResetCAMPriority(0, 9)
            MostrMsgCAM_deflag(0)
        End If
    End Sub

    ''' <summary>
    ''' Assigns decoding module 1 to the program selected on input 1 (board input 2). This box also
    ''' records the input's first program. Its command ends in "1 1", where boxes 22 to 29 send "4"
    ''' followed by the module number.
    ''' </summary>
    Private Sub ChkBoxCAM21_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBoxCAM21.CheckedChanged
        Dim i As Integer
        Dim NumOfSize As Integer

        If ChkBoxCAM21.Checked = True Then
            'controllo se ci sono programmi di audio+video o radio selezionati sull'ingresso
            Dim ProgramsMax As Integer = ProgramData.GetProgramAvaliableOnInput(1)
            If ProgramsMax > 0 Then
                Dim IDprogramSelected As Integer = -1
                'cerco l'indice del programma selezionato
                For i = 0 To ProgramsMax - 1
                    If ListBoxPrgsInput2.GetSelected(i) Then
                        IDprogramSelected = i
                    End If
                Next
                'mando il comando per settare il CAM per il programma selezionato
                If IDprogramSelected > -1 Then
                    'setto il primo programma di elenco inserito
                    CI_ID_PrimoPrgElenco(1) = IDprogramSelected

                    ' The line above stores the loop result, the highest selected row, as the
                    ' first program of input 1. It does this before the video/radio check and the
                    ' queue check, so the row stays recorded even when no command is queued. Boxes
                    ' 22 to 29 compare their selection against this record, and this handler shows
                    ' no order warning of its own.
                    IDprogramSelected = ListBoxPrgsInput2.SelectedIndex()
                    Dim CurrProgID As Integer = ProgramData.ArrayProgramsData(1, IDprogramSelected).ProgramNumber

                    If ProgramData.IsProgramVideoOrRadioESType(1, CurrProgID) > 0 Then
                        'preparazione comando da inviare su COM
                        CommandToBoard = ">6 V 2 " & _
                            CStr(CurrProgID) & " 1 1 #" & Chr(13)

                        'invio comando su COM
                        If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then

                            ProgramData.SetCAMPriority(1, IDprogramSelected, 1)
                            CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)

                            'preparazione [nome programma] + parametro + paramVal da inserire nella lista programmi
                            Dim NewLine As String
                            Dim CompLine As String = ".............................."

                            '-metto il nome del programma nel nuovo valore della linea
                            CompLine = CompLine.Insert(0, ProgramData.ArrayProgramsData(1, IDprogramSelected).Service_Name)

                            '-controllo che il nome del programma non debordi, eventualmente lo tronco
                            NumOfSize = CompLine.Length
                            If NumOfSize > 35 Then
                                CompLine = CompLine.Substring(0, 35)
                            End If

                            '-aggiungo il parametro e il suo valore
                            NewLine = CompLine.Insert(30, " " & "CAM=1")

                            'immissione riga modificata all'indice del programma selezionato stando attento che i check siano compilati
                            ListBoxPrgsInput2.Items.Item(IDprogramSelected) = NewLine

                            ' Boxes 22 to 29 are made visible here, and only after module 1's
                            ' command has been queued.
                            ChkBoxCAM22.Visible = True
                            ChkBoxCAM23.Visible = True
                            ChkBoxCAM24.Visible = True
                            ChkBoxCAM25.Visible = True
                            ChkBoxCAM26.Visible = True
                            ChkBoxCAM27.Visible = True
                            ChkBoxCAM28.Visible = True
                            ChkBoxCAM29.Visible = True
                        Else
                            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                        End If
                    Else
                        MsgBox(GlobalRM.GetString("strMsgNoVidAud"))
                    End If
                End If
            End If
        Else
            ProgramData.ResetCAMPriority(1, 1)
            MostrMsgCAM_deflag(1)
        End If
    End Sub
    ''' <summary>
    ''' Module 2 on input 1, with the same steps and rules as box 18. The command is "&gt;6 V 2 "
    ''' plus the program number and " 4 2 #".
    ''' </summary>
    Private Sub ChkBoxCAM22_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBoxCAM22.CheckedChanged
        Dim i As Integer
        Dim NumOfSize As Integer

        If ChkBoxCAM22.Checked = True Then
            'controllo se ci sono programmi di audio+video o radio selezionati sull'ingresso
            Dim ProgramsMax As Integer = ProgramData.GetProgramAvaliableOnInput(1)
            If ProgramsMax > 0 Then
                Dim IDprogramSelected As Integer = -1
                'cerco l'indice del programma selezionato
                For i = 0 To ProgramsMax - 1
                    If ListBoxPrgsInput2.GetSelected(i) Then
                        IDprogramSelected = i
                    End If
                Next
                'mando il comando per settare il CAM per il programma selezionato
                If IDprogramSelected > -1 Then
                    ' Compares against the row that box 21 recorded for input 1. The command is
                    ' still queued after the warning.
                    If CI_ID_PrimoPrgElenco(1) > IDprogramSelected Then
                        MsgBox(GlobalRM.GetString("strMsgCAMsort1") & Chr(13) & GlobalRM.GetString("strMsgCAMsort2"))
                    End If

                    IDprogramSelected = ListBoxPrgsInput2.SelectedIndex()
                    Dim CurrProgID As Integer = ProgramData.ArrayProgramsData(1, IDprogramSelected).ProgramNumber

                    If ProgramData.IsProgramVideoOrRadioESType(1, CurrProgID) > 0 Then
                        'preparazione comando da inviare su COM
                        CommandToBoard = ">6 V 2 " & _
                            CStr(CurrProgID) & " 4 2 #" & Chr(13)

                        'invio comando su COM
                        If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then

                            ProgramData.SetCAMPriority(1, IDprogramSelected, 2)
                            CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)

                            'preparazione [nome programma] + parametro + paramVal da inserire nella lista programmi
                            Dim NewLine As String
                            Dim CompLine As String = ".............................."

                            '-metto il nome del programma nel nuovo valore della linea
                            CompLine = CompLine.Insert(0, ProgramData.ArrayProgramsData(1, IDprogramSelected).Service_Name)

                            '-controllo che il nome del programma non debordi, eventualmente lo tronco
                            NumOfSize = CompLine.Length
                            If NumOfSize > 35 Then
                                CompLine = CompLine.Substring(0, 35)
                            End If

                            '-aggiungo il parametro e il suo valore
                            NewLine = CompLine.Insert(30, " " & "CAM=2")

                            'immissione riga modificata all'indice del programma selezionato stando attento che i check siano compilati
                            ListBoxPrgsInput2.Items.Item(IDprogramSelected) = NewLine
                        Else
                            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                        End If
                    Else
                        MsgBox(GlobalRM.GetString("strMsgNoVidAud"))
                    End If
                End If
            End If
        Else
            ProgramData.ResetCAMPriority(1, 2)
            MostrMsgCAM_deflag(1)
        End If
    End Sub
    ''' <summary>
    ''' Module 3 on input 1, with the same steps and rules as box 18. The last command digit, the
    ''' stored priority and the "CAM=3" tag must stay equal.
    ''' </summary>
    Private Sub ChkBoxCAM23_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBoxCAM23.CheckedChanged
        Dim i As Integer
        Dim NumOfSize As Integer

        If ChkBoxCAM23.Checked = True Then
            'controllo se ci sono programmi di audio+video o radio selezionati sull'ingresso
            Dim ProgramsMax As Integer = ProgramData.GetProgramAvaliableOnInput(1)
            If ProgramsMax > 0 Then
                Dim IDprogramSelected As Integer = -1
                'cerco l'indice del programma selezionato
                For i = 0 To ProgramsMax - 1
                    If ListBoxPrgsInput2.GetSelected(i) Then
                        IDprogramSelected = i
                    End If
                Next
                'mando il comando per settare il CAM per il programma selezionato
                If IDprogramSelected > -1 Then
                    If CI_ID_PrimoPrgElenco(1) > IDprogramSelected Then
                        MsgBox(GlobalRM.GetString("strMsgCAMsort1") & Chr(13) & GlobalRM.GetString("strMsgCAMsort2"))
                    End If

                    IDprogramSelected = ListBoxPrgsInput2.SelectedIndex()
                    Dim CurrProgID As Integer = ProgramData.ArrayProgramsData(1, IDprogramSelected).ProgramNumber

                    If ProgramData.IsProgramVideoOrRadioESType(1, CurrProgID) > 0 Then
                        'preparazione comando da inviare su COM
                        CommandToBoard = ">6 V 2 " & _
                            CStr(CurrProgID) & " 4 3 #" & Chr(13)

                        'invio comando su COM
                        If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then

                            ProgramData.SetCAMPriority(1, IDprogramSelected, 3)
                            CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)

                            'preparazione [nome programma] + parametro + paramVal da inserire nella lista programmi
                            Dim NewLine As String
                            Dim CompLine As String = ".............................."

                            '-metto il nome del programma nel nuovo valore della linea
                            CompLine = CompLine.Insert(0, ProgramData.ArrayProgramsData(1, IDprogramSelected).Service_Name)

                            '-controllo che il nome del programma non debordi, eventualmente lo tronco
                            NumOfSize = CompLine.Length
                            If NumOfSize > 35 Then
                                CompLine = CompLine.Substring(0, 35)
                            End If

                            '-aggiungo il parametro e il suo valore
                            NewLine = CompLine.Insert(30, " " & "CAM=3")

                            'immissione riga modificata all'indice del programma selezionato stando attento che i check siano compilati
                            ListBoxPrgsInput2.Items.Item(IDprogramSelected) = NewLine
                        Else
                            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                        End If
                    Else
                        MsgBox(GlobalRM.GetString("strMsgNoVidAud"))
                    End If
                End If
            End If
        Else
            ProgramData.ResetCAMPriority(1, 3)
            MostrMsgCAM_deflag(1)
        End If
    End Sub
    ''' <summary>
    ''' Module 4 on input 1, with the same steps and rules as box 18. The last command digit, the
    ''' stored priority and the "CAM=4" tag must stay equal.
    ''' </summary>
    Private Sub ChkBoxCAM24_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBoxCAM24.CheckedChanged
        Dim i As Integer
        Dim NumOfSize As Integer

        If ChkBoxCAM24.Checked = True Then
            'controllo se ci sono programmi di audio+video o radio selezionati sull'ingresso
            Dim ProgramsMax As Integer = ProgramData.GetProgramAvaliableOnInput(1)
            If ProgramsMax > 0 Then
                Dim IDprogramSelected As Integer = -1
                'cerco l'indice del programma selezionato
                For i = 0 To ProgramsMax - 1
                    If ListBoxPrgsInput2.GetSelected(i) Then
                        IDprogramSelected = i
                    End If
                Next
                'mando il comando per settare il CAM per il programma selezionato
                If IDprogramSelected > -1 Then
                    If CI_ID_PrimoPrgElenco(1) > IDprogramSelected Then
                        MsgBox(GlobalRM.GetString("strMsgCAMsort1") & Chr(13) & GlobalRM.GetString("strMsgCAMsort2"))
                    End If

                    IDprogramSelected = ListBoxPrgsInput2.SelectedIndex()
                    Dim CurrProgID As Integer = ProgramData.ArrayProgramsData(1, IDprogramSelected).ProgramNumber

                    If ProgramData.IsProgramVideoOrRadioESType(1, CurrProgID) > 0 Then
                        'preparazione comando da inviare su COM
                        CommandToBoard = ">6 V 2 " & _
                            CStr(CurrProgID) & " 4 4 #" & Chr(13)

                        'invio comando su COM
                        If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then

                            ProgramData.SetCAMPriority(1, IDprogramSelected, 4)
                            CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)

                            'preparazione [nome programma] + parametro + paramVal da inserire nella lista programmi
                            Dim NewLine As String
                            Dim CompLine As String = ".............................."

                            '-metto il nome del programma nel nuovo valore della linea
                            CompLine = CompLine.Insert(0, ProgramData.ArrayProgramsData(1, IDprogramSelected).Service_Name)

                            '-controllo che il nome del programma non debordi, eventualmente lo tronco
                            NumOfSize = CompLine.Length
                            If NumOfSize > 35 Then
                                CompLine = CompLine.Substring(0, 35)
                            End If

                            '-aggiungo il parametro e il suo valore
                            NewLine = CompLine.Insert(30, " " & "CAM=4")

                            'immissione riga modificata all'indice del programma selezionato stando attento che i check siano compilati
                            ListBoxPrgsInput2.Items.Item(IDprogramSelected) = NewLine
                        Else
                            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                        End If
                    Else
                        MsgBox(GlobalRM.GetString("strMsgNoVidAud"))
                    End If
                End If
            End If
        Else
            ProgramData.ResetCAMPriority(1, 4)
            MostrMsgCAM_deflag(1)
        End If
    End Sub
    ''' <summary>
    ''' Module 5 on input 1, with the same steps and rules as box 18. The last command digit, the
    ''' stored priority and the "CAM=5" tag must stay equal.
    ''' </summary>
    Private Sub ChkBoxCAM25_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBoxCAM25.CheckedChanged
        Dim i As Integer
        Dim NumOfSize As Integer

        If ChkBoxCAM25.Checked = True Then
            'controllo se ci sono programmi di audio+video o radio selezionati sull'ingresso
            Dim ProgramsMax As Integer = ProgramData.GetProgramAvaliableOnInput(1)
            If ProgramsMax > 0 Then
                Dim IDprogramSelected As Integer = -1
                'cerco l'indice del programma selezionato
                For i = 0 To ProgramsMax - 1
                    If ListBoxPrgsInput2.GetSelected(i) Then
                        IDprogramSelected = i
                    End If
                Next
                'mando il comando per settare il CAM per il programma selezionato
                If IDprogramSelected > -1 Then
                    If CI_ID_PrimoPrgElenco(1) > IDprogramSelected Then
                        MsgBox(GlobalRM.GetString("strMsgCAMsort1") & Chr(13) & GlobalRM.GetString("strMsgCAMsort2"))
                    End If

                    IDprogramSelected = ListBoxPrgsInput2.SelectedIndex()
                    Dim CurrProgID As Integer = ProgramData.ArrayProgramsData(1, IDprogramSelected).ProgramNumber

                    If ProgramData.IsProgramVideoOrRadioESType(1, CurrProgID) > 0 Then
                        'preparazione comando da inviare su COM
                        CommandToBoard = ">6 V 2 " & _
                            CStr(CurrProgID) & " 4 5 #" & Chr(13)

                        'invio comando su COM
                        If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then

                            ProgramData.SetCAMPriority(1, IDprogramSelected, 5)
                            CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)

                            'preparazione [nome programma] + parametro + paramVal da inserire nella lista programmi
                            Dim NewLine As String
                            Dim CompLine As String = ".............................."

                            '-metto il nome del programma nel nuovo valore della linea
                            CompLine = CompLine.Insert(0, ProgramData.ArrayProgramsData(1, IDprogramSelected).Service_Name)

                            '-controllo che il nome del programma non debordi, eventualmente lo tronco
                            NumOfSize = CompLine.Length
                            If NumOfSize > 35 Then
                                CompLine = CompLine.Substring(0, 35)
                            End If

                            '-aggiungo il parametro e il suo valore
                            NewLine = CompLine.Insert(30, " " & "CAM=5")

                            'immissione riga modificata all'indice del programma selezionato stando attento che i check siano compilati
                            ListBoxPrgsInput2.Items.Item(IDprogramSelected) = NewLine
                        Else
                            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                        End If
                    Else
                        MsgBox(GlobalRM.GetString("strMsgNoVidAud"))
                    End If
                End If
            End If
        Else
            ProgramData.ResetCAMPriority(1, 5)
            MostrMsgCAM_deflag(1)
        End If
    End Sub
    ''' <summary>
    ''' Module 6 on input 1, with the same steps and rules as box 18. The last command digit, the
    ''' stored priority and the "CAM=6" tag must stay equal.
    ''' </summary>
    Private Sub ChkBoxCAM26_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBoxCAM26.CheckedChanged
        Dim i As Integer
        Dim NumOfSize As Integer

        If ChkBoxCAM26.Checked = True Then
            'controllo se ci sono programmi di audio+video o radio selezionati sull'ingresso
            Dim ProgramsMax As Integer = ProgramData.GetProgramAvaliableOnInput(1)
            If ProgramsMax > 0 Then
                Dim IDprogramSelected As Integer = -1
                'cerco l'indice del programma selezionato
                For i = 0 To ProgramsMax - 1
                    If ListBoxPrgsInput2.GetSelected(i) Then
                        IDprogramSelected = i
                    End If
                Next
                'mando il comando per settare il CAM per il programma selezionato
                If IDprogramSelected > -1 Then
                    If CI_ID_PrimoPrgElenco(1) > IDprogramSelected Then
                        MsgBox(GlobalRM.GetString("strMsgCAMsort1") & Chr(13) & GlobalRM.GetString("strMsgCAMsort2"))
                    End If

                    IDprogramSelected = ListBoxPrgsInput2.SelectedIndex()
                    Dim CurrProgID As Integer = ProgramData.ArrayProgramsData(1, IDprogramSelected).ProgramNumber

                    If ProgramData.IsProgramVideoOrRadioESType(1, CurrProgID) > 0 Then
                        'preparazione comando da inviare su COM
                        CommandToBoard = ">6 V 2 " & _
                            CStr(CurrProgID) & " 4 6 #" & Chr(13)

                        'invio comando su COM
                        If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then

                            ProgramData.SetCAMPriority(1, IDprogramSelected, 6)
                            CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)

                            'preparazione [nome programma] + parametro + paramVal da inserire nella lista programmi
                            Dim NewLine As String
                            Dim CompLine As String = ".............................."

                            '-metto il nome del programma nel nuovo valore della linea
                            CompLine = CompLine.Insert(0, ProgramData.ArrayProgramsData(1, IDprogramSelected).Service_Name)

                            '-controllo che il nome del programma non debordi, eventualmente lo tronco
                            NumOfSize = CompLine.Length
                            If NumOfSize > 35 Then
                                CompLine = CompLine.Substring(0, 35)
                            End If

                            '-aggiungo il parametro e il suo valore
                            NewLine = CompLine.Insert(30, " " & "CAM=6")

                            'immissione riga modificata all'indice del programma selezionato stando attento che i check siano compilati
                            ListBoxPrgsInput2.Items.Item(IDprogramSelected) = NewLine
                        Else
                            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                        End If
                    Else
                        MsgBox(GlobalRM.GetString("strMsgNoVidAud"))
                    End If
                End If
            End If
        Else
            ProgramData.ResetCAMPriority(1, 6)
            MostrMsgCAM_deflag(1)
        End If
    End Sub
    ''' <summary>
    ''' Module 7 on input 1, with the same steps and rules as box 18. The last command digit, the
    ''' stored priority and the "CAM=7" tag must stay equal.
    ''' </summary>
    Private Sub ChkBoxCAM27_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBoxCAM27.CheckedChanged
        Dim i As Integer
        Dim NumOfSize As Integer

        If ChkBoxCAM27.Checked = True Then
            'controllo se ci sono programmi di audio+video o radio selezionati sull'ingresso
            Dim ProgramsMax As Integer = ProgramData.GetProgramAvaliableOnInput(1)
            If ProgramsMax > 0 Then
                Dim IDprogramSelected As Integer = -1
                'cerco l'indice del programma selezionato
                For i = 0 To ProgramsMax - 1
                    If ListBoxPrgsInput2.GetSelected(i) Then
                        IDprogramSelected = i
                    End If
                Next
                'mando il comando per settare il CAM per il programma selezionato
                If IDprogramSelected > -1 Then
                    If CI_ID_PrimoPrgElenco(1) > IDprogramSelected Then
                        MsgBox(GlobalRM.GetString("strMsgCAMsort1") & Chr(13) & GlobalRM.GetString("strMsgCAMsort2"))
                    End If

                    IDprogramSelected = ListBoxPrgsInput2.SelectedIndex()
                    Dim CurrProgID As Integer = ProgramData.ArrayProgramsData(1, IDprogramSelected).ProgramNumber

                    If ProgramData.IsProgramVideoOrRadioESType(1, CurrProgID) > 0 Then
                        'preparazione comando da inviare su COM
                        CommandToBoard = ">6 V 2 " & _
                            CStr(CurrProgID) & " 4 7 #" & Chr(13)

                        'invio comando su COM
                        If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then

                            ProgramData.SetCAMPriority(1, IDprogramSelected, 7)
                            CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)

                            'preparazione [nome programma] + parametro + paramVal da inserire nella lista programmi
                            Dim NewLine As String
                            Dim CompLine As String = ".............................."

                            '-metto il nome del programma nel nuovo valore della linea
                            CompLine = CompLine.Insert(0, ProgramData.ArrayProgramsData(1, IDprogramSelected).Service_Name)

                            '-controllo che il nome del programma non debordi, eventualmente lo tronco
                            NumOfSize = CompLine.Length
                            If NumOfSize > 35 Then
                                CompLine = CompLine.Substring(0, 35)
                            End If

                            '-aggiungo il parametro e il suo valore
                            NewLine = CompLine.Insert(30, " " & "CAM=7")

                            'immissione riga modificata all'indice del programma selezionato stando attento che i check siano compilati
                            ListBoxPrgsInput2.Items.Item(IDprogramSelected) = NewLine
                        Else
                            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                        End If
                    Else
                        MsgBox(GlobalRM.GetString("strMsgNoVidAud"))
                    End If
                End If
            End If
        Else
            ProgramData.ResetCAMPriority(1, 7)
            MostrMsgCAM_deflag(1)
        End If
    End Sub
    ''' <summary>
    ''' Module 8 on input 1. It sends the same digits as box 18 but names board input 2, and it
    ''' stores priority 8 in the input 1 slot.
    ''' </summary>
    Private Sub ChkBoxCAM28_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBoxCAM28.CheckedChanged
        Dim i As Integer
        Dim NumOfSize As Integer

        If ChkBoxCAM28.Checked = True Then
            'controllo se ci sono programmi di audio+video o radio selezionati sull'ingresso
            Dim ProgramsMax As Integer = ProgramData.GetProgramAvaliableOnInput(1)
            If ProgramsMax > 0 Then
                Dim IDprogramSelected As Integer = -1
                'cerco l'indice del programma selezionato
                For i = 0 To ProgramsMax - 1
                    If ListBoxPrgsInput2.GetSelected(i) Then
                        IDprogramSelected = i
                    End If
                Next
                'mando il comando per settare il CAM per il programma selezionato
                If IDprogramSelected > -1 Then
                    If CI_ID_PrimoPrgElenco(1) > IDprogramSelected Then
                        MsgBox(GlobalRM.GetString("strMsgCAMsort1") & Chr(13) & GlobalRM.GetString("strMsgCAMsort2"))
                    End If

                    IDprogramSelected = ListBoxPrgsInput2.SelectedIndex()
                    Dim CurrProgID As Integer = ProgramData.ArrayProgramsData(1, IDprogramSelected).ProgramNumber

                    If ProgramData.IsProgramVideoOrRadioESType(1, CurrProgID) > 0 Then
                        'preparazione comando da inviare su COM
                        CommandToBoard = ">6 V 2 " & _
                            CStr(CurrProgID) & " 4 8 #" & Chr(13)

                        'invio comando su COM
                        If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then

                            ProgramData.SetCAMPriority(1, IDprogramSelected, 8)
                            CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)

                            'preparazione [nome programma] + parametro + paramVal da inserire nella lista programmi
                            Dim NewLine As String
                            Dim CompLine As String = ".............................."

                            '-metto il nome del programma nel nuovo valore della linea
                            CompLine = CompLine.Insert(0, ProgramData.ArrayProgramsData(1, IDprogramSelected).Service_Name)

                            '-controllo che il nome del programma non debordi, eventualmente lo tronco
                            NumOfSize = CompLine.Length
                            If NumOfSize > 35 Then
                                CompLine = CompLine.Substring(0, 35)
                            End If

                            '-aggiungo il parametro e il suo valore
                            NewLine = CompLine.Insert(30, " " & "CAM=8")

                            'immissione riga modificata all'indice del programma selezionato stando attento che i check siano compilati
                            ListBoxPrgsInput2.Items.Item(IDprogramSelected) = NewLine
                        Else
                            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                        End If
                    Else
                        MsgBox(GlobalRM.GetString("strMsgNoVidAud"))
                    End If
                End If
            End If
        Else
            ProgramData.ResetCAMPriority(1, 8)
            MostrMsgCAM_deflag(1)
        End If
    End Sub
    ''' <summary>
    ''' Module 9 on input 1. It sends the same digits as box 19 but names board input 2, and it
    ''' stores priority 9 in the input 1 slot.
    ''' </summary>
    Private Sub ChkBoxCAM29_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBoxCAM29.CheckedChanged
        Dim i As Integer
        Dim NumOfSize As Integer

        If ChkBoxCAM29.Checked = True Then
            'controllo se ci sono programmi di audio+video o radio selezionati sull'ingresso
            Dim ProgramsMax As Integer = ProgramData.GetProgramAvaliableOnInput(1)
            If ProgramsMax > 0 Then
                Dim IDprogramSelected As Integer = -1
                'cerco l'indice del programma selezionato
                For i = 0 To ProgramsMax - 1
                    If ListBoxPrgsInput2.GetSelected(i) Then
                        IDprogramSelected = i
                    End If
                Next
                'mando il comando per settare il CAM per il programma selezionato
                If IDprogramSelected > -1 Then
                    If CI_ID_PrimoPrgElenco(1) > IDprogramSelected Then
                        MsgBox(GlobalRM.GetString("strMsgCAMsort1") & Chr(13) & GlobalRM.GetString("strMsgCAMsort2"))
                    End If

                    IDprogramSelected = ListBoxPrgsInput2.SelectedIndex()
                    Dim CurrProgID As Integer = ProgramData.ArrayProgramsData(1, IDprogramSelected).ProgramNumber

                    If ProgramData.IsProgramVideoOrRadioESType(1, CurrProgID) > 0 Then
                        'preparazione comando da inviare su COM
                        CommandToBoard = ">6 V 2 " & _
                            CStr(CurrProgID) & " 4 9 #" & Chr(13)

                        'invio comando su COM
                        If Not CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull Then

                            ProgramData.SetCAMPriority(1, IDprogramSelected, 9)
                            CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)

                            'preparazione [nome programma] + parametro + paramVal da inserire nella lista programmi
                            Dim NewLine As String
                            Dim CompLine As String = ".............................."

                            '-metto il nome del programma nel nuovo valore della linea
                            CompLine = CompLine.Insert(0, ProgramData.ArrayProgramsData(1, IDprogramSelected).Service_Name)

                            '-controllo che il nome del programma non debordi, eventualmente lo tronco
                            NumOfSize = CompLine.Length
                            If NumOfSize > 35 Then
                                CompLine = CompLine.Substring(0, 35)
                            End If

                            '-aggiungo il parametro e il suo valore
                            NewLine = CompLine.Insert(30, " " & "CAM=9")

                            'immissione riga modificata all'indice del programma selezionato stando attento che i check siano compilati
                            ListBoxPrgsInput2.Items.Item(IDprogramSelected) = NewLine
                        Else
                            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                        End If
                    Else
                        MsgBox(GlobalRM.GetString("strMsgNoVidAud"))
                    End If
                End If
            End If
        Else
            ProgramData.ResetCAMPriority(1, 9)
            MostrMsgCAM_deflag(1)
        End If
    End Sub
    ''' <summary>
    ''' Called after a box is unchecked. It warns while a first program is still recorded for that
    ''' input; -1 means none is recorded. TunerID is 0 or 1 and indexes CI_ID_PrimoPrgElenco. This
    ''' method leaves the record unchanged.
    ''' </summary>
    Private Sub MostrMsgCAM_deflag(ByVal TunerID As Integer)
        If CI_ID_PrimoPrgElenco(TunerID) <> -1 Then
            MsgBox(GlobalRM.GetString("strMsgCAMunselect1") & Chr(13) _
                    & GlobalRM.GetString("strMsgCAMunselect2") & Chr(13) _
                    & GlobalRM.GetString("strMsgCAMunselect3"))
        End If
    End Sub
#End Region

#Region "FPGA_Setting"
    ''' <summary>
    ''' Writes the scheduler's last sent command straight to the port. This bypasses the queue and
    ''' its full check, so it can go out while queued commands are still pending. The text comes
    ''' from the scheduler, not from CommandToBoard.
    ''' </summary>
    Private Sub ResendCmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResendCmd.Click
        Dim lastCmdSend As String
        lastCmdSend = CmdSchedulerOnCOM.GetLastCmdSend()

        'manda il comando sulla COM
        UserPort1.WriteToComPort(lastCmdSend)
    End Sub
    ''' <summary>
    ''' Only queues the logic-chip reset. Stored priorities, list labels and checkbox states are
    ''' left as they were.
    ''' </summary>
    Private Sub BtnFPGAReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFPGAReset.Click
        'preparazione comando da inviare su COM
        CommandToBoard = ">2 W 1 #" & Chr(13)

        'invio comando su COM
        If CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull = False Then
            ' The reset is queued only when the queue has room. Otherwise only the message is
            ' shown.
            CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
        Else
            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
        End If
    End Sub

    ''' <summary>
    ''' List positions 0 to 15 map to values that fall as the index rises, so the combo box items
    ''' must stay in that order. Any other index sends 1000, including -1 when the selection is
    ''' cleared, because SelectedIndexChanged fires then too. Example: index 3 queues "&gt;3 A 550
    ''' #" followed by a carriage return.
    ''' </summary>
    Private Sub CmbBoxAttRF_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBoxAttRF.SelectedIndexChanged
        Dim ValueAttRF As Int32

        Select Case CmbBoxAttRF.SelectedIndex
            Case 0
                ValueAttRF = 2999
            Case 1
                ValueAttRF = 1100
            Case 2
                ValueAttRF = 700
            Case 3
                ValueAttRF = 550
            Case 4
                ValueAttRF = 480
            Case 5
                ValueAttRF = 440
            Case 6
                ValueAttRF = 405
            Case 7
                ValueAttRF = 375
            Case 8
                ValueAttRF = 350
            Case 9
                ValueAttRF = 328
            Case 10
                ValueAttRF = 310
            Case 11
                ValueAttRF = 294
            Case 12
                ValueAttRF = 280
            Case 13
                ValueAttRF = 268
            Case 14
                ValueAttRF = 257
            Case 15
                ValueAttRF = 245
            Case Else
                ValueAttRF = 1000
        End Select

        'preparazione comando da inviare su COM
        CommandToBoard = ">3 A " & _
                                CStr(ValueAttRF) & " #" & Chr(13)

        'invio comando su COM
        If CmdSchedulerOnCOM.GetIfCmdsIntoQueueFull = False Then
            ' The command is queued only when the queue has room. Otherwise the combo box keeps
            ' its new selection and the board gets nothing.
            CmdSchedulerOnCOM.SetCommandToQueue(CommandToBoard)
        Else
            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
        End If
    End Sub
#End Region

#Region "Terra_Setting"
    Private Sub TabCtrlInputMux_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabCtrlInputMux.SelectedIndexChanged
        ' With two inputs only tabs 0 and 1 are allowed; with one input only tab 0. Any other
        ' input count sets no limit. The message appears while the refused tab is still shown.
        If (TunerData.NumberOfInput = 2 And TabCtrlInputMux.SelectedIndex > 1) Then
            MsgBox(GlobalRM.GetString("strMsgNotInst"))
            ' SelectTab(0) raises this handler again. Index 0 passes both tests, so the call does
            ' not repeat.
            TabCtrlInputMux.SelectTab(0)
        End If

        If (TunerData.NumberOfInput = 1 And TabCtrlInputMux.SelectedIndex > 0) Then
            MsgBox(GlobalRM.GetString("strMsgNotInst"))
            TabCtrlInputMux.SelectTab(0)
        End If
    End Sub
#End Region

End Class
