' Programs the non-volatile memory of the enabled device slots 0 to 5 through MainForm.Commander,
' then verifies what was written. The button handler decides, per slot, which of four areas to
' write: user setting, sequence, coefficient and checksum. It starts from a copy of ReadBANK and
' turns entries into 4, meaning skip. It then calls NVMProgramMainRoutine twice: first for the
' first three areas, then, after CalculateCheckSum, for the checksum alone. NVMProgramMainRoutine
' switches the part into programming, writes each selected area byte by byte at fixed offsets,
' restores the supplies and checks the result with CheckNVMWriteData. CRC16 is a separate
' bit-serial CRC step over one 16-bit word.
Option Explicit On

Partial Public Class TabNVMWrite
    Inherits System.Windows.Forms.UserControl

#Region "Definition"


    'Define Variables


#End Region

#Region "Main"
    ''' <summary>
    ''' Stops at the first slot whose initial setting or either write call fails, sets sw_dev, and
    ''' then clears every checksum box instead of showing the completion message; slots written
    ''' before the failure keep their new contents.
    ''' </summary>
    Private Sub btnWriteNVM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteNVM.Click

        Dim dev As Byte
        Dim sw_dev As Boolean
        Dim NVMWriteResult As Byte

        ' Four 2-D snapshots indexed (slot, byte), passed to NVMProgramMainRoutine as data(0) to
        ' data(3); Clone makes a separate Byte array, so edits to the shared arrays reach a write
        ' only through the re-clones further down.
        Dim data(3)(,) As Byte

        sw_dev = False

        ' Disabling the control blocks a second click while the blocking write loop runs;
        ' flagCheckJumperSetting starts False and is set True by NVMProgramMainRoutine when it
        ' turns on the external supply path.
        Me.Enabled = False
        flagCheckJumperSetting = False

        '00: UserSetting
        data(0) = UserSettingData.Clone
        '01: Sequence
        data(1) = SequenceData.Clone
        '02: Coefficiency
        data(2) = CoefficienceData.Clone
        '03: CheckSum
        data(3) = ChecksumData.Clone

        ' Bank codes indexed (slot, area), with areas 0 user setting, 1 sequence, 2 coefficient, 3
        ' checksum: 0 and 1 select NVM area 0, 2 and 3 area 1, odd codes add &H80 to every
        ' address, and 4 skips the area. The handler only overwrites entries with 4, apart from
        ' restoring the checksum entry for the second pass.
        Dim flagNVM(,) As Byte = ReadBANK.Clone

        MainForm.tspbProgressBar.Minimum = 0
        ' One step per slot; the bar shows the slot index while it is processed and reaches 6 only
        ' when no slot failed.
        MainForm.tspbProgressBar.Maximum = 6
        MainForm.tspbProgressBar.Value = 0

        For dev = 0 To 5

            MainForm.tspbProgressBar.Value = dev

            ' Slots for which nvmWriteDevice is False get no commands at all.
            If nvmWriteDevice(dev) Then

                Dim sendData_Sel() As Byte

                ' With TargetPSEL 0 the slot is picked through excludeResetAssertion here and
                ' later by its slave address; otherwise command &H1C is sent with the slot number.
                If MainForm.Commander.TargetPSEL = 0 Then

                    excludeResetAssertion(dev)

                Else
                    ReDim sendData_Sel(0)
                    sendData_Sel(0) = dev
                    MainForm.Commander.TestCommander(&H1C, sendData_Sel)

                End If

                If flagInitialSettingBrank(dev) = True Then
                    'Initial Setting
                    MainForm.ToolStripStatusLabel1.Text = "Writing in progress (InitialSetting) (dev:" + CStr(dev) + ")"
                    ' A False result from AutoInitalSetting ends the whole loop without a message
                    ' from this handler.
                    If AutoInitalSetting(dev) = True Then
                    Else
                        MainForm.ToolStripStatusLabel1.Text = ""
                        sw_dev = True
                        Exit For
                    End If
                End If

                ' The first pass never writes the checksum, because it is recomputed after the
                ' other areas are written and sent on its own in the second pass.
                flagNVM(dev, 3) = 4
                ' The coefficient area is skipped when any of the four coeff_flag entries is 0,
                ' since the product is then 0; flags 1, 1, 0, 1 give 0, for example.
                If (coeff_flag(dev, 0) * coeff_flag(dev, 1) * coeff_flag(dev, 2) * coeff_flag(dev, 3)) = 0 Then
                    flagNVM(dev, 2) = 4
                End If

                If sens_bs_select = 1 Then
                    ' Packs two coefficient bytes in the shared array itself, before the clone
                    ' below: byte 48 = sens1*4 + sens0, so 2 and 1 give 9; byte 49 = bitshift1*16
                    ' + bitshift0, so 3 and 5 give 53.
                    CoefficienceData(dev, 48) = sens(dev, 1) * 4 + sens(dev, 0)
                    CoefficienceData(dev, 49) = bitshift(dev, 1) * 16 + bitshift(dev, 0)
                End If

                ' A user setting file was loaded (USFileloadFlag 1) but is not selected for this
                ' slot, so its user setting is skipped.
                If fileselect_flag(dev, 0) = 0 And USFileloadFlag = 1 Then
                    flagNVM(dev, 0) = 4
                End If

                ' Sequence, coefficient and checksum are kept only when their fileselect_flag is
                ' exactly 1; any other value turns the entry into 4.
                For count As Integer = 1 To 3
                    If Not fileselect_flag(dev, count) = 1 Then
                        flagNVM(dev, count) = 4
                    End If
                Next

                ' CICMode adds up the four temp flags and the four phys flags; the user setting
                ' test below needs the total to be exactly 8.
                Dim CICMode As Byte = 0
                For i As Integer = 0 To 3
                    'Check CICMode Setting complete
                    CICMode = CICMode + CICModeTempFlag(i)
                    CICMode = CICMode + CICModePhysFlag(i)
                Next
                ' Runs before I2CAddressFlag(dev) is read in the next test.
                CheckI2CAddressInput(dev)
                'User Setting File Load False,Slave Address not OK,Don't write user setting
                If USFileloadFlag = 0 And Not I2CAddressFlag(dev) = 1 Then
                    flagNVM(dev, 0) = 4
                End If
                'User Setting File Load False,CICMode not OK,Don't write user setting
                If USFileloadFlag = 0 And Not CICMode = 8 Then
                    flagNVM(dev, 0) = 4

                Else
                    'Set CIC Mode
                    For i As Integer = 0 To 3

                        ' Reached when a user setting file was loaded or the CIC flags add up to
                        ' 8; user setting bytes 1 to 4 become CICModeTemp(i)*16 + CICModePhys(i),
                        ' so 2 and 3 give &H23 = 35.
                        UserSettingData(dev, i + 1) = CICModeTemp(i) * 16 + CICModePhys(i)

                    Next

                End If

                ' Re-cloned so the write sees the CIC and coefficient bytes just stored into the
                ' shared arrays.
                data(0) = UserSettingData.Clone
                data(1) = SequenceData.Clone
                data(2) = CoefficienceData.Clone
                data(3) = ChecksumData.Clone

                MainForm.ToolStripStatusLabel1.Text = "Writing in progress (UserSetting,Sequence,Coefficient) (dev:" + CStr(dev) + ")"

                'UserSetting, Sequence, Coefficient, CheckSum
                NVMWriteResult = NVMProgramMainRoutine(dev, flagNVM, data)

                ' Only 1 counts as success; a failed first pass shows a message naming the slot
                ' and ends the loop.
                If NVMWriteResult = 1 Then
                Else
                    MessageBox.Show("NVM Writing failed.(dev:" + CStr(dev) + ")")
                    MainForm.ToolStripStatusLabel1.Text = ""
                    sw_dev = True
                    Exit For
                End If

                MainForm.Utilities.WaitTime(10)

                MainForm.ToolStripStatusLabel1.Text = "Writing in progress (CheckSum) (dev:" + CStr(dev) + ")"

                ' CalculateCheckSum runs between two short waits; the re-clone below takes
                ' whatever it left in ChecksumData and the other shared arrays.
                CalculateCheckSum(dev)

                MainForm.Utilities.WaitTime(10)

                ' Second pass: areas 0 to 2 are forced to 4 and the checksum entry gets back its
                ' code from ReadBANK, so only the two checksum bytes are written, into the bank
                ' that was read.
                data(0) = UserSettingData.Clone
                data(1) = SequenceData.Clone
                data(2) = CoefficienceData.Clone
                data(3) = ChecksumData.Clone

                'UserSetting, Sequence, Coefficiency, CheckSum
                flagNVM(dev, 0) = 4
                flagNVM(dev, 1) = 4
                flagNVM(dev, 2) = 4
                flagNVM(dev, 3) = ReadBANK(dev, 3)

                NVMWriteResult = NVMProgramMainRoutine(dev, flagNVM, data)

                ' A failed second pass ends the loop with no message from this handler;
                ' NVMProgramMainRoutine returns only 0 or 1 and shows its own messages for several
                ' failure causes.
                If NVMWriteResult = 1 Then
                    MainForm.ToolStripStatusLabel1.Text = ""
                ElseIf NVMWriteResult = 0 Then
                    MainForm.ToolStripStatusLabel1.Text = ""
                    sw_dev = True
                    Exit For

                End If

            End If

        Next

        ' Releases the reset assertions made by excludeResetAssertion, also after an early Exit
        ' For.
        If MainForm.Commander.TargetPSEL = 0 Then
            clearAllResetAssertion()
        End If

        If sw_dev = False Then
            MainForm.tspbProgressBar.Value = 6
            MessageBox.Show("NVM Writing was completed.")
        Else
            ' Runs on any failure and clears the checksum display of all six slots, including
            ' those that were written correctly.
            For dev = 0 To 5
                tbChecksumValue(dev).Text = ""
                cbChecksumBank(dev).Text = ""
            Next
        End If

        Me.Enabled = True

    End Sub
#End Region

#Region "CRC16"
    ''' <summary>
    ''' Feeds the 16 bits of ui16, most significant first, into the CRC register crc and returns the
    ''' new register. The polynomial is x^16 + x^12 + x^5 + 1, with no reflection and no final XOR.
    ''' For example, CRC16(0, &amp;H0001) shifts fifteen zero bits through a zero register, then the
    ''' final 1 sets bits 12, 5 and 0, giving &amp;H1021.
    ''' </summary>
    Public Function CRC16(ByVal crc As UInt16, ByVal ui16 As UInt16) As UInt16
        Dim data As Integer
        Dim temp(15) As Integer
        Dim bit(15) As Integer
        Dim i As Integer
        Dim crcValue As UInt16

        ' Unpacks crc into temp so that temp(i) = bit i. The test reads the current bit 15 and the
        ' left shift brings the next lower bit up, so pass i sees original bit i; UInt16 shifts
        ' drop the bits pushed out instead of overflowing.
        For i = 15 To 0 Step -1

            bit(i) = 0

            If (crc And 32768) = 0 Then

                temp(i) = 0

            Else

                temp(i) = 1

            End If

            crc <<= 1

        Next

        For count As Integer = 0 To 15

            'get MSB of the data
            If (ui16 And 32768) = 0 Then
                data = 0
            Else
                data = 1
            End If

            'shift left data
            ui16 <<= 1

            ' Builds the next register from the previous one: a plain left shift, except that bits
            ' 12, 5 and 0 also take the feedback temp(15) Xor data.
            bit(15) = temp(14)
            bit(14) = temp(13)
            bit(13) = temp(12)
            bit(12) = (temp(11) Xor temp(15) Xor data) And 1
            bit(11) = temp(10)
            bit(10) = temp(9)
            bit(9) = temp(8)
            bit(8) = temp(7)
            bit(7) = temp(6)
            bit(6) = temp(5)
            bit(5) = (temp(4) Xor temp(15) Xor data) And 1
            bit(4) = temp(3)
            bit(3) = temp(2)
            bit(2) = temp(1)
            bit(1) = temp(0)
            bit(0) = (temp(15) Xor data) And 1

            ' Copied only after all sixteen new bits exist, so each new bit is computed from the
            ' previous register and not from a half-updated one.
            For i = 0 To 15

                temp(i) = bit(i)

            Next

        Next

        ' Repacks temp into a UInt16, bit 15 first. Each add comes before its shift, so the value
        ' is at most &HFFFE before temp(0) is added and the result fits.
        crcValue = 0
        'Data reordering
        For i = 15 To 1 Step -1

            crcValue += temp(i)
            crcValue <<= 1

        Next

        crcValue += temp(0)
        CRC16 = crcValue

    End Function
#End Region

#Region "NVM Writing"
    ''' <summary>
    ''' Returns 1 only when no checked Commander call reported a CommandError and CheckNVMWriteData
    ''' gave two zeros; every other path returns 0. bank(devNo, k) decides where area k goes and
    ''' data(k) supplies its bytes from row devNo. Failures before the programming supply is on exit
    ''' directly; failures while it is on jump to supplyOff so the supplies are restored.
    ''' </summary>
    Public Function NVMProgramMainRoutine(ByVal devNo As Byte, ByRef bank(,) As Byte, ByVal data()(,) As Byte) As Byte

        Dim cnt As Integer
        Dim tempCount As Integer

        Dim Pwswon As Byte
        Dim resultREG12_ON As Byte

        Dim Pwswon_Flag As Byte

        Dim Bank_USAddr() As Byte
        Dim Bank_USAddr_Rcv(,) As Byte
        Dim Bank_Addr() As Integer

        Dim SensData() As Integer

        Dim des_dev As Integer
        Dim ram_dev As Integer

        Dim cmdFlag As Byte

        Dim Bank_Sens(,) As Byte
        Dim Bank_USAddr_Send As Byte

        Dim IDLEstate As Byte
        Dim IDLE_Check As Byte
        Dim NVMWriteCommand() As Byte

        Dim a_adr As Byte
        Dim a_data As Byte

        Dim usData1(,) As Byte
        Dim moveSlave_cmd As Byte

        Dim Checksum() As Integer

        Dim writeAddrList As ArrayList
        Dim writeDataList As ArrayList
        Dim readAddrList As ArrayList
        Dim readDataList As ArrayList

        Dim sendData_dev(0) As Byte

        sendData_dev(0) = 0

        NVMWriteCommand = sendData_dev

        ram_dev = 0
        cnt = 0

        ReDim Checksum(3)

        des_dev = 0

        writeAddrList = New ArrayList
        writeDataList = New ArrayList
        readAddrList = New ArrayList
        readDataList = New ArrayList

        ' Added to every address of an area: &H0 for even bank codes, &H80 for odd ones, set for
        ' each area before any address is built.
        Dim Side As Byte = &H7F

        ' Both regulator boxes must be checked before anything is sent; otherwise it fails without
        ' writing anything.
        If (MainForm.cb_reg12.Checked = True And MainForm.cb_reg33.Checked = True) Then

        Else
            MessageBox.Show("NG:For NVM writing, This application allowed to supply power through only MM3609 Controller." _
                     + Environment.NewLine + "Please enable regulator by clicking on check box.")
            NVMProgramMainRoutine = 0
            Exit Function


        End If

        ' With TargetPSEL 0 the device is addressed through its entry in the multi-slave address
        ' table; otherwise the slot number is sent with command &H1C, as in the button handler.
        If MainForm.Commander.TargetPSEL = 0 Then

            MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(devNo)

        Else

            ReDim sendData_dev(0)
            sendData_dev(0) = devNo
            MainForm.Commander.TestCommander(&H1C, sendData_dev)

        End If

        'RESETALL
        MainForm.Commander.ResetALL()

        ' Each Commander call is followed by a CommandError check, and a nonzero value ends the
        ' routine with 0.
        If Not MainForm.Commander.CommandError = 0 Then
            NVMProgramMainRoutine = 0
            Exit Function
        End If

        Threading.Thread.Sleep(10)

        'IDLE send
        MainForm.Commander.Idle()

        If Not MainForm.Commander.CommandError = 0 Then
            NVMProgramMainRoutine = 0
            Exit Function
        End If

        Threading.Thread.Sleep(10)

        ' Default result, so every later Exit Function returns 0 unless the success assignment is
        ' reached.
        NVMProgramMainRoutine = 0

        'status
        IDLEstate = MainForm.Commander.Status()
        If Not MainForm.Commander.CommandError = 0 Then
            NVMProgramMainRoutine = 0
            Exit Function
        End If

        ' Status &HE5 is taken as idle. Any other value sends Idle and StopBL1, but the check that
        ' follows tests the same first status read, so the routine continues only when that read
        ' was &HE5.
        If IDLEstate = &HE5 Then
            IDLE_Check = 1
            cmdFlag = 1
        Else
            IDLE_Check = 1
            cmdFlag = 0
            MainForm.Commander.Idle()
            If Not MainForm.Commander.CommandError = 0 Then
                NVMProgramMainRoutine = 0
                Exit Function
            End If

            MainForm.Commander.StopBL1()
            If Not MainForm.Commander.CommandError = 0 Then
                NVMProgramMainRoutine = 0
                Exit Function
            End If

        End If

        If IDLEstate = &HE5 Then
            IDLE_Check = 1
        Else
            MessageBox.Show("NG:MM3609 didn't transit to Idle state.")
            NVMProgramMainRoutine = 0
            Exit Function

        End If

        ' SetNVMMode, Store_NVM and REGOFF are sent in this order before the status is read again.
        MainForm.Commander.SetNVMMode()
        If Not MainForm.Commander.CommandError = 0 Then
            NVMProgramMainRoutine = 0
            Exit Function
        End If

        MainForm.Commander.Store_NVM()
        If Not MainForm.Commander.CommandError = 0 Then
            NVMProgramMainRoutine = 0
            Exit Function
        End If

        MainForm.Commander.REGOFF()

        If Not MainForm.Commander.CommandError = 0 Then
            NVMProgramMainRoutine = 0
            Exit Function

        End If

        'Check REGOFF state
        Pwswon = MainForm.Commander.Status()

        If Not MainForm.Commander.CommandError = 0 Then
            NVMProgramMainRoutine = 0
            Exit Function
        End If

        ' Bit 7 set, as with status &H81 And &H80 = &H80, means the internal regulator stayed on
        ' and the routine stops.
        resultREG12_ON = Pwswon And &H80

        If resultREG12_ON = &H80 Then
            MessageBox.Show("NG:MM3609 failed to disable internal regulator.")
            Pwswon_Flag = 0
            NVMProgramMainRoutine = 0
            Exit Function

        Else
            Pwswon_Flag = 1
        End If

        ' Sets up the external supply path: reg12_ON, flagCheckJumperSetting True, then EXPOWSWON,
        ' whose following status must have bit 1 set.
        MainForm.reg12_ON()
        Pwswon_Flag = 1
        flagCheckJumperSetting = True
        'EXPOWSWON
        MainForm.Commander.EXPOWSWON()
        If Not MainForm.Commander.CommandError = 0 Then
            NVMProgramMainRoutine = 0
            Exit Function
        End If

        Threading.Thread.Sleep(10)

        'Check EXPOWSWON state
        Pwswon = MainForm.Commander.Status()
        If Not MainForm.Commander.CommandError = 0 Then
            NVMProgramMainRoutine = 0
            Exit Function
        End If

        ' For example, status &H03 And &H2 = &H2 passes, while &H01 gives 0 and fails.
        resultREG12_ON = Pwswon And &H2

        If resultREG12_ON = &H2 Then
            Pwswon_Flag = 1
        Else
            MessageBox.Show("NG:MM3609 Controller failed to enable external power switch.")
            Pwswon_Flag = 0
            NVMProgramMainRoutine = 0
            Exit Function
        End If

        'Select External Power Switch as switch power out
        MainForm.Commander.Select_EXPOW()
        If Not MainForm.Commander.CommandError = 0 Then
            NVMProgramMainRoutine = 0
            Exit Function
        End If

        If cmdFlag = 0 Then
            MainForm.Commander.StopBL1()
            If Not MainForm.Commander.CommandError = 0 Then
                NVMProgramMainRoutine = 0
                Exit Function
            End If
        ElseIf cmdFlag = 1 Then
            Threading.Thread.Sleep(10)
        End If
        'REG58 Power On
        MainForm.reg58_ON()
        'REG33 Power Off
        MainForm.reg33_OFF()


        'IDLE send
        MainForm.Commander.Idle()
        ' From here the programming supply is active (REG58 on, REG33 off), so failures go to
        ' supplyOff instead of exiting directly.
        If Not MainForm.Commander.CommandError = 0 Then
            NVMProgramMainRoutine = 0
            GoTo supplyOff

        End If
        Threading.Thread.Sleep(10)

        MainForm.Commander.SetNVMMode()
        If Not MainForm.Commander.CommandError = 0 Then
            NVMProgramMainRoutine = 0
            GoTo supplyOff

        End If

        ' Set_NVM_Program and WriteRegisterNVMMAN(&H0) complete the entry into programming before
        ' the first byte is written.
        MainForm.Commander.Set_NVM_Program()
        If Not MainForm.Commander.CommandError = 0 Then
            NVMProgramMainRoutine = 0
            GoTo supplyOff

        End If

        MainForm.Commander.WriteRegisterNVMMAN(&H0)

        If Not MainForm.Commander.CommandError = 0 Then
            NVMProgramMainRoutine = 0
            GoTo supplyOff

        End If

        ' The full write of all selected areas runs twice, for ram_dev 0 and 1, with the same
        ' addresses and data. With 40 ms after each byte, a first-pass call writing 5 user
        ' setting, 65 sequence and 50 coefficient bytes takes at least 120 x 2 x 40 ms = 9.6 s.
        For ram_dev = 0 To 1

            'UserSetting
            Bank_USAddr = New Byte(1) {}
            Bank_USAddr_Rcv = data(0)

            ' Same mapping for all four areas: code 0 gives area 0 low half, 1 area 0 at +&H80, 2
            ' area 1 low half, 3 area 1 at +&H80, and 4 writes nothing; cnt enables the writes for
            ' the area.
            If bank(devNo, 0) = 0 Or bank(devNo, 0) = 1 Then

                MainForm.Commander.SelectNVMArea(0)

                If Not MainForm.Commander.CommandError = 0 Then
                    NVMProgramMainRoutine = 0
                    GoTo supplyOff

                End If

                cnt = 1

            ElseIf bank(devNo, 0) = 2 Or bank(devNo, 0) = 3 Then

                MainForm.Commander.SelectNVMArea(1)

                If Not MainForm.Commander.CommandError = 0 Then
                    NVMProgramMainRoutine = 0
                    GoTo supplyOff

                End If

                cnt = 1

            ElseIf bank(devNo, 0) = 4 Then

                cnt = 0

            End If

            If bank(devNo, 0) = 0 Or bank(devNo, 0) = 2 Then
                Side = &H0
            ElseIf bank(devNo, 0) = 1 Or bank(devNo, 0) = 3 Then
                Side = &H80
            End If

            If cnt = 1 Then

                ' User setting layout: row byte 0 at address 1 and bytes 1 to 4 at 122 to 125;
                ' code 3, for example, gives area 1 at 129 and 250 to 253.
                Bank_USAddr(0) = 1 + Side
                Bank_USAddr(1) = 122 + Side

                a_adr = Bank_USAddr(0)
                a_data = Bank_USAddr_Rcv(devNo, 0)
                moveSlave_cmd = MainForm.Commander.TargetSlaveAddress
                ' Decides the slave address change: none when I2CAddressData already equals the
                ' current target address, pending when I2C and not SPI is selected, otherwise left
                ' unchanged. It is acted on after the supplies are restored.
                If I2CAddressData = moveSlave_cmd Then
                    I2CAddressChangeFlag(devNo) = 0

                ElseIf MainForm.rdbI2cSelect.Checked = True And MainForm.rdbSpiSelect.Checked = False Then
                    I2CAddressChangeFlag(devNo) = 1

                End If
                MainForm.Commander.WriteNVM(a_adr, a_data)
                If Not MainForm.Commander.CommandError = 0 Then
                    NVMProgramMainRoutine = 0
                    GoTo supplyOff

                End If

                ' Each NVM byte write is followed by a 40 ms pause before the next command.
                System.Threading.Thread.Sleep(40)

                a_adr = Bank_USAddr(1)

                For tempCount = 1 To 4
                    a_data = Bank_USAddr_Rcv(devNo, tempCount)
                    MainForm.Commander.WriteNVM(a_adr, a_data)
                    If Not MainForm.Commander.CommandError = 0 Then
                        NVMProgramMainRoutine = 0
                        GoTo supplyOff

                    End If

                    System.Threading.Thread.Sleep(40)

                    ' The highest address reached here is 125 + &H80 = 253, so the Byte a_adr
                    ' stays in range.
                    a_adr = a_adr + 1

                Next

            End If

            'Sequence
            SensData = New Integer(1) {}
            Bank_Sens = data(1)

            If bank(devNo, 1) = 0 Or bank(devNo, 1) = 1 Then

                MainForm.Commander.SelectNVMArea(0)

                If Not MainForm.Commander.CommandError = 0 Then
                    NVMProgramMainRoutine = 0
                    GoTo supplyOff

                End If

                cnt = 1

            ElseIf bank(devNo, 1) = 2 Or bank(devNo, 1) = 3 Then

                MainForm.Commander.SelectNVMArea(1)

                If Not MainForm.Commander.CommandError = 0 Then
                    NVMProgramMainRoutine = 0
                    GoTo supplyOff

                End If

                cnt = 1

            ElseIf bank(devNo, 1) = 4 Then

                cnt = 0

            End If

            If bank(devNo, 1) = 0 Or bank(devNo, 1) = 2 Then
                Side = &H0
            ElseIf bank(devNo, 1) = 1 Or bank(devNo, 1) = 3 Then
                Side = &H80
            End If

            If cnt = 1 Then

                ' Sequence layout: a 0 written at address 7, then the 64 row bytes at 8 to 71, or
                ' 136 to 199 with +&H80.
                SensData(0) = 8 + Side
                SensData(1) = 7 + Side

                a_adr = SensData(1)
                Bank_USAddr_Send = 0
                MainForm.Commander.WriteNVM(a_adr, Bank_USAddr_Send)

                If Not MainForm.Commander.CommandError = 0 Then
                    NVMProgramMainRoutine = 0
                    GoTo supplyOff

                End If
                System.Threading.Thread.Sleep(40)

                a_adr = CByte(SensData(0))

                For tempCount = 0 To 63

                    Bank_USAddr_Send = Bank_Sens(devNo, tempCount)

                    MainForm.Commander.WriteNVM(a_adr, Bank_USAddr_Send)

                    If Not MainForm.Commander.CommandError = 0 Then
                        NVMProgramMainRoutine = 0
                        GoTo supplyOff

                    End If

                    System.Threading.Thread.Sleep(40)
                    a_adr = CByte(a_adr + 1)


                Next

            End If

            'Coefficient
            Bank_Addr = New Integer(0) {}
            usData1 = data(2)

            If bank(devNo, 2) = 0 Or bank(devNo, 2) = 1 Then
                MainForm.Commander.SelectNVMArea(0)
                If Not MainForm.Commander.CommandError = 0 Then
                    NVMProgramMainRoutine = 0
                    GoTo supplyOff

                End If
                cnt = 1

            ElseIf bank(devNo, 2) = 2 Or bank(devNo, 2) = 3 Then

                MainForm.Commander.SelectNVMArea(1)

                If Not MainForm.Commander.CommandError = 0 Then
                    NVMProgramMainRoutine = 0
                    GoTo supplyOff

                End If

                cnt = 1
            ElseIf bank(devNo, 2) = 4 Then

                cnt = 0

            End If

            If bank(devNo, 2) = 0 Or bank(devNo, 2) = 2 Then
                Side = &H0
            ElseIf bank(devNo, 2) = 1 Or bank(devNo, 2) = 3 Then
                Side = &H80
            End If

            If cnt = 1 Then

                ' Coefficient layout: 50 bytes at 72 to 121, or 200 to 249 with +&H80, including
                ' bytes 48 and 49 that the button handler may pack.
                Bank_Addr(0) = 72 + Side

                a_adr = CByte(Bank_Addr(0))

                For tempCount = 0 To 49

                    a_data = usData1(devNo, tempCount)
                    MainForm.Commander.WriteNVM(a_adr, a_data)
                    If Not MainForm.Commander.CommandError = 0 Then
                        NVMProgramMainRoutine = 0
                        GoTo supplyOff

                    End If

                    System.Threading.Thread.Sleep(40)
                    a_adr = CByte(a_adr + 1)

                Next

            End If

            'CheckSum
            usData1 = data(3)

            Bank_Addr = New Integer(0) {}

            If bank(devNo, 3) = 0 Or bank(devNo, 3) = 1 Then
                MainForm.Commander.SelectNVMArea(0)
                If Not MainForm.Commander.CommandError = 0 Then
                    NVMProgramMainRoutine = 0
                    GoTo supplyOff

                End If
                cnt = 1
            ElseIf bank(devNo, 3) = 2 Or bank(devNo, 3) = 3 Then
                MainForm.Commander.SelectNVMArea(1)
                If Not MainForm.Commander.CommandError = 0 Then
                    NVMProgramMainRoutine = 0
                    GoTo supplyOff

                End If
                cnt = 1
            ElseIf bank(devNo, 3) = 4 Then

                cnt = 0

            End If

            If bank(devNo, 3) = 0 Or bank(devNo, 3) = 2 Then
                Side = &H0
            ElseIf bank(devNo, 3) = 1 Or bank(devNo, 3) = 3 Then
                Side = &H80
            End If

            If cnt = 1 Then

                ' Checksum layout: two bytes at 126 and 127, or 254 and 255 with +&H80.
                Bank_Addr(0) = 126 + Side

                a_adr = CByte(Bank_Addr(0))
                For tempCount = 0 To 1
                    a_data = usData1(devNo, tempCount)

                    MainForm.Commander.WriteNVM(a_adr, a_data)

                    If Not MainForm.Commander.CommandError = 0 Then
                        NVMProgramMainRoutine = 0
                        GoTo supplyOff

                    End If
                    System.Threading.Thread.Sleep(40)
                    ' After writing 255 the address is not incremented, because 256 does not fit
                    ' the Byte a_adr and the conversion would overflow; the loop ends after that
                    ' byte anyway.
                    If Not a_adr = 255 Then
                        a_adr = a_adr + 1
                    End If

                Next

            End If
        Next
        ' Turns the programming supply off, waits, turns REG33 back on and sends ResetALL; later
        ' failures exit directly because the supplies are already restored.
        MainForm.reg58_OFF()
        MainForm.Utilities.WaitTime(10)
        MainForm.reg33_ON()
        MainForm.Commander.ResetALL()

        If Not MainForm.Commander.CommandError = 0 Then
            NVMProgramMainRoutine = 0
            Exit Function
        End If

        ' Keeps the slave address in use before any change.
        Dim nowAddr As Byte = MainForm.Commander.TargetSlaveAddress

        If MainForm.Commander.TargetPSEL = 0 Then
            ' For a pending change, the new address goes into the Commander, its table and the
            ' slot's text box, then is sent with command &H1B as slot and address. A nonzero first
            ' reply byte only shows a message and does not change the result, and the pending flag
            ' is cleared either way.
            If I2CAddressChangeFlag(devNo) = 1 Then

                MainForm.Commander.TargetSlaveAddress = I2CAddressData
                MainForm.Commander.SetTargetMultiSlaveAddress(devNo, I2CAddressData)
                MainForm.tbxSlaveAddr(devNo).Text = I2CAddressData.ToString("X")
                Dim newAddressData(1) As Byte
                newAddressData(0) = devNo
                newAddressData(1) = MainForm.Commander.GetTargetMultiSlaveAddress(devNo)
                Dim newAddressResult() As Byte = MainForm.Commander.TestCommander(&H1B, newAddressData)
                If Not newAddressResult(0) = 0 Then
                    MessageBox.Show("Didn't Set I2C Address")

                End If
                I2CAddressChangeFlag(devNo) = 0

            End If
        End If


        MainForm.Utilities.WaitTime(10)

        MainForm.Commander.Idle()

        If Not MainForm.Commander.CommandError = 0 Then
            NVMProgramMainRoutine = 0
            Exit Function

        End If
        If MainForm.Commander.TargetPSEL = 0 Then
            If Not MainForm.Commander.CommandError = 0 Then
                MainForm.Commander.TargetSlaveAddress = nowAddr
                MainForm.Commander.SetTargetMultiSlaveAddress(devNo, nowAddr)
                MainForm.tbxSlaveAddr(devNo).Text = I2CAddressData.ToString("X")
                Dim newAddressData(1) As Byte
                newAddressData(0) = devNo
                newAddressData(1) = MainForm.Commander.GetTargetMultiSlaveAddress(devNo)

                Dim newAddressResult() As Byte = MainForm.Commander.TestCommander(&H1B, newAddressData)
                If Not newAddressResult(0) = 0 Then
                    MessageBox.Show("Didn't Set I2C Address")

                End If
            End If
        End If


        ' CheckNVMWriteData returns two values that must both be 0. A nonzero element 1 is
        ' reported first, as wrong data, and then element 0, as insufficient write depth; either
        ' one returns 0.
        Checksum = CheckNVMWriteData(devNo, bank, data)

        If Checksum(0) = 0 And Checksum(1) = 0 Then

        Else

            'Checksum(x) <> 0 => Fault
            If Not Checksum(1) = 0 Then
                MessageBox.Show("NG:There is the possibility that NVM was overwrited wrong data.")
                Return 0
            End If

            If Not Checksum(0) = 0 Then
                MessageBox.Show("NG:The depth of NVM Writing is not good.")
                Return 0
            End If

        End If

        ' The only path that returns 1; Exit Function keeps it from running into supplyOff.
        NVMProgramMainRoutine = 1
        Exit Function

supplyOff:
        ' A command that fails while the programming supply is on still switches it back, REG58
        ' off and REG33 on, and the result stays 0.
        MainForm.reg58_OFF()
        MainForm.Utilities.WaitTime(10)
        MainForm.reg33_ON()

    End Function

#End Region


End Class
