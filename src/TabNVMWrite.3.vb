' Sets up the NVM write tab for six sensor devices (Fx, Fy, Fz, Mx, My, Mz at indexes 0–5) and
' handles the button that reads an initial setup value from each device. On load it builds a
' five-row status grid and gathers each device's controls into arrays. It fills every combo box
' with MyComboBoxItem entries whose Id is the value the rest of the class reads back. It then
' resets the per-device flags and trim bytes, applies defaults through LoadSettingForceSensor, and
' leaves the edit panels disabled. Defaults are chosen by assigning combo Text, so the item lists
' must be built before any default text is set.
Partial Public Class TabNVMWrite
    Inherits System.Windows.Forms.UserControl

#Region "TabNvmWrite_Load"
    Private Sub TabNVMWrite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Utilities = New Utilities()
        DataGridView1.RowHeadersDefaultCellStyle.BackColor = Color.LightGray

        '=========================
        Dim initimparray1() As String = {"", "", "", ""}
        Dim initimparray2() As String = {"", "", "", ""}
        Dim initimparray3() As String = {"", "", "", ""}
        Dim initimparray4() As String = {"", "", "", ""}
        Dim initimparray5() As String = {"", "", "", ""}
        Dim bank10array(1, 4) As Object
        Dim userbankarray(,) As Object
        Dim i As Integer
        Dim p As Byte
        Dim cbi As MyComboBoxItem
        Dim Coef_Calc As Double
        Dim Coef_Calc_2 As Double
        Dim j As Integer
        Dim q As Byte
        Dim nb As Integer
        Dim x As Integer
        Dim y As Byte

        '=========================

        '---Row初期化
        DataGridView1.RowTemplate.Height = 30
        ' RowTemplate.Height is set before these adds because the template only affects rows
        ' created after it. Each four-string array gives one blank row: four for the setting files
        ' and one for the checksum.
        DataGridView1.Rows.Add(initimparray1)
        DataGridView1.Rows.Add(initimparray2)
        DataGridView1.Rows.Add(initimparray3)
        DataGridView1.Rows.Add(initimparray4)
        DataGridView1.Rows.Add(initimparray5)

        DataGridView1.RowHeadersWidth = 196

        DataGridView1.Rows(0).HeaderCell.Value = "Initital Setting File"
        DataGridView1.Rows(1).HeaderCell.Value = "User Setting File"
        DataGridView1.Rows(2).HeaderCell.Value = "Sequencer File"
        DataGridView1.Rows(3).HeaderCell.Value = "Coefficient File"
        DataGridView1.Rows(4).HeaderCell.Value = "CheckSum"

        'data grid view
        DataGridView1.CurrentCell = Nothing
        gbxNvmStatusDevSel.Enabled = True
        pnlResetAssertion.Visible = False 'do not delete here because function for fixing value for LC sensor is not open

        'Bank are connected which configuration to connect
        bank10array(0, 0) = 4
        ' Column 0 is the entry with Id 4 and an empty label. Columns 1–4 are BANK0..BANK3 with
        ' Ids 0–3. The loop further down turns each column into one combo item, and 4 is also the
        ' value ReadBANK is reset to.
        bank10array(1, 0) = ""
        For i = 0 To 3
            bank10array(0, i + 1) = i
            bank10array(1, i + 1) = "BANK" & i
        Next i
        '
        cbi = New MyComboBoxItem(0, "")
        ' The blank item and Shutdown both carry Id 0, so an empty selection reads the same as
        ' Shutdown.
        cbStateAfterBL.Items.Add(cbi)
        cbi = New MyComboBoxItem(0, "Shutdown")
        cbStateAfterBL.Items.Add(cbi)
        cbi = New MyComboBoxItem(1, "Sequencer")
        cbStateAfterBL.Items.Add(cbi)
        ' Assigning Text selects the item whose label matches exactly, which gives StateABL = 0
        ' here. If no label matched, SelectedItem would be Nothing and reading Id would fail, so
        ' this string must stay in step with the item labels above.
        cbStateAfterBL.Text = "Shutdown"
        cbi = cbStateAfterBL.SelectedItem
        StateABL = cbi.Id

        'Radio button index for device
        rbtnSelect(0) = rbtnSelect_Fx
        ' Every control array below uses this same device order, index 0 Fx through 5 Mz, and the
        ' loops over p and q rely on it.
        rbtnSelect(1) = rbtnSelect_Fy
        rbtnSelect(2) = rbtnSelect_Fz
        rbtnSelect(3) = rbtnSelect_Mx
        rbtnSelect(4) = rbtnSelect_My
        rbtnSelect(5) = rbtnSelect_Mz

        'User setting Reset assertion channel select
        ckbxResetAssert(0) = ckbxResetAssert_Fx
        ckbxResetAssert(1) = ckbxResetAssert_Fy
        ckbxResetAssert(2) = ckbxResetAssert_Fz
        ckbxResetAssert(3) = ckbxResetAssert_Mx
        ckbxResetAssert(4) = ckbxResetAssert_My
        ckbxResetAssert(5) = ckbxResetAssert_Mz

        'User setting bank index for device 
        cbUserSettingBank(0) = cbUserSettingBank_Fx
        cbUserSettingBank(1) = cbUserSettingBank_Fy
        cbUserSettingBank(2) = cbUserSettingBank_Fz
        cbUserSettingBank(3) = cbUserSettingBank_Mx
        cbUserSettingBank(4) = cbUserSettingBank_My
        cbUserSettingBank(5) = cbUserSettingBank_Mz

        'User setting I2C address index for device
        tbI2CAddress(0) = tbI2CAddress_Fx
        tbI2CAddress(1) = tbI2CAddress_Fy
        tbI2CAddress(2) = tbI2CAddress_Fz
        tbI2CAddress(3) = tbI2CAddress_Mx
        tbI2CAddress(4) = tbI2CAddress_My
        tbI2CAddress(5) = tbI2CAddress_Mz

        'Sequencer file list
        tbSequenceFileName(0) = tbSequenceFileName_FxFzMx
        ' Only two sequencer text boxes exist. Fx, Fz and Mx (indexes 0, 2, 3) share one, and Fy,
        ' My and Mz (1, 4, 5) share the other, so setting text through any index changes what the
        ' rest of its group shows.
        tbSequenceFileName(1) = tbSequenceFileName_FyMyMz
        tbSequenceFileName(2) = tbSequenceFileName_FxFzMx
        tbSequenceFileName(3) = tbSequenceFileName_FxFzMx
        tbSequenceFileName(4) = tbSequenceFileName_FyMyMz
        tbSequenceFileName(5) = tbSequenceFileName_FyMyMz
        'Sequencer Bank index
        cbSequenceBank(0) = cbSequenceBank_Fx
        cbSequenceBank(1) = cbSequenceBank_Fy
        cbSequenceBank(2) = cbSequenceBank_Fz
        cbSequenceBank(3) = cbSequenceBank_Mx
        cbSequenceBank(4) = cbSequenceBank_My
        cbSequenceBank(5) = cbSequenceBank_Mz

        'Coefficient file list
        tbCoefficientFileName(0) = tbCoefficientFileName_Fx
        tbCoefficientFileName(1) = tbCoefficientFileName_Fy
        tbCoefficientFileName(2) = tbCoefficientFileName_Fz
        tbCoefficientFileName(3) = tbCoefficientFileName_Mx
        tbCoefficientFileName(4) = tbCoefficientFileName_My
        tbCoefficientFileName(5) = tbCoefficientFileName_Mz
        'Coefficient Bank index
        cbCoefficientBank(0) = cbCoefficientBank_Fx
        cbCoefficientBank(1) = cbCoefficientBank_Fy
        cbCoefficientBank(2) = cbCoefficientBank_Fz
        cbCoefficientBank(3) = cbCoefficientBank_Mx
        cbCoefficientBank(4) = cbCoefficientBank_My
        cbCoefficientBank(5) = cbCoefficientBank_Mz

        'Coefficient CH0
        cbA0(0) = cbA0_Fx
        cbA0(1) = cbA0_Fy
        cbA0(2) = cbA0_Fz
        cbA0(3) = cbA0_Mx
        cbA0(4) = cbA0_My
        cbA0(5) = cbA0_Mz
        'Coefficient CH1
        cbA1(0) = cbA1_Fx
        cbA1(1) = cbA1_Fy
        cbA1(2) = cbA1_Fz
        cbA1(3) = cbA1_Mx
        cbA1(4) = cbA1_My
        cbA1(5) = cbA1_Mz
        'Coefficient Bit shift
        cbBitshiftPhy(0) = cbBitshiftPhy_Fx
        cbBitshiftPhy(1) = cbBitshiftPhy_Fy
        cbBitshiftPhy(2) = cbBitshiftPhy_Fz
        cbBitshiftPhy(3) = cbBitshiftPhy_Mx
        cbBitshiftPhy(4) = cbBitshiftPhy_My
        cbBitshiftPhy(5) = cbBitshiftPhy_Mz
        cbBitshiftTemp(0) = cbBitshiftTemp_Fx
        cbBitshiftTemp(1) = cbBitshiftTemp_Fy
        cbBitshiftTemp(2) = cbBitshiftTemp_Fz
        cbBitshiftTemp(3) = cbBitshiftTemp_Mx
        cbBitshiftTemp(4) = cbBitshiftTemp_My
        cbBitshiftTemp(5) = cbBitshiftTemp_Mz

        'CheckSum
        cbChecksumBank(0) = cbChecksumBank_Fx
        cbChecksumBank(1) = cbChecksumBank_Fy
        cbChecksumBank(2) = cbChecksumBank_Fz
        cbChecksumBank(3) = cbChecksumBank_Mx
        cbChecksumBank(4) = cbChecksumBank_My
        cbChecksumBank(5) = cbChecksumBank_Mz
        tbChecksumValue(0) = tbChecksumValue_Fx
        tbChecksumValue(1) = tbChecksumValue_Fy
        tbChecksumValue(2) = tbChecksumValue_Fz
        tbChecksumValue(3) = tbChecksumValue_Mx
        tbChecksumValue(4) = tbChecksumValue_My
        tbChecksumValue(5) = tbChecksumValue_Mz

        ' These four CIC mode slots are indexed 0–3 and are shared by all devices rather than kept
        ' per device.
        cbModeTemp(0) = cbMode0Temp
        cbModeTemp(1) = cbMode1Temp
        cbModeTemp(2) = cbMode2Temp
        cbModeTemp(3) = cbMode3Temp
        cbModePhys(0) = cbMode0Phys
        cbModePhys(1) = cbMode1Phys
        cbModePhys(2) = cbMode2Phys
        cbModePhys(3) = cbMode3Phys

        For j = 0 To 4
            ' One item object per bank is created, and that same instance is added to all 26 bank
            ' combos (four arrays of six plus two single combos). Each bank combo therefore lists
            ' the blank entry followed by BANK0–BANK3.
            cbi = New MyComboBoxItem(bank10array(0, j), bank10array(1, j))
            For q = 0 To 5
                cbUserSettingBank(q).Items.Add(cbi)
                cbSequenceBank(q).Items.Add(cbi)
                cbCoefficientBank(q).Items.Add(cbi)
                cbChecksumBank(q).Items.Add(cbi)
            Next
            cbFileSelectNVMBank.Items.Add(cbi)
            cbxUnityNvmBank.Items.Add(cbi)
        Next j

        '=========Extend=======================================================================================
        'oversampling rate  

        ReDim userbankarray(1, 9)

        ' Only indexes 2–9 of userbankarray are filled, and each item's Id is nb itself. Each step
        ' halves both rates: nb=2 gives "2560/1280", nb=3 gives "1280/640", nb=6 gives "160/80"
        ' and nb=9 gives "20/10".
        For nb = 2 To (7 + 2)
            userbankarray(0, nb) = nb
            Coef_Calc = 2560 / (2 ^ (nb - 2))
            Coef_Calc_2 = 1280 / (2 ^ (nb - 2))
            userbankarray(1, nb) = CStr(Coef_Calc) & "/" & CStr(Coef_Calc_2)
        Next

        For x = 2 To 9
            cbi = New MyComboBoxItem(userbankarray(0, x), userbankarray(1, x))
            For y = 0 To 3
                cbModeTemp(y).Items.Add(cbi)
                cbModePhys(y).Items.Add(cbi)
            Next
        Next
        '=====End Extend=======================================================================================

        For p = 0 To 5
            ' This resets all six devices. ReadBANK gets 4, the Id of the blank bank item, in all
            ' four slots, and coeff_flag starts at 0 until a selection sets it.
            flagInitialSettingBrank(p) = True
            For j = 0 To 3
                ReadBANK(p, j) = 4
                coeff_flag(p, j) = 0
                CICModeTempFlag(j) = Nothing
                CICModePhysFlag(j) = Nothing
            Next
            I2CAddressFlag(p) = Nothing
            I2CAddressChangeFlag(p) = Nothing

            checkNvmAreaFlag(p) = False

            '---Coefficient---
            cbi = New MyComboBoxItem(1, "")
            ' The blank item and Physical Sensor both carry Id 1, so an empty A0/A1 box yields the
            ' same sensor value as Physical Sensor.
            cbA0(p).Items.Add(cbi)
            cbA1(p).Items.Add(cbi)
            cbi = New MyComboBoxItem(0, "No Connection")
            cbA0(p).Items.Add(cbi)
            cbA1(p).Items.Add(cbi)
            cbi = New MyComboBoxItem(1, "Physical Sensor")
            cbA0(p).Items.Add(cbi)
            cbA1(p).Items.Add(cbi)
            cbi = New MyComboBoxItem(2, "Temperature Sensor")
            cbA0(p).Items.Add(cbi)
            cbA1(p).Items.Add(cbi)

            cbi = New MyComboBoxItem(0, "")
            ' In the bit shift list, the blank entry and MAC_OUT[27:4] both carry Id 0. Ids 1–4
            ' slide the window down one bit at a time, and Ids 5–7 keep the top at bit 27 while
            ' raising the lowest bit.
            cbBitshiftPhy(p).Items.Add(cbi)
            cbBitshiftTemp(p).Items.Add(cbi)
            cbi = New MyComboBoxItem(0, "MAC_OUT[27:4]")
            cbBitshiftPhy(p).Items.Add(cbi)
            cbBitshiftTemp(p).Items.Add(cbi)
            cbi = New MyComboBoxItem(1, "MAC_OUT[26:3]")
            cbBitshiftPhy(p).Items.Add(cbi)
            cbBitshiftTemp(p).Items.Add(cbi)
            cbi = New MyComboBoxItem(2, "MAC_OUT[25:2]")
            cbBitshiftPhy(p).Items.Add(cbi)
            cbBitshiftTemp(p).Items.Add(cbi)
            cbi = New MyComboBoxItem(3, "MAC_OUT[24:1]")
            cbBitshiftPhy(p).Items.Add(cbi)
            cbBitshiftTemp(p).Items.Add(cbi)
            cbi = New MyComboBoxItem(4, "MAC_OUT[23:0]")
            cbBitshiftPhy(p).Items.Add(cbi)
            cbBitshiftTemp(p).Items.Add(cbi)
            cbi = New MyComboBoxItem(5, "MAC_OUT[27:5]")
            cbBitshiftPhy(p).Items.Add(cbi)
            cbBitshiftTemp(p).Items.Add(cbi)
            cbi = New MyComboBoxItem(6, "MAC_OUT[27:6]")
            cbBitshiftPhy(p).Items.Add(cbi)
            cbBitshiftTemp(p).Items.Add(cbi)
            cbi = New MyComboBoxItem(7, "MAC_OUT[27:7]")
            cbBitshiftPhy(p).Items.Add(cbi)
            cbBitshiftTemp(p).Items.Add(cbi)

            '---Checksum---
            TrimData(p, 2) = &H0
            ' Fixed bytes are written at indexes 2–5 of each device's TrimData row. Indexes 0 and
            ' 1 are not set in this handler.
            TrimData(p, 3) = &H0
            TrimData(p, 4) = &H2E
            TrimData(p, 5) = &H0

        Next p

        'FileOpen flag
        sens_bs_select = 0
        USFileloadFlag = 0

        'Device select combo box value for user setting checkbox
        cbi = New MyComboBoxItem(0, "Fx")
        ' Ids 0–5 follow the device array order, and Id 6 selects all devices.
        cbxSelectDevice.Items.Add(cbi)
        cbi = New MyComboBoxItem(1, "Fy")
        cbxSelectDevice.Items.Add(cbi)
        cbi = New MyComboBoxItem(2, "Fz")
        cbxSelectDevice.Items.Add(cbi)
        cbi = New MyComboBoxItem(3, "Mx")
        cbxSelectDevice.Items.Add(cbi)
        cbi = New MyComboBoxItem(4, "My")
        cbxSelectDevice.Items.Add(cbi)
        cbi = New MyComboBoxItem(5, "Mz")
        cbxSelectDevice.Items.Add(cbi)
        cbi = New MyComboBoxItem(6, "All")
        cbxSelectDevice.Items.Add(cbi)

        cbi = New MyComboBoxItem(0, "Fx")
        cbxNvmWriteDevice.Items.Add(cbi)
        cbi = New MyComboBoxItem(1, "Fy")
        cbxNvmWriteDevice.Items.Add(cbi)
        cbi = New MyComboBoxItem(2, "Fz")
        cbxNvmWriteDevice.Items.Add(cbi)
        cbi = New MyComboBoxItem(3, "Mx")
        cbxNvmWriteDevice.Items.Add(cbi)
        cbi = New MyComboBoxItem(4, "My")
        cbxNvmWriteDevice.Items.Add(cbi)
        cbi = New MyComboBoxItem(5, "Mz")
        cbxNvmWriteDevice.Items.Add(cbi)
        cbi = New MyComboBoxItem(6, "All")
        cbxNvmWriteDevice.Items.Add(cbi)

        ' Bit shift and Sensor combobox do not need on Mini mode. 
        If Not MainForm.AdvancedFlag Then
            ' Mini mode hides the sensor and bit-shift labels and presets the values those combos
            ' would supply: sensor 1 and bit shift 0 for both channels. All four coefficient flags
            ' are set to 1 so those settings are marked as set.
            lbphys.Visible = False
            lbtemp.Visible = False
            lba0.Visible = False
            lba1.Visible = False
            lbsensor.Visible = False
            lbbitshift.Visible = False

            For p = 0 To 5
                sens(p, 0) = 1
                sens(p, 1) = 1
                bitshift(p, 0) = 0
                bitshift(p, 1) = 0

                For j = 0 To 3
                    coeff_flag(p, j) = 1
                Next
            Next
        End If

        CellCurrentData = New CellCurretData()
        ' VB array bounds are upper indexes, so User holds 4 x 128 x 16 bytes and Debug holds 64 x
        ' 8.
        CellCurrentData.User = New Byte(3, 127, 15) {}
        CellCurrentData.Debug = New Byte(63, 7) {}
        ' This runs last because it reads SelectedItem from combos filled above; calling it
        ' earlier would find no matching items.
        LoadSettingForceSensor()
    End Sub

    Private Sub LoadSettingForceSensor()
        rbtnSelect(0).Checked = True
        cbxSelectDevice.Text = "All"
        cbxNvmWriteDevice.Text = "All"
        ' Each text must match a label built in Load. "1280/640" is the nb=3 label, so
        ' CICModeTemp(0) becomes 3, and the following slots get 4, 5 and 6.
        cbModeTemp(0).Text = "1280/640"
        cbModeTemp(1).Text = "640/320"
        cbModeTemp(2).Text = "320/160"
        cbModeTemp(3).Text = "160/80"
        cbModePhys(0).Text = "1280/640"
        cbModePhys(1).Text = "640/320"
        cbModePhys(2).Text = "320/160"
        cbModePhys(3).Text = "160/80"

        Dim cbi As MyComboBoxItem

        For j = 0 To 3
            cbi = cbModeTemp(j).SelectedItem
            CICModeTemp(j) = cbi.Id
            cbi = cbModePhys(j).SelectedItem
            CICModePhys(j) = cbi.Id
            CICModeTempFlag(j) = 1
            CICModePhysFlag(j) = 1
        Next j

        Dim p As Byte
        For p = 0 To 5
            ' ToString on the Integer sum gives decimal text, so the six boxes read 71 through 76
            ' rather than hex digits.
            tbI2CAddress(p).Text = (CInt(&H47) + p).ToString
        Next p

        For p = 0 To 5
            ' Matching by text selects Physical Sensor rather than the blank entry that shares Id
            ' 1, so sens(p, 0) is 1. coeff_flag slots 0–3 each mark one of these four settings as
            ' made.
            cbA0(p).Text = "Physical Sensor"
            cbi = cbA0(p).SelectedItem
            sens(p, 0) = cbi.Id
            coeff_flag(p, 0) = 1

            cbA1(p).Text = "Physical Sensor"
            cbi = cbA1(p).SelectedItem
            sens(p, 1) = cbi.Id
            coeff_flag(p, 1) = 1

            ' The physical channel shift gets Id 4 (MAC_OUT[23:0]) and the temperature shift gets
            ' Id 0 (MAC_OUT[27:4]).
            cbBitshiftPhy(p).Text = "MAC_OUT[23:0]"
            cbi = cbBitshiftPhy(p).SelectedItem
            bitshift(p, 0) = cbi.Id
            coeff_flag(p, 2) = 1

            cbBitshiftTemp(p).Text = "MAC_OUT[27:4]"
            cbi = cbBitshiftTemp(p).SelectedItem
            bitshift(p, 1) = cbi.Id
            coeff_flag(p, 3) = 1

        Next p
        For j = 0 To 3
            cbModeTemp(j).Enabled = True
            cbModePhys(j).Enabled = True
        Next j

        btnSelectSequenceFile_FxFzMx.Enabled = True
        btnSelectSequenceFile_FyMyMz.Enabled = True

        ' After the defaults are applied, the edit panels, file panel, device-write group and
        ' unity bank combo are left disabled.
        nvmControlEnable(False)
    End Sub

    ''' <summary>
    ''' Switches all NVM edit panels and the device-write controls together, so none stays usable
    ''' while the others are locked.
    ''' </summary>
    Private Sub nvmControlEnable(enable As Boolean)
        pnlInitialSetting.Enabled = enable
        pnlUserSetting.Enabled = enable
        pnlSequenceSetting.Enabled = enable
        pnlCoefficientSetting.Enabled = enable
        pnlCheckSum.Enabled = enable
        pnlFile.Enabled = enable
        gbxDeviceWrite.Enabled = enable
        cbxUnityNvmBank.Enabled = enable

    End Sub
