Imports System.IO.Ports

''' <summary>
''' Lets the user choose the port, bit rate and handshaking, and whether the port opens at start.
''' OK raises UserInterfacePortSettings, which MainForm's SetPortParameters applies.
''' </summary>
Public Class PortSettingsDialog

    ''' <summary>
    ''' Shared, so handlers attach to the class, not to one dialog. OK raises it after
    ''' UserInterfacePortSettings. Handlers run synchronously, so the new settings are applied
    ''' before the request to show them.
    ''' </summary>
    Friend Shared Event UserInterfaceData(ByVal action As String, ByVal formText As String, ByVal textColor As Color)
    ''' <summary>
    ''' Raised only from OK, and only when a port is selected.
    ''' </summary>
    Friend Shared Event UserInterfacePortSettings(ByVal selectedPort As String, ByVal selectedBitRate As Integer, ByVal selectedHandshake As Handshake)

    ''' <summary>
    ''' The port of the last applied choice, set by SavePortParameters.
    ''' </summary>
    Friend oldPortName As String
    ''' <summary>
    ''' True once a value has changed since the last SavePortParameters.
    ''' </summary>
    Friend ParameterChanged As Boolean

    ''' <summary>
    ''' The port list is filled at construction, so a later SelectComPort call has names to match
    ''' against.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        DisplayComPorts()
    End Sub

    Friend Sub DisplayComPorts()
        ' Clearing first keeps repeated calls from adding duplicates. It also drops the current
        ' selection, so a caller must select again after refreshing.
        cmbPort.Items.Clear()
        For Each portName As String In ComPorts.myPortNames
            cmbPort.Items.Add(portName)
        Next
    End Sub

    Friend Sub SelectComPort(ByVal portName As String)
        SelectItemOrFirst(cmbPort, portName)
    End Sub

    Friend Sub SelectBitRate(ByVal bitRate As Integer)
        ' Contains compares the boxed Integer with Equals. If the list held bit rates as strings,
        ' 9600 would never match and the first item would be chosen instead.
        SelectItemOrFirst(cmbBitRate, bitRate)
    End Sub

    Friend Sub SelectHandshaking(ByVal handshaking As Handshake)
        SelectItemOrFirst(cmbHandshaking, handshaking)
    End Sub

    ''' <summary>
    ''' Example: with ports COM1 and COM3 listed, asking for COM5 selects COM1. If the list is
    ''' empty, the selection is left as it was.
    ''' </summary>
    Private Shared Sub SelectItemOrFirst(ByVal list As ComboBox, ByVal item As Object)
        ' Changing the selection fires SelectedIndexChanged, which sets ParameterChanged.
        ' SavePortParameters must therefore be called after the Select calls, or the flag stays
        ' set.
        If list.Items.Contains(item) Then
            list.SelectedItem = item
        ElseIf list.Items.Count > 0 Then
            list.SelectedIndex = 0
        End If
    End Sub

    Friend Sub SavePortParameters()
        ' With no port selected, CStr(Nothing) stores Nothing.
        oldPortName = CStr(cmbPort.SelectedItem)
        ParameterChanged = False
    End Sub

    Private Sub Parameter_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles cmbPort.SelectedIndexChanged, cmbBitRate.SelectedIndexChanged, cmbHandshaking.SelectedIndexChanged
        ParameterChanged = True
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' SelectedIndex is -1 when nothing is chosen, for example when the port list is empty. OK
        ' then raises nothing and only closes.
        If cmbPort.SelectedIndex > -1 Then
            RaiseEvent UserInterfacePortSettings(CStr(cmbPort.SelectedItem), CInt(cmbBitRate.SelectedItem),
                                                 DirectCast(cmbHandshaking.SelectedItem, Handshake))
            RaiseEvent UserInterfaceData("DisplayCurrentSettings", "", Color.Black)
        End If
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        ' Only the flag is reset. The lists keep the unapplied selections until the next Select
        ' calls.
        ParameterChanged = False
        Me.Close()
    End Sub

End Class
