' Sends single-frame commands to a target device and decodes its replies. Each public method
' builds a byte frame that starts with an opcode, followed where needed by an address and data
' bytes. Every frame goes over SPI when TargetPSEL is 1, and otherwise over I2C to
' TargetSlaveAddress, using transport helpers inherited from McuController. Replies carry a status
' byte at index 0 and payload from index 2. Each status is stored through CommandError, whose
' setter raises a message box for nonzero codes. The NVM helpers near the end wrap WriteRegister,
' so area selection, mode setup and the program preset each take one call.
Option Strict On

Public Class Commander
    Inherits McuController

    Private I2CAddress As Integer           'I2CAdress レジスタ
    Private _commandError As Byte = 0      'エラーフラッグ


    Private Const FIRMWARE_VERSION As String = "XX1.00"
    Private Const MaxWaitingCount_int As Integer = 10       '最大10回待機処理する

    ''' <summary>
    ''' Regulator numbers for SwitchRegulator. VDD12 = 0 (1.2 V) and VDDDRV = 5 (4.5 V) as LoggerForm
    ''' uses them; the others follow in declaration order.
    ''' </summary>
    Public Enum EvaBoardPowerKind As Byte
        VDD12 = 0
        ''' <summary>
        ''' VDD33 takes the next value after VDD12 and becomes 1; VPOS and VNEG follow VDDDRV as 6
        ''' and 7, so no member has 2 to 4.
        ''' </summary>
        VDD33
        VDDDRV = 5
        VPOS
        VNEG
    End Enum


    '　追加修正
    Private noticeFlag As Boolean = False       'チェースピットの計測の中でコマンドエラーが発生した場合、チェースピットの計測が終わったタイミングでMessageBoxを表示するためのフラグ
                                                'フラグがTrue　＝　コマンドエラーが発生したとき    
                                                'フラグがFalse =　コマンドエラーが発生してないorエラーで処理中
    Private oneTimeNoticeEn As Boolean = False  'エラーの状態中に中止ボタンを押して、中止ボタンを押す前にエラーが発生した場合、中止ボタンを押した後フリーズする問題に対処
                                                'カミスピットのときのエラーを無視したいとき、ONにする（ある一回のエラーのみ無視したいので）

    Property CommandError() As Byte 'LET文でエラーのフラグを立てる
        Get
            Return _commandError
        End Get
        Set(ByVal Value As Byte)
            _commandError = Value
            ' The stored code changes on every call, including zero. A nonzero code always shows
            ' the box while oneTimeNoticeEn is False. Once it is True, only a code that arrives
            ' while noticeFlag is still False shows the box, and that sets noticeFlag. Example:
            ' with oneTimeNoticeEn True and noticeFlag False, Value 3 shows the box and a second
            ' Value 5 does not.
            If Value <> 0 AndAlso (Not oneTimeNoticeEn Or Not noticeFlag) Then
                MessageBox.Show("AFE Error")
                noticeFlag = True
            End If

        End Set
    End Property

    Public Sub oneTimeErrorNoticeEnable(ByVal enable As Boolean) 'OneTimeNoticeEnableプロパティを設定してくれる関数
        oneTimeNoticeEn = enable
    End Sub

    Public Sub ClearCommandError() 'ClearCommandError
        ' The backing field is cleared directly rather than through CommandError, so a reset never
        ' reaches the message-box path; ClearError from the base class runs afterwards.
        _commandError = 0
        ClearError()
    End Sub

    Public Sub ResetALL() 'Reset：ALL
        Dim TxData(0) As Byte

        ' Single-opcode commands of this shape keep only byte 0 of the transport's reply as the
        ' status, and a nonzero status passes through the CommandError setter.
        TxData(0) = &H72
        If TargetPSEL = 1 Then
            CommandError = SPIWrite(1, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 1, TxData)(0)
        End If
    End Sub


    Public Sub Reset() 'Reset avr
        Dim TxData(0) As Byte
        TxData(0) = &H70
        If TargetPSEL = 1 Then
            CommandError = SPIWrite(1, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 1, TxData)(0)
        End If

    End Sub

    Public Function Status() As Byte 'Status enable
        Dim RxData() As Byte, TxData(0) As Byte

        TxData(0) = &H80

        If TargetPSEL = 1 Then
            RxData = SPIRead(1, TxData, 1)
        Else
            ' Over I2C the write's reply is discarded and a separate read fetches the status
            ' frame; over SPI one exchange does both.
            I2CWrite(TargetSlaveAddress, 1, TxData)
            RxData = I2CRead(TargetSlaveAddress, 1)
        End If
        CommandError = RxData(0)
        ' The payload byte sits at index 2 of the reply, after the status at index 0. On a failed
        ' command the status code itself is returned, so callers see the error code where the data
        ' would be.
        If RxData(0) = 0 Then
            Status = RxData(2)
        Else
            Status = RxData(0)
        End If
    End Function

    Public Sub Shutdown() 'Shutdown
        Dim TxData(0) As Byte
        TxData(0) = &H90
        If TargetPSEL = 1 Then
            CommandError = SPIWrite(1, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 1, TxData)(0)
        End If
    End Sub

    Public Sub Standby() 'Standby
        Dim TxData(0) As Byte
        TxData(0) = &H92
        If TargetPSEL = 1 Then
            CommandError = SPIWrite(1, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 1, TxData)(0)
        End If
    End Sub

    Public Sub Idle() 'Idle
        Dim TxData(0) As Byte
        TxData(0) = &H94
        If TargetPSEL = 1 Then
            CommandError = SPIWrite(1, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 1, TxData)(0)
        End If
    End Sub

    Public Sub Active(ByVal ConversionMode As Byte) 'Active
        Dim TxData(0) As Byte

        ' Opcodes step by two from &HA0, so ConversionMode 3 gives &HA6. CByte throws
        ' OverflowException once the sum exceeds 255, which happens from ConversionMode 48 upward.
        TxData(0) = CByte(&HA0 + ConversionMode * 2)
        If TargetPSEL = 1 Then
            CommandError = SPIWrite(1, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 1, TxData)(0)
        End If
    End Sub

    Public Function Result(ByVal Item As Byte) As Integer 'Result
        Dim RxData() As Byte, TxData(0) As Byte
        Dim Temp As Integer

        ' Item 2 gives opcode &HC4; an Item of 32 or more makes the sum exceed 255, and CByte
        ' throws.
        TxData(0) = CByte(&HC0 + Item * 2)

        If TargetPSEL = 1 Then
            RxData = SPIRead(1, TxData, 3)
        Else
            I2CWrite(TargetSlaveAddress, 1, TxData)
            RxData = I2CRead(TargetSlaveAddress, 3)
        End If
        CommandError = RxData(0)
        If RxData(0) = 0 Then
            ' The three payload bytes at indices 2 to 4 form a big-endian 24-bit value.
            Temp = RxData(2) * &H10000 + RxData(3) * &H100 + RxData(4)

            ' Values with bit 23 set are two's-complement negatives. Bytes FF FF FE give 16777214,
            ' and subtracting &H1000000 gives -2; bytes 00 00 05 stay 5.
            If Temp < &H800000 Then
                Result = Temp
            Else
                Result = Temp - &H1000000
            End If

        Else
            Result = RxData(0)
        End If

    End Function

    Public Sub Store_NVM() 'Store_NVM
        Dim TxData(0) As Byte
        TxData(0) = &H60
        If TargetPSEL = 1 Then
            CommandError = SPIWrite(1, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 1, TxData)(0)
        End If
    End Sub

    Public Sub REGON() 'REGON
        Dim TxData(0) As Byte
        TxData(0) = &H30

        If TargetPSEL = 1 Then
            CommandError = SPIWrite(1, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 1, TxData)(0)
        End If
    End Sub

    Public Sub REGOFF() 'REGOFF
        Dim TxData(0) As Byte

        TxData(0) = &H20
        If TargetPSEL = 1 Then
            CommandError = SPIWrite(1, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 1, TxData)(0)
        End If
    End Sub


    Public Sub INOSCON() 'INOSCON
        Dim TxData(0) As Byte
        TxData(0) = &H34
        If TargetPSEL = 1 Then
            CommandError = SPIWrite(1, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 1, TxData)(0)
        End If
    End Sub

    Public Sub INOSCOFF() 'INOSCOFF
        Dim TxData(0) As Byte

        TxData(0) = &H24
        If TargetPSEL = 1 Then
            CommandError = SPIWrite(1, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 1, TxData)(0)
        End If
    End Sub


    Public Sub EXPOWSWON() 'EXPOWSW_ON
        Dim TxData(0) As Byte
        TxData(0) = &H3A
        If TargetPSEL = 1 Then
            CommandError = SPIWrite(1, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 1, TxData)(0)
        End If
    End Sub

    Public Sub Select_EXPOW() 'Select_EXPOW
        Dim TxData(0) As Byte
        TxData(0) = &H42
        If TargetPSEL = 1 Then
            CommandError = SPIWrite(1, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 1, TxData)(0)
        End If
    End Sub

    Public Sub BankSW(ByVal bank As Byte) 'BankSW
        Dim TxData(0) As Byte
        ' Bank 1 gives opcode &HB2; a bank of 40 or more overflows CByte.
        TxData(0) = CByte(&HB0 + bank * 2)
        If TargetPSEL = 1 Then
            CommandError = SPIWrite(1, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 1, TxData)(0)
        End If
    End Sub

    Public Function ReadRegister(ByVal RegisterAddress As Byte) As Byte 'Read Register
        Dim RxData() As Byte, TxData(1) As Byte

        ' Read frames carry the opcode, then the address. The reply holds the status at index 0
        ' and the data byte at index 2, decoded as in Status.
        TxData(0) = &HD0
        TxData(1) = RegisterAddress

        If TargetPSEL = 1 Then
            RxData = SPIRead(2, TxData, 1)
        Else
            I2CWrite(TargetSlaveAddress, 2, TxData)
            RxData = I2CRead(TargetSlaveAddress, 1)
        End If
        CommandError = RxData(0)
        If RxData(0) = 0 Then
            ReadRegister = RxData(2)
        Else
            ReadRegister = RxData(0)
        End If
    End Function

    Public Function ReadSequencerRAM(ByVal SequencerRAMAddress As Byte) As Byte 'Sequencer RAM
        Dim RxData() As Byte, TxData(1) As Byte

        TxData(0) = &HD2
        TxData(1) = SequencerRAMAddress
        If TargetPSEL = 1 Then
            RxData = SPIRead(2, TxData, 1)
        Else
            I2CWrite(TargetSlaveAddress, 2, TxData)
            RxData = I2CRead(TargetSlaveAddress, 1)
        End If
        CommandError = RxData(0)
        If RxData(0) = 0 Then
            ReadSequencerRAM = RxData(2)
        Else
            ReadSequencerRAM = RxData(0)
        End If
    End Function

    Public Function ReadMACRAM(ByVal MACRAMAddress As Byte) As Integer 'Read MAC RAM
        Dim RxData() As Byte, TxData(1) As Byte
        Dim temp As Long

        TxData(0) = &HD4
        TxData(1) = MACRAMAddress

        If TargetPSEL = 1 Then
            ' Four data bytes are requested, and they land at reply indices 2 to 5.
            RxData = SPIRead(2, TxData, 4)
        Else
            I2CWrite(TargetSlaveAddress, 2, TxData)
            RxData = I2CRead(TargetSlaveAddress, 4)
        End If
        CommandError = RxData(0)
        If RxData(0) = 0 Then
            ' The bytes are folded big-endian into a Long, so 01 02 03 04 yields &H01020304.
            temp = RxData(2)
            temp = CLng(temp * &H100&)
            temp = CLng(temp + RxData(3))
            temp = CLng(temp * &H100&)
            temp = CLng(temp + RxData(4))
            temp = CLng(temp * &H100&)
            temp = CLng(temp + RxData(5))

            ' Values of &H8000000 or above are lowered by &H10000000. Example: 0F FF FF FE =
            ' 268435454 becomes -2. CInt throws OverflowException if the result is outside Integer
            ' range.
            If temp >= &H8000000 Then
                temp = CLng(temp - &H10000000&)
            End If
            ReadMACRAM = CInt(temp)
        Else
            ReadMACRAM = RxData(0)
        End If
    End Function

    Public Function ReadNVM(ByVal NVMAddress As Byte) As Byte ''ReadNVM
        Dim RxData() As Byte, TxData(1) As Byte

        TxData(0) = &HD6
        TxData(1) = NVMAddress

        If TargetPSEL = 1 Then
            RxData = SPIRead(2, TxData, 1)
        Else
            I2CWrite(TargetSlaveAddress, 2, TxData)
            RxData = I2CRead(TargetSlaveAddress, 1)
        End If
        CommandError = RxData(0)
        If RxData(0) = 0 Then
            ReadNVM = RxData(2)
        Else
            ReadNVM = RxData(0)
        End If
    End Function


    Public Sub WriteRegister(ByVal RegisterAddress As Byte, ByVal WriteData As Byte) 'Write Register
        Dim TxData(2) As Byte

        ' Write frames carry the opcode, the address and the data, and only the reply's status
        ' byte is kept.
        TxData(0) = &HE0
        TxData(1) = RegisterAddress
        TxData(2) = WriteData

        If TargetPSEL = 1 Then
            CommandError = SPIWrite(3, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 3, TxData)(0)
        End If
    End Sub

    Public Sub WriteSequencerRAM(ByVal address As Byte, ByVal data As Byte) 'Rewrite Sequencer RAM (Internal RAM type)
        Dim TxData(2) As Byte
        TxData(0) = &HE2
        TxData(1) = address
        TxData(2) = data

        If TargetPSEL = 1 Then
            CommandError = SPIWrite(3, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 3, TxData)(0)
        End If
    End Sub

    Public Sub WriteMACRAM(ByVal address As Byte, ByVal data() As Byte) 'Write MAC RAM
        Dim TxData(5) As Byte

        TxData(0) = &HE4
        TxData(1) = address
        ' Only data(0) to data(3) are sent, in that order. A shorter array throws
        ' IndexOutOfRangeException before anything is transmitted.
        TxData(2) = data(0)
        TxData(3) = data(1)
        TxData(4) = data(2)
        TxData(5) = data(3)

        If TargetPSEL = 1 Then
            CommandError = SPIWrite(6, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 6, TxData)(0)
        End If
    End Sub

    Public Sub WriteNVM(ByVal NVMAddress As Byte, ByVal WriteData As Byte) 'Write NVM
        Dim TxData(2) As Byte

        TxData(0) = &HE6
        TxData(1) = NVMAddress
        TxData(2) = WriteData

        If TargetPSEL = 1 Then
            CommandError = SPIWrite(3, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 3, TxData)(0)
        End If
    End Sub


    Public Sub StopBL1() 'Stop AFE BaseLine Correction
        Dim TxData(2) As Byte

        ' This is the same frame that WriteRegister(&H21, &HA0) would build.
        TxData(0) = &HE0
        TxData(1) = &H21
        TxData(2) = &HA0

        If TargetPSEL = 1 Then
            CommandError = SPIWrite(3, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 3, TxData)(0)
        End If
    End Sub


    '--------------------------------------------------
    'Register写込み関数
    Public Sub WriteRegisterNVMMAN(ByVal NVM_Mode As Byte) 'NVM_CLK_PRE/EOP_MODE
        ' NVM_Mode 3 writes &H83 to register &H3C; an NVM_Mode of 128 or more overflows CByte.
        WriteRegister(&H3C, CByte(&H80 + NVM_Mode))
    End Sub

    '--------------------------------------------------
    'Register写込み関数
    Public Sub SelectNVMArea(ByVal NVM_X As Byte)
        ' Register &H3D holds the NVM area selection; the three SelectBank helpers below write the
        ' fixed values 0, 1 and 2 to it.
        WriteRegister(&H3D, NVM_X)
    End Sub

    '--------------------------------------------------
    'Register写込み関数
    Public Sub SelectBank0or1()
        WriteRegister(&H3D, &H0)
    End Sub

    '--------------------------------------------------
    'Register写込み関数
    Public Sub SelectBank2or3()
        WriteRegister(&H3D, &H1)
    End Sub

    '--------------------------------------------------
    'Register写込み関数
    Public Sub SelectBank4()
        WriteRegister(&H3D, &H2)
    End Sub

    Public Sub SetNVMMode()
        Dim TxData(2) As Byte

        ' Writes register &H39 and then &H38 with the same values that ChangeNVMProgramMode uses,
        ' but builds both frames inline. CommandError ends up holding only the second write's
        ' status, though a nonzero first status has already passed through the setter.
        TxData(0) = &HE0
        TxData(1) = &H39
        TxData(2) = 131

        If TargetPSEL = 1 Then
            CommandError = SPIWrite(3, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 3, TxData)(0)
        End If

        ' ReDim allocates a fresh zero-filled three-byte array before it is refilled.
        ReDim TxData(2)
        TxData(0) = &HE0
        TxData(1) = &H38
        TxData(2) = &H33

        If TargetPSEL = 1 Then
            CommandError = SPIWrite(3, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 3, TxData)(0)
        End If
    End Sub

    Public Sub ChangeNVMProgramMode()  '読み込んだNVMを書き込む際に初期化ルーチン（NVM ProgramMode）でのクリア処理
        WriteRegister(&H39, 131)
        WriteRegister(&H38, &H33)
    End Sub

    ''' <summary>
    ''' Performs five register writes in a fixed order: &amp;H3A, &amp;H3B, &amp;H36, &amp;H37,
    ''' &amp;H3C. PresetNVMProgram writes the same registers in the same order and differs only in
    ''' the values for &amp;H3A and &amp;H3B. CommandError keeps only the last write's status.
    ''' </summary>
    Public Sub Set_NVM_Program() 'Write NVM program sequences
        Dim TxData(2) As Byte

        TxData(0) = &HE0
        TxData(1) = &H3A
        TxData(2) = &H99

        If TargetPSEL = 1 Then
            CommandError = SPIWrite(3, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 3, TxData)(0)
        End If

        ReDim TxData(2)

        TxData(0) = &HE0
        TxData(1) = &H3B
        TxData(2) = &H99

        If TargetPSEL = 1 Then
            CommandError = SPIWrite(3, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 3, TxData)(0)
        End If

        ReDim TxData(2)

        TxData(0) = &HE0
        TxData(1) = &H36
        TxData(2) = &H80

        If TargetPSEL = 1 Then
            CommandError = SPIWrite(3, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 3, TxData)(0)
        End If

        ReDim TxData(2)

        TxData(0) = &HE0
        TxData(1) = &H37
        TxData(2) = &H81

        If TargetPSEL = 1 Then
            CommandError = SPIWrite(3, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 3, TxData)(0)
        End If

        ReDim TxData(2)

        TxData(0) = &HE0
        TxData(1) = &H3C
        TxData(2) = &H80

        If TargetPSEL = 1 Then
            CommandError = SPIWrite(3, TxData)(0)
        Else
            CommandError = I2CWrite(TargetSlaveAddress, 3, TxData)(0)
        End If
    End Sub


    Public Sub PresetNVMProgram()
        WriteRegister(&H3A, &H38)
        WriteRegister(&H3B, &H52)
        WriteRegister(&H36, &H80)
        WriteRegister(&H37, &H81)
        WriteRegister(&H3C, &H80)
    End Sub

    ''' <summary>
    ''' Returns 1 when every WriteData element equals the ReadData element at the same index, and 0
    ''' on any mismatch. ReadData must be at least as long as WriteData.
    ''' </summary>
    Public Function NVMreadcheck(ByVal WriteData() As Integer, ByVal ReadData() As Integer) As Integer 'Reading NVM to check that written succesfully

        Dim NGCheck As Integer
        Dim resultdata As ArrayList
        Dim i As Byte
        Dim dataCount As Byte

        resultdata = New ArrayList
        ' The loop index is a Byte. A WriteData of more than 255 elements overflows CByte here. An
        ' empty one makes dataCount - 1 equal -1, which overflows CByte in the loop bound.
        dataCount = CByte(WriteData.Length)
        NGCheck = 0
        For i = 0 To CByte(dataCount - 1)
            If WriteData(i) = ReadData(i) Then
                resultdata.Add(0)
            Else
                NGCheck = 1
                resultdata.Add(1)
            End If
        Next

        If NGCheck = 0 Then
            Return 1
        Else
            Return 0
        End If

    End Function

    Public Function selectBANK(ByVal bank As Byte) As Byte
        ' Banks 0 and 1 share NVM area 0, and banks 2 and 3 share area 1; any other bank writes no
        ' register.
        If bank = 0 Or bank = 1 Then
            SelectNVMArea(0)
        ElseIf bank = 2 Or bank = 3 Then
            SelectNVMArea(1)
        End If

        Dim bankTmp As Byte
        ' Even banks return offset 0 and odd banks return 128, so bank 3 selects area 1 and
        ' returns 128. Any other bank returns 0, the Byte's default.
        If bank = 0 Or bank = 2 Then
            bankTmp = 0
        ElseIf bank = 1 Or bank = 3 Then
            bankTmp = 128
        End If
        selectBANK = bankTmp
    End Function

End Class
