
''' <summary>
''' MainForm's "NVM Write" tab (TabNVMWrite) against the serial I2C board stand-in, whose six AFE
''' chips keep their NVM one-time programmable. Chips are shared by the whole run, so each test
''' writes to its own chip: Fx (NVM write and Save), Fz (checksum write), Mz (verify mismatch),
''' My (a user-setting cell programmed for the area check); the initial setting is the same data
''' for every chip on every run.
''' </summary>
Public Class TabNVMWriteTests

    ''' <summary>
    ''' Every test calls this and gets the board named by the BOARD_PORT environment variable, so
    ''' NVM programmed here persists for the whole run. Selecting the tab by its caption makes a
    ''' renamed tab fail at First rather than run against the wrong page.
    ''' </summary>
    Private Shared Function Open() As MainForm
        Dim f = Boards.OpenMainForm(Environment.GetEnvironmentVariable("BOARD_PORT"))
        f.tbcMain.SelectedTab = f.tbcMain.TabPages.Cast(Of TabPage)().First(Function(p) p.Text = "NVM Write")
        Return f
    End Function

    ''' <summary>Clicks b; message boxes are closed and their texts returned; a file dialog gets path.</summary>
    Private Shared Function Click(b As Button, Optional path As String = Nothing) As List(Of String)
        ' Windows opened while the click runs are answered in opening order by Ui.Run's timer.
        ' Only the message-box texts are collected, so a file dialog adds nothing to the result.
        Dim texts As New List(Of String)
        Ui.Run(Sub() b.PerformClick(),
               Sub(w)
                   ' A window with an Open or Save button, compared with the mnemonic ampersand
                   ' stripped, is taken as a file dialog; any other window is treated as a message
                   ' box.
                   Dim ok = All(w).OfType(Of Button)().FirstOrDefault(Function(x) x.Text.Replace("&", "") = "Open" OrElse x.Text.Replace("&", "") = "Save")
                   If ok IsNot Nothing Then
                       ' The file name is typed into the dialog's only editable combo box
                       ' (DropDown style) before confirming. When path is Nothing, that box gets
                       ' Nothing.
                       All(w).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                       ok.PerformClick()
                   Else
                       texts.Add(Ui.MessageText(w))
                       w.Close()
                   End If
               End Sub)
        Return texts
    End Function

    ''' <summary>
    ''' Enumerates every descendant depth first, each parent before its children, leaving out c
    ''' itself, so dialog buttons nested in panels are found.
    ''' </summary>
    Private Shared Function All(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(All(x)))
    End Function

    ''' <summary>
    ''' The chip is chosen by index (0 to 5) through GetTargetMultiSlaveAddress, and the area is
    ''' selected before the read. TargetSlaveAddress stays changed afterwards. Inside Ui.Run, any
    ''' window the read raises is closed.
    ''' </summary>
    Private Shared Function ReadNvm(f As MainForm, dev As Byte, area As Byte, address As Byte) As Byte
        Dim v As Byte
        Ui.Run(Sub()
                   f.Commander.TargetSlaveAddress = f.Commander.GetTargetMultiSlaveAddress(dev)
                   f.Commander.SelectNVMArea(area)
                   v = f.Commander.ReadNVM(address)
               End Sub)
        Return v
    End Function

    Private Shared Sub CheckArea(f As MainForm)
        ' The area check must raise no message box; the tests need it before the tab's panels and
        ' bank choices are usable.
        Assert.Empty(Click(f.nvmWrite.btnCheckNVMArea))
    End Sub

    ''' <summary>.seq rows "n,HH" (first two hex digits of column 1) up to a "~" row; .cff 16 rows "n,HHHHHH".</summary>
    Private Shared Function WriteFiles(dir As String) As String()
        Dim seq = Path.Combine(dir, "s.seq"), cff = Path.Combine(dir, "c.cff")
        ' The "~" row ends the sequence, so only 3A and 5C become sequence bytes.
        File.WriteAllText(seq, "0,3A" & vbCrLf & "1,5C" & vbCrLf & "2,~" & vbCrLf)
        ' Row i holds &H10203*(i+1) as six hex digits: 010203 for i=0, 020406 for i=1, up to
        ' 102030 for i=15, which still fits in six digits.
        File.WriteAllText(cff, String.Concat(Enumerable.Range(0, 16).Select(Function(i) i & "," & (&H10203 * (i + 1)).ToString("X6") & vbCrLf)))
        Return {seq, cff}
    End Function

    ''' <summary>CRC-16 poly 1021, initial FFFF, MSB first, over bytes 0..125 of a bank.</summary>
    Private Shared Function Crc16Of(data As Byte()) As Integer
        ' data must hold at least 126 bytes; bytes 126 and 127 are left out because the tests find
        ' the CRC stored there. Masking each shift with &HFFFF keeps c within 16 bits.
        Dim c = &HFFFF
        For k = 0 To 125
            c = c Xor (CInt(data(k)) << 8)
            For b = 0 To 7
                c = If((c And &H8000) <> 0, ((c << 1) Xor &H1021) And &HFFFF, (c << 1) And &HFFFF)
            Next
        Next
        Return c
    End Function

    <Fact>
    Public Sub NvmAreaCheckColoursTheGridChoosesTheTopFreeBankAndEnablesThePanels()
        Dim f = Open()
        Try
            Dim t = f.nvmWrite
            Assert.False(t.pnlUserSetting.Enabled)
            ' A user-setting cell of My's bank 0 programmed beforehand (address 1 of area 0).
            f.Commander.TargetSlaveAddress = f.Commander.GetTargetMultiSlaveAddress(4)
            f.Commander.SelectNVMArea(0)
            f.Commander.WriteNVM(1, &HA5)
            CheckArea(f)
            Assert.True(t.pnlUserSetting.Enabled AndAlso t.pnlCheckSum.Enabled AndAlso t.gbxDeviceWrite.Enabled)
            t.rbtnSelect_My.Checked = True
            ' Row 1 shows My once its radio button is checked, and columns 0 to 3 are banks 0 to
            ' 3. Only bank 0 reads "written".
            Assert.Equal({"written", "blank", "blank", "blank"}, Enumerable.Range(0, 4).Select(Function(i) CStr(t.DataGridView1(i, 1).Value)))
            Assert.Equal(Color.Red, t.DataGridView1(0, 1).Style.BackColor)
            Assert.Equal(Color.Blue, t.DataGridView1(1, 1).Style.BackColor)
            ' With bank 0 taken, the user setting moves to BANK1, while the sequence bank is still
            ' BANK0.
            Assert.Equal({"BANK1", "BANK0"}, {t.cbUserSettingBank_My.Text, t.cbSequenceBank_My.Text})
        Finally
            Boards.CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub PdGetReadsTheProgramDetectValueOfEveryChip()
        Dim f = Open()
        Try
            CheckArea(f)
            Assert.Empty(Click(f.nvmWrite.btnPdGet))
            ' One value with a trailing ", " per chip, six in all, and on this board each is 0.
            Assert.Equal("0, 0, 0, 0, 0, 0, ", f.nvmWrite.tb_InitialValue.Text)
            Assert.Equal(SystemColors.Highlight, f.nvmWrite.btnPdGet.BackColor)
        Finally
            Boards.CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub TrimGetReadsTheTrimsFromNvmAndFromTheRegisters()
        Dim f = Open()
        Try
            ' Factory trims in NVM area 2 bytes 2..5: 40+axis, 50+axis, 60+axis, 70+axis.
            CheckArea(f)
            ' Each chip's row shows its trim bytes in decimal, so chip 1 gives 0,0,65,81,97,113
            ' (&H41, &H51, &H61, &H71).
            Dim expected = String.Concat(Enumerable.Range(0, 6).Select(Function(a) $"0,0,{&H40 + a},{&H50 + a},{&H60 + a},{&H70 + a}" & vbNewLine))
            Assert.Equal({expected}, Click(f.nvmWrite.btnGetTRIM))
            ' Registers 71..74 of Fx set otherwise (MCU 52) are what the REG read shows.
            f.Commander.TestCommander(&H52, {0, 1, 2, 3, 4})
            Dim fromReg = Click(f.nvmWrite.btnGetTRIMR).Single()
            ' Only Fx, chip 0, shows the register values 1 to 4; chip 1 still shows its NVM trims
            ' on the second line.
            Assert.StartsWith("0,0,1,2,3,4" & vbNewLine & "0,0,65,81,97,113" & vbNewLine, fromReg)
        Finally
            Boards.CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub TCoefGetReadsNvmAndMacRamAndFreesTheResetPins()
        Dim f = Open()
        Try
            CheckArea(f)
            ' The NVM read gives six rows of four zero coefficients on this board.
            Assert.Equal({String.Concat(Enumerable.Repeat("0,0,0,0" & vbNewLine, 6))}, Click(f.nvmWrite.btnGetTCoef))
            ' Chip 5's MAC RAM is written at &H69, so only row 5 of the register read changes.
            f.Commander.TargetSlaveAddress = f.Commander.GetTargetMultiSlaveAddress(5)
            f.Commander.WriteMACRAM(&H69, {0, &H12, &H34, &H50})
            Dim text = Click(f.nvmWrite.btnGetTCoefR).Single().Split({vbNewLine}, StringSplitOptions.None)
            Assert.Equal("012345,000000,000000,", text(5))
            ' Every chip answers again afterwards (none left held in reset).
            Dim status As Byte
            Ui.Run(Sub()
                       f.Commander.TargetSlaveAddress = f.Commander.GetTargetMultiSlaveAddress(0)
                       status = f.Commander.Status()
                   End Sub)
            ' The Status read goes to chip 0 after the button. The expected value only shows that
            ' the chip answers normally again.
            Assert.Equal(&HE5, CInt(status))
        Finally
            Boards.CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub TCoefGetAssemblesEachCoefficientFromItsOwnThreeNvmBytes()
        ' A fresh board, unlike Open's shared one, has blank NVM, so the coefficient bytes written
        ' here are the only data.
        Dim f = Boards.OpenMainForm(Boards.NewBoard())
        Try
            f.tbcMain.SelectedTab = f.tbcMain.TabPages.Cast(Of TabPage)().First(Function(p) p.Text = "NVM Write")
            ' Area 2 holds four coefficients from address 6, three bytes each, most significant first.
            Ui.Run(Sub()
                       f.Commander.TargetSlaveAddress = f.Commander.GetTargetMultiSlaveAddress(0)
                       f.Commander.SelectNVMArea(2)
                       ' Bytes 1 to 12 go to addresses 6 to 17. Read three at a time, most
                       ' significant first, they give &H010203=66051, &H040506=263430,
                       ' &H070809=460809 and &H0A0B0C=658188.
                       For a As Byte = 0 To 11
                           f.Commander.WriteNVM(CByte(6 + a), CByte(a + 1))
                       Next
                   End Sub)
            CheckArea(f)
            ' The first line is chip 0, the only chip written.
            Assert.StartsWith("66051,263430,460809,658188" & vbNewLine, Click(f.nvmWrite.btnGetTCoef).Single())
        Finally
            Boards.CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub IniWriteProgramsHeaderAndTrimsIntoAllFourBanksOfEveryChip()
        Dim f = Open()
        Try
            Dim t = f.nvmWrite
            CheckArea(f)
            ' Before PdGet and GetTRIM have run, the initial write is refused with this message.
            Assert.Equal({"NG:Invalid Program Detect Value"}, Click(t.btnWriteInitialSetupValue))
            Click(t.btnPdGet)
            Click(t.btnGetTRIM)
            Assert.Equal({"NVM initial setting was completed. "}, Click(t.btnWriteInitialSetupValue))
            ' Each area holds two 128-byte banks, so each (area, offset) pair addresses one of the
            ' four banks.
            For Each bank In {(0, 0), (0, &H80), (1, 0), (1, &H80)}
                ' Chip 3 gets header &H80 at offset 0 and its own trims (&H40+3 and so on) at
                ' offsets 2 to 5, while offset 6 stays blank.
                Assert.Equal({&H80, &H43, &H53, &H63, &H73, 0},
                             {0, 2, 3, 4, 5, 6}.Select(Function(a) CInt(ReadNvm(f, 3, CByte(bank.Item1), CByte(bank.Item2 + a)))))
            Next
        Finally
            Boards.CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub IniWriteOverAWrongHeaderInTheSecondBankFailsTheVerify()
        Dim f = Boards.OpenMainForm(Boards.NewBoard())
        Try
            f.tbcMain.SelectedTab = f.tbcMain.TabPages.Cast(Of TabPage)().First(Function(p) p.Text = "NVM Write")
            Dim t = f.nvmWrite
            ' Bank 1's header cell of chip 0 already has bit 0 set, so writing &H80 there gives &H81.
            Ui.Run(Sub()
                       f.Commander.TargetSlaveAddress = f.Commander.GetTargetMultiSlaveAddress(0)
                       f.Commander.SelectNVMArea(0)
                       ' NVM bits can only be set, so this pre-set bit 0 survives the later &H80
                       ' write.
                       f.Commander.WriteNVM(&H80, 1)
                   End Sub)
            CheckArea(f)
            Click(t.btnPdGet)
            Click(t.btnGetTRIM)
            ' A failed verify gives two boxes, the warning and then the error summary.
            Assert.Equal({"NG:There is the possibility that NVM overwrite wrong data.", "Error: NVM initial setting. "},
                         Click(t.btnWriteInitialSetupValue))
        Finally
            Boards.CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub AnI2CAddressThatIsNotHexIsRefusedWithTheRangeMessage()
        Dim f = Open()
        Try
            Dim t = f.nvmWrite
            CheckArea(f)
            ' With no answer, Ui.Run closes each box and returns it. Moving the focus away fires
            ' the address box's validation.
            Dim boxes = Ui.Run(Sub()
                                   t.tbI2CAddress_Fx.Focus()
                                   t.tbI2CAddress_Fx.Text = "zz"
                                   t.btnPdGet.Focus()
                               End Sub)
            Assert.Equal("Plese set I2CAddress from 0 to 7F", Ui.MessageText(boxes.Single()))
            ' The rejected text is cleared instead of being kept.
            Assert.Equal("", t.tbI2CAddress_Fx.Text)
        Finally
            Boards.CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub LoadingSeqAndCffFilesAndTheUnityBankFillTheTab()
        Dim f = Open()
        Try
            Dim t = f.nvmWrite
            Dim files = WriteFiles(Directory.GetCurrentDirectory())
            CheckArea(f)
            Click(t.btnSelectSequenceFile_FyMyMz, files(0))
            Assert.Equal("s.seq", t.tbSequenceFileName_FyMyMz.Text)
            Click(t.btnSelectCoefficientFile_Mx, files(1))
            Assert.Equal("c.cff", t.tbCoefficientFileName_Mx.Text)
            ' A user setting file saved with a final line break, as editors do
            Dim us = Path.Combine(Directory.GetCurrentDirectory(), "u.txt")
            ' A header row plus four data rows, each ending in CRLF, so the file ends with an
            ' empty line.
            File.WriteAllText(us, "Temp,Phys" & vbCrLf & String.Concat(Enumerable.Repeat("3,5" & vbCrLf, 4)))
            ' The user setting file is used only with this box checked. Loading one shows
            ' lbbitshift.
            t.cb_loadFile.Checked = True
            Click(t.btnSelectUserSettingFile, us)
            Assert.Equal("u.txt", t.tbUserSettingFileName.Text)
            Assert.True(t.lbbitshift.Visible)
            ' Choosing one bank here fills the per-chip bank boxes. Four of them are sampled as
            ' proof.
            t.cbxUnityNvmBank.Text = "BANK2"
            Assert.True({t.cbUserSettingBank_Fx, t.cbSequenceBank_Mz, t.cbCoefficientBank_My, t.cbChecksumBank_Fy}.All(Function(c) c.Text = "BANK2"))
        Finally
            Boards.CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub ChecksumCalculateAndWriteProgramTheCrcOfBank0IntoTheChosenBank()
        Dim f = Open()
        Try
            Dim t = f.nvmWrite
            CheckArea(f)
            For Each c In {t.cbChecksumBank_Fx, t.cbChecksumBank_Fy, t.cbChecksumBank_Mx, t.cbChecksumBank_My, t.cbChecksumBank_Mz}
                ' Index 0 is the blank entry, so only Fz (chip 2) keeps a checksum bank.
                c.SelectedIndex = 0     ' blank: this chip is left out
            Next
            ' Minus 1 because index 0 is blank: index 1 means bank 0.
            Dim bank = t.cbChecksumBank_Fz.SelectedIndex - 1
            Click(t.btnCalculateChecksum)
            ' Bank 0 is area 0, offsets 0 to 125, the range Crc16Of covers.
            Dim data = Enumerable.Range(0, 126).Select(Function(a) ReadNvm(f, 2, 0, CByte(a))).ToArray()
            Dim crc = Crc16Of(data)
            ' The text box shows the high and then the low byte, as two hex digits each separated
            ' by a comma.
            Assert.Equal($"{crc >> 8:X2},{crc And &HFF:X2}", t.tbChecksumValue_Fz.Text)
            Assert.Equal("", t.tbChecksumValue_Fx.Text)
            Assert.Equal({"NVM Writing was completed."}, Click(t.btnWriteChecksum))
            ' Bank n sits in area n\2, in the upper half when n is odd. For example, bank 3 is
            ' area 1 at &H80, so the CRC lands at &HFE and &HFF.
            Dim side = If(bank Mod 2 = 1, &H80, 0)
            Assert.Equal({crc >> 8, crc And &HFF}, {126, 127}.Select(Function(a) CInt(ReadNvm(f, 2, CByte(bank \ 2), CByte(side + a)))))
        Finally
            Boards.CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub NvmWriteOfOneChipIsVerifiedAndSaveDumpsExactlyWhatWasWritten()
        Dim f = Open()
        Try
            Dim t = f.nvmWrite
            Dim dir = Directory.GetCurrentDirectory()
            Dim files = WriteFiles(dir)
            CheckArea(f)
            ' Fx's bank 0 must still be free for the dump below to describe this write.
            Assert.Equal("BANK0", t.cbUserSettingBank_Fx.Text)
            Click(t.btnSelectSequenceFile_FxFzMx, files(0))
            Click(t.btnSelectCoefficientFile_Fx, files(1))
            t.cbA1_Fx.Text = "Temperature Sensor"
            t.cbBitshiftTemp_Fx.Text = "MAC_OUT[26:3]"
            t.cbxNvmWriteDevice.Text = "Fx"
            Assert.Equal({"NVM Writing was completed."}, Click(t.btnWriteNVM))
            t.cbxSelectDevice.Text = "Fx"
            t.cbFileSelectNVMBank.Text = "BANK0"
            ' The saved file gets the bank as a suffix, so dump.txt becomes dump_Bank0.txt.
            Assert.Equal({"File Writing was completed."}, Click(t.btnSaveNVMData, Path.Combine(dir, "dump.txt")))
            Dim lines = File.ReadAllLines(Path.Combine(dir, "dump_Bank0.txt"))
            Assert.Equal("NVM_Information_Fx", lines(11))
            Dim dump = lines.Skip(12).Select(Function(l) Convert.ToByte(l.Split(","c)(1), 16)).ToArray()
            Assert.Equal(128, dump.Length)
            Dim expected(127) As Byte
            expected(0) = &H80 : expected(1) = &HF1     ' header; I2C address 71 with odd parity
            Array.Copy(New Byte() {&H40, &H50, &H60, &H70}, 0, expected, 2, 4)
            ' The two sequence bytes from s.seq go to offsets 8 and 9.
            expected(8) = &H3A : expected(9) = &H5C
            For i = 0 To 15
                Dim v = &H10203 * (i + 1)
                ' Coefficient i takes offsets 72+3i to 74+3i, most significant first. For i=15,
                ' &H102030 fills offsets 117 to 119.
                expected(72 + 3 * i) = CByte(v >> 16) : expected(73 + 3 * i) = CByte((v >> 8) And &HFF) : expected(74 + 3 * i) = CByte(v And &HFF)
            Next
            expected(120) = 2 * 4 + 1 : expected(121) = &H14    ' A1 temperature, A0 physical; bit shifts 1 and 4
            Array.Copy(New Byte() {&H33, &H44, &H55, &H66}, 0, expected, 122, 4)
            ' The CRC covers offsets 0 to 125 and is stored high byte first at 126 and 127, the
            ' same place the checksum test reads.
            Dim crc = Crc16Of(expected)
            expected(126) = CByte(crc >> 8) : expected(127) = CByte(crc And &HFF)
            Assert.Equal(expected, dump)
        Finally
            Boards.CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub NvmWriteOfOtherDataIntoAWrittenBankFailsTheVerify()
        Dim f = Open()
        Try
            Dim t = f.nvmWrite
            CheckArea(f)
            t.cbxNvmWriteDevice.Text = "Mz"
            ' Mz is chip 5, as the failure message shows. All four sections go to BANK3, so the
            ' second write hits cells the first one programmed.
            For Each c In {t.cbUserSettingBank_Mz, t.cbSequenceBank_Mz, t.cbCoefficientBank_Mz, t.cbChecksumBank_Mz}
                c.Text = "BANK3"
            Next
            ' The first write's messages are not checked. It only fills the bank.
            Click(t.btnWriteNVM)
            ' The same bank again with other CIC modes: the programmed cells keep their bits.
            t.cbMode0Temp.Text = "640/320"
            Dim texts = Click(t.btnWriteNVM)
            Assert.Equal({"NG:There is the possibility that NVM was overwrited wrong data.", "NVM Writing failed.(dev:5)"}, texts)
            ' After the failed write the checksum box is left empty.
            Assert.Equal("", t.tbChecksumValue_Mz.Text)
        Finally
            Boards.CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub NvmWriteWithThe33VRailOffIsRefusedAndReportedAsFailed()
        Dim f = Open()
        Try
            Dim t = f.nvmWrite
            ' With the initial setting done, the write goes straight to NVMProgramMainRoutine.
            CheckArea(f)
            Click(t.btnPdGet)
            Click(t.btnGetTRIM)
            Click(t.btnWriteInitialSetupValue)
            ' The area check runs again so that the bank choices reflect the initial write just
            ' made.
            CheckArea(f)
            ' The combo reads "BANKn", so Substring(4) gives n.
            Dim bank = CInt(t.cbChecksumBank_Fx.Text.Substring(4))
            ' Unchecking this box turns the 3.3 V rail off before the write.
            f.cb_reg33.Checked = False
            Dim texts = Click(t.btnWriteNVM)
            Assert.StartsWith("NG:For NVM writing", texts(0))
            ' The last box reports the failure for chip 0, Fx.
            Assert.Equal("NVM Writing failed.(dev:0)", texts.Last())
            ' The checksum pass programs bytes 126 and 127 of the checksum bank; they stay blank.
            Assert.Equal({0, 0}, {126, 127}.Select(Function(a) CInt(ReadNvm(f, 0, CByte(bank \ 2), CByte((bank Mod 2) * &H80 + a)))))
        Finally
            Boards.CloseMainForm(f)
        End Try
    End Sub

End Class
