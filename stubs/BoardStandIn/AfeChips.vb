' AfeChips: part of BoardStandIn, the stand-in for the force-sensor evaluation board. It is a
' stand-in for the six AFE chips (Fx, Fy, Fz, Mx, My, Mz) behind the board's I2C / SPI bridge and
' for the board firmware commands that concern them; it replaces those chips (no real hardware).
' Written from what the callers in src/ (Commander, McuController, MainForm, TabCmd*, TabVerify,
' TabEval.3, TabCalibration, TabNVMWrite*, TabDebug) send and parse.
'
' Called by Program.vb:
'   HandleI2c(payload)   frame 49 n payload. payload(0) = addr<<1 (write: chip bytes follow) or
'                        addr<<1|1 (read: payload(1) = byte count). Reply [status][N][data].
'   HandleSpi(payload)   frame 53 n payload. payload(0) = 57 write (chip bytes follow) or
'                        52 read (chip bytes, last byte = byte count). Goes to the chip chosen by
'                        MCU command 1C.
'   HandleMcu(cmd,args)  MCU (class 54) commands 14 1B 1C 21 22 27 42 50 51 52 B0; Nothing for others.
'
' Model:
' - I2C: chip i answers at the 7-bit address the board was given for channel i by MCU 1B (i, addr);
'   until then 0x71 + i (the program's default boxes). A write goes to every chip at that address
'   that is not held in reset; a read comes from the first one. No such chip: status I2C_NACK (02),
'   N = 0. With the board in SPI mode (protocolSpi) no chip is on the I2C bus, so all I2C NACKs.
' - SPI: to the chip chosen by 1C. With the board in I2C mode, or the chip held in reset, nothing
'   drives MISO: writes do nothing and reads return FF bytes (status 00, SPI has no acknowledge).
' - A read returns the data of the last read-type command (80, C0+2i, D0, D2, D4, D6) written to
'   that chip (for SPI, the command in the same frame); after any other command, the status byte.
' - Chip status (80): 00 shutdown, C5 standby, E5 idle, ED active. Bit 7 follows the regulator
'   (20 REGOFF clears, 30 REGON sets) and bit 1 the external power switch (3A on, 2A off).
'   70 reset: to idle, registers kept. 72 reset all and a reset pulse (MCU 14): power-on state,
'   registers cleared and the analog trim registers 71..74 reloaded from NVM area 2 bytes 2..5.
' - Registers: 256 per chip, read back as written, except 22 (bit 0, sequencer counter reset,
'   completes at once: reads back without bit 0) and 54 (PCONG: after an NVM read, 08 if that cell
'   is programmed, 07 if it is blank).
' - NVM: three 256-byte areas per chip, chosen by register 3D (0, 1, 2); E6 a v programs the cell
'   (one-time programmable: the bits of v are ORed into it, so rewriting other data shows up at
'   the verify) and marks it programmed. Area 2 holds the factory analog-trim block ("bank10", bytes 0..18: 10, 00, four
'   trim bytes, zeros, CRC-8 poly 8D over bytes 0..17) that TabCalibration/TabNVMWrite read.
' - Sequencer RAM (D2/E2) 256 bytes; MAC RAM (D4/E4) 256 words of 4 bytes, read back as written.
'   MAC RAM 60+c of chip d is coefficient (d, c) of the 6x6 matrix read by MCU 27; at power-up the
'   diagonal is 00100000 (1.0 in Q20) and the rest 0. MAC RAM 70 is the live ADC value while the chip
'   is active (force channel) or converting (register 2A bit 4 and 2B bit 7 set; channel from the
'   one-hot register 33: 1, 2, 4 = channel 0, 1, 2); otherwise what was written there.
' - Values come from force(): raw = N * 1000 (Fx, Fy, Fz) or Nm * 100000 (Mx, My, Mz), clamped to
'   signed 24 bits. Result C0 (i = 0) = raw of the chip's axis; C2 (i = 1) = temperature in
'   0.01 C (ambient 25.00 C); C4 (i = 2) = force ADC >> 3 (= raw); others 0. Results are latched
'   while the chip is active and hold the last latched value otherwise (0 after power-on).
'   ADC (28-bit signed): channel 0 = raw * 4, channel 1 (force) = raw * 8, channel 2 (temperature)
'   = T * 65536.

