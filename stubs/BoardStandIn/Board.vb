' Stands in for the DVB transmodulator board, which cannot be had here. It sits on the far end of
' the serial line (socat's pseudo-terminal), reads commands from standard input up to CR and
' answers on standard output in the board's line protocol, from the state the commands set. Each
' command and answer is logged on standard error.
Imports System.IO
Imports System.Threading

Module Board

    Private Class Service
        Public Number, StreamType, Bandwidth, LCN, Destination, CAMPriority As Integer
        Public Scrambled As Boolean
        Public Name As String
    End Class

    Private Class Tuner
        Public Power As String = "ON"
        Public Polarity As String = "VER"
        Public Tone As String = "LOW"
        Public DiSEqC As String = "DSQOFF"
        Public Frequency, SymbolRateOrBandwidth As Integer
    End Class

    Private Class Output
        Public RF As Integer
        Public Constellation As Integer = 64
        Public CodeRate As Integer = 23
        Public GuardInterval As Integer = 32
    End Class

    Private InputCount As Integer = 2
    Private InputType As String = "DVBS"
    Private HasCAM As Boolean = True
    Private ProductCode As String = "TW8802"
    Private FirmwareVersion As String = "1.17"
    Private BitstreamVersion As String = "2.04"
    Private MaxPrograms As Integer = 120
    Private ReadOnly Tuners(3) As Tuner
    Private ReadOnly Services(3) As List(Of Service)
    Private ReadOnly Outputs(3) As Output
    Private ChannelFrequency As Integer = 474000
    Private ChannelBandwidth As Integer = 8
    Private DACmV As Integer = 550
    Private ReadOnly Writer As TextWriter = Console.Out

    Sub Main(ByVal args As String())
        Dim servicesFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "services.txt")
        For i As Integer = 0 To args.Length - 2 Step 2
            Select Case args(i)
                Case "--inputs" : InputCount = CInt(args(i + 1))
                Case "--type" : InputType = args(i + 1)
                Case "--cam" : HasCAM = args(i + 1) = "yes"
                Case "--product" : ProductCode = args(i + 1)
                Case "--firmware" : FirmwareVersion = args(i + 1)
                Case "--bitstream" : BitstreamVersion = args(i + 1)
                Case "--maxprogs" : MaxPrograms = CInt(args(i + 1))
                Case "--services" : servicesFile = args(i + 1)
            End Select
        Next
        For i As Integer = 0 To 3
            Tuners(i) = New Tuner
            Services(i) = New List(Of Service)
            Outputs(i) = New Output
        Next
        For Each line As String In File.ReadAllLines(servicesFile)
            If line.Trim().Length = 0 OrElse line.StartsWith("#") Then Continue For
            Dim f As String() = line.Split(New Char() {" "c}, 7)
            Services(CInt(f(0)) - 1).Add(New Service With {.Number = CInt(f(1)), .StreamType = CInt(f(2)),
                .Bandwidth = CInt(f(3)), .LCN = CInt(f(4)), .Scrambled = f(5) = "1", .Name = f(6)})
        Next

        Dim command As New Text.StringBuilder
        Dim c As Integer = Console.In.Read()
        Do While c >= 0
            If c = 13 Then
                Dim text As String = command.ToString().Trim()
                command.Clear()
                If text.Length > 0 Then Answer(text)
            Else
                command.Append(ChrW(c))
            End If
            c = Console.In.Read()
        Loop
    End Sub

    Private Sub Send(ByVal reply As String)
        SyncLock Writer
            Console.Error.WriteLine(">> " & reply)
            Writer.Write(reply & vbCr)
            Writer.Flush()
        End SyncLock
    End Sub

    Private Sub Answer(ByVal command As String)
        Console.Error.WriteLine("<< " & command)
        Dim a As String() = command.TrimEnd("#"c, " "c).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim head As String = If(command.Length >= 4, command.Substring(0, 4), command)
        Dim reply As String = Nothing
        Try
            reply = BuildReply(head, a)
        Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is IndexOutOfRangeException OrElse
                TypeOf ex Is ArgumentOutOfRangeException OrElse TypeOf ex Is InvalidCastException
            reply = Nothing
        End Try
        If reply Is Nothing Then reply = head & " Decode Error menu"
        Send(reply & " ACK#")
        If head = ">2 W" Then
            ' A logic reset: the board reports it on its own a moment later.
            Dim alarm As New Thread(Sub()
                                        Thread.Sleep(1000)
                                        Send(">9 A [FPGA_reset] ACK#")
                                    End Sub)
            alarm.Start()
        End If
    End Sub

    Private Function Arg(ByVal a As String(), ByVal i As Integer) As Integer
        Return CInt(a(i))
    End Function

    Private Function BuildReply(ByVal head As String, ByVal a As String()) As String
        Select Case head
            Case ">1 L", ">1 A", ">1 T"
                Dim n As Integer = Arg(a, 2)
                Dim t As Tuner = Tuners(n - 1)
                If head = ">1 L" Then
                    t.Power = a(3) : t.Polarity = a(4) : t.Tone = a(5) : t.DiSEqC = a(6)
                ElseIf head = ">1 A" Then
                    t.Power = a(3)
                ElseIf a.Length >= 5 Then
                    t.Frequency = Arg(a, 3) : t.SymbolRateOrBandwidth = Arg(a, 4)
                End If
                Return TunerReport(head, n, t)
            Case ">2 S"
                Dim n As Integer = Arg(a, 2)
                Return head & " Src=" & n & " Prgs=" & If(Tuners(n - 1).Frequency > 0, Services(n - 1).Count, 0)
            Case ">2 P"
                Dim n As Integer = Arg(a, 2), i As Integer = Arg(a, 3)
                Dim s As Service = Services(n - 1)(i)
                Return head & " Idx=" & i & " PrgN=" & s.Number & " Src=" & n & " Dest=" & s.Destination.ToString("00") &
                    " StrType=" & s.StreamType & " Bw=" & s.Bandwidth & " LCN=" & s.LCN & " Scramble=" & If(s.Scrambled, 1, 0)
            Case ">2 N"
                Dim n As Integer = Arg(a, 2), i As Integer = Arg(a, 3)
                Dim s As Service = Services(n - 1)(i)
                Return head & " Idx=" & i & " PrgN=" & s.Number & " Src=" & n & " Status=1 ServiceName=" & s.Name
            Case ">2 A", ">2 R"
                Dim n As Integer = Arg(a, 2), out As Integer = Arg(a, 4)
                Dim s As Service = Services(n - 1).Find(Function(x) x.Number = Arg(a, 3))
                If s Is Nothing Then Return head & " Src=" & n & " PrgN=" & a(3) & " Dest=0" & If(head = ">2 A", " Bw=0", "")
                If head = ">2 A" Then
                    s.Destination = s.Destination Or (1 << (out - 1))
                    Return head & " Src=" & n & " PrgN=" & s.Number & " Dest=" & out & " Bw=" & s.Bandwidth
                End If
                s.Destination = s.Destination And Not (1 << (out - 1))
                Return head & " Src=" & n & " PrgN=" & s.Number & " Dest=" & out
            Case ">2 C"
                Dim n As Integer = Arg(a, 2)
                Dim s As Service = Services(n - 1).Find(Function(x) x.Number = Arg(a, 3))
                If s IsNot Nothing Then s.LCN = Arg(a, 4)
                Return head & " Src=" & n & " PrgN=" & a(3) & " LCN=" & If(s Is Nothing, 0, s.LCN)
            Case ">2 T"
                Return head & " Src=" & a(2) & " Dest=" & a(3)
            Case ">2 M"
                ' The packet loss is always 0 here, whatever output is asked for, whereas a real
                ' device counts the packets it actually loses.
                Return head & " Dest=" & a(3) & " PckLost=0"
            Case ">2 V"
                Return head & " Ver=" & BitstreamVersion
            Case ">2 W"
                Return head & " State=1"
            Case ">2 I"
                Return head & " " & a(2)
            Case ">2 L"
                ' A record is written (status 0) when it is hex whose bytes, checksum included, add up to 0.
                Dim sum As Integer = 0, value As Integer = 0
                Dim record As String = If(a.Length > 3, a(3), "")
                For i As Integer = 1 To record.Length - 2 Step 2
                    If Not Integer.TryParse(record.Substring(i, 2), Globalization.NumberStyles.HexNumber, Nothing, value) Then sum = 1 : Exit For
                    sum += value
                Next
                Return head & If(record.StartsWith(":") And sum Mod 256 = 0, " 0", " 1") & " ID=" & a(2)
            Case ">3 D"
                If a.Length >= 4 Then ChannelFrequency = Arg(a, 2) : ChannelBandwidth = Arg(a, 3)
                Return head & " ChFreq=" & ChannelFrequency & " ChBw=" & ChannelBandwidth
            Case ">3 M"
                Dim k As Integer = Arg(a, 2)
                Dim o As Output = Outputs(k - 1)
                If a.Length >= 7 Then
                    o.RF = Arg(a, 3) : o.Constellation = Arg(a, 4) : o.CodeRate = Arg(a, 5) : o.GuardInterval = Arg(a, 6)
                End If
                Return head & " Dest=" & k & " RF=" & o.RF & " Cost=" & o.Constellation & " CodeRate=" & o.CodeRate &
                    " GuardInterval=" & o.GuardInterval
            Case ">3 A"
                If a.Length >= 3 Then DACmV = Arg(a, 2)
                Return head & " DACmV=" & DACmV
            Case ">3 H"
                Return head & " AD9789=45.5 STM32=38.0"
            Case ">5 Q"
                Return head & " N" & InputCount & " Tuner " & InputType & If(HasCAM, " CAM", "")
            Case ">5 V"
                Return head & " Ver=" & FirmwareVersion & " Prod=" & ProductCode & " MaxProgs=" & MaxPrograms
            Case ">5 T"
                Return head & If(a.Length >= 9, " Set=1", " Set=0")
            Case ">6 S"
                Return head & " SlotID=" & a(2) & " SlotState=" & If(HasCAM, 2, 0)
            Case ">6 V"
                Dim n As Integer = Arg(a, 2)
                Dim s As Service = Services(n - 1).Find(Function(x) x.Number = Arg(a, 3))
                s.CAMPriority = Arg(a, 5)
                Return head & " Src=" & n & " CAMState=" & If(s.Scrambled, 1, 0) & " PrgN=" & s.Number
            Case ">7 D"
                Return head & " " & a(2)
        End Select
        Return Nothing
    End Function

    Private Function TunerReport(ByVal head As String, ByVal n As Integer, ByVal t As Tuner) As String
        ' Lock here depends only on whether a frequency has been set, and the input power, C/N and
        ' BER figures are fixed text, whereas a real tuner reports lock and these figures from the
        ' signal it actually receives.
        Dim locked As String = If(t.Frequency > 0, "Locked", "NoLock")
        If InputType = "DVBT" Then
            Return head & " Tuner" & n & " " & locked & " Voltage=" & t.Power & " Freq=" & t.Frequency &
                " Bandwidth=" & t.SymbolRateOrBandwidth & " InputPower=-60 dBm SNRLevel=25 dB C/N= 25.0 dB BER=12*10E-9"
        End If
        Return head & " Tuner" & n & " " & locked & " LNBPower=" & t.Power & " Polarity=" & t.Polarity & " Tone=" & t.Tone &
            " DiseqC=" & t.DiSEqC & " OLF=0 OTF=0 Freq=" & t.Frequency & " SymbRate=" & t.SymbolRateOrBandwidth &
            " IMON=1 VMON=1 TMON=1 InputPower=-45 dBm C/N=12.5 BER=25*10E-7"
    End Function

End Module
