' Reads, searches and programs the device's non-volatile memory through MainForm.Commander. The
' reads return stored PCONG values per bank. The search finds a program detect value by counting
' cells with PCONG bit 3 set. The write puts header and trim bytes into NVM under an
' external-power sequence and then reads them back to check them. Each device routine first points
' the Commander at one device: by multi-slave address when TargetPSEL is 0, otherwise through
' TestCommander(28, {devNo}). Calls for different devices therefore must not interleave. The two
' write routines need TrimGetFlag to be True and TrimData to hold the device's bytes in columns 2
' to 5, and the Writefile helpers emit plain text lines in the system default encoding.
Option Explicit On

Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Text
Imports Microsoft

Partial Public Class TabNVMWrite
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Returns a 4 by 5 table of PCONG values: row i is bank i as chosen by selectBANK(i), and its
    ''' five columns come from NVM addresses base+0, +1, +8, +72 and +126. For example, a bank base
    ''' of 0 reads addresses 0, 1, 8, 72 and 126. When a sum passes 255 (a base of 130 gives 256),
    ''' assigning it to a Byte throws OverflowException.
    ''' </summary>
    Public Function NVMWritedCheck(ByVal devNo As Byte) As Byte(,)
        '------------Declaration------------
        Dim i, j As Byte
        ' Byte(3, 4) gives bounds 0..3 by 0..4, one row per bank and one column per address;
        ' entries never read stay 0.
        Dim strPCong As Byte(,) = New Byte(3, 4) {} 'Read Array
        Dim dummyread() As Byte
        Dim bankAddress As Byte
        Dim areaAddress As Byte
        Dim bank0Area0, bank0Area1, bank1Area0, bank1Area1, bank2Area0, bank2Area1, bank3Area0, bank3Area1 As Byte
        Dim bank0TrimStatus, bank1TrimStatus, bank2TrimStatus, bank3TrimStatus As Byte
        Dim bank0ProgStatus, bank1ProgStatus, bank2ProgStatus, bank3ProgStatus As Byte
        '---End Declaration---------

        '---------Initialization---------
        If MainForm.Commander.TargetPSEL = 0 Then
            ' Device selection; the same two-way choice opens every device routine in this class.
            MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(devNo)
        Else
            dummyread = {devNo}
            MainForm.Commander.TestCommander(28, dummyread)
        End If
        MainForm.Commander.Idle()
        Threading.Thread.Sleep(1)
        ' The manual NVM register is set to 0 once before the loop; selectBANK then provides each
        ' bank's base address.
        MainForm.Commander.WriteRegisterNVMMAN(0)
        '---------End Initialization---------------------
        '-------------------Main-------------------------
        For i = 0 To 3
            bankAddress = MainForm.Commander.selectBANK(i)
            ' After any command error the table is returned as filled so far, so a caller cannot
            ' tell a zero read from a skipped read by the values alone.
            If MainForm.Commander.CommandError <> ErrorCode.IIC_OK Then Return strPCong
            bank0Area0 = 0 + bankAddress
            bank0Area1 = 1 + bankAddress
            bank1Area0 = 8 + bankAddress
            bank1Area1 = 72 + bankAddress
            bank2Area0 = 126 + bankAddress
            ' Each cell needs ReadNVM first and then ReadRegister(PCONG), because the stored byte
            ' is only visible in PCONG after the NVM read.
            MainForm.Commander.ReadNVM(bank0Area0)
            If MainForm.Commander.CommandError <> ErrorCode.IIC_OK Then Return strPCong
            strPCong(i, 0) = MainForm.Commander.ReadRegister(Register.PCONG)
            If MainForm.Commander.CommandError <> ErrorCode.IIC_OK Then Return strPCong
            MainForm.Commander.ReadNVM(bank0Area1)
            If MainForm.Commander.CommandError <> ErrorCode.IIC_OK Then Return strPCong
            strPCong(i, 1) = MainForm.Commander.ReadRegister(Register.PCONG)
            If MainForm.Commander.CommandError <> ErrorCode.IIC_OK Then Return strPCong
            MainForm.Commander.ReadNVM(bank1Area0)
            If MainForm.Commander.CommandError <> ErrorCode.IIC_OK Then Return strPCong
            strPCong(i, 2) = MainForm.Commander.ReadRegister(Register.PCONG)
            If MainForm.Commander.CommandError <> ErrorCode.IIC_OK Then Return strPCong
            MainForm.Commander.ReadNVM(bank1Area1)
            If MainForm.Commander.CommandError <> ErrorCode.IIC_OK Then Return strPCong
            strPCong(i, 3) = MainForm.Commander.ReadRegister(Register.PCONG)
            If MainForm.Commander.CommandError <> ErrorCode.IIC_OK Then Return strPCong
            MainForm.Commander.ReadNVM(bank2Area0)
            If MainForm.Commander.CommandError <> ErrorCode.IIC_OK Then Return strPCong
            strPCong(i, 4) = MainForm.Commander.ReadRegister(Register.PCONG)
            If MainForm.Commander.CommandError <> ErrorCode.IIC_OK Then Return strPCong

        Next i
        Return strPCong
        '----------End Main------------------------
    End Function
    ''' <summary>
    ''' Writes one comma-separated line per column index 0..itemnumber, built from rows 0, 1 and 2
    ''' of writedata, overwriting any existing file. itemnumber is a String converted for the loop
    ''' bound: "2" writes three lines, and a non-numeric value throws InvalidCastException.
    ''' </summary>
    Private Sub Writefile(ByVal fpass As String, ByVal writedata(,) As String, ByVal itemnumber As String)
        ' Append is False, so this replaces whatever WritefileHeader or an earlier call wrote to
        ' the same path.
        Dim MyFile As New System.IO.StreamWriter(fpass, False, System.Text.Encoding.Default)
        Dim writedatae, writedataSet As String
        Dim itemnum As Integer
        For itemnum = 0 To itemnumber
            writedataSet = writedata(0, itemnum) & "," & writedata(1, itemnum) & "," & writedata(2, itemnum)
            writedatae = writedataSet
            MyFile.WriteLine(writedatae)
        Next
        MyFile.Close()

    End Sub
    ''' <summary>
    ''' Replaces the file with a single header line; a later Writefile on the same path erases it,
    ''' because both open with append False.
    ''' </summary>
    Private Sub WritefileHeader(ByVal fpass As String, ByVal headerName As String)
        Dim MyFile As New System.IO.StreamWriter(fpass, False, System.Text.Encoding.Default)
        MyFile.WriteLine(headerName)
        MyFile.Close()
    End Sub
    Private Sub tbI2CAddress_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbI2CAddress_Fx.LostFocus, tbI2CAddress_Fy.LostFocus, tbI2CAddress_Fz.LostFocus, tbI2CAddress_Mx.LostFocus, tbI2CAddress_My.LostFocus, tbI2CAddress_Mz.LostFocus

        ' Each handled text box carries its device number in Tag, which is late-bound to Byte, so
        ' the Tag must convert to 0..255 or the assignment throws.
        Dim devNo As Byte = sender.Tag
        CheckI2CAddressInput(devNo)

    End Sub
    ''' <summary>
    ''' Returns the program detect value as a string, "NG" when it can't be found, or "0" when
    ''' cancelled or when the chip does not reach Idle. devNo is untyped and converted with CByte at each use, so it must hold 0 to
    ''' 255.
    ''' </summary>
    Private Function PDTMainRoutine(ByVal devNo) As String
        '-----Declaration----------
        Dim j, ret As Integer
        Dim dataMessage, areaMessage As String
        Dim ErrorLog(,) As String
        ' Holds the sum of the three area counts for the bank being tested; 0 means no cell in
        ' that bank had PCONG bit 3 set.
        Dim ProgramDetectFlag As Integer = 0
        ' One count per NVM area 0, 1 and 2 of the current bank, each from CellAreaTest.
        Dim AreaDetectFlag(2) As Integer
        Dim BankNum As Byte
        Dim bankIndex As Integer
        Dim AreaNumber As Byte
        Dim area0Value, area1Value, area2Value As Integer
        Dim ProgramDetectValue As Object
        Dim dummyread() As Byte
        '----End Declaration-------

        '----------Initialization------------
        ErrorLog = New String(1, 7) {}
        j = 0
        ' Starts as a placeholder; every return path below overwrites it with 0, "NG" or the
        ' detected number.
        ProgramDetectValue = "Non"

        If MainForm.Commander.TargetPSEL = 0 Then
            MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(CByte(devNo))
        Else
            dummyread = {CByte(devNo)}
            MainForm.Commander.TestCommander(28, dummyread)
        End If
        ' ResetALL runs before the jumper question, so the chip is already reset when the user
        ' answers.
        MainForm.Commander.ResetALL()
        Threading.Thread.Sleep(1)
        areaMessage = "Please check jumper setting on MM3609 Evaluation Board. J1 and J2 must set off" & vbCr & "After the setting, Please click on 'Yes'." & vbCr & "If you cancel NVM Writing, Please click on 'No'."
        ' With YesNo buttons only Yes or No can come back; No ends the routine with 0 before any
        ' NVM access.
        dataMessage = MessageBox.Show(areaMessage, "Are J1 and J2 off ?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If dataMessage = System.Windows.Forms.DialogResult.Yes Then
            ret = 1
        ElseIf dataMessage = System.Windows.Forms.DialogResult.No Then 'Cancel
            MessageBox.Show("NVM initial setting was canceled.")
            ret = 0
            ProgramDetectValue = 0
            Return ProgramDetectValue
        End If
        tb_message.Text = "Please wait a moment."
        ' Status &HE5 is taken as Idle. Otherwise Idle and StopBL1 are issued and the status is
        ' read again after 1 ms, and only a second failure aborts.
        Dim value As Byte = MainForm.Commander.Status()
        If value = &HE5 Then
            ret = 1
        Else
            ret = 0
            MainForm.Commander.Idle()
            MainForm.Commander.StopBL1()
        End If
        Threading.Thread.Sleep(1)
        value = MainForm.Commander.Status()
        If value = &HE5 Then
            ret = 1
        Else
            MessageBox.Show("NG:MM3609 didn't transit to Idle state.")
            ProgramDetectValue = 0
            Return ProgramDetectValue
        End If
        '--------------End Initialization----------------
        '-----------------Main-----------------
        For bankIndex = &H17 To &H10 Step -1
            ' Banks are walked from &H17 down to &H10. For each one, NVMMAN selects the bank, and
            ' areas 0 and 1 are scanned over addresses 0..&HFF while area 2 is scanned over
            ' 0..&H3F.
            BankNum = CByte(bankIndex)
            MainForm.Commander.WriteRegisterNVMMAN(BankNum)
            MainForm.Commander.SelectNVMArea(0)
            AreaDetectFlag(0) = CellAreaTest(CByte(devNo), &HFF)
            MainForm.Commander.SelectNVMArea(1)
            AreaDetectFlag(1) = CellAreaTest(CByte(devNo), &HFF)
            MainForm.Commander.SelectNVMArea(2)
            AreaDetectFlag(2) = CellAreaTest(CByte(devNo), &H3F)
            '-----Create Error Log to List-----
            ProgramDetectFlag = AreaDetectFlag(0) + AreaDetectFlag(1) + AreaDetectFlag(2)
            ' Column bankIndex - 16 runs from 7 down to 0, which matches ErrorLog's bounds of
            ' 0..7; row 0 holds the bank and row 1 its flag count.
            ErrorLog(0, bankIndex - 16) = BankNum
            ErrorLog(1, bankIndex - 16) = CStr(ProgramDetectFlag)
            '----Judge Program detect value ----
            If ProgramDetectFlag = 0 Then
                ' j counts banks whose three areas are all clear. It is never reset, so the clear
                ' banks need not be consecutive.
                j = j + 1 'Get Number of data
            Else
                j = j
            End If
            ' The third clear bank gives the result BankNum - 18. If &H17, &H16 and &H15 are
            ' clear, BankNum is 21 and the value is 3; if the third clear bank is &H10, the value
            ' is -2.
            If j = 3 Then '3 times pass
                area2Value = CStr(BankNum - 16 - 2) 'Program Detect
                Exit For
            End If
        Next
        '---End Program Detect area check----
        '---Debug Data for error log---------
        If j < 3 Or area2Value < 0 Then
            ' Reached when fewer than three clear banks were found, or when the third clear bank
            ' was &H11 or &H10, which gives -1 or -2.
            MessageBox.Show("NG:Program Detect value couldn't be got.")
            ProgramDetectValue = "NG"
            tb_message.Text = "NG"
        Else
            '--------End Debug data----------
            ProgramDetectValue = area2Value
            tb_message.Text = "Program Detect Test was completed."
        End If

        '-------------End Main-----------------------------
        MainForm.Commander.ResetSampleAll(CByte(devNo))
        ' The device is left Idle on both the success and the "NG" path, after ResetSampleAll.
        MainForm.Commander.Idle()
        Return ProgramDetectValue
    End Function
    ''' <summary>
    ''' Counts the addresses 0..EndAddress in the currently selected NVM area whose PCONG bit 3
    ''' (&amp;H8) reads as set after ReadNVM. The result is 0..EndAddress+1, for example at most 256
    ''' for &amp;HFF or 64 for &amp;H3F.
    ''' </summary>
    Private Function CellAreaTest(ByVal devNo As Byte, ByVal EndAddress As Byte) As Integer
        ''----------Declaration----------
        Dim ret As Byte
        Dim i As Integer
        Dim dataACS As Integer
        Dim ProgramDetectDigitFlag As Byte
        Dim ProgramDetectFlag As Integer
        Dim dataDetect As Byte
        Dim j As Integer = 0
        Dim readRegister As Byte
        ''----End Declaration-------

        ''----------Initialization--------
        ProgramDetectFlag = 0
        ' Selection is repeated here so that the routine works when called on its own, not only
        ' from PDTMainRoutine.
        If MainForm.Commander.TargetPSEL = 0 Then
            MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(CByte(devNo))
        Else
            MainForm.Commander.TestCommander(28, {CByte(devNo)})
        End If
        ''------------End Initialization--------------
        ''-----------------Main-----------------
        dataACS = EndAddress
        ' The counter is Integer rather than Byte, so a bound of 255 ends the loop normally
        ' instead of overflowing at 256.
        For i = 0 To dataACS
            dataDetect = CByte(i)
            ret = MainForm.Commander.ReadNVM(dataDetect)
            readRegister = MainForm.Commander.ReadRegister(Register.PCONG)
            ' Masking keeps only bit 3, so the value is 0 or 8 and each address adds at most 1 to
            ' j.
            ProgramDetectDigitFlag = readRegister And &H8
            If ProgramDetectDigitFlag = 0 Then
                ProgramDetectFlag = 0
            ElseIf ProgramDetectDigitFlag = &H8 Then
                ProgramDetectFlag = 1
            Else
                MessageBox.Show("NG:Cell Area Test Error")
                Return 0
            End If
            j = j + ProgramDetectFlag
        Next i
        Return j
        '---------End Main--------------------

    End Function

#Region "Multi Function Module"

    ''' <summary>
    ''' Programs the header byte and the four trim bytes into four NVM slots, then re-reads them. It
    ''' returns "0" on any failure and "1" on success; the Integer results are converted to String.
    ''' The bank argument is overwritten inside, and because it is ByVal the caller's value is
    ''' unchanged.
    ''' </summary>
    Private Function SettingfileProgram(ByVal devNo As Byte, ByVal bank As Byte, ByVal PDdata As Integer) As String
        '------------------Declaration-------------------
        Dim dataread As Byte
        Dim ret1, ret2, ret3, value, dtsnvmcohi, dtsadbhi As Integer
        Dim dev_data As Byte
        Dim dtsnvmcolo As Integer
        Dim a, c, d, e, f, areaChoice, dtadb2lo, dtadb1hi, dtadb0lo, dtsnvmco2lo, bankinverse, bankinverselo, banka As Integer
        Dim dataBank() As Integer
        Dim dataPDTold() As Integer
        Dim dataCDTnew() As Byte
        Dim bankChoice As Byte
        Dim bankSet As Integer
        Dim DummyNVM() As Byte = {CByte(0)}
        Dim areaFlag As Integer = 0
        Dim dataMessage, ReadMessage As String
        Dim ReadFlag As Integer
        Dim countData(3) As Integer
        Dim countFlag As Integer = 0
        Dim reg02 As Byte()
        Dim LatchAddress As New ArrayList
        Dim bankcount As Integer = 0
        Dim headName, returnName, pdtdataName As String
        Dim nvmandb2hi, nvmorlo, dtsnamb1hi, dtsnamb0lo, dtsnamb2lo, dtsnandb0lo, dtsnandb1hi, dtsnandb2lo As Integer
        Dim BankData As Byte
        Dim pdtoldDA As Byte()
        Dim setFlag As Integer
        Dim app As Integer
        Dim dummyread() As Byte
        '-------------End Declaration --------------

        '-------------Initialization---------------
        If MainForm.cb_reg12.Checked = True And MainForm.cb_reg33.Checked = True Then 'regulator check
        Else
            ' Writing proceeds only when both the reg12 and reg33 check boxes on MainForm are
            ' ticked.
            MessageBox.Show("NG:For NVM writing, This application allowed to supply power through only MM3609 Controller." & Environment.NewLine & "Please enable regulator by clicking on check box.")
            Return 0
        End If
        If MainForm.Commander.TargetPSEL = 0 Then
            MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(devNo)
        Else
            dummyread = {CByte(devNo)}
            MainForm.Commander.TestCommander(28, dummyread)
        End If
        MainForm.Commander.ResetALL()
        Threading.Thread.Sleep(1)
        '------------End Initialization--------------
        '-------------Main--------------
        '1.State check before NVM Setting
        'Control on Codes
        'MM3609 State read & judge 
        SettingfileProgram = 0
        ' ret1 records whether the chip was already Idle (&HE5) at entry; step 2 issues StopBL1
        ' again only when it was not.
        value = MainForm.Commander.Status()
        If value = &HE5 Then 'Idle
            ret2 = 1
            ret1 = 1
        Else
            ret2 = 1
            ret1 = 0
            MainForm.Commander.Idle()
            MainForm.Commander.StopBL1()
            Threading.Thread.Sleep(10)
            value = MainForm.Commander.Status() 'Read Reg11
        End If
        If value = &HE5 Then
            ret2 = 1
        Else
            MessageBox.Show("NG:MM3609 didn't transit to Idle state.")
            Return 0
        End If

        ' After entering NVM mode, storing, and switching the internal regulator off, status bit 7
        ' (&H80) must be clear; if it is still set, the routine aborts.
        MainForm.Commander.SetNVMMode()
        MainForm.Commander.Store_NVM()
        MainForm.Commander.REGOFF()
        value = MainForm.Commander.Status()
        ret3 = value And &H80
        If ret3 = &H80 Then 'Reg12 check
            MessageBox.Show("NG:MM3609 failed to disable internal regulator.")
            ret2 = 0
            Return 0
        Else
            ret2 = 1
        End If

        ' Power now comes from outside: reg12 is turned on, the jumper-check flag is set, and
        ' status bit 1 (&H2) must confirm that the external power switch is on.
        Call MainForm.reg12_ON()
        ret2 = 1
        flagCheckJumperSetting = True
        MainForm.Commander.EXPOWSWON()
        Threading.Thread.Sleep(10)
        value = MainForm.Commander.Status()
        ret3 = value And &H2
        If ret3 = &H2 Then 'Reg33 check
            ret2 = 1
        Else
            MessageBox.Show("NG:MM3609 Controller failed to enable external power switch.")
            ret2 = 0
            Return 0
        End If


        '2.NVM Setting 
        MainForm.Commander.Select_EXPOW()
        If ret1 = 0 Then
            MainForm.Commander.StopBL1()
        ElseIf ret1 = 1 Then
            Threading.Thread.Sleep(10)
        End If
        ' reg58 on and reg33 off form the programming supply; every later exit path switches them
        ' back (reg58 off, reg33 on) before returning.
        MainForm.reg58_ON()
        MainForm.reg33_OFF()
        MainForm.Commander.Idle()
        Threading.Thread.Sleep(10)
        MainForm.Commander.SetNVMMode()
        Call MainForm.Commander.Set_NVM_Program()
        Call MainForm.Commander.WriteRegisterNVMMAN(0)

        '-----Begin setting Order-----
        dataBank = New Integer(1) {} 'NVM Register Set
        dataPDTold = New Integer(5) {} 'NVM Data Set for Program Detect Area
        ' Both passes compute and write identical bytes to the same addresses, so each location is
        ' programmed twice.
        For bankcount = 0 To 1
            bankSet = PDdata
            If StateABL = 0 Then
                ' Header byte = base + PDdata * 9, with base &H80 when StateABL is 0 and &H40
                ' otherwise. For example, PDdata 3 gives &H9B. CByte throws OverflowException
                ' above 255: PDdata 15 with &H80, or 22 with &H40.
                dtsadbhi = CByte(&H80 + bankSet * 8 + bankSet)
            Else
                dtsadbhi = CByte(&H40 + bankSet * 8 + bankSet)
            End If
            '------------Bank A write시----------------
            '3.NVM data setting
            If TrimGetFlag = False Then
                MessageBox.Show("NG:Please get trimming data.")
                MainForm.reg58_OFF()
                MainForm.reg33_ON()
                MainForm.Commander.ResetSampleAll(devNo)
                MainForm.Commander.Idle()
                ' Exit Function returns the value assigned before step 1, so the caller receives
                ' "0".
                Exit Function
            End If
            '----Begin Get data ----
            dataPDTold(0) = dtsadbhi
            ' Bytes 1..4 are TrimData columns 2..5 for this device; byte 5 is fixed at 0, giving
            ' six bytes per slot.
            dataPDTold(1) = TrimData(devNo, 2)
            dataPDTold(2) = TrimData(devNo, 3)
            dataPDTold(3) = TrimData(devNo, 4)
            dataPDTold(4) = TrimData(devNo, 5)
            dataPDTold(5) = 0
            '----End Get Data----
            dev_data = CByte(dataBank(0))
            BankData = CByte(dataPDTold(0))
            ' Slots 0 and 1 go to NVM area 0 and slots 2 and 3 to area 1. Even slots use offset 0
            ' and odd slots offset &H80, so slot 1 puts its header at &H80 and its five data bytes
            ' at &H82..&H86.
            For countFlag = 0 To 3
                bank = CByte(countFlag)
                If bank = 0 Or bank = 1 Then 'Bank0 and Bank1
                    MainForm.Commander.SelectNVMArea(0) 'Cell Calibration Area Select
                    areaFlag = 1
                ElseIf bank = 2 Or bank = 3 Then 'Bank2 and Bank3
                    MainForm.Commander.SelectNVMArea(1) 'Calibration Area Select
                    areaFlag = 1
                ElseIf bank = 4 Then 'Debug
                    areaFlag = 0
                End If
                If bank = 0 Or bank = 2 Then 'Bank0 and Bank 2 
                    dtadb0lo = &H0
                ElseIf bank = 1 Or bank = 3 Then 'Bank1 and Bank 3
                    dtadb0lo = &H80
                End If
                If areaFlag = 1 Then
                    dataBank(0) = 0 + dtadb0lo
                    dataBank(1) = 2 + dtadb0lo
                    'Bank01 Setting--------------------------
                    dev_data = CByte(dataBank(0))
                    BankData = CByte(dataPDTold(0))
                    Call MainForm.Commander.WriteNVM(dev_data, BankData)
                    ' A 40 ms pause follows every WriteNVM before the next byte is sent.
                    Threading.Thread.Sleep(40)
                    ' Reg5A To 5E Write
                    dev_data = CByte(dataBank(1))
                    For d = 1 To 5
                        BankData = CByte(dataPDTold(d))
                        Call MainForm.Commander.WriteNVM(dev_data, BankData)
                        Threading.Thread.Sleep(40)
                        dev_data = dev_data + 1
                    Next
                End If
            Next 'End Write 00 to 5E A Area Name=0
        Next
        '--------End Write-----------------

        '4. Write 00 to 5E Bank Name = &H72
        MainForm.reg58_OFF()
        ' Normal supply is restored and the chip is reset; NVMReadSetting must return 0 (Idle
        ' reached), or the written data is never read back.
        MainForm.reg33_ON()
        MainForm.Commander.ResetSampleAll(devNo)
        MainForm.Commander.Idle()
        setFlag = NVMReadSetting(devNo)
        If setFlag <> 0 Then
            MessageBox.Show("NG:MM3609 didn't transit to Idle state.")
            Return 0
        End If

        '5. Read 00 to 5E 
        pdtoldDA = New Byte(6) {}
        a = 0
        dataread = 0
        ReadFlag = 0
        ' Each ReadNVMDataTest result is added to ReadFlag, so any nonzero result fails the
        ' verify. In each bank pdtoldDA first holds only the header byte, then is refilled with
        ' the five written trim bytes for the check at address 2.
        For areaChoice = 0 To 3
            ' Each slot is checked at offset 0 with a count of 1 for the header, then at offset 2
            ' with a count of 5 for the data bytes.
            pdtoldDA(0) = CByte(dataPDTold(0))
            nvmorlo = 0
            c = 1
            dataread = ReadNVMDataTest(devNo, pdtoldDA, CByte(areaChoice), CByte(nvmorlo), CByte(c))
            ReadFlag = ReadFlag + dataread 'error count
            For app = 0 To 4
                'Bank Address-----
                pdtoldDA(app) = CByte(dataPDTold(app + 1))
            Next
            nvmorlo = 2
            c = 5
            dataread = ReadNVMDataTest(devNo, pdtoldDA, CByte(areaChoice), CByte(nvmorlo), CByte(c))
            ReadFlag = ReadFlag + dataread 'error count
        Next

        ' a stays 0 throughout, so the outcome rests on ReadFlag alone: 0 yields "1", and any
        ' mismatch count yields "0" with a warning.
        If a = 0 And ReadFlag = 0 Then
            SettingfileProgram = 1
        ElseIf ReadFlag <> 0 Then 'error counts
            MessageBox.Show("NG:There is the possibility that NVM overwrite wrong data.")
            Return 0
        ElseIf a <> 0 Then
            MessageBox.Show("NG:The depth of NVM Writing is not good.")
            Return 0
        End If
        '----------End Main-----------------------
        Return 1

    End Function
    ''' <summary>
    ''' Uses the same power-up and power-down sequence as SettingfileProgram, but skips the
    ''' check-box test and the jumper flag, and always uses base &amp;H80 for the header. It writes
    ''' only to NVM area 2 and does no read-back check. It returns "1" after writing, or "0" from
    ''' any early exit.
    ''' </summary>
    Private Function DebugSettingfileProgram(ByVal devNo As Byte, ByVal PDdata As Integer) As String
        '------------------Declaration-------------------
        Dim ret1, ret2, ret3, value, dtsnvmcohi, bankSetdata, dtsadbhi As Integer
        Dim dev_data As Byte
        Dim dtsnvmcolo As Integer
        Dim a, c, d, e, f, areaChoice, dtadb2lo, dtadb1hi, dtadb0lo, dtsnvmco2lo, bankinverse, bankinverselo, banka As Integer
        Dim dataBank() As Integer
        Dim dataPDTold() As Integer
        Dim dataCDTnew() As Byte
        Dim bankChoice As Byte
        Dim bankSet As Byte
        Dim DummyNVM() As Byte = {CByte(0)}
        Dim areaFlag As Integer = 0
        Dim dataMessage, ReadMessage As String
        Dim ReadFlag As Integer
        Dim countData(3) As Integer
        Dim countFlag As Integer = 0
        Dim reg02 As Byte()
        Dim LatchAddress As New ArrayList
        Dim bankcount As Integer
        Dim headName, returnName, pdtdataName As String
        Dim nvmandb2hi, nvmorlo, dtsnamb1hi, dtsnamb0lo, dtsnamb2lo, dtsnandb0lo, dtsnandb1hi, dtsnandb2lo As Integer
        Dim BankData As Byte
        Dim pdtoldDA As Byte()
        Dim dummyread() As Byte
        '-------------End Declaration --------------

        '-------------Initialization---------------
        If MainForm.Commander.TargetPSEL = 0 Then
            MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(devNo)
        Else
            dummyread = {CByte(devNo)}
            MainForm.Commander.TestCommander(28, dummyread)
        End If
        MainForm.Commander.ResetALL()
        Threading.Thread.Sleep(1)
        '------------End Initialization--------------
        '-------------Main--------------
        '1.State check before NVM Setting BL1
        'Control on Codes
        'MM3609 State read & judge 
        DebugSettingfileProgram = 0
        value = MainForm.Commander.Status()
        If value = &HE5 Then 'Idle
            ret2 = 1
            ret1 = 1
        Else
            ret2 = 1
            ret1 = 0
            MainForm.Commander.Idle()
            MainForm.Commander.StopBL1()
            Threading.Thread.Sleep(10)
            value = MainForm.Commander.Status() 'Read Reg11
        End If
        If value = &HE5 Then
            ret2 = 1
        Else
            MessageBox.Show("NG:MM3609 didn't transit to Idle state.")
            Return 0
        End If
        MainForm.Commander.SetNVMMode()
        MainForm.Commander.Store_NVM()
        MainForm.Commander.REGOFF()
        value = MainForm.Commander.Status()
        ret3 = value And &H80
        If ret3 = &H80 Then 'Reg12 check
            MessageBox.Show("NG:MM3609 failed to disable internal regulator.")
            ret2 = 0
            Return 0
        Else
            ret2 = 1
        End If

        Call MainForm.reg12_ON()
        ret2 = 1
        MainForm.Commander.EXPOWSWON()
        Threading.Thread.Sleep(10)
        value = MainForm.Commander.Status()
        ret3 = value And &H2
        If ret3 = &H2 Then 'Reg33 check
            ret2 = 1
        Else
            MessageBox.Show("NG:MM3609 Controller failed to enable external power switch.")
            ret2 = 0
            Return 0
        End If
        '2.NVM Setting 
        MainForm.Commander.Select_EXPOW()

        If ret1 = 0 Then
            MainForm.Commander.StopBL1()
        ElseIf ret1 = 1 Then
            Threading.Thread.Sleep(10)
        End If
        MainForm.reg58_ON()
        MainForm.reg33_OFF()
        MainForm.Commander.Idle()
        Threading.Thread.Sleep(10)
        MainForm.Commander.SetNVMMode()
        Call MainForm.Commander.Set_NVM_Program()
        Call MainForm.Commander.WriteRegisterNVMMAN(0)

        '-----Begin setting Order-----
        dataBank = New Integer(1) {} 'NVM Register Set
        dataPDTold = New Integer(5) {} 'NVM Data Set for Program Detect Area

        bankSetdata = PDdata
        ' For example, PDdata 1 gives &H80 + 9 = &H89; PDdata 15 or more overflows CByte and
        ' throws.
        dtsadbhi = CByte(&H80 + bankSetdata * 8 + bankSetdata)
        '------------Bank A write시----------------
        '3.NVM data setting
        If TrimGetFlag = False Then
            MessageBox.Show("NG:Please Get Trimming data.")
            MainForm.reg58_OFF()
            MainForm.reg33_ON()
            MainForm.Commander.ResetSampleAll(devNo)
            MainForm.Commander.Idle()
            Exit Function
        End If
        '----Begin Get data ----
        dtsnamb2lo = &H10
        ' Only entries 0..4 are filled and written here; entry 5 stays 0 and is not sent.
        dataPDTold(0) = dtsadbhi
        dataPDTold(1) = TrimData(devNo, 2)
        dataPDTold(2) = TrimData(devNo, 3)
        dataPDTold(3) = TrimData(devNo, 4)
        dataPDTold(4) = TrimData(devNo, 5)
        '----End Get Data----
        '----Write BankSelect 
        dev_data = CByte(dataBank(0))
        bankChoice = CByte(dataPDTold(0))
        ' In area 2, address 0 gets &H10 first, address 1 the header byte, and addresses 2..5 the
        ' four trim bytes.
        MainForm.Commander.SelectNVMArea(2)
        areaFlag = 1
        '----Write 0x00
        MainForm.Commander.WriteNVM(0, CByte(dtsnamb2lo))
        Threading.Thread.Sleep(40)
        '----End Write 0x00
        '----------------------****Flag 
        dataBank(0) = 1
        dataBank(1) = 2
        '-------Begin Write DTS area Name=2 Bank Name=0
        'Bank Select 
        dev_data = CByte(dataBank(0))
        bankChoice = CByte(dataPDTold(0))
        MainForm.Commander.WriteNVM(dev_data, bankChoice)
        Threading.Thread.Sleep(40)
        ' Write DTS area to 5f 5e 5d
        dev_data = CByte(dataBank(1))
        For d = 1 To 4
            bankChoice = CByte(dataPDTold(d))
            MainForm.Commander.WriteNVM(dev_data, bankChoice)
            Threading.Thread.Sleep(40)
            dev_data = dev_data + 1
        Next
        'End Write 00 to 5E A Area Name=0
        '--------End Write-----------------

        '4. Write 00 to 5E Bank Name = 2
        MainForm.reg58_OFF()
        ' The supply is switched back and the chip is reset before the completion message; nothing
        ' is read back afterward.
        MainForm.reg33_ON()
        MainForm.Commander.ResetSampleAll(devNo)
        MainForm.Commander.Idle()
        MessageBox.Show("Writing Trimming Data in NVM Debug Area is completed.")
        Return 1

    End Function
#End Region

    ''' <summary>
    ''' Walks the chip through reset, Shutdown, Standby and Idle, writing REG21 = 32 on the way. It
    ''' returns 8 when the status reads &amp;H08 (Shutdown), 0 after writing REG3C = &amp;H80 when
    ''' it reads Idle (&amp;HE5), and 1 for any other status. SettingfileProgram treats any nonzero
    ''' result as failure.
    ''' </summary>
    Private Function NVMReadSetting(ByVal devNo As Byte) As Integer
        Dim value As Byte
        Dim dummyread() As Byte
        If MainForm.Commander.TargetPSEL = 0 Then
            MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(devNo)
        Else
            dummyread = {CByte(devNo)}
            MainForm.Commander.TestCommander(28, dummyread)
        End If
        MainForm.Commander.ResetALL()
        ' The 100 wait after ResetALL is ten times the later waits, giving the reset more time
        ' before Shutdown is issued.
        MainForm.Utilities.WaitTime(100)
        MainForm.Commander.Shutdown()
        MainForm.Utilities.WaitTime(10)
        MainForm.Commander.Standby()
        MainForm.Utilities.WaitTime(10)
        MainForm.Commander.WriteRegister(Register.REG21, 32)
        MainForm.Utilities.WaitTime(10)
        MainForm.Commander.Idle()
        MainForm.Utilities.WaitTime(10)
        value = MainForm.Commander.Status()
        If value = &H8 Then 'Shutdown
            Return 8
        End If
        If value = &HE5 Then 'Idle
        Else
            Return 1
        End If
        ' REG3C is written only once Idle is confirmed; the 8 and 1 paths return without touching
        ' it.
        MainForm.Commander.WriteRegister(Register.REG3C, &H80)
        Return 0
    End Function

End Class
