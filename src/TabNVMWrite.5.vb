' Loads configuration files into form-level byte tables for six devices, indexed 0 to 5 in the
' order Fx, Fy, Fz, Mx, My, Mz, and then writes those tables to device NVM or dumps NVM contents
' to text files. The file pickers fill UserSettingData, SequenceData and CoefficienceData and set
' fileselect_flag(device, kind), where kind is 0 for user settings, 1 for sequence and 2 for
' coefficients. The combo-box handlers store the chosen Id values in ReadBANK, sens, bitshift and
' the device-selection arrays. The checksum and write buttons then consume that shared state.
' Every handler that uses a sender Tag relies on it converting to a device index from 0 to 5, or
' to "0" for the Fx/Fz/Mx sequence button.
Partial Public Class TabNVMWrite
    Inherits System.Windows.Forms.UserControl

    Private Sub btnSelectUserSettingFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelectUserSettingFile.Click
        Dim openFileDialog1 As New OpenFileDialog()
        Dim ReturnDialog As Int32 = openFileDialog1.ShowDialog()
        Dim CurrentDirectory As String = System.IO.Directory.GetCurrentDirectory()
        Dim sr As System.IO.StreamReader
        Dim strReadFullText As String
        Dim Rows() As String, Row() As String
        Dim TempData(,) As String
        Dim StrFileName As String()
        Dim nRow As Integer, nCol As Integer, iRow As Integer, iCol As Integer

        ' Cancelling the dialog leaves all tables and flags unchanged.
        If ReturnDialog = DialogResult.OK Then
            tbUserSettingFileName.Text = System.IO.Path.GetFileName(openFileDialog1.FileName)
            sr = New System.IO.StreamReader(openFileDialog1.FileName, System.Text.Encoding.Default)
            strReadFullText = sr.ReadToEnd()
            sr.Close()
            ' Rows are split on CRLF only. The column count comes from row 0, and every later row
            ' must have at least that many fields. An empty last row left by a trailing line break
            ' is dropped.
            Rows = Split(strReadFullText, vbCrLf)
            nRow = UBound(Rows)
            If Rows(nRow) = "" Then nRow = nRow - 1
            StrFileName = Split(Rows(0), ",")
            nCol = UBound(StrFileName)

            ReDim TempData(nRow, nCol)
            ' UserSetting has one slot per row, and only slots 1 to 4 are read below, so the file
            ' needs a header row plus at least four data rows or the copy loop goes out of range.
            Dim UserSetting(nRow) As Byte

            For iRow = 0 To nRow
                Row = Split(Rows(iRow), ",")
                For iCol = 0 To nCol
                    TempData(iRow, iCol) = Row(iCol)
                Next
                If iRow > 0 Then
                    ' Both fields are strings, so VB converts them to numbers before the
                    ' arithmetic. For a row "2,5" the result is 2 * 16 + 5 = 37. The result must
                    ' fit in 0 to 255, or the Byte assignment overflows.
                    UserSetting(iRow) = TempData(iRow, 0) * 16 + TempData(iRow, 1)
                End If
            Next

            ' The same four bytes from data rows 1 to 4 are copied into columns 1 to 4 for all six
            ' devices. Column 0 of UserSettingData is not touched here.
            For i = 0 To 5
                For j = 1 To 4
                    UserSettingData(i, j) = UserSetting(j)
                Next
            Next

            ' The user-setting file applies to every device, so all six are marked as having one
            ' loaded.
            For i = 0 To 5
                fileselect_flag(i, 0) = 1
            Next

        End If
    End Sub

    ''' <summary>
    ''' One handler serves both sequence buttons. A Tag of "0" feeds devices 0, 2 and 3, and any
    ''' other Tag feeds devices 1, 4 and 5.
    ''' </summary>
    Private Sub btnSelectSequenceFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelectSequenceFile_FxFzMx.Click, _
        btnSelectSequenceFile_FyMyMz.Click
        Dim openFileDialog1 As New OpenFileDialog()
        openFileDialog1.Filter = "Sequence File (*.seq)|*.seq|All Files (*.*)|*.*"
        Dim ReturnDialog As Int32 = openFileDialog1.ShowDialog()
        If ReturnDialog = DialogResult.OK Then
            If sender.Tag = "0" Then
                tbSequenceFileName_FxFzMx.Text = System.IO.Path.GetFileName(openFileDialog1.FileName)
            Else
                tbSequenceFileName_FyMyMz.Text = System.IO.Path.GetFileName(openFileDialog1.FileName)
            End If

            Dim sr As System.IO.StreamReader = _
                New System.IO.StreamReader(openFileDialog1.FileName, System.Text.Encoding.Default)
            Dim Rows() As String, Row() As String
            Dim TempData(,) As String
            Dim StrFileName As String()
            Dim nRow As Integer, nCol As Integer, iRow As Integer, iCol As Integer

            Dim jLine As Integer
            Dim strReadFullText As String

            strReadFullText = sr.ReadToEnd()
            sr.Close()
            Rows = Split(strReadFullText, vbCrLf)
            jLine = UBound(Rows)
            nRow = UBound(Rows)
            ' The last split element is always dropped, which assumes the file ends with a CRLF.
            ' Unlike the user-setting loader, this does not check whether that element is empty.
            nRow = nRow - 1
            StrFileName = Split(Rows(0), ",")
            nCol = UBound(StrFileName)

            ReDim TempData(nRow, nCol)
            ' This local array hides the form field of the same name. The field is reached only
            ' through Me.SequenceData further down, and the local array limits the file to 64 data
            ' rows (indices 0 to 63).
            Dim SequenceData(63) As Byte

            For iRow = 0 To nRow
                Row = Split(Rows(iRow), ",")
                For iCol = 0 To nCol
                    TempData(iRow, iCol) = Row(iCol)
                Next
                ' Parsing starts at row 0, so the first row is treated as data. A row whose second
                ' field starts with "~" ends the sequence.
                If Mid(TempData(iRow, 1), 1, 1) <> "~" Then
                    ' Only the first two characters are used, as a hex byte. For example, "3A..."
                    ' becomes &H3A, which is 58.
                    SequenceData(iRow) = "&H" + Mid(TempData(iRow, 1), 1, 2)
                Else
                    ' jLine records where the terminator was found. Without a terminator it keeps
                    ' UBound(Rows), and the zero-fill below starts there instead.
                    jLine = iRow
                    Exit For
                End If
            Next

            ' Clears every slot from the terminator row up to 63, so data from an earlier run
            ' cannot remain after a shorter sequence.
            For i = jLine To 63
                SequenceData(i) = 0
            Next

            ' Copies the parsed 64 bytes into three device rows of the form table and flags those
            ' devices as having a sequence loaded.
            If sender.Tag = "0" Then
                For j = 0 To 63
                    Me.SequenceData(0, j) = SequenceData(j)
                    Me.SequenceData(2, j) = SequenceData(j)
                    Me.SequenceData(3, j) = SequenceData(j)
                Next
                fileselect_flag(0, 1) = 1
                fileselect_flag(2, 1) = 1
                fileselect_flag(3, 1) = 1
            Else
                For j = 0 To 63
                    Me.SequenceData(1, j) = SequenceData(j)
                    Me.SequenceData(4, j) = SequenceData(j)
                    Me.SequenceData(5, j) = SequenceData(j)
                Next
                fileselect_flag(1, 1) = 1
                fileselect_flag(4, 1) = 1
                fileselect_flag(5, 1) = 1
            End If
        End If
    End Sub

    Private Sub SelectSequenceBank_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        cbSequenceBank_Fx.SelectedIndexChanged, cbSequenceBank_Fy.SelectedIndexChanged, _
        cbSequenceBank_Fz.SelectedIndexChanged, cbSequenceBank_Mx.SelectedIndexChanged, _
        cbSequenceBank_My.SelectedIndexChanged, cbSequenceBank_Mz.SelectedIndexChanged
        ' Tag holds the device index, and the chosen item's Id becomes that device's sequence bank
        ' in ReadBANK column 1.
        Dim j As Byte = sender.Tag
        Dim selectitem As MyComboBoxItem = cbSequenceBank(j).SelectedItem
        ReadBANK(j, 1) = selectitem.Id
    End Sub

    ''' <summary>
    ''' One handler serves the six coefficient buttons, and the button's Tag selects which device
    ''' row of CoefficienceData is filled.
    ''' </summary>
    Private Sub btnSelectCoefficientFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        btnSelectCoefficientFile_Fx.Click, btnSelectCoefficientFile_Fy.Click, btnSelectCoefficientFile_Fz.Click, _
        btnSelectCoefficientFile_Mx.Click, btnSelectCoefficientFile_My.Click, btnSelectCoefficientFile_Mz.Click

        Dim openFileDialog1 As New OpenFileDialog()
        Dim j As Byte = sender.Tag
        openFileDialog1.Filter = "Coefficient File (*.cff)|*.cff|All Files (*.*)|*.*"
        Dim ReturnDialog As Int32 = openFileDialog1.ShowDialog()

        If ReturnDialog = DialogResult.OK Then
            tbCoefficientFileName(j).Text = System.IO.Path.GetFileName(openFileDialog1.FileName)

            Dim sr As System.IO.StreamReader = _
                New System.IO.StreamReader(openFileDialog1.FileName, System.Text.Encoding.Default)
            Dim Rows() As String, Row() As String
            Dim TempData(,) As String
            Dim StrFileName As String()
            Dim nRow As Integer, nCol As Integer
            Dim iRow As Integer, iCol As Integer

            Dim CoefficienceData() As Byte
            Dim strReadFullText As String
            Dim strReadFullTextSplit As String

            ' Exactly 16 rows are read (nRow 0 to 15), and only the first two fields of each row
            ' are kept, so a file with fewer rows or with rows missing a second field throws.
            nRow = 16
            nRow = nRow - 1
            strReadFullText = sr.ReadToEnd()
            sr.Close()
            Rows = Split(strReadFullText, vbCrLf)
            StrFileName = Split(Rows(0), ",")
            nCol = 1

            ReDim TempData(nRow, nCol)
            ' Three bytes per row for 16 rows gives 48 bytes, at indices 0 to 47.
            ReDim CoefficienceData((nRow + 1) * 3 - 1)
            For iRow = 0 To nRow
                Row = Split(Rows(iRow), ",")
                For iCol = 0 To nCol
                    TempData(iRow, iCol) = Row(iCol)
                Next
                ' The second field is read as six hex digits, split into three bytes. For example,
                ' "1A2B3C" gives 26, 43 and 60 at indices iRow*3, iRow*3+1 and iRow*3+2.
                strReadFullTextSplit = Mid(TempData(iRow, 1), 1, 2)
                CoefficienceData(iRow * 3) = CByte("&H" + Mid(strReadFullTextSplit, 1, 1)) * 16 + CByte("&H" + Mid(strReadFullTextSplit, 2, 1))
                If iRow < 16 Then
                    strReadFullTextSplit = Mid(TempData(iRow, 1), 3, 2)
                    CoefficienceData(iRow * 3 + 1) = CByte("&H" + Mid(strReadFullTextSplit, 1, 1)) * 16 + CByte("&H" + Mid(strReadFullTextSplit, 2, 1))
                    strReadFullTextSplit = Mid(TempData(iRow, 1), 5, 2)
                    CoefficienceData(iRow * 3 + 2) = CByte("&H" + Mid(strReadFullTextSplit, 1, 1)) * 16 + CByte("&H" + Mid(strReadFullTextSplit, 2, 1))
                End If
            Next

            ' With nRow at 15, this branch shows the extra labels, sets sens_bs_select and copies
            ' all 48 parsed bytes into device row j.
            If nRow < 16 Then
                lbphys.Visible = True
                lbtemp.Visible = True
                lba0.Visible = True
                lba1.Visible = True
                lbsensor.Visible = True
                lbbitshift.Visible = True
                sens_bs_select = 1
                For i = 0 To 47
                    Me.CoefficienceData(j, i) = CoefficienceData(i)
                Next
            Else
                cbA0(j).Text = CoefficienceData(48) And &H3
                cbA1(j).Text = (CoefficienceData(48) And &HC) >> 2
                cbBitshiftPhy(j).Text = CoefficienceData(51) And &H7
                cbBitshiftTemp(j).Text = (CoefficienceData(51) And &H70) >> 4
                coeff_flag(j, 0) = 1
                coeff_flag(j, 1) = 1
                coeff_flag(j, 2) = 1
                coeff_flag(j, 3) = 1
                CoefficienceData(49) = CoefficienceData(51)
                For i = 0 To 49
                    Me.CoefficienceData(j, i) = CoefficienceData(i)
                Next
            End If
            ' Marks that device as having a coefficient file, in fileselect_flag column 2.
            fileselect_flag(j, 2) = 1
        End If
    End Sub

    Private Sub SelectCoefficientBank_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        cbCoefficientBank_Fx.SelectedIndexChanged, cbCoefficientBank_Fy.SelectedIndexChanged, _
        cbCoefficientBank_Fz.SelectedIndexChanged, cbCoefficientBank_Mx.SelectedIndexChanged, _
        cbCoefficientBank_My.SelectedIndexChanged, cbCoefficientBank_Mz.SelectedIndexChanged
        ' Stores the chosen coefficient bank for device j in ReadBANK column 2.
        Dim j As Byte = sender.Tag
        Dim selectitem As MyComboBoxItem = cbCoefficientBank(j).SelectedItem
        ReadBANK(j, 2) = selectitem.Id
    End Sub
    ''' <summary>
    ''' The A0, A1, Bitshift handlers each store the item Id for device j and raise one coeff_flag
    ''' column: 0 for A0, 1 for A1, 2 for the physical bitshift, 3 for the temperature bitshift.
    ''' </summary>
    Private Sub SelectA0_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        cbA0_Fx.SelectedIndexChanged, cbA0_Fy.SelectedIndexChanged, cbA0_Fz.SelectedIndexChanged, _
        cbA0_Mx.SelectedIndexChanged, cbA0_My.SelectedIndexChanged, cbA0_Mz.SelectedIndexChanged
        Dim j As Byte = sender.Tag
        Dim selectitem As MyComboBoxItem = cbA0(j).SelectedItem
        sens(j, 0) = selectitem.Id
        coeff_flag(j, 0) = 1
    End Sub
    Private Sub SelectA1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        cbA1_Fx.SelectedIndexChanged, cbA1_Fy.SelectedIndexChanged, cbA1_Fz.SelectedIndexChanged, _
        cbA1_Mx.SelectedIndexChanged, cbA1_My.SelectedIndexChanged, cbA1_Mz.SelectedIndexChanged
        Dim j As Byte = sender.Tag
        Dim selectitem As MyComboBoxItem = cbA1(j).SelectedItem
        sens(j, 1) = selectitem.Id
        coeff_flag(j, 1) = 1
    End Sub
    Private Sub SelectBitshiftPhy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        cbBitshiftPhy_Fx.SelectedIndexChanged, cbBitshiftPhy_Fy.SelectedIndexChanged, _
        cbBitshiftPhy_Fz.SelectedIndexChanged, cbBitshiftPhy_Mx.SelectedIndexChanged, _
        cbBitshiftPhy_My.SelectedIndexChanged, cbBitshiftPhy_Mz.SelectedIndexChanged
        Dim j As Byte = sender.Tag
        Dim selectitem As MyComboBoxItem = cbBitshiftPhy(j).SelectedItem
        bitshift(j, 0) = selectitem.Id
        coeff_flag(j, 2) = 1
    End Sub
    Private Sub SelectBitshiftTemp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        cbBitshiftTemp_Fx.SelectedIndexChanged, cbBitshiftTemp_Fy.SelectedIndexChanged, _
        cbBitshiftTemp_Fz.SelectedIndexChanged, cbBitshiftTemp_Mx.SelectedIndexChanged, _
        cbBitshiftTemp_My.SelectedIndexChanged, cbBitshiftTemp_Mz.SelectedIndexChanged
        Dim j As Byte = sender.Tag
        Dim selectitem As MyComboBoxItem = cbBitshiftTemp(j).SelectedItem
        bitshift(j, 1) = selectitem.Id
        coeff_flag(j, 3) = 1
    End Sub


    ''' <summary>
    ''' Disabling the control blocks further clicks while CalculateCheckSum runs in turn for devices
    ''' 0 to 5.
    ''' </summary>
    Private Sub btnCalculateChecksum_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalculateChecksum.Click
        Dim DeviceNo As Byte
        Me.Enabled = False

        For DeviceNo = 0 To 5
            CalculateCheckSum(DeviceNo)
        Next

        Me.Enabled = True
    End Sub

    Private Sub btnWriteChecksum_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWriteChecksum.Click
        Dim DeviceNo, Result As Byte

        Dim WriteData(3)(,) As Byte
        Me.Enabled = False
        ' Array.Clone copies the byte values, so the write works on a snapshot that later edits to
        ' the form tables cannot alter mid-run.
        WriteData(0) = UserSettingData.Clone
        WriteData(1) = SequenceData.Clone
        WriteData(2) = CoefficienceData.Clone
        WriteData(3) = ChecksumData.Clone

        Dim ReadBankTemp(,) As Byte
        ' A copy is edited so that ReadBANK itself keeps the user's choices. Columns 0 to 2 are
        ' forced to 4 for each device, and column 3, the checksum bank, is passed through
        ' unchanged.
        ReadBankTemp = ReadBANK.Clone

        For DeviceNo = 0 To 5
            ReadBankTemp(DeviceNo, 0) = 4
            ReadBankTemp(DeviceNo, 1) = 4
            ReadBankTemp(DeviceNo, 2) = 4

            ' Only a return value of 1 counts as success. Any other value stops the loop at that
            ' device, and the remaining devices are not programmed.
            Result = NVMProgramMainRoutine(DeviceNo, ReadBankTemp, WriteData)

            If Result <> 1 Then
                Me.Enabled = True
                Exit For
            End If
        Next

        ' Result keeps the last device's value, so the message appears only when all six devices
        ' returned 1. The checksum fields are then cleared for the next round.
        If Result = 1 Then
            System.Windows.Forms.MessageBox.Show("NVM Writing was completed.")
            For DeviceNo = 0 To 5
                tbChecksumValue(DeviceNo).Text = ""
                cbChecksumBank(DeviceNo).Text = ""
            Next
        ElseIf Result = 0 Then
        End If
        Me.Enabled = True
    End Sub


    Private Sub SelectChecksumBank_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        cbChecksumBank_Fx.SelectedIndexChanged, cbChecksumBank_Mz.SelectedIndexChanged, _
        cbChecksumBank_My.SelectedIndexChanged, cbChecksumBank_Mx.SelectedIndexChanged, _
        cbChecksumBank_Fz.SelectedIndexChanged, cbChecksumBank_Fy.SelectedIndexChanged

        ' Stores the chosen checksum bank for device j in ReadBANK column 3, which is the one
        ' column the write routine does not override.
        Dim j As Byte = sender.Tag
        Dim selectitem As MyComboBoxItem = cbChecksumBank(j).SelectedItem
        ReadBANK(j, 3) = selectitem.Id
    End Sub
    Private Sub cbxSelectDevice_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        cbxSelectDevice.SelectedIndexChanged

        ' Indices 0 to 5 select a single device, and any higher index selects all six. With no
        ' selection the index is -1, which clears all six flags.
        If sender.SelectedIndex < 6 Then
            For i = 0 To 5
                If i = sender.SelectedIndex Then
                    saveDevice(i) = True
                Else
                    saveDevice(i) = False
                End If
            Next
        Else
            For i = 0 To 5
                saveDevice(i) = True
            Next
        End If
    End Sub
    Private Sub cb_Select_NVM_Bank_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles cbFileSelectNVMBank.SelectedIndexChanged
        Dim selectitem As MyComboBoxItem = cbFileSelectNVMBank.SelectedItem
        ' save_NVM_Bank drives the dump below, and a value of 4 makes it skip reading for every
        ' device.
        save_NVM_Bank = selectitem.Id
    End Sub

    ''' <summary>
    ''' Dumps NVM contents to a text file for each device marked in saveDevice. When "All" is
    ''' chosen, the chosen name is a base that gets a device suffix.
    ''' </summary>
    Private Sub save_NVM_Data_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveNVMData.Click
        Dim sfd As New SaveFileDialog()
        Dim ReturnDialog As Int32

        Const MAX_ADDRESS_NVM = &H7F

        Dim start_address, end_address As Byte
        Dim i As Integer
        Dim nvmdata(2, 127) As String

        Dim single_byte(0) As Byte
        Dim header() As String
        Dim dataString As String

        header = New String() {"_Fx", "_Fy", "_Fz", "_Mx", "_My", "_Mz"}

        ' Save Data
        Dim RegisterVal As Byte
        Dim DirPath As String
        Dim BaseFileName As String
        Dim Extention1 As String

        Dim FilePath As String

        Dim dataString1 As String
        Dim addressString1 As String

        Dim address_length As Integer
        Dim data_length As Integer

        Me.Enabled = False

        If cbxSelectDevice.Text = "All" Then
            sfd.Title = "Save File Name Base"
        Else
            sfd.Title = "Save File Name"
        End If

        ReturnDialog = sfd.ShowDialog()

        If ReturnDialog = DialogResult.OK Then
            DirPath = System.IO.Path.GetDirectoryName(sfd.FileName)
            BaseFileName = System.IO.Path.GetFileNameWithoutExtension(sfd.FileName)
            Extention1 = System.IO.Path.GetExtension(sfd.FileName)
        Else
            ' On cancel the control must be re-enabled here, because Me.Enabled was set to False
            ' above.
            Me.Enabled = True
            Exit Sub
        End If

        ' The progress bar advances one step per device slot, whether or not that device is saved,
        ' and ends at 6.
        MainForm.tspbProgressBar.Minimum = 0
        MainForm.tspbProgressBar.Maximum = 6
        MainForm.tspbProgressBar.Value = 0


        For DeviceCounter = 0 To 5
            MainForm.tspbProgressBar.Value = DeviceCounter

            If saveDevice(DeviceCounter) = False Then
            Else
                ' Select the target to save the NVM data.
                If MainForm.Commander.TargetPSEL = 0 Then
                    ' With TargetPSEL 0 each device is reached by its own slave address. Otherwise
                    ' command 28 is sent with the device index to select it.
                    MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(DeviceCounter)
                Else
                    Dim SelectSlaveData(0) As Byte
                    SelectSlaveData(0) = DeviceCounter
                    MainForm.Commander.TestCommander(28, SelectSlaveData)
                End If

                ' The device is put idle, with a 1 ms pause, before any NVM access.
                MainForm.Commander.Idle()
                System.Threading.Thread.Sleep(1)

                If save_NVM_Bank <> 4 Then

                    MainForm.Commander.WriteRegisterNVMMAN(0)

                    ' Select the Bank to save NVM data
                    start_address = MainForm.Commander.selectBANK(save_NVM_Bank)

                    ' The offset is zero, so reading begins exactly at the bank start address
                    ' returned by selectBANK.
                    single_byte(0) = &H0

                    end_address = single_byte(0) + start_address

                    ' Reads NVM in That case the address.
                    For i = 0 To MAX_ADDRESS_NVM
                        ' Reads 128 bytes, for offsets 0 to &H7F. The NVM address stops increasing
                        ' at 255 because it is a Byte, so any reads past that point repeat address
                        ' 255.
                        RegisterVal = MainForm.Commander.ReadNVM(end_address)

                        ' Hex values are padded to two digits. For example, a value of 5 becomes
                        ' "05", and offset 10 becomes the address label "0Ah".
                        dataString = Hex(RegisterVal)

                        data_length = dataString.Length

                        If data_length = 1 Then
                            dataString = "0" + dataString
                        End If

                        addressString1 = Hex(i)

                        address_length = addressString1.Length

                        If address_length = 1 Then
                            addressString1 = "0" + addressString1
                        End If

                        ' The file lists the offset relative to the bank start, not the absolute
                        ' NVM address read.
                        nvmdata(0, i) = addressString1 + "h"
                        nvmdata(1, i) = dataString

                        ' The third column holds register 84 read after each NVM read, in hex
                        ' without padding.
                        nvmdata(2, i) = Hex(MainForm.Commander.ReadRegister(84))
                        If end_address < 255 Then
                            end_address = end_address + 1
                        End If
                    Next

                    ' Reads Wafer information of NVM data.
                    MainForm.Commander.SelectBank4()
                    Dim bank4_data(2, 9) As String
                    ' Bank 4 is read at addresses 38 to 47, which are listed as 26h to 2Fh.
                    Const ADDRESS_BANK4 As Integer = 38
                    For i = 0 To 9
                        end_address = ADDRESS_BANK4 + i
                        dataString = Hex(end_address)
                        data_length = dataString.Length

                        If data_length = 1 Then
                            dataString = "0" + dataString
                        End If

                        bank4_data(0, i) = dataString + "h"

                        ' Reads NVM in That case the address.
                        RegisterVal = MainForm.Commander.ReadNVM(end_address)

                        dataString1 = Hex(RegisterVal)
                        data_length = dataString1.Length

                        If data_length = 1 Then
                            dataString1 = "0" + dataString1
                        End If

                        bank4_data(1, i) = dataString1

                        bank4_data(2, i) = Hex(MainForm.Commander.ReadRegister(84))
                    Next

                    ' For example, with base "nvm", extension ".txt", device 2 and bank 1, "All"
                    ' yields nvm_Fz_Bank1.txt. A single-device save yields nvm_Bank1.txt.
                    If cbxSelectDevice.Text = "All" Then
                        FilePath = DirPath + "\" + BaseFileName + header(DeviceCounter) + "_Bank" + save_NVM_Bank.ToString + Extention1
                    Else
                        FilePath = DirPath + "\" + BaseFileName + "_Bank" + save_NVM_Bank.ToString + Extention1
                    End If

                    ' WriteText starts the file with the wafer header, and every later line goes
                    ' through WriteTextAdd. The file therefore holds 10 bank-4 lines, then a
                    ' second header, then 128 NVM lines.
                    Utilities.WriteText(FilePath, "Wafer_Information" + header(DeviceCounter))
                    For i = 0 To 9
                        Utilities.WriteTextAdd(FilePath, (bank4_data(0, i) + "," + bank4_data(1, i) + "," + bank4_data(2, i)))
                    Next

                    Utilities.WriteTextAdd(FilePath, "NVM_Information" + header(DeviceCounter))
                    For i = 0 To 127
                        Utilities.WriteTextAdd(FilePath, (nvmdata(0, i) + "," + nvmdata(1, i) + "," + nvmdata(2, i)))
                    Next

                    ' After each device's dump, register 60 is written to 0 and the device's
                    ' sampling is reset before it returns to idle.
                    MainForm.Commander.WriteRegister(60, 0)
                    MainForm.Commander.ResetSampleAll(DeviceCounter)
                    MainForm.Commander.Idle()
                End If
            End If
        Next DeviceCounter

        MainForm.tspbProgressBar.Value = 6

        ' This message is shown even when no device was selected or the bank was 4, in which case
        ' no file was written.
        System.Windows.Forms.MessageBox.Show("File Writing was completed.")
        Me.Enabled = True

    End Sub


    Private Sub cbxNvmWriteDevice_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxNvmWriteDevice.SelectedIndexChanged

        ' Uses the same index rule as the save-device selector, but fills nvmWriteDevice instead.
        If sender.SelectedIndex < 6 Then
            For i = 0 To 5
                If i = sender.SelectedIndex Then
                    nvmWriteDevice(i) = True
                Else
                    nvmWriteDevice(i) = False
                End If
            Next
        Else
            For i = 0 To 5
                nvmWriteDevice(i) = True
            Next
        End If
    End Sub

End Class
