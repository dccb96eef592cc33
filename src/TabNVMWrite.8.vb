' Checks and prepares the NVM of up to six devices through MainForm.Commander and shows the
' results in per-device controls. Each hardware routine first points Commander at the device, by
' slave address when TargetPSEL is 0 and otherwise through TestCommander command 28.
' SelectBankAndCalcOffsetAddress writes the area register &H3D and returns an offset that callers
' add to bank-relative addresses. ReadNVMDataTest and cellCurrentTest read through that offset.
' CheckTopLevelBank fills ReadBANK per device and CalculateCheckSum consults its fourth entry.
' Results also land in shared arrays such as ChecksumData, UserSettingData and TrimData.
Partial Public Class TabNVMWrite
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' User is indexed by bank, absolute NVM address and read plane 0 to 15, matching how
    ''' cellCurrentTest stores each plane's byte.
    ''' </summary>
    Public Structure CellCurretData
        Public User(,,) As Byte
        Public Debug(,) As Byte
    End Structure
    ''' <summary>
    ''' Compares one device's NVM against the expected bytes in data, section by section, and sums
    ''' the mismatches ReadNVMDataTest reports. bank(devNo, k) picks the bank for section k, and a
    ''' value of 4 skips that section. Within a bank the sections sit at address 1 and 122 to 125
    ''' for data(0), at 7 and 8 to 71 for data(1), at 72 to 121 for data(2) and at 126 to 127 for
    ''' data(3). Element 1 of the result holds the mismatch count and element 0 is returned as 0.
    ''' </summary>
    Private Function CheckNVMWriteData(ByVal devNo As Byte, ByVal bank(,) As Byte, ByVal data()(,) As Byte) As Integer()

        Dim readData(2) As Integer
        Dim WriteData(70) As Byte
        Dim ans As Byte
        Dim devnum As Byte
        Dim length As Integer
        Dim startAddress As Byte

        Dim errorAddress As Integer = 0
        Dim errorNum As Integer = 0
        Dim result As Integer

        If MainForm.Commander.TargetPSEL = 0 Then
            MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(devNo)
        Else
            MainForm.Commander.TestCommander(28, New Byte() {devNo})
        End If
        ' A nonzero result from NVMReadSetting stops before any comparison and returns &HFF with a
        ' count of 1, which callers can tell apart from a zero-mismatch result.
        result = NVMReadSetting(devNo)
        If result <> 0 Then
            readData(0) = &HFF
            readData(1) = 1
            Return readData
        End If


        If bank(devNo, 0) <> 4 Then
            WriteData(0) = data(0)(devNo, 0)
            devnum = 0
            startAddress = 1
            length = 1
            ans = ReadNVMDataTest(devNo, WriteData, bank(devNo, 0), startAddress, length)
            errorNum += ans
            If 1 <= 4 Then ''''*** 4→TrimdataOnOff
                ' data(0)(devNo, 1 to 4) are packed into WriteData(0 to 3) so they line up with
                ' addresses 122 to 125.
                For num As Integer = 1 To 4
                    WriteData(num - 1) = data(0)(devNo, num)
                Next
            End If
            startAddress = 122
            length = 4
            ans = ReadNVMDataTest(devNo, WriteData, bank(devNo, 0), startAddress, length)
            errorNum += ans
        End If

        If bank(devNo, 1) <> 4 Then
            devnum = 0
            ' Address 7 is expected to read 0, whatever data holds.
            WriteData(0) = devnum
            startAddress = 7
            length = 1
            ans = ReadNVMDataTest(devNo, WriteData, bank(devNo, 1), startAddress, length)
            errorNum += ans
            ' The 64 bytes of data(1) are compared against addresses 8 to 71, directly after
            ' address 7.
            For num As Integer = 0 To 63
                WriteData(num) = data(1)(devNo, num)
            Next
            startAddress = 8
            length = 64
            ans = ReadNVMDataTest(devNo, WriteData, bank(devNo, 1), startAddress, length)
            errorNum += ans
        End If

        If bank(devNo, 2) <> 4 Then
            For num As Integer = 0 To 49
                WriteData(num) = data(2)(devNo, num)
            Next
            startAddress = 72
            length = 50
            ans = ReadNVMDataTest(devNo, WriteData, bank(devNo, 2), startAddress, length)
            errorNum += ans
        End If
        ' These two bytes at 126 and 127 follow the range 0 to 125 that CalculateCheckSum reads.
        If bank(devNo, 3) <> 4 Then
            WriteData(0) = data(3)(devNo, 0)
            WriteData(1) = data(3)(devNo, 1)
            startAddress = 126
            length = 2
            ans = ReadNVMDataTest(devNo, WriteData, bank(devNo, 3), startAddress, length)
            errorNum += ans
        End If

        readData(0) = errorAddress
        readData(1) = errorNum
        Return readData
    End Function


    ''' <summary>
    ''' Reads each byte of the range under 16 read planes, each selected by writing 160 plus the
    ''' plane number to register &amp;H3C, then scores every bit against the bit in writeData. Bit b
    ''' of a byte uses planes 2b and 2b+1 as its pair. The result holds, per byte, how many of its 8
    ''' bits gave a ratio above 0.4, so each entry is 0 to 8.
    ''' </summary>
    Private Function cellCurrentTest(ByVal devNo As Byte, ByVal writeData() As Byte, ByVal bank As Byte,
                                     ByVal startAddress As Byte, ByVal length As Byte) As Byte()

        Dim AddressNvm As Byte
        Dim offsetAddress As Byte
        Dim num As Byte
        Dim flag As Byte
        Dim tmp As Byte

        Dim errorCell(length - 1) As Byte

        Dim errorCellNum As Integer = 0
        Dim sumCurrent As Double = 0
        Dim maxCurrent As Double = 0


        If MainForm.Commander.TargetPSEL = 0 Then
            MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(devNo)
        Else
            MainForm.Commander.TestCommander(28, New Byte() {devNo})
        End If

        offsetAddress = SelectBankAndCalcOffsetAddress(devNo, bank)

        Dim cellData(length - 1, 15) As Byte

        ' Planes run from 15 down to 0, and every byte is read under one plane before the next is
        ' selected, so register &H3C is written 16 times rather than once per byte.
        For flagNum As Integer = 15 To 0 Step -1
            MainForm.Commander.WriteRegister(&H3C, 160 + flagNum)
            For byteIdx As Integer = 0 To length - 1
                AddressNvm = startAddress + offsetAddress + byteIdx
                cellData(byteIdx, flagNum) = MainForm.Commander.ReadNVM(AddressNvm)
                ' Raw readings are also kept in CellCurrentData.User under the address
                ' startAddress + byteIdx, without the bank offset.
                CellCurrentData.User(bank, startAddress + byteIdx, flagNum) = cellData(byteIdx, flagNum)
            Next
        Next

        For num = 0 To length - 1
            tmp = writeData(num)
            flag = 0

            ' tmp is shifted left after each bit, so its top bit is always the bit that index
            ' points at: bit 7 comes first, paired with planes 14 and 15.
            For index As Integer = 7 To 0 Step -1
                Dim curPosVoltage As Byte = cellData(num, index * 2)
                Dim curNegVoltage As Byte = cellData(num, index * 2 + 1)
                Dim CellCurrentRate As Double
                ' For a clear bit the ratio is the negative-plane reading over the positive one,
                ' and for a set bit the reverse, each plus 1 so a zero reading cannot divide by
                ' zero. Example: positive 9 and negative 1 give (9+1)/(1+1) = 5 for a set bit,
                ' which counts as above 0.4, but 2/10 = 0.2 for a clear bit, which does not count.
                If (tmp And &H80) = 0 Then
                    CellCurrentRate = (curNegVoltage + 1) / (curPosVoltage + 1)
                Else
                    CellCurrentRate = (curPosVoltage + 1) / (curNegVoltage + 1)
                End If


                If CellCurrentRate > 0.4 Then
                    flag += 1
                End If
                tmp = tmp << 1
                If CellCurrentRate > maxCurrent Then
                    maxCurrent = CellCurrentRate
                End If
                sumCurrent += CellCurrentRate
            Next

            errorCellNum += flag
            errorCell(num) = flag
        Next
        sumCurrent /= (length * 8)

        Return errorCell
    End Function

    ''' <summary>
    ''' Counts the bytes in the range that either read while register &amp;H54 holds 7 or differ
    ''' from writeData. writeData is indexed from 0 across the range, not by NVM address.
    ''' </summary>
    Private Function ReadNVMDataTest(ByVal devNo As Byte,
                                     ByVal writeData() As Byte,
                                     ByVal bank As Byte,
                                     ByVal startAddress As Byte,
                                     ByVal length As Byte) As Byte

        Dim AddressNvm As Byte
        Dim offsetAddress As Byte
        Dim data As Byte
        Dim error_num As Byte
        Dim error_list As String
        Dim ans As Byte


        error_num = 0
        error_list = ""

        If MainForm.Commander.TargetPSEL = 0 Then
            MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(devNo)
        Else
            MainForm.Commander.TestCommander(28, New Byte() {devNo})
        End If

        NVMReadSetting(devNo)

        offsetAddress = SelectBankAndCalcOffsetAddress(devNo, bank)

        For num As Byte = 0 To length - 1  ' MODIFY 20160131
            ' Start, index and bank offset are all Bytes, so their sum must stay within 255. The
            ' widest use, bank 1 (offset &H80) at 126 with length 2, reads 254 and 255.
            AddressNvm = startAddress + num
            'Read NVM Value 
            data = MainForm.Commander.ReadNVM(AddressNvm + offsetAddress)
            error_list &= "," & data
            ' Register &H54 is read after each byte; a value of 7 counts as an error even when the
            ' data matches, and the data comparison is then skipped.
            ans = MainForm.Commander.ReadRegister(&H54)
            If ans = &H7 Then
                error_num += 1

            ElseIf data <> writeData(num) Then

                error_num += 1
            End If
        Next

        Return error_num  '((MODIFY 20160121))
    End Function


    ''' <summary>
    ''' Maps a bank code to the area number written to register &amp;H3D and the offset of that bank
    ''' inside the area. Banks 0 and 1 share area 0 and banks 2 and 3 share area 1, each pair split
    ''' at &amp;H80; codes &amp;H10 to &amp;H13 share area 2 at offsets 0, &amp;H10, &amp;H20 and
    ''' &amp;H30. Any other code, 4 included, falls back to area 0 with offset 0. Example: bank 3
    ''' writes 1 to &amp;H3D and returns &amp;H80.
    ''' </summary>
    Public Function SelectBankAndCalcOffsetAddress(ByVal devNo As Byte, ByVal bank As Byte) As Byte

        Dim offsetAddress As Integer = 0

        If MainForm.Commander.TargetPSEL = 0 Then
            MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(devNo)
        Else
            MainForm.Commander.TestCommander(28, New Byte() {devNo})
        End If
        'Select NVM Bank
        Select Case bank
            Case 0
                MainForm.Commander.WriteRegister(&H3D, 0)
                offsetAddress = &H0
            Case 1
                MainForm.Commander.WriteRegister(&H3D, 0)
                offsetAddress = &H80
            Case 2
                MainForm.Commander.WriteRegister(&H3D, 1)
                offsetAddress = &H0
            Case 3
                MainForm.Commander.WriteRegister(&H3D, 1)
                offsetAddress = &H80
            Case &H10
                MainForm.Commander.WriteRegister(&H3D, 2)
                offsetAddress = &H0
            Case &H11
                MainForm.Commander.WriteRegister(&H3D, 2)
                offsetAddress = &H10
            Case &H12
                MainForm.Commander.WriteRegister(&H3D, 2)
                offsetAddress = &H20
            Case &H13
                MainForm.Commander.WriteRegister(&H3D, 2)
                offsetAddress = &H30
            Case Else
                MainForm.Commander.WriteRegister(&H3D, 0)
                offsetAddress = &H0
        End Select
        Return offsetAddress
    End Function

    ''' <summary>
    ''' Runs an ordered command sequence ending in Set_NVM_Program, returning 1 on reaching the end
    ''' and 0 as soon as a status check fails. Status must equal &amp;HE5 after ResetALL (directly
    ''' or after Idle and StopBL1), must have bit &amp;H80 clear after REGOFF and must have bit 2
    ''' set after EXPOWSWON. Whether the first read was already &amp;HE5 is kept in w_REG and
    ''' decides the extra step after Select_EXPOW.
    ''' </summary>
    Public Function NVMRewriteSetting(ByVal devNo As Byte) As Byte
        Dim temp As Integer
        Dim ch1orch2 As Integer
        Dim status As Byte
        Dim w_REG As Integer

        If MainForm.Commander.TargetPSEL = 0 Then
            MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(devNo)
        Else
            MainForm.Commander.TestCommander(28, New Byte() {devNo})
        End If


        ' Reset ALL
        MainForm.Commander.ResetALL()
        Threading.Thread.Sleep(10)

        ' Check NVM PRE-MAID
        'If PRE-MAID note[4](RegB7 of Reset ALL command response)
        'W_REG=BL1 w_REG=0 or IDLE w_Reg=1
        status = MainForm.Commander.Status()
        ' If the first read is not &HE5, Idle and StopBL1 are issued and status is read once more;
        ' a second miss returns 0 at the next check.
        If status = &HE5 Then
            ch1orch2 = 1
            w_REG = 1

        Else
            ch1orch2 = 1
            w_REG = 0
            'if 2.5v Generate Stop BL1
            MainForm.Commander.Idle()
            MainForm.Commander.StopBL1()

            Threading.Thread.Sleep(10)
            status = MainForm.Commander.Status()
        End If

        If status = &HE5 Then
            ch1orch2 = 1
        Else
            Return 0
        End If

        ' Set  RegRiched When W_REG=1

        MainForm.Commander.SetNVMMode()
        MainForm.Commander.Store_NVM()

        ' IF W_REG=0 Active Regulator OFF
        ' W_Reg=1 Regulator ON
        MainForm.Commander.REGOFF()
        status = MainForm.Commander.Status()
        temp = status And &H80
        ' Bit &H80 set after REGOFF aborts with 0.
        If temp = &H80 Then
            Return 0
        Else
            ch1orch2 = 1
        End If

        ' SET REG1_ON
        MainForm.reg12_ON()
        'Check EXPowSwitch must be 1
        MainForm.Commander.EXPOWSWON()
        Threading.Thread.Sleep(10)
        status = MainForm.Commander.Status()
        temp = status And 2
        ' Bit 2 must be set after EXPOWSWON, otherwise 0 is returned.
        If temp = 2 Then
            ch1orch2 = 1
        Else
            Return 0

        End If

        'Select Expow
        MainForm.Commander.Select_EXPOW()
        ' If w_REG=1 increase Waiting BL1
        If w_REG = 0 Then
            ' A device that needed the extra StopBL1 earlier (w_REG 0) gets StopBL1 again; one
            ' that was already at &HE5 only waits 10 ms.
            MainForm.Commander.StopBL1()
        ElseIf w_REG = 1 Then
            Threading.Thread.Sleep(10)
        End If

        'Set BL3ON and BL3OFF BY user
        MainForm.reg58_ON()
        MainForm.reg33_OFF()
        'change Idle mode ** 1/20
        MainForm.Commander.Idle()
        'change Idle mode end
        Threading.Thread.Sleep(10)
        'Starting L1 by Commander
        MainForm.Commander.SetNVMMode()
        ' These final commands run only after all three status checks have passed.
        MainForm.Commander.Set_NVM_Program()
        MainForm.Commander.WriteRegisterNVMMAN(0)

        Return 1

    End Function
    ''' <summary>
    ''' Reads the initial-setting value and four trim bytes from NVM area 2 of one device, then
    ''' programs that value through SettingfileProgram into InitialsettingBank. Returns False when
    ''' status is not &amp;HE5 after Idle or when SettingfileProgram returns 0. TrimData(devNo, 2 to
    ''' 5) and TrimGetFlag are set before the programming step, so they stay filled even when it
    ''' fails.
    ''' </summary>
    Private Function AutoInitalSetting(ByVal devNo As Byte) As Boolean
        Dim status As Byte
        Dim currentRegisters As Integer
        Dim ans As Byte
        Dim InitialData As Byte

        If MainForm.Commander.TargetPSEL = 0 Then
            MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(devNo)
        Else
            MainForm.Commander.TestCommander(28, New Byte() {devNo})
        End If


        MainForm.Commander.Idle()
        Threading.Thread.Sleep(1)


        status = MainForm.Commander.Status()
        If status <> &HE5 Then
            Return False
        End If


        MainForm.Commander.WriteRegisterNVMMAN(0)
        MainForm.Commander.SelectNVMArea(2)
        InitialData = MainForm.Commander.ReadNVM(1)
        ' Only the low three bits of address 1 are kept, so the box shows 0 to 7; a read of &H2D,
        ' for example, shows 5.
        tb_InitialValue.Text = InitialData And &H7


        TrimData(devNo, 2) = MainForm.Commander.ReadNVM(2)
        TrimData(devNo, 3) = MainForm.Commander.ReadNVM(3)
        TrimData(devNo, 4) = MainForm.Commander.ReadNVM(4)
        TrimData(devNo, 5) = MainForm.Commander.ReadNVM(5)
        TrimGetFlag = True

        Threading.Thread.Sleep(1)

        ' The value goes back through the text box by implicit String-to-Integer conversion,
        ' giving the same 0 to 7 value.
        currentRegisters = tb_InitialValue.Text
        ans = SettingfileProgram(devNo, InitialsettingBank, currentRegisters)

        If ans = 0 Then
            MessageBox.Show("NVM initial setting failed. ")
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' Scans data(bank, region) for the value 7. Region 0 only sets flagInitialSettingBrank(devNo)
    ''' when any bank holds 7, and regions 1 to 4 each take the lowest-numbered bank holding 7. If
    ''' any of regions 1 to 4 has no 7 in banks 0 to 3, flagBankFull is set and all four bank boxes
    ''' are cleared. Otherwise ReadBANK(devNo, 0 to 3) receives the chosen banks and the boxes show
    ''' them as BANKn. Example: region 2 reading 5, 7, 7, 7 across banks 0 to 3 selects bank 1,
    ''' shown as BANK1.
    ''' </summary>
    Private Sub CheckTopLevelBank(ByVal devNo As Byte, ByVal data(,) As Byte)

        Dim flagTopBank(4) As Integer
        Dim writeBankName(4) As String
        Dim num, bank As Integer

        ' Both flags are reset first, since the loop only ever sets them to True.
        flagInitialSettingBrank(devNo) = False
        flagBankFull = False

        For num = 0 To 4
            For bank = 0 To 3
                If num = 0 And data(bank, num) = 7 Then
                    flagInitialSettingBrank(devNo) = True
                ElseIf data(bank, num) = 7 Then
                    flagTopBank(num) = bank
                    Exit For
                ElseIf num <> 0 And bank = 3 Then
                    flagBankFull = True
                End If
            Next
        Next
        If flagBankFull = True Then
            MessageBox.Show("Writable BANK don't exist.")
            cbUserSettingBank(devNo).Text = ""
            cbSequenceBank(devNo).Text = ""
            cbCoefficientBank(devNo).Text = ""
            cbChecksumBank(devNo).Text = ""
        Else
            For num = 1 To 4
                ReadBANK(devNo, num - 1) = flagTopBank(num)
                writeBankName(num) = "BANK" & flagTopBank(num)
            Next
            cbUserSettingBank(devNo).Text = writeBankName(1)
            cbSequenceBank(devNo).Text = writeBankName(2)
            cbCoefficientBank(devNo).Text = writeBankName(3)
            cbChecksumBank(devNo).Text = writeBankName(4)
        End If
    End Sub

    ''' <summary>
    ''' Reads addresses 0 to 125 as 63 big-endian 16-bit words and feeds each to CRC16, starting
    ''' from &amp;HFFFF. Stores the result as two bytes in ChecksumData(devNo) and as text such as
    ''' 00,1A in tbChecksumValue. ReadBANK(devNo, 3) equal to 4 skips the whole routine.
    ''' </summary>
    Private Sub CalculateCheckSum(ByVal devNo As Byte)
        Dim readData As UInt16
        Dim checkSumCode As UInt16 = &HFFFF
        Dim strCheckSumCode As String
        Dim ZeroBuffer As String = ""
        Dim num As Integer
        Dim lenCheckSumCode As Integer
        Dim valueBank As Byte
        Dim upperData As String
        Dim lowerData As String

        Dim selectBank As Byte

        valueBank = ReadBANK(devNo, 3)
        If valueBank = &H4 Then Exit Sub

        If MainForm.Commander.TargetPSEL = 0 Then
            MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(devNo)
        Else
            MainForm.Commander.TestCommander(28, New Byte() {devNo})
        End If
        MainForm.Commander.ResetALL()
        Threading.Thread.Sleep(10)

        MainForm.Commander.Idle()
        Threading.Thread.Sleep(10)

        ''BANKの選択 BANK4:1 00,   BANK3:1 80
        MainForm.Commander.WriteRegister(&H3C, &H0)
        MainForm.Commander.WriteRegister(&H3D, &H0)
        selectBank = &H0

        For idx As Integer = 0 To 62
            ''NVMから値を取得し,チェックサム計算用変数へ値を代入する
            readData = MainForm.Commander.ReadNVM(idx * 2 + selectBank)
            ' The first byte of each pair becomes the high byte: &H12 then &H34 give &H1234.
            readData *= &H100
            readData += MainForm.Commander.ReadNVM(idx * 2 + 1 + selectBank)

            checkSumCode = CRC16(checkSumCode, readData)
        Next

        ''チェックサム計算開始
        ''CheckSumData(16bit)を16進数に変換し文字列型となっているため
        ''TextBox表示用に文字列の長さ4として、4に満たない分を0で埋める
        strCheckSumCode = Hex(checkSumCode)   ''暗黙型変換
        lenCheckSumCode = strCheckSumCode.Length

        ' Pads the hex text to four digits: fewer than three digits get 4 minus the length in
        ' zeros from the loop, and three digits get one. Example: &H1A becomes 001A, split into 00
        ' and 1A.
        If lenCheckSumCode < 3 Then
            For num = 0 To 3 - lenCheckSumCode
                ZeroBuffer &= "0"
            Next
        Else
            If lenCheckSumCode = 3 Then
                ZeroBuffer &= "0"
            End If
        End If
        strCheckSumCode = ZeroBuffer & strCheckSumCode
        upperData = Mid(strCheckSumCode, 1, 2)
        lowerData = Mid(strCheckSumCode, 3, 2)
        strCheckSumCode = upperData & "," & lowerData
        ChecksumData(devNo, 0) = CLng("&H" & upperData)
        ChecksumData(devNo, 1) = CLng("&H" & lowerData)
        tbChecksumValue(devNo).Text = strCheckSumCode
    End Sub

    ''' <summary>
    ''' Parses the hex text as a 7-bit address and stores it with a parity bit 7 in
    ''' UserSettingData(devNo, 0), setting I2CAddressFlag(devNo) to 1. Empty text returns with
    ''' nothing changed. Text that fails to parse or falls outside 0 to 7F shows a message and
    ''' clears the box.
    ''' </summary>
    Private Sub CheckI2CAddressInput(ByVal devNo As Byte)
        Dim eightBitData(7) As Byte
        Dim parityNum As Integer
        Dim onebitByte As Byte
        Dim sumByte As Byte


        If tbI2CAddress(devNo).Text = "" Then Exit Sub
        Try
            I2CAddressData = CLng("&H" & tbI2CAddress(devNo).Text)
        Catch ex As Exception
            MessageBox.Show("Plese set I2CAddress from 0 to 7F")
            tbI2CAddress(devNo).Clear()
            Exit Sub
        End Try

        If I2CAddressData > &H7F Or I2CAddressData < &H0 Then
            MessageBox.Show("Plese set I2CAddress from 0 to 7F")
            tbI2CAddress(devNo).Clear()
            Exit Sub
        End If

        For bitNum As Integer = 6 To 0 Step -1
            If I2CAddressData And 2 ^ bitNum Then
                eightBitData(bitNum) = 1
            Else
                eightBitData(bitNum) = 0
            End If
        Next
        sumByte = 0
        For bitNum As Integer = 0 To 6
            sumByte += eightBitData(bitNum)
        Next
        ' Bit 7 is 1 when bits 0 to 6 hold an even number of ones, so the full byte always has an
        ' odd count. Example: &H12 has two ones, so bit 7 is set and &H92 is stored.
        onebitByte = sumByte Mod 2
        If onebitByte = 1 Then
            eightBitData(7) = 0
        ElseIf onebitByte = 0 Then
            eightBitData(7) = 1
        Else
            MessageBox.Show("error")
        End If
        parityNum = 0
        For byteNum As Integer = 0 To 7
            parityNum += eightBitData(byteNum) * (2 ^ byteNum)
        Next
        UserSettingData(devNo, 0) = parityNum
        I2CAddressFlag(devNo) = 1
    End Sub

    ''' <summary>
    ''' Calls ResetSample with 0 for devNo and 1 for the other chips 0 to 5, then waits 10 ms; 0 is
    ''' also what btnSetResetAssertion_Click sends for a checked box.
    ''' </summary>
    Private Sub setResetAssertion(ByVal devNo As Byte)
        Dim triggerChip As Byte
        triggerChip = 0
        Do
            If devNo = triggerChip Then
                MainForm.Commander.ResetSample(triggerChip, 0)
            Else
                MainForm.Commander.ResetSample(triggerChip, 1)
            End If
            triggerChip += 1
        Loop While triggerChip <= 5
        Threading.Thread.Sleep(10)
    End Sub

    ''' <summary>
    ''' Inverse of setResetAssertion: devNo gets 1 and the other chips 0, followed by the same 10 ms
    ''' wait.
    ''' </summary>
    Private Sub excludeResetAssertion(ByVal devNo As Byte)
        Dim triggerChip As Byte
        triggerChip = 0
        Do
            If devNo = triggerChip Then
                MainForm.Commander.ResetSample(triggerChip, 1)
            Else
                MainForm.Commander.ResetSample(triggerChip, 0)
            End If
            triggerChip += 1
        Loop While triggerChip <= 5
        Threading.Thread.Sleep(10)
    End Sub

    ''' <summary>
    ''' Sends 1 to all six chips, without the wait the other two routines add.
    ''' </summary>
    Private Sub clearAllResetAssertion()
        Dim triggerChip As Byte
        triggerChip = 0
        Do
            MainForm.Commander.ResetSample(triggerChip, 1)
            triggerChip += 1
        Loop While triggerChip <= 5
    End Sub

#Region "Event"
    ''' <summary>
    ''' Applies every checkbox at once: checked boxes send 0 and unchecked boxes 1, and each box's
    ''' colour returns to ControlText to show it has been applied.
    ''' </summary>
    Private Sub btnSetResetAssertion_Click(sender As Object, e As EventArgs) Handles btnSetResetAssertion.Click
        Dim triggerChip As Byte
        triggerChip = 0
        Do
            If ckbxResetAssert(triggerChip).Checked = True Then
                MainForm.Commander.ResetSample(triggerChip, 0)
            Else
                MainForm.Commander.ResetSample(triggerChip, 1)
            End If
            ckbxResetAssert(triggerChip).ForeColor = SystemColors.ControlText
            triggerChip += 1
        Loop While triggerChip <= 5
    End Sub

    ''' <summary>
    ''' The checkbox's Tag holds its device index; a changed box turns red until the next apply
    ''' click restores its colour.
    ''' </summary>
    Private Sub ckbxResetAsser_CheckedChanged(sender As Object, e As EventArgs) Handles ckbxResetAssert_Mz.CheckedChanged, ckbxResetAssert_My.CheckedChanged, ckbxResetAssert_Mx.CheckedChanged, ckbxResetAssert_Fz.CheckedChanged, ckbxResetAssert_Fy.CheckedChanged, ckbxResetAssert_Fx.CheckedChanged
        Dim devno As Byte
        devno = sender.Tag
        ckbxResetAssert(devno).ForeColor = Color.Red
    End Sub

    ''' <summary>
    ''' Copies the chosen index into all four bank boxes of each of the six devices.
    ''' </summary>
    Private Sub cbxUnityNvmBank_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxUnityNvmBank.SelectedIndexChanged
        Dim selectedValue As Object
        Dim triggerChip As Byte

        selectedValue = sender.SelectedIndex

        triggerChip = 0
        Do
            cbUserSettingBank(triggerChip).SelectedIndex = selectedValue
            cbSequenceBank(triggerChip).SelectedIndex = selectedValue
            cbCoefficientBank(triggerChip).SelectedIndex = selectedValue
            cbChecksumBank(triggerChip).SelectedIndex = selectedValue
            triggerChip += 1
        Loop While triggerChip <= 5
    End Sub

#End Region
End Class
