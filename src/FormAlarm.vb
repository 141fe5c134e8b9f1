' Keeps a ring of up to 100 alarm strings, each prefixed with a running count and "=", for viewing
' or saving. HandleAlarm_Message and SetNewAlarm write at gPointerAlarm, advance gAlarmCounter and
' wrap the pointer from 99 to 0, so the oldest slot is overwritten once 100 entries exist.
' HandleAlarm_Message also reacts to two specific alarm texts. The list view and the save button
' read the same array.
Imports System.Windows.Forms.Application
Imports System.Drawing.Font

Public Class FormAlarm
    ' Purpose   : Form allarme
    Const MaxEvent As Integer = 100
    ''' <summary>
    ''' Has MaxEvent+1 (101) slots, but the writers only use slots 0 to 99.
    ''' </summary>
    Dim gAlarmArrayString(MaxEvent) As String
    Dim gPointerAlarm As Integer = 0    'Pointer of message 
    ''' <summary>
    ''' Total of stored messages; it never wraps, and it becomes each entry's prefix.
    ''' </summary>
    Dim gAlarmCounter As Integer = 0

    Overloads Sub FormAlarm_Init()

        Dim iloop As Integer

        For iloop = 0 To MaxEvent
            ' Each slot gets its own index as text.
            gAlarmArrayString(iloop) = iloop
        Next

    End Sub

    Overloads Sub HandleAlarm_Message(ByVal AlarmString As String)
        Dim Str_Cmd As String
        Dim Msg_id As Integer

        gAlarmArrayString(gPointerAlarm) = gAlarmCounter & "=" & AlarmString
        ' Matching ignores case; a string holding both markers is handled only as a reset.
        If InStr(AlarmString, ">9 A [FPGA_reset]", CompareMethod.Text) > 0 Then
            MainForm.ChangeTimer_CheckStatus(260000)
            Msg_id = MsgBoxQueueLang.GetFreeMsgBoxIDQueue
            ' All three reconfiguration messages share the queue ID obtained above.
            MsgBoxQueueLang.SetMsgBoxQueue("strMsgReconfig1", Msg_id, True)
            MsgBoxQueueLang.SetMsgBoxQueue("strMsgReconfig2", Msg_id, True)
            MsgBoxQueueLang.SetMsgBoxQueue("strMsgReconfig3", Msg_id, True)
        ElseIf (InStr(AlarmString, ">9 A [CAM_INT]", CompareMethod.Text) > 0) Then
            If InputTuner(0).CAM = True Then
                InputTuner(0).CAMStatus = 1  'Set cam is ready after a Reset
            End If
            If InputTuner(1).CAM = True Then
                InputTuner(1).CAMStatus = 1  'Set cam is ready after a Reset
            End If
            Str_Cmd = ">6 S 1 #" & vbCr  'Set reload Database CAM
            ' If the queue is full, the reload command is dropped and the user gets a queue-full
            ' message.
            If GetIfCmdsIntoQueueFull() = False Then
                Call SetCommandToQueue(Str_Cmd)
            Else
                Msg_id = MsgBoxQueueLang.GetFreeMsgBoxIDQueue
                MsgBoxQueueLang.SetMsgBoxQueue("strMsgCodaPiena", Msg_id, True)
            End If
        End If

        gAlarmCounter = gAlarmCounter + 1  'Pointer all time Increase
        ' After 105 messages, slots 0 to 4 hold entries 100 to 104 and slots 5 to 99 hold entries
        ' 5 to 99.
        If gPointerAlarm = 99 Then
            gPointerAlarm = 0
        Else
            gPointerAlarm = gPointerAlarm + 1
        End If

    End Sub

    Private Sub ShowEventWindows()
        Dim iloop As Integer
        Dim limit As Integer
        ListBoxAlarm.Items.Clear() 'Clear the ListBox

        ' Before the wrap, gPointerAlarm equals gAlarmCounter. After it, all 100 slots are listed
        ' in slot order, and the count prefix shows the real order.
        If gAlarmCounter >= MaxEvent Then
            limit = MaxEvent
        Else
            limit = gPointerAlarm
        End If

        If gAlarmCounter > 0 Then
            For iloop = 0 To limit - 1
                If gAlarmArrayString(iloop).Length > 0 Then
                    ListBoxAlarm.Items.Add(gAlarmArrayString(iloop)) 'Add item in ListBox
                End If
            Next
        End If
        Me.Update()
    End Sub


    Private Sub BtnAlarmOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAlarmOK.Click
        Me.Close() 'Close the form
    End Sub

    Private Sub BtnShowListAlarm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShowListAlarm.Click
        Call ShowEventWindows() 'Show windows and process
    End Sub

    Private Sub BtnSaveAlarm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSaveAlarm.Click
        Dim i As Integer
        Dim str As String

        Me.SaveFileDialogEvents.Filter = "text files (*.txt)|*.txt" 'Select only file text type
        If Me.SaveFileDialogEvents.ShowDialog() = DialogResult.OK And Me.SaveFileDialogEvents.FileName <> "" Then 'Save File name if selected

            Try
                FileOpen(1, Me.SaveFileDialogEvents.FileName, OpenMode.Output)

                str = "Elenco allarmi \ eventi sul TRSM serie 8800"
                PrintLine(1, str)
                ' With 3 alarms, slots 0 to 2 are written; with 150 alarms, all 100 slots are
                ' written.
                For i = 0 To Math.Min(gAlarmCounter, MaxEvent) - 1
                    PrintLine(1, gAlarmArrayString(i))
                Next
                FileClose(1)
            Catch
                MsgBox("Error file opening. Please close")
            Finally
                FileClose(1)
            End Try

        End If
    End Sub

    Private Sub FormAlarm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Overloads Sub SetNewAlarm(ByVal AlarmString As String)

        ' Stores the alarm like HandleAlarm_Message, but takes no action on its text.
        gAlarmArrayString(gPointerAlarm) = gAlarmCounter & "=" & AlarmString
        gAlarmCounter = gAlarmCounter + 1 'Pinter all time Increase
        If gPointerAlarm = 99 Then
            gPointerAlarm = 0
        Else
            gPointerAlarm = gPointerAlarm + 1
        End If

    End Sub
End Class
