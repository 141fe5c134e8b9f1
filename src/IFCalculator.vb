''' <summary>
''' Computes an intermediate frequency in MHz by subtracting a local-oscillator value from the typed
''' RF value. The combo box picks one of two oscillator pairs, and RF below 11700 chooses the lower
''' value of the pair. A result counts only inside the accepted band, and GetIFFrequency returns -1
''' otherwise. The last combo choice is remembered so SetOL can restore it.
''' </summary>
Public Class IFCalculator
    Private IFfreq As Integer = 0
    Private DatoPronto As Boolean = False
    Private CmbBoxIndexPreferito As Integer = 0


    Private Sub ButtonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnnulla.Click
        Me.Close()
    End Sub

    Private Sub BtnCalcolaIF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCalcolaIF.Click
        ' Cleared first so a failed calculation cannot leave an earlier result readable.
        DatoPronto = False
        Dim OL As Integer
        Dim RFreq As Integer
        ' Unparsable text leaves RFreq at 0, which then fails the band check.
        Integer.TryParse(MskTxtBoxRFreq.Text, RFreq)
        If (ComboBoxOL.SelectedIndex = 0) Then
            ' Example: RF 12000 with index 0 gives OL 10600 and IF 1400.
            If RFreq < 11700 Then
                OL = 9750
            Else
                OL = 10600
            End If
            CmbBoxIndexPreferito = 0
        ElseIf ComboBoxOL.SelectedIndex = 1 Then
            If RFreq < 11700 Then
                OL = 10000
            Else
                OL = 10750
            End If
            CmbBoxIndexPreferito = 1
        ElseIf ComboBoxOL.SelectedIndex = -1 Then
            'apriamo una msgbox
            MsgBox(MainForm.GlobalRM.GetString("strMsgOLselect"))
            Exit Sub
        End If
        ' Any index other than 0, 1 or -1 leaves OL at 0.
        IFfreq = RFreq - OL

        ' Accepts 950 through 2150 inclusive; RF 11000 minus 9750 gives 1250, which is accepted.
        If IFfreq > 949 And IFfreq < 2151 Then
            'abilita la visualizzazione
            DatoPronto = True
            LabelIFFreq.Text = MainForm.GlobalRM.GetString("strMsgIFFreq") + CType(IFfreq, String) + " MHz"
        Else
            MsgBox(MainForm.GlobalRM.GetString("strMsgIFWrong"))
        End If

    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Me.Close()
    End Sub

    Public Sub SetOL()
        ' Any remembered value other than 0 selects entry 1.
        If (CmbBoxIndexPreferito = 0) Then
            ComboBoxOL.SelectedIndex = 0
        Else
            ComboBoxOL.SelectedIndex = 1
        End If
    End Sub

    Public Function GetIFFrequency() As Integer
        If (DatoPronto = True) Then
            GetIFFrequency = IFfreq
        Else
            GetIFFrequency = -1
        End If
    End Function

    Private Sub IFCalculator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