Public Class AfeChips
    Private Const CHIP_COUNT As Integer = 6
    Private Const I2C_NACK As Byte = &H2        ' status for an I2C address nobody acknowledges
    Private Const BAD_ARG As Byte = &H1         ' status for an MCU command with bad arguments
    Private Const AMBIENT_C As Double = 25.0

    Private ReadOnly force() As Double
    Private ReadOnly spiBoard As Boolean
    Private ReadOnly chips(CHIP_COUNT - 1) As Chip
    Private spiSelect As Integer = 0            ' MCU 1C
    Private adcChannel As Integer = -1          ' MCU 50 (-1: not started)
    Private sampleCount As Integer = 0          ' MCU 22 replies so far
    Private ReadOnly lockObj As New Object

    Public Sub New(force() As Double, protocolSpi As Boolean)
        Me.force = force
        spiBoard = protocolSpi
        For i As Integer = 0 To CHIP_COUNT - 1
            chips(i) = New Chip(Me, i)
        Next
    End Sub

    ' ------------------------------------------------------------------ bus frames
    Public Function HandleI2c(payload() As Byte) As Byte()
        SyncLock lockObj
            If payload Is Nothing OrElse payload.Length = 0 Then Return New Byte() {I2C_NACK, 0}
            Dim addr As Integer = payload(0) >> 1
            Dim isRead As Boolean = (payload(0) And 1) = 1
            Dim targets As New List(Of Chip)
            If Not spiBoard Then
                For Each c As Chip In chips
                    If Not c.InReset AndAlso c.Address = addr Then targets.Add(c)
                Next
            End If
            If targets.Count = 0 Then Return New Byte() {I2C_NACK, 0}
            If isRead Then
                Dim count As Integer = If(payload.Length > 1, payload(1), 0)
                Return DataReply(targets(0).ReadData(count))
            End If
            Dim cmd(payload.Length - 2) As Byte
            Array.Copy(payload, 1, cmd, 0, cmd.Length)
            If cmd.Length > 0 Then
                For Each c As Chip In targets
                    c.Execute(cmd)
                Next
            End If
            Return New Byte() {0, 0}
        End SyncLock
    End Function

    Public Function HandleSpi(payload() As Byte) As Byte()
        SyncLock lockObj
            If payload Is Nothing OrElse payload.Length = 0 Then Return New Byte() {BAD_ARG, 0}
            Dim c As Chip = chips(spiSelect)
            Dim connected As Boolean = spiBoard AndAlso Not c.InReset
            Select Case payload(0)
                Case &H57       ' write: chip bytes follow
                    Dim cmd(payload.Length - 2) As Byte
                    Array.Copy(payload, 1, cmd, 0, cmd.Length)
                    If connected AndAlso cmd.Length > 0 Then c.Execute(cmd)
                    Return New Byte() {0, 0}
                Case &H52       ' read: chip bytes, then the byte count
                    If payload.Length < 2 Then Return New Byte() {BAD_ARG, 0}
                    Dim count As Integer = payload(payload.Length - 1)
                    Dim cmd(payload.Length - 3) As Byte
                    Array.Copy(payload, 1, cmd, 0, cmd.Length)
                    If Not connected Then
                        Dim idle(count - 1) As Byte
                        For k As Integer = 0 To count - 1
                            idle(k) = &HFF
                        Next
                        Return DataReply(idle)
                    End If
                    If cmd.Length > 0 Then c.Execute(cmd)
                    Return DataReply(c.ReadData(count))
                Case Else
                    Return New Byte() {BAD_ARG, 0}
            End Select
        End SyncLock
    End Function

    ' ------------------------------------------------------------------ MCU commands
    Public Function HandleMcu(cmd As Byte, args() As Byte) As Byte()
        SyncLock lockObj
            If args Is Nothing Then args = New Byte() {}
            Select Case cmd
                Case &H14   ' reset sample: (dev) reset pulse, (dev, level) level 0 holds in reset, 1 releases
                    If args.Length < 1 OrElse args(0) >= CHIP_COUNT Then Return Fail()
                    Dim c As Chip = chips(args(0))
                    If args.Length = 1 Then
                        c.PowerOn()
                        c.InReset = False
                    ElseIf args(1) = 0 Then
                        If Not c.InReset Then c.PowerOn()
                        c.InReset = True
                    Else
                        c.InReset = False
                    End If
                    Return Ok()
                Case &H1B   ' set slave address (channel, 7-bit address)
                    If args.Length < 2 OrElse args(0) >= CHIP_COUNT OrElse args(1) > &H7F Then Return Fail()
                    chips(args(0)).Address = args(1)
                    Return Ok()
                Case &H1C   ' select chip for SPI
                    If args.Length < 1 OrElse args(0) >= CHIP_COUNT Then Return Fail()
                    spiSelect = args(0)
                    Return Ok()
                Case &H21   ' data ready: 1 when a chip is converting
                    Dim ready As Byte = 0
                    For Each c As Chip In chips
                        If Not c.InReset AndAlso c.Mode = ChipMode.Active Then ready = 1
                    Next
                    Return Ok(ready)
                Case &H22   ' read result all
                    Return ReadResultAll()
                Case &H27   ' coefficient (dev, coeff) -> int32 BE
                    If args.Length < 2 OrElse args(0) >= CHIP_COUNT OrElse args(1) >= CHIP_COUNT Then Return Fail()
                    Dim w() As Byte = chips(args(0)).MacWord(&H60 + args(1))
                    Return Ok(w(0), w(1), w(2), w(3))
                Case &H42   ' start sampling: every chip not held in reset goes active (mode 0)
                    Dim any As Boolean = False
                    For Each c As Chip In chips
                        If Not c.InReset Then c.Execute(New Byte() {&HA0}) : any = True
                    Next
                    Return If(any, Ok(), Fail())
                Case &H50   ' ADC start (channel, oversampling, flag)
                    If args.Length < 1 OrElse args(0) > 2 Then
                        Return New Byte() {BAD_ARG, 1, If(args.Length > 0, args(0), CByte(0))}
                    End If
                    adcChannel = args(0)
                    Return Ok()
                Case &H51   ' ADC read: six 4-byte 28-bit values, chip 0..5
                    If adcChannel < 0 Then Return Fail()
                    Dim data(4 * CHIP_COUNT - 1) As Byte
                    For i As Integer = 0 To CHIP_COUNT - 1
                        If Not chips(i).InReset Then Put28(data, 4 * i, chips(i).Adc(adcChannel))
                    Next
                    Return DataReply(data)
                Case &H52   ' set analog trim (dev, t0..t3) -> registers 71..74
                    If args.Length < 5 OrElse args(0) >= CHIP_COUNT Then Return Fail()
                    For k As Integer = 0 To 3
                        chips(args(0)).Regs(&H71 + k) = args(1 + k)
                    Next
                    Return Ok()
                Case &HB0   ' bootload: needs every chip not held in reset to be idle
                    For Each c As Chip In chips
                        If Not c.InReset AndAlso c.Mode <> ChipMode.Idle Then Return Fail()
                    Next
                    Return Ok()
            End Select
            Return Nothing
        End SyncLock
    End Function

    ' Reply to 22: [00][118] then five blocks, each a 2-byte sample counter followed by six values
    ' (chip 0..5): ADC channel 0, 1, 2 (4 bytes, 28-bit), temperature result, physical result
    ' (3 bytes, 24-bit). Data offsets 2, 28, 54 (4-byte blocks), 80, 100 (3-byte blocks) as read by
    ' TabVerify.MEASURE3 and TabEval.3.
    Private Function ReadResultAll() As Byte()
        sampleCount = (sampleCount + 1) And &HFFFF
        Dim data(117) As Byte
        Dim pos As Integer = 0
        For block As Integer = 0 To 4
            data(pos) = CByte(sampleCount >> 8)
            data(pos + 1) = CByte(sampleCount And &HFF)
            pos += 2
            For i As Integer = 0 To CHIP_COUNT - 1
                Dim c As Chip = chips(i)
                If block <= 2 Then
                    If Not c.InReset Then Put28(data, pos, c.Adc(block))
                    pos += 4
                Else
                    If Not c.InReset Then Put24(data, pos, c.ResultValue(If(block = 3, 1, 0)))
                    pos += 3
                End If
            Next
        Next
        Return DataReply(data)
    End Function

    ' ------------------------------------------------------------------ helpers
    Private Shared Function Ok(ParamArray data() As Byte) As Byte()
        Return DataReply(data)
    End Function

    Private Shared Function Fail() As Byte()
        Return New Byte() {BAD_ARG, 0}
    End Function

    Private Shared Function DataReply(data() As Byte) As Byte()
        Dim r(data.Length + 1) As Byte
        r(1) = CByte(data.Length)
        Array.Copy(data, 0, r, 2, data.Length)
        Return r
    End Function

    Private Shared Sub Put24(buf() As Byte, pos As Integer, v As Integer)
        buf(pos) = CByte((v >> 16) And &HFF)
        buf(pos + 1) = CByte((v >> 8) And &HFF)
        buf(pos + 2) = CByte(v And &HFF)
    End Sub

    Private Shared Sub Put28(buf() As Byte, pos As Integer, v As Integer)
        v = v And &HFFFFFFF
        buf(pos) = CByte((v >> 24) And &HFF)
        Put24(buf, pos + 1, v)
    End Sub

    Private Shared Function Clamp(v As Double, limit As Integer) As Integer
        Return CInt(Math.Max(-limit - 1.0, Math.Min(CDbl(limit), Math.Round(v))))
    End Function

    ' Signed 24-bit raw value of axis i: N * 1000 for forces, Nm * 100000 for moments.
    Private Function RawForce(i As Integer) As Integer
        Dim v As Double = If(i < force.Length, force(i), 0.0)
        Return Clamp(v * If(i < 3, 1000.0, 100000.0), &H7FFFFF)
    End Function

    ' 8-bit CRC, polynomial 8D, initial 0, MSB first (as TabCalibration checks the trim block).
    Private Shared Function Crc8(data() As Byte, length As Integer) As Byte
        Dim crc As Integer = 0
        For k As Integer = 0 To length - 1
            crc = crc Xor data(k)
            For b As Integer = 0 To 7
                crc = If((crc And &H80) <> 0, ((crc << 1) Xor &H8D) And &HFF, (crc << 1) And &HFF)
            Next
        Next
        Return CByte(crc)
    End Function

    Private Enum ChipMode
        Shutdown
        Standby
        Idle
        Active
    End Enum

    ' ------------------------------------------------------------------ one AFE chip
    Private Class Chip
        Private ReadOnly owner As AfeChips
        Private ReadOnly axis As Integer
        Public Address As Integer
        Public InReset As Boolean
        Public Mode As ChipMode
        Public ReadOnly Regs(255) As Byte
        Private ReadOnly seqRam(255) As Byte
        Private ReadOnly macRam(255, 3) As Byte
        Private ReadOnly nvm(2, 255) As Byte
        Private ReadOnly nvmProgrammed(2, 255) As Boolean
        Private regulatorOn As Boolean
        Private exPowerSwitch As Boolean
        Private pendingRead() As Byte = {&H80}
        Private lastNvmCellProgrammed As Boolean
        Private nvmReadDone As Boolean
        Private ReadOnly latched(3) As Integer

        Public Sub New(owner As AfeChips, axis As Integer)
            Me.owner = owner
            Me.axis = axis
            Address = &H71 + axis
            ' Factory analog-trim block in NVM area 2 ("bank10"): id 10, initial value 0, four trim
            ' bytes, CRC-8 of bytes 0..17 in byte 18.
            Dim block(18) As Byte
            block(0) = &H10
            For k As Integer = 0 To 3
                block(2 + k) = CByte(&H40 + &H10 * k + axis)
            Next
            block(18) = Crc8(block, 18)
            For k As Integer = 0 To 18
                nvm(2, k) = block(k)
                nvmProgrammed(2, k) = True
            Next
            ' Coefficient row: unit gain (Q20) on the chip's own axis.
            macRam(&H60 + axis, 1) = &H10
            PowerOn()
        End Sub

        ' Power-on / reset-all state.
        Public Sub PowerOn()
            Array.Clear(Regs, 0, Regs.Length)
            For k As Integer = 0 To 3
                Regs(&H71 + k) = nvm(2, 2 + k)
            Next
            Mode = ChipMode.Idle
            regulatorOn = True
            exPowerSwitch = False
            pendingRead = New Byte() {&H80}
            nvmReadDone = False
        End Sub

        Private ReadOnly Property Area As Integer
            Get
                Return Math.Min(2, Regs(&H3D) And 3)
            End Get
        End Property

        Public Function StatusByte() As Byte
            Dim s As Integer
            Select Case Mode
                Case ChipMode.Shutdown : Return 0
                Case ChipMode.Standby : s = &HC5
                Case ChipMode.Idle : s = &HE5
                Case Else : s = &HED
            End Select
            If Not regulatorOn Then s = s And &H7F
            If exPowerSwitch Then s = s Or &H2
            Return CByte(s)
        End Function

        ' A command written to the chip (I2C write or the command bytes of an SPI frame).
        Public Sub Execute(cmd() As Byte)
            Dim op As Byte = cmd(0)
            pendingRead = New Byte() {&H80}
            Select Case op
                Case &H80, &HC0 To &HCE, &HD0, &HD2, &HD4, &HD6
                    pendingRead = cmd   ' read-type: the next read returns its data
                Case &H70 : Mode = ChipMode.Idle
                Case &H72 : PowerOn()
                Case &H60   ' store NVM into the register array: reload the trim registers
                    For k As Integer = 0 To 3
                        Regs(&H71 + k) = nvm(2, 2 + k)
                    Next
                Case &H90 : Mode = ChipMode.Shutdown
                Case &H92 : Mode = ChipMode.Standby
                Case &H94 : Mode = ChipMode.Idle
                Case &HA0 To &HAE : Mode = ChipMode.Active : Latch()
                Case &H20 : regulatorOn = False
                Case &H30 : regulatorOn = True
                Case &H2A : exPowerSwitch = False
                Case &H3A : exPowerSwitch = True
                Case &HE0
                    If cmd.Length >= 3 Then
                        Regs(cmd(1)) = If(cmd(1) = &H22, CByte(cmd(2) And &HFE), cmd(2))
                    End If
                Case &HE2
                    If cmd.Length >= 3 Then seqRam(cmd(1)) = cmd(2)
                Case &HE4
                    If cmd.Length >= 6 Then
                        For k As Integer = 0 To 3
                            macRam(cmd(1), k) = cmd(2 + k)
                        Next
                    End If
                Case &HE6
                    If cmd.Length >= 3 Then
                        ' One-time programmable: a write can only set bits, so a cell written
                        ' again with other data keeps the bits it already had.
                        nvm(Area, cmd(1)) = nvm(Area, cmd(1)) Or cmd(2)
                        nvmProgrammed(Area, cmd(1)) = True
                    End If
                    ' Other codes (oscillator, sequencer, power selects, B0+2b bank switch) are
                    ' acknowledged and change nothing modelled here.
            End Select
        End Sub

        ' Data of the last read-type command, padded with zeros or cut to count bytes.
        Public Function ReadData(count As Integer) As Byte()
            Dim src() As Byte
            Dim cmd() As Byte = pendingRead
            Dim a As Integer = If(cmd.Length > 1, cmd(1), 0)
            Select Case cmd(0)
                Case &HC0 To &HCE
                    Dim v As Integer = ResultValue((cmd(0) - &HC0) \ 2)
                    src = New Byte() {CByte((v >> 16) And &HFF), CByte((v >> 8) And &HFF), CByte(v And &HFF)}
                Case &HD0
                    src = New Byte() {If(a = &H54, Pcong(), Regs(a))}
                Case &HD2
                    src = New Byte() {seqRam(a)}
                Case &HD4
                    src = MacWord(a)
                Case &HD6
                    src = New Byte() {nvm(Area, a)}
                    lastNvmCellProgrammed = nvmProgrammed(Area, a)
                    nvmReadDone = True
                Case Else
                    src = New Byte() {StatusByte()}
            End Select
            Dim r(Math.Max(count, 0) - 1) As Byte
            Array.Copy(src, r, Math.Min(src.Length, r.Length))
            Return r
        End Function

        Private Function Pcong() As Byte
            If Not nvmReadDone Then Return Regs(&H54)
            Return If(lastNvmCellProgrammed, CByte(&H8), CByte(&H7))
        End Function

        ' MAC RAM word as 4 bytes; address 70 is the live ADC value while converting.
        Public Function MacWord(a As Integer) As Byte()
            Dim ch As Integer = ConvertingChannel()
            If a = &H70 AndAlso ch >= 0 Then
                Dim buf(3) As Byte
                Put28(buf, 0, Adc(ch))
                Return buf
            End If
            Return New Byte() {macRam(a, 0), macRam(a, 1), macRam(a, 2), macRam(a, 3)}
        End Function

        Private Function ConvertingChannel() As Integer
            If Mode = ChipMode.Active Then Return 1
            If (Regs(&H2A) And &H10) <> 0 AndAlso (Regs(&H2B) And &H80) <> 0 Then
                Select Case Regs(&H33) And 7
                    Case 1 : Return 0
                    Case 2 : Return 1
                    Case 4 : Return 2
                End Select
            End If
            Return -1
        End Function

        ' 28-bit ADC reading of channel 0 (half bridge), 1 (force) or 2 (temperature).
        Public Function Adc(channel As Integer) As Integer
            Select Case channel
                Case 0 : Return owner.RawForce(axis) * 4
                Case 1 : Return owner.RawForce(axis) * 8
                Case Else : Return Clamp(AMBIENT_C * 65536.0, &H7FFFFFF)
            End Select
        End Function

        ' Result register i (24-bit signed): latched while active, held otherwise.
        Public Function ResultValue(i As Integer) As Integer
            If Mode = ChipMode.Active Then Latch()
            Return If(i >= 0 AndAlso i <= 3, latched(i), 0)
        End Function

        Private Sub Latch()
            latched(0) = owner.RawForce(axis)
            latched(1) = Clamp(AMBIENT_C * 100.0, &H7FFFFF)
            latched(2) = Adc(1) >> 3
            latched(3) = 0
        End Sub
    End Class
End Class
