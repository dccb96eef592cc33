' Drives a microcontroller board over a serial link by building short byte frames, sending each
' one and waiting for a single framed reply. Most command methods fill an array laid out as
' prefix, length, command byte and arguments, pass it to serial.Tx, then block in DataReceiver.
' DataReceiver returns the reply bytes, or {&HFF, &H0} on a serial error or timeout. The register
' and RAM writers wrap their payload inside SPIWrite or I2CWrite, chosen by TargetPSEL and
' TargetSlaveAddress, and store the reply's first byte in CommandError. All calls share one Serial
' object and its receive stream, so each reply is taken as the answer to the command just sent.
Imports System.Threading

Public Class McuController
    Private serial As Serial
    Const THREAD_SLEEP_NUM = 1 '[msec]
    Const TIMEOUT_NUM = 5000 '[msec]
    ''' <summary>
    ''' The table below has indexes 0 to 5, so devNo values from 0 up to SLAVE_NUM_MAX - 1 are the
    ''' valid ones.
    ''' </summary>
    Public Const SLAVE_NUM_MAX As Byte = 6
    Private _targetSlaveAddress As Byte
    Private _targetMultiSlaveAddress(5) As Byte
    Private _targetPSEL As Byte = &H0
    Private _commandError As Byte = &H0
    Private noticeFlag As Boolean = False
    Private oneTimeNoticeEn As Boolean = False
    Public Const COMMAND_HEADER_SIZE = 2
    Sub New()
        serial = New Serial
        'Baudrateが設定されていないとTimeout時間が設定されない. Baudrateを設定すれば自動的に以下のデフォルト値に設定される
        serial.Timeout = TIMEOUT_NUM
        serial.Baudrate = 1000000
    End Sub
    Sub Open()
        serial.Open()
    End Sub
    Sub Close()
        serial.Close()
    End Sub
    ReadOnly Property ErrorFlag() As Boolean
        Get
            Return serial.ErrorFlag
        End Get
    End Property
    ReadOnly Property ErrorContents() As String
        Get
            Return serial.ErrorContents
        End Get
    End Property
    Property PortName() As String
        Get
            Return serial.PortName
        End Get
        Set(ByVal value As String)
            serial.PortName = value
        End Set
    End Property
    Property Timeout() As String
        Get
            Return serial.Timeout
        End Get
        Set(ByVal value As String)
            serial.Timeout = value
        End Set
    End Property
    Property BaudRate() As String
        Get
            Return serial.Baudrate
        End Get
        Set(ByVal value As String)
            serial.Baudrate = value
        End Set
    End Property
    ReadOnly Property IsOpen() As Boolean
        Get
            Return serial.IsOpen
        End Get
    End Property

    Public Property CommandError() As Byte
        Get
            Return _commandError
        End Get
        Set(ByVal value As Byte)
            _commandError = value
            ' A non-zero code always shows the box when one-time mode is off. With one-time mode
            ' on, the box appears only while noticeFlag is still False. Nothing in this class sets
            ' noticeFlag back to False, so in that mode only the first error produces a box.
            If (value <> 0) AndAlso ((oneTimeNoticeEn = False) Or (noticeFlag = False)) Then
                MessageBox.Show("AFE Error")
                noticeFlag = True
            End If
        End Set
    End Property
    Sub oneTimeErrorNoticeEnable(ByVal enable As Boolean)
        oneTimeNoticeEn = enable
    End Sub
    Sub ClearCommandError()
        ' Resets both the stored reply code and the serial layer's error state, whereas ClearError
        ' only touches the serial layer.
        _commandError = 0
        serial.ClearError()
    End Sub
    Sub ClearError()
        serial.ClearError()
    End Sub
    Public Property TargetPSEL() As Byte
        Get
            Return _targetPSEL
        End Get
        Set(ByVal value As Byte)
            _targetPSEL = value
        End Set
    End Property
    Public Property TargetSlaveAddress() As Byte
        Get
            Return _targetSlaveAddress
        End Get
        Set(ByVal value As Byte)
            _targetSlaveAddress = value
        End Set
    End Property
    Public Function GetTargetMultiSlaveAddress(ByVal devNo As Byte) As Byte
        ' An out-of-range device number gets &HFF instead of an array bound exception. The setter
        ' below silently ignores such numbers.
        If (devNo < SLAVE_NUM_MAX) Then
            Return _targetMultiSlaveAddress(devNo)
        Else
            Return &HFF
        End If
    End Function
    Public Sub SetTargetMultiSlaveAddress(ByVal devNo As Byte, ByVal address As Byte)
        If (devNo < SLAVE_NUM_MAX) Then
            _targetMultiSlaveAddress(devNo) = address
        End If
    End Sub

    ''' <summary>
    ''' Reads one byte per ReadData call and assembles a reply of the form status byte, count byte
    ''' n, then n more bytes. Example: incoming 00, 03, 11, 22, 33 makes dataSize 2 + 3 = 5, and the
    ''' loop stops once five bytes are stored. An empty poll sleeps THREAD_SLEEP_NUM and uses up one
    ''' of TIMEOUT_NUM tries, while received bytes cost no tries.
    ''' </summary>
    Public Function DataReceiver() As Byte()
        Dim rcvData(1) As Byte

        Dim tmpData() As Byte = {0}
        Dim byte_cnt As Integer = 0
        Dim tmp As Boolean

        Dim dataSize As Integer = 2 'data size of header

        Dim waitNum As Integer = TIMEOUT_NUM

        Do
            tmp = False
            tmpData = serial.ReadData
            If (tmpData IsNot Nothing) Then
                tmp = True
            End If
            If tmp = True Then
                ' If the serial layer already reports an error when the first byte arrives, the
                ' reply becomes the two-byte error pair and the loop ends at once.
                If (byte_cnt = 0) Then                   'A. 1 byte model
                    If (serial.ErrorFlag = True) Then
                        ReDim rcvData(1)
                        rcvData(0) = &HFF
                        rcvData(1) = &H0
                        byte_cnt = 2
                    Else
                        rcvData(byte_cnt) = tmpData(0)
                        byte_cnt += 1
                    End If
                ElseIf (byte_cnt = 1) Then
                    ' The second byte is the payload length. The array grows to its final size
                    ' here, and Preserve keeps the first byte. A count of 0 gives a two-byte reply
                    ' and ends the loop.
                    dataSize = dataSize + tmpData(0)
                    ReDim Preserve rcvData(dataSize - 1)
                    rcvData(byte_cnt) = tmpData(0)
                    byte_cnt += 1
                Else
                    If (dataSize > byte_cnt) Then
                        rcvData(byte_cnt) = tmpData(0)
                        byte_cnt += 1
                    Else                       'over flow.  
                        ReDim rcvData(1)
                        rcvData(0) = &HFF
                        rcvData(1) = &H0
                        dataSize = 2
                        byte_cnt = 2
                    End If
                End If
            Else
                Thread.Sleep(THREAD_SLEEP_NUM)
                waitNum -= 1
            End If
        Loop Until (dataSize <= byte_cnt) Or (waitNum <= 0)

        ' Any partial reply collected before the tries ran out is thrown away and replaced by
        ' &HFF, &H0, so callers see the same error pair as for a serial error.
        If (waitNum = 0) Then  'error.  return 1 byte of error
            ReDim rcvData(1)
            rcvData(0) = &HFF
            rcvData(1) = &H0
        End If
        Return rcvData
    End Function

    ''' <summary>
    ''' Drains stale bytes by reading and discarding them. Since wait_cnt only drops on empty polls,
    ''' the method keeps reading while data arrives and returns after waitNum empty polls. A zero or
    ''' negative waitNum still performs one read, because the loop test comes after the body.
    ''' </summary>
    Public Sub ClearRcvBuffer(ByVal waitNum As Integer)
        Dim rcvData(1) As Byte

        Dim tmpData() As Byte = {0}
        Dim tmp As Boolean

        Dim wait_cnt As Integer = (THREAD_SLEEP_NUM * waitNum)

        Do
            tmp = False
            tmpData = serial.ReadData
            If (tmpData IsNot Nothing) Then
                tmp = True
            End If
            If tmp = False Then
                Thread.Sleep(THREAD_SLEEP_NUM)
                wait_cnt = wait_cnt - 1
            End If
        Loop Until (wait_cnt <= 0)
    End Sub

    Public Function SelectBoard() As Byte()
        Dim data(3) As Byte
        'command arrangement
        data(0) = &H54
        ' The second byte counts the command byte plus its arguments, here 1 + 1 = 2. The same
        ' rule holds in every frame below.
        data(1) = &H2
        data(2) = &H10
        data(3) = &H0

        'send command
        serial.Tx(data, data.Length)
        Return DataReceiver()
    End Function
    Public Function ReadFwVersion() As Byte()
        Dim data(2) As Byte
        'command arrangement
        data(0) = &H54
        data(1) = &H1
        data(2) = &H15

        'send command
        serial.Tx(data, data.Length)
        Return DataReceiver()
    End Function
    Public Function SwitchRegulator(ByVal regulator As Byte,
                           ByVal switch As Byte) As Byte()
        Dim data(4) As Byte
        'command arrangement
        data(0) = &H54
        data(1) = &H3
        data(2) = &H36
        data(3) = regulator
        data(4) = switch

        'send command
        serial.Tx(data, data.Length)
        Return DataReceiver()
    End Function
    Public Function SelectAxis(ByVal axisId As Byte) As Byte()
        Dim data(3) As Byte
        'command arrangement
        data(0) = &H54
        data(1) = &H2
        data(2) = &H1C
        data(3) = axisId

        'send command
        serial.Tx(data, data.Length)
        Return DataReceiver()
    End Function
    Public Function Idle() As Byte()
        Dim data(3) As Byte
        'command arrangement
        data(0) = &H53
        data(1) = &H2
        data(2) = &H57
        ' This is the same frame SPIWrite would build for a one-byte parameter {&H94}.
        data(3) = &H94

        'send command
        serial.Tx(data, data.Length)
        Return DataReceiver()
    End Function
    Public Function Bootload() As Byte()
        Dim data(2) As Byte
        'command arrangement
        data(0) = &H54
        data(1) = &H1
        data(2) = &HB0

        'send command
        serial.Tx(data, data.Length)
        Return DataReceiver()
    End Function
    Public Function ReadCoefficient(ByVal axisId As Byte, ByVal coeffId As Byte) As Byte()
        Dim data(4) As Byte
        'command arrangement
        data(0) = &H54
        data(1) = &H3
        data(2) = &H27
        data(3) = axisId
        data(4) = coeffId

        'send command
        serial.Tx(data, data.Length)
        Return DataReceiver()
    End Function
    Public Function SetIntervalMeasurement(ByVal time As UInteger) As Byte()
        Dim data(5) As Byte
        'command arrangement
        data(0) = &H54
        data(1) = &H4
        data(2) = &H43
        ' Only the low 24 bits of time are sent, most significant byte first. For example 100000 =
        ' &H0186A0 goes out as 01, 86, A0, and any bits above 23 are dropped.
        data(3) = (time >> &H10) And &HFF
        data(4) = (time >> &H8) And &HFF
        data(5) = (time >> &H0) And &HFF

        'send command
        serial.Tx(data, data.Length)
        Return DataReceiver()
    End Function
    Public Function SetIntervalRestart(ByVal time As UInteger) As Byte()
        Dim data(5) As Byte
        'command arrangement
        data(0) = &H54
        data(1) = &H4
        data(2) = &H44
        data(3) = (time >> &H10) And &HFF
        data(4) = (time >> &H8) And &HFF
        data(5) = (time >> &H0) And &HFF

        'send command
        serial.Tx(data, data.Length)
        Return DataReceiver()
    End Function
    Public Function ReadStatus() As Byte()
        Dim data(2) As Byte
        'command arrangement
        data(0) = &H54
        data(1) = &H1
        data(2) = &H80

        'send command
        serial.Tx(data, data.Length)
        Return DataReceiver()
    End Function
    Public Function StartMeasurement(ByVal mode As Byte) As Byte()
        Dim data(3) As Byte
        'command arrangement
        data(0) = &H54
        data(1) = &H2
        data(2) = &H23
        data(3) = mode

        'send command
        serial.Tx(data, data.Length)
        Return DataReceiver()
    End Function
    Public Function StopMeasurement() As Byte()
        Dim data(2) As Byte
        'command arrangement
        data(0) = &H54
        data(1) = &H1
        data(2) = &H33

        'send command
        serial.Tx(data, data.Length)
        Return DataReceiver()
    End Function
    Public Function Reset() As Byte()
        Dim data(1) As Byte
        'command arrangement
        data(0) = &HB4
        ' A length of 0 means no command byte follows, so the whole frame is these two bytes.
        data(1) = &H0

        'send command
        serial.Tx(data, data.Length)
        Return DataReceiver()
    End Function

    Public Function I2CWrite(ByVal slaveAddress As Byte, ByVal parameterNumber As Byte, ByVal parameter() As Byte) As Byte()
        Dim commandLength As Integer
        Dim headerLength As Integer
        Dim data() As Byte
        Dim count As Byte
        ' The length byte counts the address byte plus the parameters, and the frame adds the two
        ' header bytes. For example, WriteRegister's three bytes give commandLength 4 and a
        ' six-byte frame. parameterNumber must not exceed the length of parameter, and
        ' commandLength must fit in a byte.
        commandLength = parameterNumber + 1

        'get data size
        headerLength = COMMAND_HEADER_SIZE + commandLength
        ReDim data(headerLength - 1)
        'command arrangement
        data(0) = &H49
        data(1) = commandLength
        ' The 7-bit address is shifted left by one, leaving bit 0 clear to mark a write in the
        ' usual I2C way. I2CRead sets that bit to 1 for a read.
        data(2) = slaveAddress * 2

        For count = 0 To parameterNumber - 1
            data(3 + count) = parameter(count)
        Next
        'send command
        serial.Tx(data, headerLength)
        Return DataReceiver()
    End Function

    Public Function I2CRead(ByVal slaveAddress As Byte, ByVal readNumber As Byte) As Byte()
        Dim commandLength As Integer
        Dim headerLength As Integer
        Dim data() As Byte

        commandLength = 2
        'get data size
        headerLength = COMMAND_HEADER_SIZE + commandLength
        ReDim data(headerLength - 1)

        'command arrangement
        data(0) = &H49
        data(1) = commandLength
        data(2) = slaveAddress * 2 + 1
        ' Only the number of bytes to read is sent. The returned data comes back as the payload of
        ' the reply that DataReceiver assembles.
        data(3) = readNumber
        'send command
        serial.Tx(data, headerLength)
        Return DataReceiver()
    End Function

    Public Function SPIWrite(ByVal parameterNumber As Byte, ByVal parameter() As Byte) As Byte()
        Dim commandLength As Integer
        Dim headerLength As Integer
        Dim data() As Byte
        Dim count As Byte
        ' The length counts the fixed &H57 byte plus the parameters. SPI needs no address, so the
        ' frame is one byte shorter than the I2C write for the same payload.
        commandLength = parameterNumber + 1

        'get data size
        headerLength = COMMAND_HEADER_SIZE + commandLength
        ReDim data(headerLength - 1)
        'command arrangement
        data(0) = &H53
        data(1) = commandLength
        data(2) = &H57

        For count = 0 To parameterNumber - 1
            data(3 + count) = parameter(count)
        Next
        'send command
        serial.Tx(data, headerLength)
        Return DataReceiver()
    End Function

    Public Function SPIRead(ByVal parameterNumber As Byte, ByVal parameter() As Byte, ByVal readNumber As Byte) As Byte()
        Dim commandLength As Integer
        Dim headerLength As Integer
        Dim data() As Byte
        Dim count As Byte
        ' The extra 1 covers readNumber, which is placed in the last slot of the frame after the
        ' parameters.
        commandLength = parameterNumber + 1 + 1

        'get data size
        headerLength = COMMAND_HEADER_SIZE + commandLength
        ReDim data(headerLength - 1)
        'command arrangement
        data(0) = &H53
        data(1) = commandLength
        data(2) = &H52
        For count = 0 To parameterNumber - 1
            data(3 + count) = parameter(count)
        Next
        data(headerLength - 1) = readNumber
        'send command
        serial.Tx(data, headerLength)
        Return DataReceiver()
    End Function

    Public Sub WriteMACRAM(ByVal address As Byte, ByVal data() As Byte)
        Dim commandLength As Byte
        ' The payload is one opcode, one address and four data bytes, so data must hold at least
        ' four bytes. Only data(0) to data(3) are sent.
        commandLength = 4 + 2

        Dim tmp(commandLength - 1) As Byte
        tmp(0) = &HE4
        tmp(1) = address
        tmp(2) = data(0)
        tmp(3) = data(1)
        tmp(4) = data(2)
        tmp(5) = data(3)
        ' A TargetPSEL of 1 routes the payload over SPI, and any other value sends it over I2C to
        ' TargetSlaveAddress. Either way, the reply's status byte goes through the CommandError
        ' setter, which may show the error box.
        If TargetPSEL = 1 Then
            CommandError = SPIWrite(commandLength, tmp)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, commandLength, tmp)(0)
        End If
    End Sub

    Public Sub WriteRegister(ByVal RegisterAddress As Byte, ByVal WriteData As Byte)
        Dim commandLength As Byte
        commandLength = 1 + 2
        Dim tmp(commandLength - 1) As Byte
        tmp(0) = &HE0
        tmp(1) = RegisterAddress
        tmp(2) = WriteData
        If TargetPSEL = 1 Then
            CommandError = SPIWrite(commandLength, tmp)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, commandLength, tmp)(0)
        End If
    End Sub

    Public Sub WriteSequencerRAM(ByVal address As Byte, ByVal data As Byte)
        Dim commandLength As Byte
        commandLength = 1 + 2


        Dim tmp(commandLength - 1) As Byte
        tmp(0) = &HE2

        tmp(1) = address
        tmp(2) = data

        If TargetPSEL = 1 Then
            CommandError = SPIWrite(commandLength, tmp)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, commandLength, tmp)(0)
        End If

    End Sub

    Public Sub Shutdown()
        Dim commandLength As Byte
        commandLength = 1


        Dim tmp(commandLength - 1) As Byte
        ' A single-byte payload, so the I2C frame is prefix, 2, address, &H90 and the SPI frame is
        ' prefix, 2, &H57, &H90.
        tmp(0) = &H90

        If TargetPSEL = 1 Then
            CommandError = SPIWrite(commandLength, tmp)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, commandLength, tmp)(0)
        End If

    End Sub

    ''' <summary>
    ''' Sends any MCU command: 54, the count, cmd and the arguments (parameter may be empty).
    ''' </summary>
    Public Function TestCommander(ByVal cmd As Byte, ByVal parameter() As Byte) As Byte()
        ' The frame holds the parameters plus three header bytes. An empty array gives a
        ' three-byte frame with length byte 1. For example, ResetSample(2, 0) sends 54, 03, 14,
        ' 02, 00.
        Dim data(parameter.Length + 2) As Byte
        'command arrangement
        data(0) = &H54
        data(1) = parameter.Length + 1
        data(2) = cmd
        For count As Integer = 0 To parameter.Length - 1
            data(3 + count) = parameter(count)
        Next

        'send command
        serial.Tx(data, data.Length)
        Return DataReceiver()
    End Function
    ''' <summary>
    ''' Pulses the reset of chip dev.
    ''' </summary>
    Public Function ResetSampleAll(ByVal dev As Byte) As Byte()
        ' This uses the same command byte as ResetSample. The two differ only by argument count,
        ' which shows up in the length byte as 02 versus 03.
        Return TestCommander(&H14, {dev})
    End Function
    ''' <summary>
    ''' level 0 holds chip dev in reset, 1 releases it.
    ''' </summary>
    Public Function ResetSample(ByVal dev As Byte, ByVal level As Byte) As Byte()
        Return TestCommander(&H14, {dev, level})
    End Function
    Public Function ReadProtocol() As Byte()
        Return TestCommander(&H32, {})
    End Function
    Public Function CheckDRDYB() As Byte()
        Return TestCommander(&H21, {})
    End Function
    Public Function ReadResultAll() As Byte()
        Return TestCommander(&H22, {})
    End Function
    Public Function ModelSet(ByVal model As Byte) As Byte()
        ' This has the same frame shape as SelectAxis, with a different command byte and the model
        ' value as its only argument.
        Dim data(3) As Byte
        'command arrangement
        data(0) = &H54
        data(1) = &H2
        data(2) = &H1D
        data(3) = model

        'send command
        serial.Tx(data, data.Length)
        Return DataReceiver()
    End Function
End Class
