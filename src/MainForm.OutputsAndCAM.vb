' Handles the output and CAM controls of the main form. The combo boxes and check boxes for four
' outputs write constellation, code rate, guard interval and RF on/off into ArrayDacConfig, using
' slot 0 to 3 for outputs 1 to 4. Each modulation change then refreshes that output's maximum data
' rate label from GetDVBTmaxDataRateOut. The IF buttons open the shared IFCalculator dialog and
' copy a positive result into a tuner frequency box. The CAM check boxes for input 1 take the
' selected entry of ListBoxPrgsInput1 and accept it only if it is a video or radio program with
' room in the command queue; they then record a CAM priority, queue a text command for the board
' and tag the list entry with its priority.
Imports System.Resources

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps constellation list positions 0, 1 and 2 to 4, 16 and 64 for output 4 (slot 3). Any
    ''' other index, including -1 when nothing is selected, stores 64 and moves the selection to
    ''' position 2, which raises this event again and passes through Case 2.
    ''' </summary>
    Private Sub CmbBoxCostOut4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBoxCostOut4.SelectedIndexChanged
        Select Case CmbBoxCostOut4.SelectedIndex
            Case 0
                ArrayDacConfig(3).Costellation = 4
            Case 1
                ArrayDacConfig(3).Costellation = 16
            Case 2
                ArrayDacConfig(3).Costellation = 64
            Case Else
                ArrayDacConfig(3).Costellation = 64
                CmbBoxCostOut4.SelectedIndex = 2
        End Select
        ' The label is rebuilt after every change, so it tracks the current constellation, code
        ' rate and guard interval of this output. A result of 24 shows as MaxDataRate=24Mbit/s,
        ' with no spaces around the number.
        LblmaxDataRateOut4.Text = "MaxDataRate=" & GetDVBTmaxDataRateOut(3) & "Mbit/s"
    End Sub
    ''' <summary>
    ''' Stores the code rate for output 1 (slot 0) from list positions 0 to 4. An index outside that
    ''' range stores the value of the last entry, 78, and reselects position 4, which re-enters this
    ''' handler through Case 4.
    ''' </summary>
    Private Sub CmbBoxCROut1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBoxCROut1.SelectedIndexChanged
        Select Case CmbBoxCROut1.SelectedIndex
            Case 0
                ArrayDacConfig(0).CodeRate = 12
            Case 1
                ArrayDacConfig(0).CodeRate = 23
            Case 2
                ArrayDacConfig(0).CodeRate = 34
            Case 3
                ArrayDacConfig(0).CodeRate = 56
            Case 4
                ArrayDacConfig(0).CodeRate = 78
            Case Else
                ArrayDacConfig(0).CodeRate = 78
                CmbBoxCROut1.SelectedIndex = 4
        End Select
        ' The rate is recomputed from the whole slot 0 configuration, so a code rate change is
        ' shown together with the current constellation and guard interval.
        LblmaxDataRateOut1.Text = "MaxDataRate=" & GetDVBTmaxDataRateOut(0) & "Mbit/s"
    End Sub
    ''' <summary>
    ''' Same mapping as output 1, applied to slot 1. The out-of-range fallback also stores 78 and
    ''' reselects position 4.
    ''' </summary>
    Private Sub CmbBoxCROut2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBoxCROut2.SelectedIndexChanged
        Select Case CmbBoxCROut2.SelectedIndex
            Case 0
                ArrayDacConfig(1).CodeRate = 12
            Case 1
                ArrayDacConfig(1).CodeRate = 23
            Case 2
                ArrayDacConfig(1).CodeRate = 34
            Case 3
                ArrayDacConfig(1).CodeRate = 56
            Case 4
                ArrayDacConfig(1).CodeRate = 78
            Case Else
                ArrayDacConfig(1).CodeRate = 78
                CmbBoxCROut2.SelectedIndex = 4
        End Select
        LblmaxDataRateOut2.Text = "MaxDataRate=" & GetDVBTmaxDataRateOut(1) & "Mbit/s"
    End Sub
    ''' <summary>
    ''' Same mapping for output 3 (slot 2). The label below is refreshed from slot 2 only, so the
    ''' other outputs' labels are left as they were.
    ''' </summary>
    Private Sub CmbBoxCROut3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBoxCROut3.SelectedIndexChanged
        Select Case CmbBoxCROut3.SelectedIndex
            Case 0
                ArrayDacConfig(2).CodeRate = 12
            Case 1
                ArrayDacConfig(2).CodeRate = 23
            Case 2
                ArrayDacConfig(2).CodeRate = 34
            Case 3
                ArrayDacConfig(2).CodeRate = 56
            Case 4
                ArrayDacConfig(2).CodeRate = 78
            Case Else
                ArrayDacConfig(2).CodeRate = 78
                CmbBoxCROut3.SelectedIndex = 4
        End Select
        LblmaxDataRateOut3.Text = "MaxDataRate=" & GetDVBTmaxDataRateOut(2) & "Mbit/s"
    End Sub
    ''' <summary>
    ''' Same mapping for output 4 (slot 3). This shares LblmaxDataRateOut4 with the constellation
    ''' handler, so whichever of the two runs last sets the shown rate.
    ''' </summary>
    Private Sub CmbBoxCROut4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBoxCROut4.SelectedIndexChanged
        Select Case CmbBoxCROut4.SelectedIndex
            Case 0
                ArrayDacConfig(3).CodeRate = 12
            Case 1
                ArrayDacConfig(3).CodeRate = 23
            Case 2
                ArrayDacConfig(3).CodeRate = 34
            Case 3
                ArrayDacConfig(3).CodeRate = 56
            Case 4
                ArrayDacConfig(3).CodeRate = 78
            Case Else
                ArrayDacConfig(3).CodeRate = 78
                CmbBoxCROut4.SelectedIndex = 4
        End Select
        LblmaxDataRateOut4.Text = "MaxDataRate=" & GetDVBTmaxDataRateOut(3) & "Mbit/s"
    End Sub
    ''' <summary>
    ''' Stores guard interval 4, 8, 16 or 32 for output 1 from list positions 0 to 3. Any other
    ''' index stores 32, the value of the last entry.
    ''' </summary>
    Private Sub CmbBoxGIOut1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBoxGIOut1.SelectedIndexChanged
        Select Case CmbBoxGIOut1.SelectedIndex
            Case 0
                ArrayDacConfig(0).GuardInterval = 4
            Case 1
                ArrayDacConfig(0).GuardInterval = 8
            Case 2
                ArrayDacConfig(0).GuardInterval = 16
            Case 3
                ArrayDacConfig(0).GuardInterval = 32
            Case Else
                ArrayDacConfig(0).GuardInterval = 32
                CmbBoxGIOut1.SelectedItem = 3
        End Select
        ' Refreshes output 1's rate after the guard interval change, using the same slot 0 as the
        ' code rate handler.
        LblmaxDataRateOut1.Text = "MaxDataRate=" & GetDVBTmaxDataRateOut(0) & "Mbit/s"
    End Sub
    ''' <summary>
    ''' Guard interval for output 2 (slot 1), with the same four values and the same fallback to 32.
    ''' </summary>
    Private Sub CmbBoxGIOut2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBoxGIOut2.SelectedIndexChanged
        Select Case CmbBoxGIOut2.SelectedIndex
            Case 0
                ArrayDacConfig(1).GuardInterval = 4
            Case 1
                ArrayDacConfig(1).GuardInterval = 8
            Case 2
                ArrayDacConfig(1).GuardInterval = 16
            Case 3
                ArrayDacConfig(1).GuardInterval = 32
            Case Else
                ArrayDacConfig(1).GuardInterval = 32
                CmbBoxGIOut2.SelectedItem = 3
        End Select
        LblmaxDataRateOut2.Text = "MaxDataRate=" & GetDVBTmaxDataRateOut(1) & "Mbit/s"
    End Sub
    ''' <summary>
    ''' Guard interval for output 3 (slot 2), with the same position-to-value table.
    ''' </summary>
    Private Sub CmbBoxGIOut3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBoxGIOut3.SelectedIndexChanged
        Select Case CmbBoxGIOut3.SelectedIndex
            Case 0
                ArrayDacConfig(2).GuardInterval = 4
            Case 1
                ArrayDacConfig(2).GuardInterval = 8
            Case 2
                ArrayDacConfig(2).GuardInterval = 16
            Case 3
                ArrayDacConfig(2).GuardInterval = 32
            Case Else
                ArrayDacConfig(2).GuardInterval = 32
                CmbBoxGIOut3.SelectedItem = 3
        End Select
        LblmaxDataRateOut3.Text = "MaxDataRate=" & GetDVBTmaxDataRateOut(2) & "Mbit/s"
    End Sub
    ''' <summary>
    ''' Guard interval for output 4 (slot 3). Each modulation handler for this output ends by
    ''' refreshing LblmaxDataRateOut4.
    ''' </summary>
    Private Sub CmbBoxGIOut4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBoxGIOut4.SelectedIndexChanged
        Select Case CmbBoxGIOut4.SelectedIndex
            Case 0
                ArrayDacConfig(3).GuardInterval = 4
            Case 1
                ArrayDacConfig(3).GuardInterval = 8
            Case 2
                ArrayDacConfig(3).GuardInterval = 16
            Case 3
                ArrayDacConfig(3).GuardInterval = 32
            Case Else
                ArrayDacConfig(3).GuardInterval = 32
                CmbBoxGIOut4.SelectedItem = 3
        End Select
        LblmaxDataRateOut4.Text = "MaxDataRate=" & GetDVBTmaxDataRateOut(3) & "Mbit/s"
    End Sub
    ''' <summary>
    ''' Keeps RFON as an integer flag for output 1, 1 when checked and 0 otherwise. The state is
    ''' mirrored as text in LblRFOn1; unlike the modulation handlers, no data rate label is touched.
    ''' </summary>
    Private Sub ChkBoxRFOut1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBoxRFOut1.CheckedChanged
        If ChkBoxRFOut1.Checked = True Then
            ArrayDacConfig(0).RFON = 1
            LblRFOn1.Text = "RF = ON"
        Else
            ArrayDacConfig(0).RFON = 0
            LblRFOn1.Text = "RF = Off"
        End If
    End Sub
    ''' <summary>
    ''' RF flag and label for output 2 (slot 1), set the same way.
    ''' </summary>
    Private Sub ChkBoxRFOut2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBoxRFOut2.CheckedChanged
        If ChkBoxRFOut2.Checked = True Then
            ArrayDacConfig(1).RFON = 1
            LblRFOn2.Text = "RF = ON"
        Else
            ArrayDacConfig(1).RFON = 0
            LblRFOn2.Text = "RF = Off"
        End If
    End Sub
    ''' <summary>
    ''' RF flag and label for output 3 (slot 2).
    ''' </summary>
    Private Sub ChkBoxRFOut3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBoxRFOut3.CheckedChanged
        If ChkBoxRFOut3.Checked = True Then
            ArrayDacConfig(2).RFON = 1
            LblRFOn3.Text = "RF = ON"
        Else
            ArrayDacConfig(2).RFON = 0
            LblRFOn3.Text = "RF = Off"
        End If
    End Sub
    ''' <summary>
    ''' RF flag and label for output 4 (slot 3).
    ''' </summary>
    Private Sub ChkBoxRFOut4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBoxRFOut4.CheckedChanged
        If ChkBoxRFOut4.Checked = True Then
            ArrayDacConfig(3).RFON = 1
            LblRFOn4.Text = "RF = ON"
        Else
            ArrayDacConfig(3).RFON = 0
            LblRFOn4.Text = "RF = Off"
        End If
    End Sub

    ''' <summary>
    ''' Fills tuner input 1's frequency from the IF calculator. SetOL runs before the modal
    ''' ShowDialog, which blocks until the dialog is closed. Only after that is GetIFFrequency read.
    ''' </summary>
    Private Sub BtnCalcolaIF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCalcolaIF1.Click
        ' Variabili
        Dim myIF As Integer
        IFCalculator.SetOL()
        IFCalculator.ShowDialog()
        myIF = IFCalculator.GetIFFrequency()
        ' Only a positive frequency is copied. A zero or negative result leaves the text box's
        ' current value unchanged.
        If myIF > 0 Then
            TxtBoxFreqInTun1.Text = CStr(myIF)
        End If
    End Sub
    ''' <summary>
    ''' Same dialog sequence for tuner input 2. All four buttons use the one IFCalculator instance,
    ''' so SetOL is called again each time before showing it.
    ''' </summary>
    Private Sub BtnCalcolaIF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCalcolaIF2.Click
        ' Variabili
        Dim myIF As Integer
        IFCalculator.SetOL()
        IFCalculator.ShowDialog()
        myIF = IFCalculator.GetIFFrequency()
        If myIF > 0 Then
            TxtBoxFreqInTun2.Text = CStr(myIF)
        End If
    End Sub
    ''' <summary>
    ''' Same sequence for tuner input 3, writing only a positive result into TxtBoxFreqInTun3.
    ''' </summary>
    Private Sub BtnCalcolaIF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCalcolaIF3.Click
        ' Variabili
        Dim myIF As Integer
        IFCalculator.SetOL()
        IFCalculator.ShowDialog()
        myIF = IFCalculator.GetIFFrequency()
        If myIF > 0 Then
            TxtBoxFreqInTun3.Text = CStr(myIF)
        End If
    End Sub
    ''' <summary>
    ''' Same sequence for tuner input 4.
    ''' </summary>
    Private Sub BtnCalcolaIF4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCalcolaIF4.Click
        ' Variabili
        Dim myIF As Integer
        IFCalculator.SetOL()
        IFCalculator.ShowDialog()
        myIF = IFCalculator.GetIFFrequency()
        If myIF > 0 Then
            TxtBoxFreqInTun4.Text = CStr(myIF)
        End If
    End Sub

    ''' <summary>
    ''' Priority 1 CAM handler for input 1. It is the only CAM handler here that stores the scanned
    ''' index in CI_ID_PrimoPrgElenco(0), and the only one that makes the check boxes for the
    ''' following priorities visible.
    ''' </summary>
    Private Sub ChkBoxCAM11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBoxCAM11.CheckedChanged
        ' Variabili
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim MaxPrg As Integer
        Dim TitoloServizioFormattato As String
        Dim TitoloServizio As String
        Dim TotCarattTitolo As Integer

        If ChkBoxCAM11.Checked = True Then
            ' MaxPrg bounds the scan of list entries. When it is zero or less, nothing further
            ' happens on the checked path.
            MaxPrg = GetProgramAvaliableOnInput(0) ' trovo indice massimo di Pcr, Audio e Video
            If MaxPrg > 0 Then
                ' individuo ultimo programma selezionato
                k = -1
                ' Scans entries 0 to MaxPrg-1 and keeps the last selected one. With entries 2 and
                ' 5 selected, k ends as 5; with no selection k stays -1 and nothing is done.
                For i = 0 To MaxPrg - 1 ' indice del programma
                    If ListBoxPrgsInput1.GetSelected(i) = True Then
                        k = i
                    End If
                Next
                If k > -1 Then
                    ' Saves the index found by the scan, which is the highest selected entry. The
                    ' later priority handlers compare their own scan result against this value.
                    CI_ID_PrimoPrgElenco(0) = k ' 06/05/2013 pongo indice primo programma impostato
                    ' k is replaced by SelectedIndex, which in a multi-selection ListBox is the
                    ' lowest selected index. With entries 2 and 5 selected, the program at entry 2
                    ' is used from here on.
                    k = ListBoxPrgsInput1.SelectedIndex
                    ' The list index is turned into the program number, which is the value the
                    ' type check and the board command use.
                    j = ArrayProgramsData(0, k).ProgramNumber ' indice numero programma in tabella in base alla selezione
                    If IsProgramVideoOrRadioESType(0, j) > 0 Then ' intervento solo se programma selezionato e non è di tipo dati
                        ' comando:  >6 V 1 ProgNum 1 1 #
                        ' CR
                        CommandToBoard = ">6 V 1 " & j & " 1 1 #" & vbCr
                        ' Queue space is checked first, so the CAM priority is recorded only when
                        ' its command is also queued. If the queue is full, neither step happens
                        ' and a message is shown instead.
                        If GetIfCmdsIntoQueueFull() = False Then
                            SetCAMPriority(0, k, 1) ' settaggio priorità CAM grafica
                            SetCommandToQueue(CommandToBoard) ' accodamento comando
                            ' visualizzo priorità sul titolo programma
                            TitoloServizio = ".............................." ' 44-14=30
                            TitoloServizio = TitoloServizio.Insert(0, ArrayProgramsData(0, k).Service_Name)
                            TotCarattTitolo = TitoloServizio.Length
                            ' For a name longer than 30 characters, the cut keeps only its first
                            ' 35 characters, and the insert at 30 then splits the remaining name
                            ' text.
                            If TotCarattTitolo > 35 Then
                                TitoloServizio = TitoloServizio.Substring(0, 35)
                            End If
                            ' inserisco il titolo + posizione priorità
                            TitoloServizioFormattato = TitoloServizio.Insert(30, " CAM=1")
                            ' Replacing the item text in place keeps its index, so entry k still
                            ' lines up with ArrayProgramsData(0, k).
                            ListBoxPrgsInput1.Items(k) = TitoloServizioFormattato
                            ' These boxes are shown only after a priority 1 command has been
                            ' queued successfully.
                            ChkBoxCAM12.Visible = True
                            ChkBoxCAM13.Visible = True
                            ChkBoxCAM14.Visible = True
                            ChkBoxCAM15.Visible = True
                            ChkBoxCAM16.Visible = True
                            ChkBoxCAM17.Visible = True
                            ChkBoxCAM18.Visible = True
                            ChkBoxCAM19.Visible = True
                        Else
                            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                        End If
                    Else
                        ' Reached when the type check returns zero or less, and the message is
                        ' shown instead of queuing anything.
                        MsgBox(GlobalRM.GetString("strMsgNoVidAud")) ' messaggio solo video/audio possono essere convertiti
                    End If
                End If
            End If
        Else
            ' Unchecking clears priority 1 for input 1 through ResetCAMPriority, then calls
            ' MostrMsgCAM_deflag for the same input.
            ResetCAMPriority(0, 1) ' disattivazione reset priorità CAM
            MostrMsgCAM_deflag(0)
        End If
    End Sub
    ''' <summary>
    ''' Priority 2 CAM handler for input 1. It follows the priority 1 flow, but does not store the
    ''' first index or change visibility, and it adds an ordering warning.
    ''' </summary>
    Private Sub ChkBoxCAM12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBoxCAM12.CheckedChanged
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim MaxPrg As Integer
        Dim TitoloServizioFormattato As String
        Dim TitoloServizio As String
        Dim TotCarattTitolo As Integer

        If ChkBoxCAM12.Checked = True Then
            MaxPrg = GetProgramAvaliableOnInput(0)
            If MaxPrg > 0 Then
                ' individuo ultimo programma selezionato
                k = -1
                For i = 0 To MaxPrg - 1
                    If ListBoxPrgsInput1.GetSelected(i) = True Then
                        k = i
                    End If
                Next
                If k > -1 Then
                    ' Warns when the highest selected entry lies before the index saved by the
                    ' priority 1 handler. The warning does not stop the handler, and the command
                    ' is still queued afterwards.
                    If CI_ID_PrimoPrgElenco(0) > k Then
                        MsgBox(GlobalRM.GetString("strMsgCAMsort1") & vbCr & GlobalRM.GetString("strMsgCAMsort2"))
                    End If
                    ' As in the priority 1 handler, the lowest selected entry becomes the program
                    ' that is acted on.
                    k = ListBoxPrgsInput1.SelectedIndex
                    j = ArrayProgramsData(0, k).ProgramNumber
                    If IsProgramVideoOrRadioESType(0, j) > 0 Then
                        ' comando:  >6 V 1 ProgNum 4 2 #
                        ' CR
                        CommandToBoard = ">6 V 1 " & j & " 4 2 #" & vbCr
                        ' The full-queue check again comes before SetCAMPriority, so a refused
                        ' command leaves the priority table unchanged.
                        If GetIfCmdsIntoQueueFull() = False Then
                            SetCAMPriority(0, k, 2) ' settaggio priorità CAM in programmi scelti
                            SetCommandToQueue(CommandToBoard) ' accodamento comando
                            ' visualizzo priorità sul titolo programma
                            TitoloServizio = ".............................." ' 44-14=30
                            TitoloServizio = TitoloServizio.Insert(0, ArrayProgramsData(0, k).Service_Name)
                            TotCarattTitolo = TitoloServizio.Length
                            If TotCarattTitolo > 35 Then
                                TitoloServizio = TitoloServizio.Substring(0, 35)
                            End If
                            ' inserisco il titolo + posizione priorità
                            TitoloServizioFormattato = TitoloServizio.Insert(30, " CAM=2")
                            ListBoxPrgsInput1.Items(k) = TitoloServizioFormattato
                        Else
                            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                        End If
                    Else
                        MsgBox(GlobalRM.GetString("strMsgNoVidAud")) ' messaggio solo video/audio possono essere convertiti
                    End If
                End If
            End If
        Else
            ' Clears only priority 2 for input 1 and then calls the same MostrMsgCAM_deflag(0) as
            ' the other priorities.
            ResetCAMPriority(0, 2) ' disattivazione reset priorità CAM
            MostrMsgCAM_deflag(0)
        End If
    End Sub
    ''' <summary>
    ''' Priority 3 CAM handler for input 1, identical in flow to priority 2 apart from the priority
    ''' number and the command's last field.
    ''' </summary>
    Private Sub ChkBoxCAM13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBoxCAM13.CheckedChanged
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim MaxPrg As Integer
        Dim TitoloServizioFormattato As String
        Dim TitoloServizio As String
        Dim TotCarattTitolo As Integer

        If ChkBoxCAM13.Checked = True Then
            MaxPrg = GetProgramAvaliableOnInput(0)
            If MaxPrg > 0 Then
                ' individuo ultimo programma selezionato
                k = -1
                For i = 0 To MaxPrg - 1
                    If ListBoxPrgsInput1.GetSelected(i) = True Then
                        k = i
                    End If
                Next
                If k > -1 Then
                    ' The same non-blocking order warning, comparing against the index saved by
                    ' the priority 1 handler.
                    If CI_ID_PrimoPrgElenco(0) > k Then
                        MsgBox(GlobalRM.GetString("strMsgCAMsort1") & vbCr & GlobalRM.GetString("strMsgCAMsort2"))
                    End If
                    k = ListBoxPrgsInput1.SelectedIndex
                    j = ArrayProgramsData(0, k).ProgramNumber
                    If IsProgramVideoOrRadioESType(0, j) > 0 Then
                        ' comando:  >6 V 1 ProgNum 4 3 #
                        ' CR
                        CommandToBoard = ">6 V 1 " & j & " 4 3 #" & vbCr
                        If GetIfCmdsIntoQueueFull() = False Then
                            SetCAMPriority(0, k, 3)
                            SetCommandToQueue(CommandToBoard)
                            ' visualizzo priorità sul titolo programma
                            TitoloServizio = ".............................." ' 44-14=30
                            TitoloServizio = TitoloServizio.Insert(0, ArrayProgramsData(0, k).Service_Name)
                            TotCarattTitolo = TitoloServizio.Length
                            If TotCarattTitolo > 35 Then
                                TitoloServizio = TitoloServizio.Substring(0, 35)
                            End If
                            ' inserisco il titolo + posizione priorità
                            TitoloServizioFormattato = TitoloServizio.Insert(30, " CAM=3")
                            ListBoxPrgsInput1.Items(k) = TitoloServizioFormattato
                        Else
                            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                        End If
                    Else
                        MsgBox(GlobalRM.GetString("strMsgNoVidAud")) ' messaggio solo video/audio possono essere convertiti
                    End If
                End If
            End If
        Else
            ' Unchecking clears priority 3 for input 1.
            ResetCAMPriority(0, 3) ' disattivazione reset priorità CAM
            MostrMsgCAM_deflag(0)
        End If
    End Sub
    ''' <summary>
    ''' Priority 4 CAM handler for input 1, following the same scan, type check, queue check and
    ''' relabel steps.
    ''' </summary>
    Private Sub ChkBoxCAM14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBoxCAM14.CheckedChanged
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim MaxPrg As Integer
        Dim TitoloServizioFormattato As String
        Dim TitoloServizio As String
        Dim TotCarattTitolo As Integer

        If ChkBoxCAM14.Checked = True Then
            MaxPrg = GetProgramAvaliableOnInput(0)
            If MaxPrg > 0 Then
                ' individuo ultimo programma selezionato
                k = -1
                For i = 0 To MaxPrg - 1
                    If ListBoxPrgsInput1.GetSelected(i) = True Then
                        k = i
                    End If
                Next
                If k > -1 Then
                    ' Compares the scan result with CI_ID_PrimoPrgElenco(0). It only warns, so a
                    ' mis-ordered selection is still processed.
                    If CI_ID_PrimoPrgElenco(0) > k Then
                        MsgBox(GlobalRM.GetString("strMsgCAMsort1") & vbCr & GlobalRM.GetString("strMsgCAMsort2"))
                    End If
                    k = ListBoxPrgsInput1.SelectedIndex
                    j = ArrayProgramsData(0, k).ProgramNumber
                    If IsProgramVideoOrRadioESType(0, j) > 0 Then
                        ' comando:  >6 V 1 ProgNum 4 4 #
                        ' CR
                        CommandToBoard = ">6 V 1 " & j & " 4 4 #" & vbCr
                        If GetIfCmdsIntoQueueFull() = False Then
                            ' The priority is recorded only because the queue check above passed,
                            ' and it is recorded before the command itself is queued.
                            SetCAMPriority(0, k, 4)
                            SetCommandToQueue(CommandToBoard)
                            ' visualizzo priorità sul titolo programma
                            TitoloServizio = ".............................." ' 44-14=30
                            TitoloServizio = TitoloServizio.Insert(0, ArrayProgramsData(0, k).Service_Name)
                            TotCarattTitolo = TitoloServizio.Length
                            If TotCarattTitolo > 35 Then
                                TitoloServizio = TitoloServizio.Substring(0, 35)
                            End If
                            ' inserisco il titolo + posizione priorità
                            TitoloServizioFormattato = TitoloServizio.Insert(30, " CAM=4")
                            ListBoxPrgsInput1.Items(k) = TitoloServizioFormattato
                        Else
                            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                        End If
                    Else
                        MsgBox(GlobalRM.GetString("strMsgNoVidAud")) ' messaggio solo video/audio possono essere convertiti
                    End If
                End If
            End If
        Else
            ' Unchecking clears priority 4 for input 1.
            ResetCAMPriority(0, 4) ' disattivazione reset priorità CAM
            MostrMsgCAM_deflag(0)
        End If
    End Sub
    ''' <summary>
    ''' Priority 5 CAM handler for input 1, with the same steps and priority number 5.
    ''' </summary>
    Private Sub ChkBoxCAM15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBoxCAM15.CheckedChanged
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim MaxPrg As Integer
        Dim TitoloServizioFormattato As String
        Dim TitoloServizio As String
        Dim TotCarattTitolo As Integer

        If ChkBoxCAM15.Checked = True Then
            MaxPrg = GetProgramAvaliableOnInput(0)
            If MaxPrg > 0 Then
                ' individuo ultimo programma selezionato
                k = -1
                For i = 0 To MaxPrg - 1
                    If ListBoxPrgsInput1.GetSelected(i) = True Then
                        k = i
                    End If
                Next
                If k > -1 Then
                    If CI_ID_PrimoPrgElenco(0) > k Then
                        MsgBox(GlobalRM.GetString("strMsgCAMsort1") & vbCr & GlobalRM.GetString("strMsgCAMsort2"))
                    End If
                    k = ListBoxPrgsInput1.SelectedIndex
                    j = ArrayProgramsData(0, k).ProgramNumber
                    If IsProgramVideoOrRadioESType(0, j) > 0 Then
                        ' comando:  >6 V 1 ProgNum 4 5 #
                        ' CR
                        CommandToBoard = ">6 V 1 " & j & " 4 5 #" & vbCr
                        If GetIfCmdsIntoQueueFull() = False Then
                            SetCAMPriority(0, k, 5)
                            SetCommandToQueue(CommandToBoard)
                            ' visualizzo priorità sul titolo programma
                            TitoloServizio = ".............................." ' 44-14=30
                            TitoloServizio = TitoloServizio.Insert(0, ArrayProgramsData(0, k).Service_Name)
                            TotCarattTitolo = TitoloServizio.Length
                            If TotCarattTitolo > 35 Then
                                TitoloServizio = TitoloServizio.Substring(0, 35)
                            End If
                            ' inserisco il titolo + posizione priorità
                            TitoloServizioFormattato = TitoloServizio.Insert(30, " CAM=5")
                            ListBoxPrgsInput1.Items(k) = TitoloServizioFormattato
                        Else
                            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                        End If
                    Else
                        MsgBox(GlobalRM.GetString("strMsgNoVidAud")) ' messaggio solo video/audio possono essere convertiti
                    End If
                End If
            End If
        Else
            ' Unchecking clears priority 5 for input 1.
            ResetCAMPriority(0, 5) ' disattivazione reset priorità CAM
            MostrMsgCAM_deflag(0)
        End If
    End Sub
    ''' <summary>
    ''' Priority 6 CAM handler for input 1, with the same steps and priority number 6.
    ''' </summary>
    Private Sub ChkBoxCAM16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBoxCAM16.CheckedChanged
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim MaxPrg As Integer
        Dim TitoloServizioFormattato As String
        Dim TitoloServizio As String
        Dim TotCarattTitolo As Integer

        If ChkBoxCAM16.Checked = True Then
            MaxPrg = GetProgramAvaliableOnInput(0)
            If MaxPrg > 0 Then
                ' individuo ultimo programma selezionato
                k = -1
                For i = 0 To MaxPrg - 1
                    If ListBoxPrgsInput1.GetSelected(i) = True Then
                        k = i
                    End If
                Next
                If k > -1 Then
                    If CI_ID_PrimoPrgElenco(0) > k Then
                        MsgBox(GlobalRM.GetString("strMsgCAMsort1") & vbCr & GlobalRM.GetString("strMsgCAMsort2"))
                    End If
                    k = ListBoxPrgsInput1.SelectedIndex
                    j = ArrayProgramsData(0, k).ProgramNumber
                    If IsProgramVideoOrRadioESType(0, j) > 0 Then
                        ' comando:  >6 V 1 ProgNum 4 6 #
                        ' CR
                        CommandToBoard = ">6 V 1 " & j & " 4 6 #" & vbCr
                        If GetIfCmdsIntoQueueFull() = False Then
                            SetCAMPriority(0, k, 6)
                            SetCommandToQueue(CommandToBoard)
                            ' visualizzo priorità sul titolo programma
                            TitoloServizio = ".............................." ' 44-14=30
                            TitoloServizio = TitoloServizio.Insert(0, ArrayProgramsData(0, k).Service_Name)
                            TotCarattTitolo = TitoloServizio.Length
                            If TotCarattTitolo > 35 Then
                                TitoloServizio = TitoloServizio.Substring(0, 35)
                            End If
                            ' inserisco il titolo + posizione priorità
                            TitoloServizioFormattato = TitoloServizio.Insert(30, " CAM=6")
                            ListBoxPrgsInput1.Items(k) = TitoloServizioFormattato
                        Else
                            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                        End If
                    Else
                        MsgBox(GlobalRM.GetString("strMsgNoVidAud")) ' messaggio solo video/audio possono essere convertiti
                    End If
                End If
            End If
        Else
            ' Unchecking clears priority 6 for input 1.
            ResetCAMPriority(0, 6) ' disattivazione reset priorità CAM
            MostrMsgCAM_deflag(0)
        End If
    End Sub
    ''' <summary>
    ''' Priority 7 CAM handler for input 1, with the same steps and priority number 7.
    ''' </summary>
    Private Sub ChkBoxCAM17_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBoxCAM17.CheckedChanged
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim MaxPrg As Integer
        Dim TitoloServizioFormattato As String
        Dim TitoloServizio As String
        Dim TotCarattTitolo As Integer

        If ChkBoxCAM17.Checked = True Then
            MaxPrg = GetProgramAvaliableOnInput(0)
            If MaxPrg > 0 Then
                ' individuo ultimo programma selezionato
                k = -1
                For i = 0 To MaxPrg - 1
                    If ListBoxPrgsInput1.GetSelected(i) = True Then
                        k = i
                    End If
                Next
                If k > -1 Then
                    ' The same non-blocking order warning as the other priority handlers.
                    If CI_ID_PrimoPrgElenco(0) > k Then
                        MsgBox(GlobalRM.GetString("strMsgCAMsort1") & vbCr & GlobalRM.GetString("strMsgCAMsort2"))
                    End If
                    k = ListBoxPrgsInput1.SelectedIndex
                    j = ArrayProgramsData(0, k).ProgramNumber
                    If IsProgramVideoOrRadioESType(0, j) > 0 Then
                        ' comando:  >6 V 1 ProgNum 4 7 #
                        ' CR
                        CommandToBoard = ">6 V 1 " & j & " 4 7 #" & vbCr
                        If GetIfCmdsIntoQueueFull() = False Then
                            SetCAMPriority(0, k, 7)
                            SetCommandToQueue(CommandToBoard)
                            ' visualizzo priorità sul titolo programma
                            TitoloServizio = ".............................." ' 44-14=30
                            TitoloServizio = TitoloServizio.Insert(0, ArrayProgramsData(0, k).Service_Name)
                            TotCarattTitolo = TitoloServizio.Length
                            If TotCarattTitolo > 35 Then
                                TitoloServizio = TitoloServizio.Substring(0, 35)
                            End If
                            ' inserisco il titolo + posizione priorità
                            TitoloServizioFormattato = TitoloServizio.Insert(30, " CAM=7")
                            ListBoxPrgsInput1.Items(k) = TitoloServizioFormattato
                        Else
                            MsgBox(GlobalRM.GetString("strMsgCodaPiena"))
                        End If
                    Else
                        MsgBox(GlobalRM.GetString("strMsgNoVidAud")) ' messaggio solo video/audio possono essere convertiti
                    End If
                End If
            End If
        Else
            ' Unchecking clears priority 7 for input 1, then calls MostrMsgCAM_deflag(0) as every
            ' other CAM handler does.
            ResetCAMPriority(0, 7) ' disattivazione reset priorità CAM
            MostrMsgCAM_deflag(0)
        End If
    End Sub
End Class
