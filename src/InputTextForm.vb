''' <summary>
''' Dialog that asks for an integer: OK stores the parsed value and closes, while Cancel closes and
''' keeps the earlier value. The caller preloads the value with SetValueITF and reads it back with
''' GetValueITF.
''' </summary>
Public Class InputTextForm

    Private GlobalVariableITF As Integer
    Private GlobalStringITF As String

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Dim LocalVarInt As Integer
        ' Non-numeric text keeps the form open and the stored value unchanged.
        If Not Integer.TryParse(MskTxtBoxInput.Text, LocalVarInt) Then Exit Sub
        GlobalVariableITF = LocalVarInt
        'chiude il form
        Me.Close()
    End Sub

    Private Sub BtnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAnnulla.Click
        Me.Close()
    End Sub

    Public Function GetValueITF() As Integer
        Return GlobalVariableITF
    End Function
    Public Sub SetValueITF(ByVal CurrentValue As Integer)
        GlobalVariableITF = CurrentValue
        MskTxtBoxInput.Text = CType(CurrentValue, String)
    End Sub

    Public Sub SetPrgNameITF(ByVal CurrentPrg As String)
        GlobalStringITF = CurrentPrg
        ' The label shows a localized prefix followed by the program name.
        LblITF_PrgName.Text = MainForm.GlobalRM.GetString("strLblLCN") + GlobalStringITF
    End Sub

End Class
