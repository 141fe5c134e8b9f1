Imports System.IO.Ports
Imports System.Threading

''' <summary>
''' Finds the serial ports, opens, closes and writes the selected one, and hands on what arrives.
''' Reading runs in a loop on its own thread, because Mono's SerialPort never raises DataReceived.
''' </summary>
Public Class ComPorts

    Friend Shared comPortExists As Boolean
    Friend Shared noComPortsMessage As String = "No COM ports found. Please attach a COM-port device."
    ''' <summary>
    ''' Sorted, in the same order as PortSettingsDialog.cmbPort.
    ''' </summary>
    Friend Shared myPortNames() As String

    Friend Shared Event UserInterfaceData(ByVal action As String, ByVal formText As String, ByVal textColor As Color)
    Friend Shared Event DeviceAnswerReadyToDecode(ByVal textToDecode As String)

    Friend SelectedPort As New SerialPort
    Friend PreviousPort As SerialPort
    Friend SavedPortName As String
    Friend SavedBitRate As Integer
    Friend SavedHandshake As Handshake
    Friend ParameterChanged As Boolean
    Friend PortChanged As Boolean
    Friend PortOpen As Boolean
    ''' <summary>
    ''' Length of the last chunk read, so ProcessTextboxInput does not send it back.
    ''' </summary>
    Friend ReceivedDataLength As Integer

    Public Sub New()
        FindComPorts()
    End Sub

    Friend Shared Sub FindComPorts()
        myPortNames = SerialPort.GetPortNames()
        Array.Sort(myPortNames)
        comPortExists = myPortNames.Length > 0
    End Sub

    Friend Function GetComPortsIfAvailable(ByVal portName As String) As Boolean
        FindComPorts()
        Return Array.IndexOf(myPortNames, portName) >= 0
    End Function

    Friend Function OpenComPort() As Boolean
        Try
            If Not SelectedPort.IsOpen Then
                SelectedPort.Open()
                Dim reader As New Thread(AddressOf ReadFromComPort)
                reader.IsBackground = True
                reader.Start(SelectedPort)
            End If
            RaiseEvent UserInterfaceData("DisplayCurrentSettings", "", Color.Black)
            Return True
        Catch ex As Exception When TypeOf ex Is InvalidOperationException OrElse
                TypeOf ex Is UnauthorizedAccessException OrElse TypeOf ex Is IO.IOException OrElse
                TypeOf ex Is ArgumentException
            RaiseEvent UserInterfaceData("DisplayStatus", "Could not open " & SelectedPort.PortName & ": " & ex.Message, Color.Red)
            Return False
        End Try
    End Function

    Friend Sub CloseComPort(ByVal portToClose As SerialPort)
        Try
            If portToClose IsNot Nothing AndAlso portToClose.IsOpen Then
                portToClose.Close()
            End If
        Catch ex As IO.IOException
            RaiseEvent UserInterfaceData("DisplayStatus", ex.Message, Color.Red)
        End Try
        RaiseEvent UserInterfaceData("DisplayCurrentSettings", "", Color.Black)
    End Sub

    Friend Sub WriteToComPort(ByVal textToWrite As String)
        Try
            SelectedPort.Write(textToWrite)
        Catch ex As Exception When TypeOf ex Is InvalidOperationException OrElse
                TypeOf ex Is IO.IOException OrElse TypeOf ex Is TimeoutException
            RaiseEvent UserInterfaceData("DisplayStatus", "Port " & SelectedPort.PortName & ": " & ex.Message, Color.Red)
        End Try
    End Sub

    Private Sub ReadFromComPort(ByVal state As Object)
        Dim port As SerialPort = CType(state, SerialPort)
        Dim received As String
        Try
            Do While port.IsOpen
                If port.BytesToRead > 0 Then
                    ' A short pause lets the rest of a reply arrive, so it is handed on whole.
                    Thread.Sleep(20)
                    received = port.ReadExisting()
                    If received.Length > 0 Then
                        ReceivedDataLength = received.Length
                        RaiseEvent UserInterfaceData("AppendToMonitorTextBox", received, Color.Black)
                        RaiseEvent DeviceAnswerReadyToDecode(received)
                    End If
                Else
                    Thread.Sleep(10)
                End If
            Loop
        Catch ex As Exception When TypeOf ex Is InvalidOperationException OrElse TypeOf ex Is IO.IOException
            ' The port was closed or its device removed: reading ends here.
        End Try
    End Sub

End Class
