''' <summary>
''' Main window that connects to an evaluation board over a serial port through a shared Commander,
''' detects which bus it uses, writes six I2C slave addresses and switches the board's power
''' regulators, while hosting the tool tabs. On load it builds every tab object, keeps only the Demo
''' page unless AdvancedFlag was set beforehand, fills the port lists and restores the window size
''' from Settings\MainSettings.txt. The COM-port button runs CommunicationCheck on each port list,
''' which opens the port, checks the firmware against a fixed list and pushes the regulator checkbox
''' states to the board. The protocol reply that follows checks a radio button, and that button's
''' handler stores TargetPSEL and resets all six channels. tbcMain stays disabled until SPI is
''' chosen or all six I2C addresses are written. On closing, the regulators are switched off if the
''' regulator group was enabled, the size is saved and the Commander port is closed last.
''' </summary>
Public Class MainForm
    ''' <summary>
    ''' Bounds every loop over cbxPortName; index 0 is the port the Commander is left open on after
    ''' btnSetComport_Click, and indices 1 to 3 offer a blank entry that means unused.
    ''' </summary>
    Const COM_PORT_NUM_MAX As Integer = 4           'Number of COM-Port
    ''' <summary>
    ''' Single serial link, also passed to the Demo tab's constructor; CommunicationCheck closes and
    ''' reopens it, and the closing handler closes it after everything else.
    ''' </summary>
    Public Commander As Commander
    '---- Tabs ----
    Private logger As TabLogger                     'TabLogger
    Private sequence As TabSequence                 'TabSequence
    Private cmd As TabCmd
    Private coeff As TabCoeff
    Public nvmWrite As TabNVMWrite
    Private coefficient As TabCoefficient                'Tabcoefficient
    Private debug As TabDebug                         'TabDebug
    Private demo As TabDemo                          'TabDemo
    Private eva As TabEva
    Private eval As TabEval                          'TabEval
    Private calb As TabCalibration
    Private verify As TabVerify
    ''' <summary>
    ''' Read only in MainForm_Load, so it must be set before the form loads; True places seven tool
    ''' tabs and shows the slave-address controls, False leaves only Demo and the simple power
    ''' button.
    ''' </summary>
    Public AdvancedFlag As Boolean = False
    ''' <summary>
    ''' Four version bytes, filled by CommunicationCheck from bytes 2 onward of the firmware reply.
    ''' </summary>
    Public FirmwareVer(3) As Byte
    Private firmware_version() As String = {"1.0.0.0", "2.0.0.0"}
    Public Utilities As Utilities
    Public SDBU_Flag As Boolean = True
    Public settingList() As String
    Friend fixedBitShift(2) As Integer
    ''' <summary>
    ''' Six address boxes in the order Fx, Fy, Fz, Mx, My, Mz; the array index is the channel number
    ''' passed to the Commander's slave address calls.
    ''' </summary>
    Public tbxSlaveAddr(5) As TextBox
    ''' <summary>
    ''' Port combo boxes in slots 0 to 3; cbxPortName_DropDown finds its slot here through the
    ''' sender's Tag.
    ''' </summary>
    Public cbxPortName(3) As ComboBox

    'WindowSize
    Private mainForm_width As Integer = 1010
    ''' <summary>
    ''' Defaults kept when MainSettings.txt is missing, malformed or unreadable.
    ''' </summary>
    Private mainForm_height As Integer = 810

    'Culture Information
    Private cultureInvariant As Globalization.CultureInfo
    Private cultureBackup As Globalization.CultureInfo
    'Evaluation baord index
    Public EvaluationBoardIndex As Byte = 0
    ''' <summary>
    ''' Holds the state btnPower last set, so each click flips VDD12 and VDDDRV together.
    ''' </summary>
    Private powerSwitch As Boolean = False

    ''' <summary>
    ''' Every tab object is built even when it is not placed on a page, because other handlers use
    ''' coefficient, eval, demo and logger in both modes.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '----- Make objects -----
        If Utility.strCurrentDir = "" Then
            ' Only fills the working directory when it is still empty; the settings file path
            ' further down is built from the current directory.
            Utility.strCurrentDir = System.IO.Directory.GetCurrentDirectory
        End If
        Me.Commander = New Commander()  'New Commander
        Me.Utilities = New Utilities

        ' The invariant culture parses and writes the saved window size, so the user's locale
        ' cannot change how the numbers are read.
        cultureBackup = Globalization.CultureInfo.CurrentCulture
        cultureInvariant = Globalization.CultureInfo.InvariantCulture
        '----- Make new tabs -----
        logger = New TabLogger()                                    ''New TabLogger
        sequence = New TabSequence                     'New TabSequence
        cmd = New TabCmd()
        coeff = New TabCoeff

        nvmWrite = New TabNVMWrite
        debug = New TabDebug()                                      'New TabDebug
        demo = New TabDemo(Me.Commander)                                          'New TabDemo
        eva = New TabEva
        eval = New TabEval                                          'New TabEval
        coefficient = New TabCoefficient                            ' New TabCoefficient class
        calb = New TabCalibration
        verify = New TabVerify

        ' Advanced mode puts seven tabs on TabPage1 to 7 and drops pages 8 to 10; otherwise only
        ' Demo stays, the extra port boxes, their labels and the address reset button are hidden,
        ' and the Set button moves left into the gap.
        If AdvancedFlag Then
            'Add TabPages
            TabPage1.Controls.Add(demo)
            TabPage2.Controls.Add(calb)
            TabPage3.Controls.Add(verify)
            TabPage4.Controls.Add(cmd)
            TabPage5.Controls.Add(nvmWrite)
            TabPage6.Controls.Add(debug)
            TabPage7.Controls.Add(eval)

            'Display/hide TabPages
            Me.tbcMain.TabPages.Remove(TabPage8)
            Me.tbcMain.TabPages.Remove(TabPage9)
            Me.tbcMain.TabPages.Remove(TabPage10)
            'Set Text
            Me.TabPage1.Text = "Demo"
            Me.TabPage2.Text = "Calib"
            Me.TabPage3.Text = "Verify"
            Me.TabPage4.Text = "Cmd"
            Me.TabPage5.Text = "NVM Write"
            Me.TabPage6.Text = "Debug"
            Me.TabPage7.Text = "Eval"
        Else
            TabPage1.Controls.Add(demo)
            Me.tbcMain.TabPages.Remove(TabPage2)
            Me.tbcMain.TabPages.Remove(TabPage3)
            Me.tbcMain.TabPages.Remove(TabPage4)
            Me.tbcMain.TabPages.Remove(TabPage5)
            Me.tbcMain.TabPages.Remove(TabPage6)
            Me.tbcMain.TabPages.Remove(TabPage7)
            Me.tbcMain.TabPages.Remove(TabPage8)
            Me.tbcMain.TabPages.Remove(TabPage9)
            Me.tbcMain.TabPages.Remove(TabPage10)
            'Set Text
            Me.TabPage1.Text = "Demo"
            Me.tbPortName0.Visible = False
            Me.tbPortName1.Visible = False
            Me.tbPortName2.Visible = False
            Me.tbPortName3.Visible = False
            Me.cbxPortName1.Visible = False
            Me.cbxPortName2.Visible = False
            Me.cbxPortName3.Visible = False
            Me.btnSetComport.Left = 74
            Me.btnInitSlaveAddr.Visible = False
        End If

        '----- Set Item state (Version only?) -----
        If AdvancedFlag Then
            btnPower.Visible = False
        Else
            ' In simple mode the VDD12, VDD33 and VDD45 checkboxes are hidden in favour of their
            ' labels and lamp pictures, and btnPower drives the rails instead.
            btnPower.Visible = True
            cb_reg12.Visible = False
            lb_reg12.Visible = True
            pcb_reg12.Visible = True

            lb_reg12.Left = 121
            lb_reg12.Top = 31
            pcb_reg12.Left = 106
            pcb_reg12.Top = 31

            cb_reg33.Visible = False
            lb_reg33.Visible = True
            pcb_reg33.Visible = True
            lb_reg33.Left = 168
            lb_reg33.Top = 31
            pcb_reg33.Left = 153
            pcb_reg33.Top = 31

            cb_reg45.Visible = False
            lb_reg45.Visible = True
            pcb_reg45.Visible = True

            lb_reg58.Visible = True
            pcb_reg58.Visible = True
        End If

        '----- Set Item state -----
        Me.gbProcess.Visible = False
        Me.cbShowCoeff.Visible = False
        Me.rdbI2cSelect.Visible = False
        Me.rdbSpiSelect.Visible = False
        Me.gpbProtocolSelect.Text = "I2C"

        ' The tabs stay locked until a protocol is settled: the SPI handler or a successful
        ' btnSetI2CSlaveAddress_Click enables them.
        Me.tbcMain.Enabled = False

        '----- COM port List -----
        cbxPortName(0) = cbxPortName0
        cbxPortName(1) = cbxPortName1
        cbxPortName(2) = cbxPortName2
        cbxPortName(3) = cbxPortName3
        ' Example with COM1 and COM3 present: box 0 lists both and selects COM3, the last one;
        ' boxes 1 to 3 list COM1, COM3 and a blank, select the blank at index 2 and stay disabled.
        ' With no ports, box 0 gets SelectedIndex -1, meaning no selection.
        For index = 0 To COM_PORT_NUM_MAX - 1
            Dim cbxBox As ComboBox = cbxPortName(index)
            Dim ports() As String = System.IO.Ports.SerialPort.GetPortNames()
            Dim i As Integer
            For i = 0 To ports.Length - 1
                cbxBox.Items.Add(ports(i))
            Next

            Dim portSpace As String
            ' A blank selection makes CommunicationCheck skip that port and report success.
            If (index > 0) Then
                portSpace = ""
                cbxBox.Items.Add(portSpace)
                cbxBox.SelectedIndex = ports.Length
                cbxBox.Enabled = False
            Else
                cbxBox.SelectedIndex = ports.Length - 1
            End If
        Next

        Me.rdbI2cSelect.Enabled = False
        Me.rdbSpiSelect.Enabled = False
        Me.gpb_regulator.Enabled = False
        Me.gpbProtocolSelect.Enabled = False
        Me.gpbProtocolSelect.Visible = False
        Me.gbProcess.Enabled = False
        Me.btnAfeReset.Enabled = False

        '----- I2C Slave Address -----
        tbxSlaveAddr(0) = tbxSlaveAddr_Fx
        tbxSlaveAddr(1) = tbxSlaveAddr_Fy
        tbxSlaveAddr(2) = tbxSlaveAddr_Fz
        tbxSlaveAddr(3) = tbxSlaveAddr_Mx
        tbxSlaveAddr(4) = tbxSlaveAddr_My
        tbxSlaveAddr(5) = tbxSlaveAddr_Mz

        '----- I2C Slave Address -----
        For i As Byte = 0 To 5
            ' Default addresses are 113 plus the channel, written in hex: Fx gets "71" and Mz gets
            ' "76".
            tbxSlaveAddr(i).Text = (113 + i).ToString("X")
        Next

        ' Show Application Version
        Dim fi As System.Diagnostics.FileVersionInfo
        ' The status strip text set here is repeated by CommunicationCheck in its mismatch
        ' warning.
        fi = System.Diagnostics.FileVersionInfo.GetVersionInfo( _
        System.Reflection.Assembly.GetExecutingAssembly.Location)
        TSSL_Version.Text = "Application Version : " & fi.FileVersion.ToString

        '以下MainSetting読み込む  WindowControl
        Dim fileName As String = strCurrentDir & "\Settings\MainSettings.txt"
        ' The file must hold exactly two lines, "X,<width>" then "Y,<height>", as the closing
        ' handler writes them; any other line count keeps the defaults and any error is swallowed.
        ' If only the height fails to parse, the width already read is still applied.
        Try
            Dim senFile() As String = System.IO.File.ReadAllLines(fileName, System.Text.Encoding.GetEncoding("Shift_JIS"))
            If senFile.Length = 2 Then
                mainForm_width = Integer.Parse(senFile(0).Split(",")(1), Globalization.NumberStyles.Any, cultureInvariant)
                mainForm_height = Integer.Parse(senFile(1).Split(",")(1), Globalization.NumberStyles.Any, cultureInvariant)
            End If
        Catch ex As Exception

        End Try

        Me.Width = mainForm_width
        Me.Height = mainForm_height

        'TabControl1
        Me.TabControl1.Visible = False

    End Sub
    ''' <summary>
    ''' Shutdown order matters: the regulator calls below still send commands through the Commander,
    ''' which is closed only at the very end.
    ''' </summary>
    Private Sub MainForm_close(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormClosing
        If eval.Enabled Then
            eval.TabEval_Closing()
        End If

        ' This group is enabled only after btnSetComport_Click recognised the board, so the
        ' switch-off is skipped when no board was connected; reg58_OFF turns off both VPOS and
        ' VNEG.
        If gpb_regulator.Enabled Then
            reg33_OFF()
            reg12_OFF()
            reg58_OFF()
            reg45_OFF()
        End If
        ' The demo closes the shared port as LoggerForm's closing does, so it is stopped after the
        ' rails are switched off.
        If demo.Enabled Then
            demo.TabDemo_Closing()
        End If

        '以下 MainSettingsに書く  WindowControl
        Dim fileName As String = strCurrentDir & "\Settings\MainSettings.txt"
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Try
            ' Overwrites the file in the two-line format MainForm_Load reads back; a missing
            ' Settings folder or write error is ignored.
            Dim strWriter As New System.IO.StreamWriter(fileName, False, enc)
            strWriter.WriteLine("X," & Me.Width.ToString(cultureInvariant))
            strWriter.WriteLine("Y," & Me.Height.ToString(cultureInvariant))
            strWriter.Close()
        Catch ex As Exception

        End Try
        Me.Commander.Close()
    End Sub

    ''' <summary>
    ''' Ports are checked from 3 down to 0, so port 0 is opened last and stays as the Commander's
    ''' port. The first failing port stops the loop and leaves result False, and blank ports count
    ''' as success.
    ''' </summary>
    Private Sub btnSetComport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetComport.Click
        Dim index As Integer
        Dim result As Boolean
        For index = 3 To 0 Step -1
            result = CommunicationCheck(index)
            If Not result Then
                Exit For
            End If
        Next

        If result Then
            ' Only the two reply patterns tested here enable the regulator and process groups; any
            ' other reply leaves them disabled. Setting Checked raises the radio button's
            ' CheckedChanged handler, which stores TargetPSEL and resets the channels.
            Dim protocolSelectresult() As Byte = Commander.ReadProtocol   'Read Protocol Select
            If ((protocolSelectresult(0) = 0) And (protocolSelectresult(1) = 1)) Then   'SAADC:1 ADS127:0
                If protocolSelectresult(2) = 0 Then                                     'I2C:0 SPI:1
                    ' Only the I2C case leaves the protocol group enabled, which makes a later
                    ' CommunicationCheck resend the slave addresses when the port is set again.
                    gpbProtocolSelect.Visible = True
                    gpbProtocolSelect.Enabled = True
                    rdbI2cSelect.Checked = True
                Else
                    rdbSpiSelect.Checked = True
                End If
                gpb_regulator.Enabled = True
                gbProcess.Enabled = True
            ElseIf (protocolSelectresult(0) = 16) Then  'ADS1274:16
                rdbSpiSelect.Checked = True
                gpb_regulator.Enabled = True
                gbProcess.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' SPI needs no slave addresses, so the tabs unlock at once; the I2C radio, the address group
    ''' and the protocol group are disabled, so the choice cannot be changed from the form.
    ''' </summary>
    Private Sub rdbSpiSelect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbSpiSelect.CheckedChanged

        If rdbSpiSelect.Checked Then
            Me.Commander.TargetPSEL = 1
            tbcMain.Enabled = True
            coefficient.btnGetADValue.Enabled = True
            Me.rdbI2cSelect.Enabled = False
            Me.gbxI2cSlaveAddress.Enabled = False
            Me.gpbProtocolSelect.Visible = False
            Me.gpbProtocolSelect.Enabled = False

            Me.btnAfeReset.Enabled = True

            ' Channels 0 to 5 are reset in turn, stopping at the first whose status byte is
            ' neither 0 nor &H10; the later channels are then left unreset.
            For i As Byte = 0 To 5
                Dim SPIresultDummy As Byte()
                SPIresultDummy = Me.Commander.ResetSampleAll(i)
                If Not (SPIresultDummy(0) = 0) And Not (SPIresultDummy(0) = &H10) Then
                    Exit Sub
                End If
            Next

            If cb_reg12.Checked And (cb_reg33.Checked Or cb_reg45.Checked) Then
                '基盤による
            Else
            End If
        End If

    End Sub

    ''' <summary>
    ''' Unlike SPI, choosing I2C leaves the tabs locked until btnSetI2CSlaveAddress_Click writes all
    ''' six addresses.
    ''' </summary>
    Private Sub rdbI2cSelect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbI2cSelect.CheckedChanged
        If rdbI2cSelect.Checked Then
            Me.Commander.TargetPSEL = 0

            Me.rdbSpiSelect.Enabled = False
            Me.btnAfeReset.Enabled = True

            For i As Byte = 0 To 5
                Dim I2cresultDummy As Byte()
                I2cresultDummy = Me.Commander.ResetSampleAll(i)
                If Not (I2cresultDummy(0) = 0) And Not (I2cresultDummy(0) = &H10) Then
                    Exit Sub
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Repeats the six-channel reset on demand, with the same stop at the first status byte other
    ''' than 0 or &amp;H10.
    ''' </summary>
    Private Sub btnAfeReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAfeReset.Click
        For i As Byte = 0 To 5
            Dim I2cresultDummy As Byte()
            I2cresultDummy = Me.Commander.ResetSampleAll(i)
            If Not (I2cresultDummy(0) = 0) And Not (I2cresultDummy(0) = &H10) Then
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Red marks an address that was edited but not yet sent; btnSetI2CSlaveAddress_Click turns it
    ''' back to the window text colour once the board accepts it. Text set from code, as in
    ''' MainForm_Load and btnInitSlaveAddr_Click, raises this too when it changes. sender is used
    ''' late-bound here.
    ''' </summary>
    Private Sub tbxSlaveAddr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxSlaveAddr_Fx.TextChanged, tbxSlaveAddr_Fy.TextChanged, tbxSlaveAddr_Fz.TextChanged, tbxSlaveAddr_Mx.TextChanged, tbxSlaveAddr_My.TextChanged, tbxSlaveAddr_Mz.TextChanged
        sender.ForeColor = Color.Red
    End Sub

    ''' <summary>
    ''' For I2C each stored address must lie in 1 to 127, with one message per failing channel, so
    ''' six bad addresses give six messages; SPI always passes and any other TargetPSEL fails.
    ''' Addresses come from the Commander, so unsent edits in the boxes are not checked.
    ''' </summary>
    Public Function CheckAfeCommunication() As Boolean
        Dim result As Boolean = True
        If Me.Commander.TargetPSEL = 0 Then     'I2C
            For iLoop As Integer = 0 To 5
                If Me.Commander.GetTargetMultiSlaveAddress(iLoop) > 127 _
                    Or Me.Commander.GetTargetMultiSlaveAddress(iLoop) = 0 Then
                    MessageBox.Show("Please input I2C Address")
                    result = False
                End If
            Next
        ElseIf Me.Commander.TargetPSEL = 1 Then
        Else
            MessageBox.Show("Please select PSEL")
            result = False
        End If

        Return result

    End Function

    ''' <summary>
    ''' Drives the board and keeps the checkbox text and lamp image in step with it.
    ''' </summary>
    Private Sub cb_reg12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_reg12.CheckedChanged
        If cb_reg12.Checked Then
            cb_reg12.Text = "ON"
            Me.Commander.SwitchRegulator(Commander.EvaBoardPowerKind.VDD12, 1)
            pcb_reg12.Image = My.Resources.yellow_on
        Else
            cb_reg12.Text = "OFF"
            Me.Commander.SwitchRegulator(Commander.EvaBoardPowerKind.VDD12, 0)
            pcb_reg12.Image = My.Resources.reg_lighat_off
        End If
    End Sub
    ''' <summary>
    ''' These helpers change the text, the board and the lamp but not Checked, so no CheckedChanged
    ''' handler runs and the VDD33/VDD45 interlock is left as it was.
    ''' </summary>
    Sub reg12_ON()
        cb_reg12.Text = "ON"
        Me.Commander.SwitchRegulator(Commander.EvaBoardPowerKind.VDD12, 1)
        pcb_reg12.Image = My.Resources.yellow_on
    End Sub
    Sub reg12_OFF()
        cb_reg12.Text = "OFF"
        Me.Commander.SwitchRegulator(Commander.EvaBoardPowerKind.VDD12, 0)
        pcb_reg12.Image = My.Resources.reg_lighat_off
    End Sub

    ''' <summary>
    ''' cb_reg33 and cb_reg45 lock each other: while one is on the other is disabled, so clicks
    ''' cannot turn VDD33 and VDDDRV on together.
    ''' </summary>
    Private Sub cb_reg33_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_reg33.CheckedChanged
        If cb_reg33.Checked Then
            cb_reg33.Text = "ON"
            Me.Commander.SwitchRegulator(Commander.EvaBoardPowerKind.VDD33, 1)
            pcb_reg33.Image = My.Resources.yellow_on
            cb_reg45.Enabled = False
        Else
            cb_reg33.Text = "OFF"
            Me.Commander.SwitchRegulator(Commander.EvaBoardPowerKind.VDD33, 0)
            pcb_reg33.Image = My.Resources.reg_lighat_off
            cb_reg45.Enabled = True
        End If
    End Sub
    Sub reg33_ON()
        cb_reg33.Text = "ON"
        Me.Commander.SwitchRegulator(Commander.EvaBoardPowerKind.VDD33, 1)
        pcb_reg33.Image = My.Resources.yellow_on
    End Sub
    Sub reg33_OFF()
        cb_reg33.Text = "OFF"
        Me.Commander.SwitchRegulator(Commander.EvaBoardPowerKind.VDD33, 0)
        pcb_reg33.Image = My.Resources.reg_lighat_off
    End Sub

    Private Sub cb_reg45_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_reg45.CheckedChanged
        If cb_reg45.Checked Then
            cb_reg45.Text = "ON"
            Me.Commander.SwitchRegulator(Commander.EvaBoardPowerKind.VDDDRV, 1)
            pcb_reg45.Image = My.Resources.yellow_on
            cb_reg33.Enabled = False
        Else
            cb_reg45.Text = "OFF"
            Me.Commander.SwitchRegulator(Commander.EvaBoardPowerKind.VDDDRV, 0)
            pcb_reg45.Image = My.Resources.reg_lighat_off
            cb_reg33.Enabled = True

        End If
    End Sub
    Sub reg45_ON()
        cb_reg45.Text = "ON"
        Me.Commander.SwitchRegulator(Commander.EvaBoardPowerKind.VDDDRV, 1)
        pcb_reg45.Image = My.Resources.yellow_on
    End Sub
    Sub reg45_OFF()
        cb_reg45.Text = "OFF"
        Me.Commander.SwitchRegulator(Commander.EvaBoardPowerKind.VDDDRV, 0)
        pcb_reg45.Image = My.Resources.reg_lighat_off
    End Sub

    ''' <summary>
    ''' VPOS and VNEG are always switched as a pair and have no checkbox; only the lamp shows their
    ''' state.
    ''' </summary>
    Sub reg58_ON()
        Me.Commander.SwitchRegulator(Commander.EvaBoardPowerKind.VPOS, 1)
        Me.Commander.SwitchRegulator(Commander.EvaBoardPowerKind.VNEG, 1)
        pcb_reg58.Image = My.Resources.red_on
    End Sub
    Sub reg58_OFF()
        Me.Commander.SwitchRegulator(Commander.EvaBoardPowerKind.VPOS, 0)
        Me.Commander.SwitchRegulator(Commander.EvaBoardPowerKind.VNEG, 0)
        pcb_reg58.Image = My.Resources.reg_lighat_off
    End Sub

    ''' <summary>
    ''' Matching is by page title, and a page titled "Eval" exists only in advanced mode, so only
    ''' there do the extra port boxes become selectable.
    ''' </summary>
    Private Sub tbcMain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbcMain.SelectedIndexChanged

        Dim index As Integer
        index = Me.tbcMain.SelectedIndex

        If index = 0 Then               'Demo
            logger.Enabled = True
        Else
            logger.Enabled = False
        End If


        '------------- TestCommander Process---------------
        If Me.tbcMain.TabPages.Item(index).Text = "Eval" Then
            'Enable COM-Port DropDown
            For index2 As Integer = 1 To COM_PORT_NUM_MAX - 1
                Me.cbxPortName(index2).Enabled = True
            Next
        Else
            'Disable COM-Port DropDown
            For index2 As Integer = 1 To COM_PORT_NUM_MAX - 1
                Me.cbxPortName(index2).Enabled = False
            Next
        End If

    End Sub

    ''' <summary>
    ''' Each box is parsed as a hex byte and must be below &amp;H80, so "7F" is accepted as 127,
    ''' "80" is rejected and "G1" fails to parse. An invalid entry marks the run failed but the loop
    ''' goes on with the other channels; a board error ends the method at once with the tabs still
    ''' locked.
    ''' </summary>
    Private Sub btnSetI2CSlaveAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetI2CSlaveAddress.Click
        '----------------------------------------------------------------------------------
        '　I2C Addressの設定
        '----------------------------------------------------------------------------------
        Dim errflg1 As Boolean
        Dim errflg As Boolean = False
        Dim I2cSlaveAddress As Byte
        For i As Integer = 0 To 5
            errflg1 = True
            If (Byte.TryParse(tbxSlaveAddr(i).Text, System.Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, I2cSlaveAddress)) AndAlso (I2cSlaveAddress < &H80) Then
                Me.Commander.SetTargetMultiSlaveAddress(i, I2cSlaveAddress)
                errflg1 = False
            End If
            If errflg1 Then
                errflg = True
            Else

                ' Sends the channel number and its address as a two-byte payload with command
                ' &H1B; a nonzero first reply byte counts as failure.
                Dim addrResult() As Byte
                Dim writeBuff(1) As Byte
                writeBuff(0) = i
                writeBuff(1) = Me.Commander.GetTargetMultiSlaveAddress(i)
                addrResult = Me.Commander.TestCommander(&H1B, writeBuff)
                If (addrResult(0) <> 0) Then
                    MessageBox.Show("Could not Set I2C Address")
                    Exit Sub
                Else
                    tbxSlaveAddr(i).ForeColor = SystemColors.WindowText
                End If
            End If
        Next

        ' The tabs unlock only when all six entries were valid and accepted; the warning appears
        ' unless VDD12 and either VDD33 or VDD45 are checked.
        If errflg = False Then
            tbcMain.Enabled = True
            coefficient.btnGetADValue.Enabled = True
            If cb_reg12.Checked And (cb_reg33.Checked Or cb_reg45.Checked) Then
                '基盤による
            Else
                MessageBox.Show("Please check the power supply to VDD12 and VDD33/VDD45, before use 'Tab's.")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Sets the width to 1481 or back to 1000; the closing handler saves whichever width is current
    ''' at that point.
    ''' </summary>
    Private Sub cbShowCoeff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbShowCoeff.CheckedChanged
        If cbShowCoeff.Checked Then
            Me.Width = 1481
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Else
            Me.Width = 1000
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        End If
    End Sub

    ''' <summary>
    ''' Setting Checked raises the regulator handlers, so these presets send the switch commands and
    ''' update the lamps and interlock.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvaPowerMode.Click
        cb_reg12.Checked = True
        cb_reg33.Checked = False
    End Sub
    ''' <summary>
    ''' Checking VDD33 here also disables the VDD45 checkbox through its handler.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWritePowerMode.Click
        cb_reg12.Checked = True
        cb_reg33.Checked = True
    End Sub

    ''' <summary>
    ''' All six channels get the same value; each changed box turns red until
    ''' btnSetI2CSlaveAddress_Click sends it.
    ''' </summary>
    Private Sub btnInitSlaveAddr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInitSlaveAddr.Click
        Dim initialAddr As String
        initialAddr = "4F"

        tbxSlaveAddr_Fx.Text = initialAddr
        tbxSlaveAddr_Fy.Text = initialAddr
        tbxSlaveAddr_Fz.Text = initialAddr

        tbxSlaveAddr_Mx.Text = initialAddr
        tbxSlaveAddr_My.Text = initialAddr
        tbxSlaveAddr_Mz.Text = initialAddr

    End Sub

    ''' <summary>
    ''' Closes any open port first, so only the last port checked stays open. Returns True for a
    ''' blank port without opening anything; every other failure path returns False.
    ''' </summary>
    Function CommunicationCheck(ByVal value As Integer) As Boolean
        Me.Commander.Close()

        If cbxPortName(value).Text = "" Then                       'If dropdownlist is spaceitem
            Return True
        Else
            Me.Commander.PortName = cbxPortName(value).Text
            ' EvaluationBoardIndex 0 gives 1000000 baud and any other value gives 921600.
            If EvaluationBoardIndex = 0 Then
                Me.Commander.Baudrate = 1000000
            ElseIf EvaluationBoardIndex = 1 Then
                Me.Commander.Baudrate = 921600
            Else
                Me.Commander.Baudrate = 921600
            End If

            Me.Commander.Open()

            ' A failing board selection returns False without a message, unlike the firmware read
            ' below.
            Dim result(16) As Byte
            result = Me.Commander.SelectBoard()
            If Not (result(0) = 0) Then
                Return False
            End If

            result = Me.Commander.ReadFwVersion()
            If Not (result(0) = 0) Then
                MessageBox.Show("Please confirm COMPORT.")
                Return False
            End If

            Dim fwVer As String
            fwVer = result(2).ToString
            FirmwareVer(0) = result(2)
            For Index1 = 3 To result.Length - 1
            fwVer = fwVer & "." & result(Index1).ToString
            FirmwareVer(Index1 - 2) = result(Index1)
            Next

            TSSL_FirmVersion.Text = "Firmware Version : " & fwVer

            ' i reaches the list length only when no entry matched, because a match leaves the
            ' loop before i is incremented.
            Dim i As Integer = 0
            For Index1 = 0 To firmware_version.Length - 1
                If fwVer = firmware_version(Index1) Then
                    CommunicationCheck = False
                    Exit For
                End If
                i = i + 1
            Next
            If i = firmware_version.Length Then
                Dim warningMessage As String
                warningMessage = "Firmware Version Mismatch! You cannot use this application."
                warningMessage = warningMessage & Environment.NewLine & TSSL_Version.Text
                warningMessage = warningMessage & Environment.NewLine & TSSL_FirmVersion.Text
                MessageBox.Show(warningMessage)
                Return False
            End If

            ' Brings the board's rails in line with the checkboxes after connecting; VPOS and VNEG
            ' are always forced off here, without changing their lamp.
            If cb_reg12.Checked Then
                Me.Commander.SwitchRegulator(Commander.EvaBoardPowerKind.VDD12, 1)
            Else
                Me.Commander.SwitchRegulator(Commander.EvaBoardPowerKind.VDD12, 0)
            End If

            If cb_reg33.Checked Then
                Me.Commander.SwitchRegulator(Commander.EvaBoardPowerKind.VDD33, 1)
            Else
                Me.Commander.SwitchRegulator(Commander.EvaBoardPowerKind.VDD33, 0)
            End If

            If cb_reg45.Checked Then
                Me.Commander.SwitchRegulator(Commander.EvaBoardPowerKind.VDDDRV, 1)
            Else
                Me.Commander.SwitchRegulator(Commander.EvaBoardPowerKind.VDDDRV, 0)
            End If

            Me.Commander.SwitchRegulator(Commander.EvaBoardPowerKind.VPOS, 0)
            Me.Commander.SwitchRegulator(Commander.EvaBoardPowerKind.VNEG, 0)

            ' The group stays enabled only after an earlier connection detected I2C, so a repeated
            ' connect resends the addresses. Any box that is not valid hex below &H80 fails the
            ' whole check, as does a board error.
            If Me.gpbProtocolSelect.Enabled Then
                Dim errflg1 As Boolean
                Dim I2cSlaveAddress As Byte
                For index As Byte = 0 To 5
                    errflg1 = True
                    If (Byte.TryParse(tbxSlaveAddr(index).Text, System.Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, I2cSlaveAddress)) AndAlso (I2cSlaveAddress < &H80) Then
                        Me.Commander.SetTargetMultiSlaveAddress(index, I2cSlaveAddress)
                        errflg1 = False
                    End If

                    If errflg1 = False Then
                        Dim addrResult() As Byte
                        Dim writeBuff(1) As Byte
                        writeBuff(0) = index
                        writeBuff(1) = Me.Commander.GetTargetMultiSlaveAddress(index)
                        addrResult = Me.Commander.TestCommander(&H1B, writeBuff)
                        If (addrResult(0) <> 0) Then
                            MessageBox.Show("Could not Set I2C Address")
                            Return False
                        Else
                            errflg1 = False
                        End If
                    Else
                        Return False
                    End If
                Next
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Relies on each combo box's Tag holding its slot 0 to 3 in cbxPortName; rebuilding at
    ''' drop-down time makes newly attached ports appear.
    ''' </summary>
    Private Sub cbxPortName_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxPortName3.DropDown, cbxPortName0.DropDown, cbxPortName1.DropDown, cbxPortName2.DropDown
        '元々設定されていた Text のインデックスを取得し、後でそれを復元します
        Dim i As Integer
        Dim index As Byte
        index = sender.Tag
        Dim curItemText As String = cbxPortName(index).Text


        'ドロップダウンリストのアイテムをすべて削除する
        cbxPortName(index).Items.Clear()
        'シリアルボートを検索し、リストに加える
        For Each port As String In IO.Ports.SerialPort.GetPortNames
            cbxPortName(index).Items.Add(port)
        Next
        If (index > 0) Then
            Dim portSpace As String
            portSpace = ""
            cbxPortName(index).Items.Add(portSpace)
        End If
        'Text プロパティに、設定されていた値を復元する
        i = cbxPortName(index).FindStringExact(curItemText)
        If (0 <= i) Then
            cbxPortName(index).SelectedIndex = i
        Else
            ' Example: box 0 had COM5, which is gone, and COM3 and COM4 are present, so it selects
            ' COM3; boxes 1 to 3 fall back to blank instead.
            If (index > 0) Then
                cbxPortName(index).Text = ""
            ElseIf cbxPortName(index).Items.Count > 0 Then
                cbxPortName(index).SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles VDD12 and VDDDRV through their hidden checkboxes, so the handlers send the commands
    ''' and update the lamps; switching VDDDRV on also disables cb_reg33.
    ''' </summary>
    Private Sub btnPower_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPower.Click
        If powerSwitch Then
            Me.cb_reg12.Checked = False
            Me.cb_reg45.Checked = False
            powerSwitch = False
        Else
            Me.cb_reg12.Checked = True
            Me.cb_reg45.Checked = True
            powerSwitch = True
        End If
    End Sub

End Class
