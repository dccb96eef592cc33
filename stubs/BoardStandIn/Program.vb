' BoardStandIn: a stand-in for the force-sensor evaluation board. It replaces the real board
' hardware (USB serial "Evakit" boards and the Ethernet/UDP board) by playing the board's side of
' the protocols the PC program uses (McuController/MMS101_main over serial, Form_Ethernet over UDP).
'
' Usage (run with mono):
'   mono BoardStandIn.exe serial <pty-path> [options]   talk over a pty made by socat (start-serial.sh)
'   mono BoardStandIn.exe udp <port> [options]          answer UDP datagrams on 127.0.0.1:<port>
' Options:
'   --force Fx,Fy,Fz,Mx,My,Mz   load reported in N and Nm (default 0,0,0,0,0,0);
'                               raw = N*1000 and Nm*100000, sent as signed 24-bit big-endian
'   --protocol i2c|spi          what serial command 0x32 (read protocol) answers (default i2c)
'   --fw a.b.c.d                firmware version reported (default 2.0.0.0)
'   --bind <ip>                 UDP address to bind (default 127.0.0.1)
'   --log                       print every command and reply (hex) on stderr
' Stop it by killing its pid (start-serial.sh writes the pids to a file; see stop-serial.sh).
'
' Serial frames PC->board: [class][count][count bytes]; replies [status][N][N bytes], one per
' command. Class 0x54 MCU commands are handled here; 0x49 (I2C), 0x53 (SPI) and MCU commands
' that are about the AFE chips go to AfeChips (AfeChips.vb); bootload (B0) is also offered to
' AfeChips, which may refuse it.

Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Program
    Private rawForce(5) As Integer
    Private forceN(5) As Double
    Private fwVersion() As Byte = {2, 0, 0, 0}
    Private protocolSpi As Boolean = False
    Private logOn As Boolean = False
    Private bindAddress As String = "127.0.0.1"

    Function Main(args() As String) As Integer
        If args.Length < 2 Then Return Usage()
        Dim mode As String = args(0).ToLowerInvariant()
        Dim target As String = args(1)
        Dim i As Integer = 2
        Try
            While i < args.Length
                Select Case args(i)
                    Case "--force"
                        Dim parts() As String = args(i + 1).Split(","c)
                        If parts.Length <> 6 Then Return Usage()
                        For k As Integer = 0 To 5
                            forceN(k) = Double.Parse(parts(k), CultureInfo.InvariantCulture)
                            rawForce(k) = ToRaw(forceN(k) * If(k < 3, 1000.0, 100000.0))
                        Next
                        i += 2
                    Case "--protocol"
                        protocolSpi = (args(i + 1).ToLowerInvariant() = "spi")
                        i += 2
                    Case "--fw"
                        fwVersion = args(i + 1).Split("."c).Select(Function(s) Byte.Parse(s)).ToArray()
                        If fwVersion.Length <> 4 Then Return Usage()
                        i += 2
                    Case "--bind"
                        bindAddress = args(i + 1)
                        i += 2
                    Case "--log"
                        logOn = True
                        i += 1
                    Case Else
                        Return Usage()
                End Select
            End While
        Catch ex As Exception
            Return Usage()
        End Try

        If mode = "serial" Then
            RunSerial(target)
        ElseIf mode = "udp" Then
            RunUdp(Integer.Parse(target))
        Else
            Return Usage()
        End If
        Return 0
    End Function

    Private Function Usage() As Integer
        Console.Error.WriteLine("usage: BoardStandIn.exe serial <pty-path>|udp <port> [--force Fx,Fy,Fz,Mx,My,Mz] [--protocol i2c|spi] [--fw a.b.c.d] [--bind ip] [--log]")
        Return 2
    End Function

    ' Clamps to the signed 24-bit range.
    Private Function ToRaw(v As Double) As Integer
        Return CInt(Math.Max(-8388608.0, Math.Min(8388607.0, Math.Round(v))))
    End Function

    Private Sub Put24(buf() As Byte, pos As Integer, v As Integer)
        buf(pos) = CByte((v >> 16) And &HFF)
        buf(pos + 1) = CByte((v >> 8) And &HFF)
        buf(pos + 2) = CByte(v And &HFF)
    End Sub

    Private Function HexStr(b() As Byte, Optional count As Integer = -1) As String
        If count < 0 Then count = b.Length
        Dim sb As New StringBuilder()
        For k As Integer = 0 To count - 1
            sb.Append(b(k).ToString("X2")).Append(" "c)
        Next
        Return sb.ToString().TrimEnd()
    End Function

    Private Sub Log(s As String)
        If logOn Then Console.Error.WriteLine(DateTime.Now.ToString("HH:mm:ss.fff") & " " & s)
    End Sub

    ' ===================================================================== serial board
    Private ptyPath As String
    Private inStream As FileStream
    Private outStream As FileStream
    Private ReadOnly writeLock As New Object
    Private afe As AfeChips

    ' Board MODE reported by 0x80: 1 not started, 2 starting, 3 booted.
    Private bootMode As Byte = 1
    Private intervalUs As Integer = 10000
    Private restartCount As Integer = 0
    Private streamThread As Thread
    Private streamRun As Boolean = False

    Private Sub RunSerial(path As String)
        afe = New AfeChips(forceN, protocolSpi)
        ptyPath = path
        inStream = New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
        outStream = New FileStream(path, FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
        Console.Error.WriteLine("BoardStandIn: serial on " & path)
        Dim payload() As Byte
        Do
            Dim cls As Integer = ReadByteBlocking()
            Dim count As Integer = ReadByteBlocking()
            ReDim payload(count - 1)
            For k As Integer = 0 To count - 1
                payload(k) = CByte(ReadByteBlocking())
            Next
            Dim reply() As Byte = HandleSerial(CByte(cls), payload)
            Log("rx " & cls.ToString("X2") & " " & count.ToString("X2") & " " & HexStr(payload) & "  ->  " & HexStr(reply))
            SendSerial(reply)
        Loop
    End Sub

    Private Function ReadByteBlocking() As Integer
        Do
            Dim b As Integer = inStream.ReadByte()
            If b >= 0 Then Return b
            ' End of file: the pty went away (socat restarted). Wait and reopen the same path.
            Thread.Sleep(200)
            Try
                inStream.Dispose()
                inStream = New FileStream(ptyPath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
                SyncLock writeLock
                    outStream.Dispose()
                    outStream = New FileStream(ptyPath, FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
                End SyncLock
            Catch ex As IOException
            End Try
        Loop
    End Function

    Private Sub SendSerial(data() As Byte)
        SyncLock writeLock
            outStream.Write(data, 0, data.Length)
            outStream.Flush()
        End SyncLock
    End Sub

    Private Function Ok(ParamArray data() As Byte) As Byte()
        Dim r(data.Length + 1) As Byte
        r(0) = 0
        r(1) = CByte(data.Length)
        Array.Copy(data, 0, r, 2, data.Length)
        Return r
    End Function

    Private Function HandleSerial(cls As Byte, payload() As Byte) As Byte()
        Select Case cls
            Case &H54
                If payload.Length = 0 Then Return Ok()
                Dim args(payload.Length - 2) As Byte
                Array.Copy(payload, 1, args, 0, args.Length)
                Return HandleMcu(payload(0), args)
            Case &H49
                Return If(afe.HandleI2c(payload), Ok())
            Case &H53
                Return If(afe.HandleSpi(payload), Ok())
            Case &HB4
                ' Reset: streaming stops and the board comes back not started.
                StopStream()
                bootMode = 1
                Return Ok()
            Case Else
                Return New Byte() {1, 0}
        End Select
    End Function

    Private Function Arg24(args() As Byte) As Integer
        If args.Length < 3 Then Return -1
        Return (CInt(args(0)) << 16) Or (CInt(args(1)) << 8) Or args(2)
    End Function

    Private Function HandleMcu(cmd As Byte, args() As Byte) As Byte()
        Select Case cmd
            Case &H10, &H1D, &H36   ' select board, model set, switch regulator
                Return Ok()
            Case &H15               ' firmware version
                Return Ok(fwVersion)
            Case &HB0               ' bootload: the next status read says "starting", then "booted"
                ' AfeChips may refuse (chips not ready); its non-zero status is passed on.
                Dim chipReply() As Byte = afe.HandleMcu(cmd, args)
                If chipReply IsNot Nothing AndAlso chipReply(0) <> 0 Then Return chipReply
                StopStream()
                bootMode = 2
                Return Ok()
            Case &H80               ' status: 00 04 x x MODE x
                Dim r() As Byte = Ok(0, 0, bootMode, 0)
                If bootMode = 2 Then bootMode = 3
                Return r
            Case &H43               ' measurement interval, 24-bit BE microseconds
                Dim v As Integer = Arg24(args)
                If v > 0 Then intervalUs = v
                Return Ok()
            Case &H44               ' restart count, 24-bit BE
                Dim v As Integer = Arg24(args)
                If v >= 0 Then restartCount = v
                Return Ok()
            Case &H23               ' start streaming (mode in args(0)); the ack goes out before any frame
                StopStream()
                SendSerial(Ok())
                Log("start streaming, interval " & intervalUs & " us")
                streamRun = True
                streamThread = New Thread(AddressOf StreamLoop)
                streamThread.IsBackground = True
                streamThread.Start()
                Return New Byte() {}
            Case &H33               ' stop streaming; no frame follows this reply
                StopStream()
                Return Ok()
            Case &H32               ' read protocol: 0 I2C, 1 SPI
                Return Ok(If(protocolSpi, CByte(1), CByte(0)))
        End Select
        ' Commands about the AFE chips: AfeChips answers first; these defaults apply when it
        ' returns Nothing.
        Dim chip() As Byte = afe.HandleMcu(cmd, args)
        If chip IsNot Nothing Then Return chip
        Select Case cmd
            Case &H21               ' data ready
                Return Ok(1)
            Case Else               ' 13/1B slave address, 14 reset sample, 1C select axis, others
                Return Ok()
        End Select
    End Function

    Private Sub StopStream()
        Dim t As Thread = streamThread
        streamRun = False
        If t IsNot Nothing Then
            t.Join()
            streamThread = Nothing
        End If
    End Sub

    ' Sends 25-byte frames 00 17 00 00 | Fx Fy Fz Mx My Mz (s24 BE) | interval (u24 BE, us) at the
    ' interval set by 0x43; the interval field holds the time actually elapsed since the last frame.
    Private Sub StreamLoop()
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Dim lastUs As Long = 0
        Dim nextUs As Long = Math.Max(1000, intervalUs)
        Dim frame(24) As Byte
        frame(1) = &H17
        While streamRun
            Dim nowUs As Long = sw.ElapsedTicks * 1000000L \ Stopwatch.Frequency
            If nowUs < nextUs Then
                Thread.Sleep(CInt(Math.Max(0, Math.Min(50, (nextUs - nowUs) \ 1000))))
                Continue While
            End If
            For k As Integer = 0 To 5
                Put24(frame, 4 + 3 * k, rawForce(k))
            Next
            Put24(frame, 22, CInt(Math.Min(&HFFFFFF, nowUs - lastUs)))
            lastUs = nowUs
            nextUs += Math.Max(1000, intervalUs)
            If nextUs < nowUs Then nextUs = nowUs  ' do not burst after a stall
            SendSerial(frame)
        End While
    End Sub

    ' ===================================================================== UDP board
    Private Const UDP_SENSORS As Integer = 5   ' hardware version 1
    Private udpState As Byte = 1               ' 1 idle, 2 booting, 3 booted, 4 measuring, 5 reset
    Private sensorMask As Byte = &H1F
    Private sampleIndex As Integer = 0
    Private lastSample As Stopwatch

    Private Sub RunUdp(port As Integer)
        Dim udp As New UdpClient(New IPEndPoint(IPAddress.Parse(bindAddress), port))
        Console.Error.WriteLine("BoardStandIn: UDP on " & bindAddress & ":" & port)
        Do
            Dim remote As IPEndPoint = Nothing
            Dim req() As Byte
            Try
                req = udp.Receive(remote)
            Catch ex As SocketException
                ' e.g. ICMP port unreachable from an earlier reply; keep serving
                Continue Do
            End Try
            If req.Length = 0 Then Continue Do
            Dim reply() As Byte = HandleUdp(req)
            Log("udp " & remote.ToString() & " " & HexStr(req) & "  ->  " & HexStr(reply, Math.Min(reply.Length, 28)) & If(reply.Length > 28, " ...", ""))
            udp.Send(reply, reply.Length, remote)
        Loop
    End Sub

    Private Function HandleUdp(req() As Byte) As Byte()
        Select Case req(0)
            Case &HA2   ' version: 00 00 HWmaj HWmin FW1..FW4
                Return New Byte() {0, 0, 1, 0, fwVersion(0), fwVersion(1), fwVersion(2), fwVersion(3)}
            Case &HA0   ' select protocol and sensor mask
                If req.Length >= 3 Then sensorMask = req(2)
                Return New Byte() {0, 0}
            Case &HB0   ' boot: the next status says booting (2), then booted (3)
                udpState = 2
                Return New Byte() {0, 0}
            Case &H80   ' status: 00 00 x x STATE x
                Dim r() As Byte = {0, 0, 0, 0, udpState, 0}
                If udpState = 2 Then udpState = 3
                Return r
            Case &HF0   ' start measuring
                udpState = 4
                sampleIndex = 0
                lastSample = Stopwatch.StartNew()
                Return New Byte() {0, 0}
            Case &HB2   ' stop measuring
                If udpState = 4 Then udpState = 3
                Return New Byte() {0, 0}
            Case &HB4   ' reset
                udpState = 1
                Return New Byte() {0, 0}
            Case &HC0   ' restart (taken between temperature readings)
                Return New Byte() {0, 0}
            Case &HE0
                Return UdpData()
            Case Else
                Return New Byte() {1, 0}
        End Select
    End Function

    ' 10 + 18*N bytes: [4-5] sample index (BE, 0 = no new data), [6-9] interval in us (BE), then
    ' per sensor slot Fx..Mz as signed 24-bit BE. Each poll while measuring is a new sample.
    Private Function UdpData() As Byte()
        Dim r(10 + 18 * UDP_SENSORS - 1) As Byte
        If udpState <> 4 Then Return r
        ' A UInt16 counter that skips 0 (0 means no new data).
        sampleIndex = If(sampleIndex >= UShort.MaxValue, 1, sampleIndex + 1)
        r(4) = CByte(sampleIndex >> 8)
        r(5) = CByte(sampleIndex And &HFF)
        Dim us As Long = lastSample.ElapsedTicks * 1000000L \ Stopwatch.Frequency
        lastSample.Restart()
        Dim ius As UInteger = CUInt(Math.Min(UInteger.MaxValue, us))
        r(6) = CByte(ius >> 24)
        r(7) = CByte((ius >> 16) And &HFF)
        r(8) = CByte((ius >> 8) And &HFF)
        r(9) = CByte(ius And &HFF)
        For s As Integer = 0 To UDP_SENSORS - 1
            If (sensorMask And (1 << s)) = 0 Then Continue For
            For k As Integer = 0 To 5
                Put24(r, 10 + 18 * s + 3 * k, rawForce(k))
            Next
        Next
        Return r
    End Function
End Module