#End Region

#Region "Nvm Write: Initial Setting: InitialSetupValue"
    Private Sub btnGetInitialSetupValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetInitialSetupValue.Click
        ' The check happens before the control is disabled, so a failed communication check leaves
        ' the UI usable.
        If Not MainForm.CheckAfeCommunication() Then
            Exit Sub
        End If

        Me.Enabled = False

        ' MessageBox.Show blocks until it is dismissed, so the per-device reads start only after
        ' the user closes it.
        MessageBox.Show("MM3609 Controller is getting initial setup value." & vbNewLine & _
        "It take 5 minutes at most." & ControlChars.NewLine & _
        "Please wait a moment.")

        tb_InitialValue.Text = ""
        ' PDGetFlag starts True and is cleared by either stop branch. The write button is enabled
        ' only after a full run over all six devices.
        PDGetFlag = True

        Dim i As Byte
        For i = 0 To 5

            Dim pdCount As String
            ' Each device index 0–5 gets one call, and its reply is handled as text: "0" and "NG"
            ' stop the loop, and anything else is converted to Byte.
            pdCount = PDTMainRoutine(i)

            If pdCount = "0" Then
                MessageBox.Show("NG:There is the possibility that NVM initial setting is already finished." & ControlChars.NewLine & _
                "Please Check NVM writing state to click 'NVMAreaCheck' button.")
                ' On a stop, values from earlier devices stay in the text box and in pdValue, and
                ' the trailing ", " marks where the run stopped.
                tb_InitialValue.Text &= ", "
                PDGetFlag = False
                Exit For
            End If
            If pdCount = "NG" Then
                MessageBox.Show("NG:MM3609 Controller fail to get initial setup value.")
                tb_InitialValue.Text &= ", "
                tb_message.Text = "Initial setup value is nothing."
                PDGetFlag = False
                Exit For
            Else
                ' For example, a reply of "32" converts to Byte 32, and subtracting the Integer
                ' literal &H10 gives the Integer 16, which is appended.
                tb_InitialValue.Text &= CType(pdCount, Byte) - &H10 & ", "
            End If
            ' This line is reached only when neither stop branch ran, because both leave the loop
            ' first.
            pdValue(i) = CType(pdCount, Byte) - &H10

        Next
        If PDGetFlag Then
            MessageBox.Show("Getting Initial setup value is completed.")
            tb_message.Text = "Getting Initial setup value is completed."
            btnWriteInitialSetupValue.Enabled = True
        End If

        ' The control is re-enabled on success and after an early stop alike.
        Me.Enabled = True

    End Sub
#End Region

End Class
