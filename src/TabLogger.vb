''' <summary>
''' Runs a logging tab for a measuring device reached through MainForm.Commander. It builds the
''' device's sequencer program from setting groups read from AdcSequence.txt, or from a stored
''' sequence list, then starts conversion, reads signed results into parallel arrays and shows them
''' on NPlot line plots and text boxes. Single and interval runs are a phase state machine stepped
''' by timerLogger_Tick: 0 setup, 1 sequence and buffers, 2 start, 3 wait for data ready, 4 read and
''' store, 10 shut down. Continuous runs pass through phases 5 and 6 into ContinuousActivate, which
''' blocks in its own FIFO loop and then hands back to phase 10. The start buttons set
''' operatingActivateFlag and the phase, and clearing that flag is what stops a run. loggerCount
''' indexes every logger array together, and the save button writes those arrays out as
''' comma-separated rows.
''' </summary>
Public Class TabLogger


    ''' <summary>
    ''' Read only by Timer1_Tick. While it is True, its starting value, that timer switches itself
    ''' off after one tick.
    ''' </summary>
    Private stopFlag As Boolean = True
    ''' <summary>
    ''' TabLogger_Load fills these from AdcSequence.txt. loggerSettingItem holds each group's first
    ''' line, and loggerSettingParameter(group) holds the lines after it, so group indices follow
    ''' the order of the blank-line separated blocks in the file.
    ''' </summary>
    Private loggerSettingItem(), loggerSettingParameter()() As String
    ''' <summary>
    ''' Divisor for the data-rate labels in the power-mode handler: 1 for the first power mode, 2
    ''' for any other.
    ''' </summary>
    Private dataOutRatePMScale As Integer = 1
    Private dataOutRateFIRScale As Integer = 1
    ''' <summary>
    ''' Set True by the interval button and False by the single and continuous buttons. It decides
    ''' whether phase 4 loops back to phase 3 and whether the sequencer programs get their
    ''' interval-count bytes.
    ''' </summary>
    Private intervalActivateFlag As Boolean = True
    Private continuousActivateFlag As Boolean = True
    ''' <summary>
    ''' True while a run is active. Every start button sets it, and the interval and continuous
    ''' buttons clear it when pressed again. timerLogger_Tick jumps to phase 10 whenever it finds it
    ''' False.
    ''' </summary>
    Private operatingActivateFlag As Boolean = False
    ''' <summary>
    ''' Minimum gap in milliseconds between stored samples in phase 4, compared with timeGetTime
    ''' differences. It comes from tbxLogIntervalTime and is forced to 0 for single runs.
    ''' </summary>
    Private intervalTime As Long = 0
    ''' <summary>
    ''' timeGetTime value of the conversion start (phase 2) and then of each stored sample (phase
    ''' 4); the reference point for the intervalTime gate.
    ''' </summary>
    Private lastMeasureTime As Long = 0
    '----------------------------------------------------------------------
    'initial setting( define number of setting parameter )
    '----------------------------------------------------------------------
    Private Const LOGGER_SETTING_DSM_INPUT_CH As Integer = 0
    ''' <summary>
    ''' Indices into loggerSettingParameter, one per block of AdcSequence.txt in file order. The DSM
    ''' input channel block (0) comes first and the sequence template (6) is the seventh.
    ''' </summary>
    Private Const LOGGER_SETTING_AD_VREF As Integer = 1
    Private Const LOGGER_SETTING_IS_ENABLE As Integer = 2
    Private Const LOGGER_SETTING_POWER_MODE As Integer = 3
    Private Const LOGGER_SETTING_FIR_SETTING As Integer = 4
    Private Const LOGGER_SETTING_DATA_RATE As Integer = 5
    Private Const LOGGER_SETTING_SEQUENCE As Integer = 6
    ''' <summary>
    ''' timeGetTime at the start of a single or interval run; loggerPastTime holds the seconds
    ''' elapsed since then.
    ''' </summary>
    Private loggerStartTime As Long
    Private loggerPastTime As Double
    ''' <summary>
    ''' Parallel per-sample arrays, all indexed by loggerCount. Phase 1 resets them to one element,
    ''' phase 4 grows them with ReDim Preserve, and ContinuousActivate presizes them and later trims
    ''' them.
    ''' </summary>
    Private loggerTime() As Double
    Private loggerADRawData() As Integer
    Private loggerCompTempData() As Integer
    Private loggerCompSensorData() As Integer
    Private loggerCompTempDegree() As Double
    Private loggerCompSensorPhyVal() As Double
    Private loggerInterval() As Double
    Private loggercnt() As Double
    Private loggerSysemTime() As Double
    ''' <summary>
    ''' Index of the sample being written. After each phase 4 of an interval run it is one past the
    ''' last stored sample, which is why readers use loggerCount - 1 or cap by array length.
    ''' </summary>
    Private loggerCount As Integer
    'plot Graphic for ADRawValue
    Private averageNum As Integer
    ''' <summary>
    ''' Integer average of the last averageNum AD values. Assigning the Double quotient rounds it to
    ''' the nearest integer, with ties going to even.
    ''' </summary>
    Private averageValue As Integer
    ''' <summary>
    ''' Two-point horizontal reference line, added to all three plot surfaces on load. Only
    ''' Timer1_Tick gives it data, from xtime and xdata.
    ''' </summary>
    Private xAxis As New NPlot.LinePlot
    Private nppADRawData As New NPlot.LinePlot
    Private nppCompTemp As New NPlot.LinePlot
    Private nppCompSensor As New NPlot.LinePlot
    'drawADRawValue
    Private LoggerTimeDrawRange As Double = 10 '[sec]
    ''' <summary>
    ''' Fallback axis limits, used when the matching range text box does not convert to a number.
    ''' </summary>
    Private LOGGER_INIT_ADC_MIN As Long = -50
    Private LOGGER_INIT_ADC_MAX As Long = 50
    Private LOGGER_INIT_TEMP_MIN As Double = 0
    Private LOGGER_INIT_TEMP_MAX As Double = 60
    Private LOGGER_INIT_SENSOR_MIN As Double = 9.5
    Private LOGGER_INIT_SENSOR_MAX As Double = 12

    ''' <summary>
    ''' State of the test plot driven by Timer1_Tick. count is the X position and counti the number
    ''' of stored points. savetime and savedata are the plotted arrays, and xtime and xdata are the
    ''' ends of the reference line.
    ''' </summary>
    Dim time As Integer()
    Dim data As Integer()
    Dim xtime(1) As Integer
    Dim xdata(1) As Integer
    Dim count As Integer = 0
    Dim counti As Integer = 0
    Dim drawtiming As Integer = 0
    Dim centerYAxis1 As Integer
    Dim xdata10 As String
    Dim xdata16 As String
    Dim xdataint As Integer
    Dim savetime As Integer()
    Dim savedata As Integer()

    ''' <summary>
    ''' Current step of the timerLogger_Tick state machine: 0 to 4 for single and interval runs, 5
    ''' and 6 for continuous runs, 10 to shut down.
    ''' </summary>
    Private loggerOperatingPhase As Byte = 0
    Private waitTimeTEST As Long = 0
    ''' <summary>
    ''' Signed powers of two applied in phase 4 to turn raw results into displayed values. A
    ''' negative value n divides by 2^|n|, and a positive one multiplies by 2^n.
    ''' </summary>
    Private compTempBitShift As Integer = 0
    Private compSensorBitShift As Integer = 0
    Private measureTime As Integer
    ''' <summary>
    ''' Re-entry guard for timerLogger_Tick. Application.DoEvents inside a tick can let another Tick
    ''' event run before the first one returns.
    ''' </summary>
    Private execTimerLogger_Tick As Boolean = False
    Private requestDrawGraph As Boolean = False

    ''' <summary>
    ''' Reads the setting groups from Settings\AdcSequence.txt and fills the six setting combo boxes
    ''' from groups 0 to 5. It then attaches the line plots to the three plot surfaces, sets their
    ''' axes and draws the rotated axis captions.
    ''' </summary>
    Private Sub TabLogger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim fsLog As System.IO.FileStream
        If Utility.strCurrentDir = "" Then
            Utility.strCurrentDir = System.IO.Directory.GetCurrentDirectory()
        End If

        Dim tmpstr As String = ""
        Dim i As Integer
        Dim pi As Integer, pj As Integer
        Dim tmpArray As String()
        Dim byteMonoAD As Byte()
        Dim Focus As Integer
        Dim list As ArrayList = New ArrayList()
        Dim listidx As Integer = 0

        i = 0 'increment counter
        ' The file is opened by a relative name, so the process current directory is switched to
        ' the Settings folder first. It stays switched after this method returns.
        System.IO.Directory.SetCurrentDirectory(Utility.strCurrentDir & "\" & "Settings")
        ReDim loggerSettingItem(0)
        loggerSettingItem(0) = ""
        ReDim loggerSettingParameter(0)
        pi = 0 'sort item number
        pj = 0
        Focus = 0
        list.Clear()
        listidx = 0
        Try
            ' The first line, and each line right after a blank line, starts a group whose name
            ' goes to loggerSettingItem. Every other line is appended to that group's parameters,
            ' and each blank line moves to the next group index. Focus holds the list position
            ' where the next group name is expected. Example: lines A, a1, a2, blank, B, b1 give
            ' group 0 = {a1, a2} and group 1 = {b1}. A group name with no lines after it leaves
            ' the group as one empty string.
            Using fs As New System.IO.StreamReader("AdcSequence.txt", System.Text.Encoding.GetEncoding("Shift_JIS")) '###

                tmpstr = fs.ReadLine
                ' An empty first line is rejected, and the method returns before any combo box or
                ' plot is set up.
                If tmpstr = "" Then
                    MessageBox.Show("The format of 'AdcSequence.txt' is wrong.")
                    Exit Sub
                End If
                ' Two blank lines in a row advance the group index twice, which leaves an unset
                ' slot in both arrays.
                While Not tmpstr Is Nothing '### not to write with Do

                    If tmpstr = "" Then
                        pi += 1
                        Focus = list.Count + 1
                    ElseIf Focus = list.Count Then
                        ReDim Preserve loggerSettingItem(pi)
                        loggerSettingItem(pi) = tmpstr  ' item
                        ReDim Preserve loggerSettingParameter(pi)
                        loggerSettingParameter(pi) = {""}
                        pj = 0
                    Else
                        ReDim Preserve loggerSettingParameter(pi)(pj)
                        loggerSettingParameter(pi)(pj) = tmpstr  ' parameter
                        pj += 1
                    End If
                    list.Add(tmpstr)
                    tmpstr = fs.ReadLine
                    listidx += 1
                End While

            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        '============================================================================================
        'initial setting
        '============================================================================================
        For pi = 0 To loggerSettingParameter(0).Length - 1
            ' Each combo box shows only the text before the first comma of its group's lines. The
            ' combo index therefore equals the line index that loadADCSetting later reads for the
            ' byte value.
            cbxLogDSMInputCh.Items.Add(loggerSettingParameter(0)(pi).Split(","c)(0))
        Next

        For pi = 0 To loggerSettingParameter(1).Length - 1
            cbxLogADVrefSetting.Items.Add(loggerSettingParameter(1)(pi).Split(","c)(0))
        Next

        For pi = 0 To loggerSettingParameter(2).Length - 1
            cbxLogCurrent.Items.Add(loggerSettingParameter(2)(pi).Split(","c)(0))
        Next

        For pi = 0 To loggerSettingParameter(3).Length - 1
            cbxAfeModeSetPowerMode.Items.Add(loggerSettingParameter(3)(pi).Split(","c)(0))
        Next

        For pi = 0 To loggerSettingParameter(4).Length - 1
            cbxAfeModeSetFIR.Items.Add(loggerSettingParameter(4)(pi).Split(","c)(0))
        Next
        For pi = 0 To loggerSettingParameter(5).Length - 1
            cbxAfeModeSetDataOutRate.Items.Add(loggerSettingParameter(5)(pi).Split(","c)(0))

        Next
        '-----Logger Tab-----
        cbxLogDSMInputCh.SelectedIndex = 0
        cbxLogCurrent.SelectedIndex = 0
        cbxLogADVrefSetting.SelectedIndex = 0
        ' Selecting index 0 on the power-mode and FIR boxes fires their handlers, which rebuild
        ' the data-rate labels while that box is still unselected. The data-rate box is selected
        ' last, so it ends on its first entry.
        cbxAfeModeSetPowerMode.SelectedIndex = 0
        cbxAfeModeSetFIR.SelectedIndex = 0
        cbxAfeModeSetDataOutRate.SelectedIndex = 0

        ' nppADRawData and the red xAxis line go on the AD surface. The same xAxis object is also
        ' added to the temperature and sensor surfaces below.
        ps2dAdcRawData.Add(nppADRawData)
        nppADRawData.Pen.Color = Color.Blue

        ps2dAdcRawData.Add(xAxis)
        xAxis.Pen.Color = Color.Red

        ' Initial X extent of the reference line that Timer1_Tick draws.
        xtime(0) = 0
        xtime(1) = 100

        ps2dCompensationTemp.Add(nppCompTemp)
        nppCompTemp.Pen.Color = Color.Blue

        ps2dCompensationTemp.Add(xAxis)

        ps2dCompensationSensor.Add(nppCompSensor)
        nppCompSensor.Pen.Color = Color.Blue

        ps2dCompensationSensor.Add(xAxis)

        initializeGraphic()

        '-----Graph title-----
        createLabel(PictureBox1, "AD Raw Value", 10, 90)

        ' The last argument is the Y start of the upward-rotated text. It grows with caption
        ' length to keep the whole caption inside its picture box.
        createLabel(PictureBox2, "Temperature", 10, 100)

        createLabel(PictureBox3, "Sensor Value", 10, 100)

        createLabel(PictureBox4, "[LSB]", 10, 70)

        createLabel(PictureBox5, "[degree C]", 10, 90)

        createLabel(PictureBox6, "[physical Value]", 10, 105)

    End Sub

    ''' <summary>
    ''' When the tab becomes enabled, copies the first two entries of the shared bit-shift list into
    ''' the temperature and sensor shift boxes. ReDim Preserve to two elements makes index 1 exist
    ''' even when the list is shorter or Nothing. An empty or Nothing first entry leaves both boxes
    ''' unchanged.
    ''' </summary>
    Private Sub Enable(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged

        If Me.Enabled Then
            Dim tmparray() As String = {""}
            tmparray = MM3609.GlobalBitshiftList
            ReDim Preserve tmparray(1)
            If tmparray(0) <> Nothing Then
                tbxLogShiftValueTemp.Text = tmparray(0)
                tbxLogShiftValueSensor.Text = tmparray(1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' AD raw mode re-enables the continuous button and the setting group and greys the
    ''' compensation captions. Phase 1 then builds the sequencer program from the combo selections.
    ''' </summary>
    Private Sub rdbADRawValue_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbADRawValue.CheckedChanged
        If rdbADRawValue.Checked Then
            rdbCompensationValue.Checked = False
            btnContinuousActivate.Enabled = True
            gpbLoggerSetting.Enabled = True
            LoggerCompensationTempTextLabel.ForeColor = Color.Gray
            LoggerCompensationSensorTextLabel.ForeColor = Color.Gray
        End If
    End Sub

    ''' <summary>
    ''' Compensation mode programs the sequencer from the stored sequence list, not from the setting
    ''' combos. The setting group and the continuous button, whose run always builds from the
    ''' combos, are therefore disabled.
    ''' </summary>
    Private Sub rdbCompensationValue_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbCompensationValue.CheckedChanged
        If rdbCompensationValue.Checked Then
            rdbADRawValue.Checked = False
            btnContinuousActivate.Enabled = False
            gpbLoggerSetting.Enabled = False
            LoggerCompensationTempTextLabel.ForeColor = Color.Black
            LoggerCompensationSensorTextLabel.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the data-rate labels from the file's rate entries, each divided by the power-mode
    ''' scale, and keeps the selected index. Each label is parsed after dropping its last two
    ''' characters, so entries must end in a two-character unit. Example: "1000Hz" with a non-zero
    ''' power-mode index gives 1000 / 2, shown as "500Hz". The source is always the file, not the
    ''' current labels, so repeated changes do not compound.
    ''' </summary>
    Private Sub cbxAfeModeSetPowerMode_SelectedIndexChanged(ByVal sender As System.Object, _
                                                            ByVal e As System.EventArgs) _
    Handles cbxAfeModeSetPowerMode.SelectedIndexChanged

        Dim mindex As Integer = cbxAfeModeSetPowerMode.SelectedIndex
        If mindex = 0 Then
            dataOutRatePMScale = 1
        Else
            dataOutRatePMScale = 2
        End If

        Dim strScale As Integer = dataOutRatePMScale
        Dim keydex As Integer = cbxAfeModeSetDataOutRate.SelectedIndex

        cbxAfeModeSetDataOutRate.Items.Clear()
        Dim cbxString(2) As String
        For i As Integer = 0 To loggerSettingParameter(LOGGER_SETTING_DATA_RATE).Length - 1
            cbxString(0) = loggerSettingParameter(LOGGER_SETTING_DATA_RATE)(i).Split(","c)(0)
            cbxString(1) = Mid(cbxString(0), 1, cbxString(0).Length - 2)
            Dim tmpval As Double = Convert.ToDouble(cbxString(1))
            tmpval = tmpval / strScale
            cbxString(2) = tmpval.ToString("0") & "Hz"
            cbxAfeModeSetDataOutRate.Items.Add(cbxString(2))
        Next
        ' Restoring the old index works because the item count is unchanged; -1 stays unselected.
        cbxAfeModeSetDataOutRate.SelectedIndex = keydex

    End Sub

    ''' <summary>
    ''' Sets the FIR scale from the index, then rebuilds the data-rate labels like the power-mode
    ''' handler but multiplies each file rate by the current power-mode scale. Example: "1000Hz"
    ''' with scale 2 gives "2000Hz".
    ''' </summary>
    Private Sub cbxAfeModeSetFIR_SelectedIndexChanged(ByVal sender As System.Object, _
                                                        ByVal e As System.EventArgs) Handles cbxAfeModeSetFIR.SelectedIndexChanged

        Dim mindex As Integer = cbxAfeModeSetFIR.SelectedIndex

        If mindex = 0 Then
            dataOutRateFIRScale = 1         'x1
        ElseIf mindex = 1 Then              'x2
            dataOutRateFIRScale = 2
        ElseIf mindex = 2 Then
            dataOutRateFIRScale = 4         'x4
        Else
            dataOutRateFIRScale = 8         'x8
        End If
        Dim strScale As Integer = dataOutRatePMScale
        Dim keydex As Integer = cbxAfeModeSetDataOutRate.SelectedIndex

        cbxAfeModeSetDataOutRate.Items.Clear()

        Dim cbxString(2) As String
        For i As Integer = 0 To loggerSettingParameter(LOGGER_SETTING_DATA_RATE).Length - 1
            cbxString(0) = loggerSettingParameter(LOGGER_SETTING_DATA_RATE)(i).Split(","c)(0)
            cbxString(1) = Mid(cbxString(0), 1, cbxString(0).Length - 2)
            Dim tmpval As Double = Convert.ToDouble(cbxString(1))
            tmpval = tmpval * strScale
            cbxString(2) = tmpval.ToString("0") & "Hz"
            cbxAfeModeSetDataOutRate.Items.Add(cbxString(2))
        Next
        cbxAfeModeSetDataOutRate.SelectedIndex = keydex

    End Sub

    ''' <summary>
    ''' The current-source combo is usable only while the IS check box is ticked. loadADCSetting and
    ''' MemorySetteing read both controls.
    ''' </summary>
    Private Sub chkLogEnableIS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLogEnableIS.CheckedChanged
        If chkLogEnableIS.Checked Then
            cbxLogCurrent.Enabled = True
        Else
            cbxLogCurrent.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Each tick runs one step of the logging state machine, and each phase sets the next one. Any
    ''' CommandError from the commander sends it to phase 10, which resets the device, stops this
    ''' timer and restores the buttons. Phase 4 returns to 3 for interval runs and goes to 10 after
    ''' one sample otherwise. Phases 5 and 6 hand continuous runs to ContinuousActivate.
    ''' </summary>
    Private Sub timerLogger_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerLogger.Tick
        ' A tick that arrives while an earlier one is still inside DoEvents returns at once, so
        ' phases never run nested.
        If execTimerLogger_Tick Then
            Exit Sub
        End If
        execTimerLogger_Tick = True

        ' A cleared run flag, caused by pressing the interval or continuous button a second time,
        ' overrides whatever phase was pending.
        If operatingActivateFlag = False Then
            loggerOperatingPhase = 10
        End If
        Dim status As Byte
        Select Case loggerOperatingPhase
            Case 0
                '-----Initialize modules-----
                '-----Before measuring perform the following initialization.-----
                '-----(set oneTimeErrorNotice OFF to check error status in only this module)----- 
                MainForm.Commander.ClearCommandError()
                MainForm.Commander.oneTimeErrorNoticeEnable(True)
                '-----Clear error status after exit of error.-----
                status = MainForm.Commander.Status
                ' ContinuousActivate reports any status other than &HE5 as not having reached
                ' Idle. Here any other value gets an Idle command and WaitTime(10) before the
                ' register write.
                If status <> &HE5 Then
                    MainForm.Commander.Idle()
                    MainForm.Utilities.WaitTime(10)
                End If
                MainForm.Commander.WriteRegister(&H21, &H20) '### set to idle_mode because MM3609 continue measurement with FIFO recreate.
                MainForm.Commander.Active(&H0)
                ' A single error check covers both commands: an error from either one sends the
                ' run to phase 10 on the next tick. The indicator below is still lit for this
                ' tick.
                If MainForm.Commander.CommandError <> 0 Then
                    loggerOperatingPhase = 10
                Else
                    loggerOperatingPhase = 1
                End If

                status = MainForm.Commander.Status
                pcbActivateIndicator.Image = My.Resources.Light_on
                gpbLoggerLoggingTarget.Enabled = False

            Case 1
                ' The sequencer program comes from the combo settings in AD raw mode and from the
                ' stored sequence list in compensation mode. Both builders read
                ' intervalActivateFlag to decide on the interval bytes.
                If rdbADRawValue.Checked Then
                    loadADCSetting()
                ElseIf rdbCompensationValue.Checked Then
                    loadTabSequenceSetting()
                End If
                If MainForm.Commander.CommandError <> 0 Then
                    loggerOperatingPhase = 10
                Else
                    loggerOperatingPhase = 2
                End If

                ' Publishes the current combo selections to Common before sampling starts. The
                ' buffers are then cut back to one element so a new run never mixes with old
                ' samples.
                MemorySetteing()
                loggerStartTime = timeGetTime()
                loggerCount = 0

                ReDim loggerTime(0 To loggerCount)
                ReDim loggerADRawData(0 To loggerCount)
                ReDim loggerCompTempData(0 To loggerCount)
                ReDim loggerCompSensorData(0 To loggerCount)
                ReDim loggerCompTempDegree(0 To loggerCount)
                ReDim loggerCompSensorPhyVal(0 To loggerCount)
                ReDim loggerInterval(0 To loggerCount)
                ReDim loggercnt(0 To loggerCount)

                ' An empty or lone-minus shift entry becomes -10 before the implicit
                ' string-to-Integer conversion below. With -10, a raw value of 40960 later shows
                ' as 40960 / 1024 = 40.
                If tbxLogShiftValueTemp.Text = "-" Then
                    tbxLogShiftValueTemp.Text = "-10"
                ElseIf tbxLogShiftValueTemp.Text = "" Then
                    tbxLogShiftValueTemp.Text = "-10"
                End If
                compTempBitShift = tbxLogShiftValueTemp.Text

                If tbxLogShiftValueSensor.Text = "-" Then
                    tbxLogShiftValueSensor.Text = "-10"
                ElseIf tbxLogShiftValueSensor.Text = "" Then
                    tbxLogShiftValueSensor.Text = "-10"
                End If
                compSensorBitShift = tbxLogShiftValueSensor.Text

                ReDim loggerTime(0 To loggerCount)
                ReDim loggerADRawData(0 To loggerCount)
                ReDim loggerCompTempData(0 To loggerCount)
                ReDim loggerCompSensorData(0 To loggerCount)
                ReDim loggerCompTempDegree(0 To loggerCount)
                ReDim loggerCompSensorPhyVal(0 To loggerCount)
                ReDim loggerInterval(0 To loggerCount)
                ReDim loggercnt(0 To loggerCount)

                '-----Initialize modules-----
                '-----Before measuring perform the following initialization.-----

                drawADRawValue(0, 0)
                ' Drawing with the one-element buffers clears the old traces, sets each X window
                ' to 0 to the range and resets the value boxes to 0. initializeGraphic then resets
                ' every axis.
                drawCompensationTemperature(0, 0)
                drawCompensationSensor(0, 0)

                initializeGraphic()
            Case 2
                MainForm.Commander.WriteRegister(&H21, &H81)    '### start continuous conversion
                ' lastMeasureTime starts at the conversion start. With intervalTime above 0, even
                ' the first sample is held back until that gap has passed.
                lastMeasureTime = timeGetTime()
                If MainForm.Commander.CommandError <> 0 Then
                    loggerOperatingPhase = 10
                Else
                    loggerOperatingPhase = 3
                End If
            Case 3
                Dim debuginfo() As Byte
                ' In the CheckDRDYB result, a non-zero byte 0 is treated as an error (message,
                ' then phase 10), and byte 2 equal to 1 means a result is ready. Anything else
                ' leaves the phase at 3, so the next tick polls again.
                debuginfo = MainForm.Commander.CheckDRDYB()
                If MainForm.Commander.CommandError <> 0 Then
                    loggerOperatingPhase = 10
                Else
                    If debuginfo(0) <> 0 Then '### loadseq,fifo error etc
                        loggerOperatingPhase = 10
                        MessageBox.Show("AFE Access Error")
                    ElseIf debuginfo(2) = 1 Then
                        loggerOperatingPhase = 4
                    End If
                End If
            Case 4
                Dim cTempY, cSensor As Double
                Dim tmptime As Long
                ' loggerPastTime is refreshed even when the gate below returns early. Example:
                ' intervalTime 500 and a tick 300 ms after lastMeasureTime returns without
                ' reading, the phase stays 4, and the next tick checks again.
                tmptime = timeGetTime()
                loggerPastTime = (tmptime - loggerStartTime) / 1000
                If (tmptime - lastMeasureTime) < intervalTime Then
                    execTimerLogger_Tick = False
                    Exit Sub
                End If
                lastMeasureTime = tmptime
                Dim ADdata As Integer
                ' ReadResultAll is unpacked as big-endian fields: three-byte values at offsets 2,
                ' 5, 8 and 11, and a four-byte value at offset 14.
                Dim rData() As Byte = MainForm.Commander.ReadResultAll ' #### ypos,ysen,cpos,csen,cold,fifo
                Dim conv_ypos As Integer = rData(2) * 256 * 256 + rData(3) * 256 + rData(4)
                ' Sign extension of a 24-bit two's complement value: 8388608 is 2^23, and OR with
                ' &HFF000000 fills the top byte. Example: bytes FF FF FE give 16777214, which
                ' becomes -2.
                If conv_ypos >= 8388608 Then
                    conv_ypos = conv_ypos Or &HFF000000
                End If
                Dim conv_ysen As Integer = rData(5) * 256 * 256 + rData(6) * 256 + rData(7)
                If conv_ysen >= 8388608 Then
                    conv_ysen = conv_ysen Or &HFF000000
                End If
                Dim conv_cpos As Integer = rData(8) * 256 * 256 + rData(9) * 256 + rData(10)
                If conv_cpos >= 8388608 Then
                    conv_cpos = conv_cpos Or &HFF000000
                End If
                Dim conv_csen As Integer = rData(11) * 256 * 256 + rData(12) * 256 + rData(13)
                If conv_csen >= 8388608 Then
                    conv_csen = conv_csen Or &HFF000000
                End If
                Dim conv_cold As Integer = rData(14) * 256 * 256 * 256 + rData(15) * 256 * 256 + rData(16) * 256 + rData(17)
                ' The four-byte field is treated as a 28-bit signed value. Bit 27 (&H8000000) set
                ' means negative, and OR with &HF0000000 fills the top four bits.
                If conv_cold >= &H8000000 Then
                    conv_cold = conv_cold Or &HF0000000
                End If
                ' Each array grows by one slot to hold index loggerCount, and Preserve keeps the
                ' earlier samples.
                ReDim Preserve loggerTime(0 To loggerCount)
                ReDim Preserve loggerADRawData(0 To loggerCount)
                ReDim Preserve loggerCompTempData(0 To loggerCount)
                ReDim Preserve loggerCompSensorData(0 To loggerCount)
                ReDim Preserve loggerCompTempDegree(0 To loggerCount)
                ReDim Preserve loggerCompSensorPhyVal(0 To loggerCount)
                ReDim Preserve loggerInterval(0 To loggerCount)
                ReDim Preserve loggercnt(0 To loggerCount)

                ' The AD raw array gets the four-byte field, the temperature array the second
                ' three-byte field and the sensor array the first.
                loggerTime(loggerCount) = loggerPastTime
                loggerADRawData(loggerCount) = conv_cold
                loggerCompTempData(loggerCount) = conv_ysen
                loggerCompSensorData(loggerCount) = conv_ypos
                ' The interval is the gap to the previous sample in milliseconds (seconds times
                ' 1000). The first sample has no predecessor and stores loggerPastTime as it is.
                If loggerCount <> 0 Then
                    loggerInterval(loggerCount) = (loggerTime(loggerCount) - loggerTime(loggerCount - 1)) * 1000
                Else
                    loggerInterval(loggerCount) = loggerPastTime
                End If
                ' Computing Temperature Physical Value
                If compTempBitShift < 0 Then
                    ' Example with shift -10: conv_ysen 40960 gives 40. The result is rounded to
                    ' three decimals, and when MainForm.SDBU_Flag is False it is divided by a
                    ' further 1000, giving 0.04.
                    cTempY = conv_ysen / 2 ^ (Math.Abs(compTempBitShift))
                Else
                    cTempY = conv_ysen * 2 ^ (compTempBitShift)
                End If
                If MainForm.SDBU_Flag Then
                    cTempY = Math.Round(cTempY * 1000) / 1000 '###test
                Else
                    cTempY = Math.Round(cTempY * 1000) / 1000 / 1000 '### test
                End If
                'Computing Temperature Physical Value End
                loggerCompTempDegree(loggerCount) = cTempY

                ' Sensor values follow the same shift rule without rounding. Example: conv_ypos
                ' 5000 with shift 2 gives 20000.
                If compSensorBitShift < 0 Then
                    cSensor = conv_ypos / 2 ^ (Math.Abs(compSensorBitShift))
                Else
                    cSensor = conv_ypos * 2 ^ (compSensorBitShift)
                End If
                loggerCompSensorPhyVal(loggerCount) = cSensor

                'Computing average data
                Try
                    ' Text that does not convert to an Integer throws, and the box is reset to 16.
                    ' averageNum then keeps its previous value for this sample (0 at first), so
                    ' the reset text only takes effect from the next sample.
                    averageNum = tbxAverageNum.Text
                Catch ex As Exception
                    tbxAverageNum.Text = "16"
                End Try

                If averageNum <= 0 Then
                    tbxAverageNum.Text = "16"
                    tbxAverageValue.Text = ""
                ElseIf loggerCount >= averageNum Then
                    ' The average covers the averageNum samples before the current one. With
                    ' loggerCount 20 and averageNum 16 it sums indices 4 to 19 and leaves out
                    ' index 20. With fewer stored samples than averageNum, the box is left empty.
                    averageValue = 0
                    For i As Integer = 1 To averageNum
                        averageValue += loggerADRawData(loggerCount - i)
                    Next

                    ' The Double quotient is rounded on assignment, so a sum of 1000 over 16
                    ' (62.5) gives 62. The rounded value also goes to Common.ADdata.
                    averageValue = averageValue / averageNum
                    tbxAverageValue.Text = averageValue
                    ADdata = averageValue '###
                    Common.ADdata = ADdata '###
                Else
                    tbxAverageValue.Text = ""

                End If

                ' Compensation mode updates all three plots; AD raw mode updates only the AD plot.
                If rdbADRawValue.Checked Then
                    drawADRawValue(conv_cold, loggerPastTime)
                ElseIf rdbCompensationValue.Checked Then
                    drawADRawValue(conv_cold, loggerPastTime)
                    drawCompensationTemperature(cTempY, loggerPastTime)
                    drawCompensationSensor(cSensor, loggerPastTime)
                End If

                If MainForm.Commander.CommandError <> 0 Then
                    loggerOperatingPhase = 10
                Else
                    ' loggerCount advances only in interval runs, so a single run leaves it at 0
                    ' with its one sample at index 0.
                    If intervalActivateFlag Then
                        loggerOperatingPhase = 3
                        loggerCount += 1
                        waitTimeTEST = timeGetTime()
                    Else
                        loggerOperatingPhase = 10
                    End If
                End If
                ' Refresh invalidates and immediately repaints the tab and its child controls, so
                ' the plots show the arrays just bound to them.
                Refresh()

                '-----Initialize modules-----
                '-----Before measuring perform the following initialization.-----
                '-----(set oneTimeErrorNotice OFF to check error status in only this module)-----
            Case 5
                '-----Clear error status after exit of error.-----
                MainForm.Commander.ClearCommandError()
                ' Phase 5 only resets error reporting. The blocking continuous loop starts on the
                ' next tick, in phase 6.
                MainForm.Commander.oneTimeErrorNoticeEnable(True)
                loggerOperatingPhase = 6
            Case 6
                gpbLoggerLoggingTarget.Enabled = False
                ' ContinuousActivate returns only after the run stops, and it sets phase 10 and
                ' re-enables this timer itself. On a command error the continuous button is
                ' clicked in code. Because operatingActivateFlag is still True, that click clears
                ' it and re-enables the other buttons.
                ContinuousActivate()

                If MainForm.Commander.CommandError <> 0 Then
                    btnContinuousActivate.PerformClick()
                    loggerOperatingPhase = 10
                End If
            Case 10
                ' Shutdown: resets the device, stops this timer, turns the indicator off and
                ' restores the target group and all three start buttons. It then switches one-time
                ' error notices off again.
                MainForm.Commander.ResetALL()
                loggerOperatingPhase = 0
                timerLogger.Enabled = False
                pcbActivateIndicator.Image = My.Resources.Light_off
                gpbLoggerLoggingTarget.Enabled = True
                operatingActivateFlag = False
                btnSingleActivate.Enabled = True
                btnIntervalActivate.Enabled = True
                btnContinuousActivate.Enabled = True
                '-----Finally clear error to terminate cleanly.-----
                MainForm.Commander.ClearCommandError()
                MainForm.Commander.oneTimeErrorNoticeEnable(False)

        End Select
        ' DoEvents lets pending clicks, such as a stop press, run before the guard is cleared. A
        ' tick raised during it hits the guard above and returns.
        System.Windows.Forms.Application.DoEvents()
        execTimerLogger_Tick = False

    End Sub

    ''' <summary>
    ''' Reads length consecutive registers starting at address and packs them big-endian into one
    ''' Integer. Example: address &amp;H10 with length 3 returns (R10 &lt;&lt; 16) + (R11 &lt;&lt;
    ''' 8) + R12. With more than four registers, the earliest bytes are shifted out.
    ''' </summary>
    Private Function readRegBurst(ByVal address As Byte, ByVal length As Byte) As Integer
        Dim i As Byte
        Dim rValue As Integer = 0
        For i = 0 To length - 1 Step 1
            rValue = rValue << 8
            rValue += MainForm.Commander.ReadRegister(address + i)
        Next
        readRegBurst = rValue
    End Function
    ''' <summary>
    ''' Starts a one-sample run. All start buttons stay disabled until phase 10 restores them.
    ''' intervalActivateFlag False makes phase 4 go straight to 10, and intervalTime 0 removes the
    ''' sampling gate.
    ''' </summary>
    Private Sub btnSingleActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSingleActivate.Click
        btnSingleActivate.Enabled = False
        btnIntervalActivate.Enabled = False
        btnContinuousActivate.Enabled = False
        intervalActivateFlag = False
        operatingActivateFlag = True
        loggerOperatingPhase = 0
        timerLogger.Enabled = True
        tbxAverageValue.Text = ""
        intervalTime = 0
    End Sub

    ''' <summary>
    ''' Works as a toggle. When a run is active, clearing operatingActivateFlag makes the next tick
    ''' go to phase 10. Otherwise it reads the gap in milliseconds from a box whose keyboard input
    ''' is limited to digits, disables the other two buttons and starts at phase 0. This button
    ''' stays enabled, so the next press stops the run.
    ''' </summary>
    Private Sub btnIntervalActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIntervalActivate.Click

        intervalActivateFlag = True
        continuousActivateFlag = False
        If operatingActivateFlag = True Then
            btnSingleActivate.Enabled = True
            btnContinuousActivate.Enabled = True
            operatingActivateFlag = False
        Else
            intervalTime = tbxLogIntervalTime.Text
            btnSingleActivate.Enabled = False
            btnContinuousActivate.Enabled = False
            operatingActivateFlag = True
            loggerOperatingPhase = 0
            timerLogger.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Same toggle as the interval button, but a start enters phase 5 so the run goes through
    ''' ContinuousActivate. A stop press is seen by that method's loop after its next DoEvents.
    ''' </summary>
    Private Sub btnContinuousActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinuousActivate.Click
        intervalActivateFlag = False
        continuousActivateFlag = True
        If operatingActivateFlag = True Then
            btnSingleActivate.Enabled = True
            btnIntervalActivate.Enabled = True
            operatingActivateFlag = False
        Else
            btnSingleActivate.Enabled = False
            btnIntervalActivate.Enabled = False
            operatingActivateFlag = True
            loggerOperatingPhase = 5
            timerLogger.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Writes the sequencer program for AD raw single and interval runs. cntr walks the template
    ''' lines of group 6 while counter is the sequencer address, and the two advance together. Slot
    ''' 0 is the template's own byte. The next five take the selected entry of data rate, power
    ''' mode, DSM input, reference and FIR, or the template line when nothing is selected. Each byte
    ''' is the first two characters of the line's second comma field, read as hex.
    ''' </summary>
    Private Sub loadADCSetting()
        Dim counter As Integer = 0
        Dim seq As Byte, strScale As Integer, mindex As Integer, cntr As Integer = 0
        Dim tmpstr As String
        Dim i As Byte
        tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
        seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1 ' Register Adddress for read
        mindex = cbxAfeModeSetDataOutRate.SelectedIndex
        If mindex = -1 Then
            tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
            seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        Else
            tmpstr = loggerSettingParameter(LOGGER_SETTING_DATA_RATE)(mindex) ' 0x0F,DataOutRate
            seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        End If
        MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1 ' DataOutRate 
        mindex = cbxAfeModeSetPowerMode.SelectedIndex
        If mindex = -1 Then
            tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
            seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        Else
            tmpstr = loggerSettingParameter(LOGGER_SETTING_POWER_MODE)(mindex) ' 0x0F,PowerMode
            seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        End If
        MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1 ' PowerMode)
        mindex = cbxLogDSMInputCh.SelectedIndex
        If mindex = -1 Then
            tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
            seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        Else
            tmpstr = loggerSettingParameter(LOGGER_SETTING_DSM_INPUT_CH)(mindex)
            seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16) ' DSMPositiveInput, DSMNegativeInput
        End If
        MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1 ' DSM Input Ch
        mindex = cbxLogADVrefSetting.SelectedIndex
        If mindex = -1 Then
            tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
            seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        Else
            tmpstr = loggerSettingParameter(LOGGER_SETTING_AD_VREF)(mindex)
            seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16) ' ADVrefSettiung)
        End If
        MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1 ' ADVrefSettiung)
        mindex = cbxAfeModeSetFIR.SelectedIndex
        If mindex = -1 Then
            tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
            seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        Else
            tmpstr = loggerSettingParameter(LOGGER_SETTING_FIR_SETTING)(mindex) ' FIR Setting
            seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        End If
        MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1 ' FIR Setting
        ' With IS enabled, three template slots are written and the third is replaced by the
        ' selected current entry. With IS disabled, a single &H30 is written and cntr skips the
        ' other two template lines. Template and selections stay aligned while the program gets
        ' two bytes shorter.
        If chkLogEnableIS.Checked Then
            tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
            seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
            MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1 ' Enable IS,POW
            ' "Enable IS",0x04,IMColChCntn1
            tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
            seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
            MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1
            'IS Current
            mindex = cbxLogCurrent.SelectedIndex
            If mindex = -1 Then
                tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
                seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
            Else
                tmpstr = loggerSettingParameter(LOGGER_SETTING_IS_ENABLE)(mindex)
                seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
            End If
            MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1 ' Enable IS,POW
        Else
            seq = &H30 : MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1 ' Disable IS
            cntr += 1 : cntr += 1
        End If
        Dim Focus As Byte
        ' Focus is the address where the common tail starts: 9 with IS enabled, 7 without. The
        ' interval branch below writes a template byte followed by Focus as its operand.
        Focus = counter
        tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
        seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1 ' Disable IS
        tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
        seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1
        tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
        seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1
        tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
        seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1
        tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
        seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1

        ' Either branch advances cntr by two, so the final template line is always index 16 and
        ' the template needs at least 17 lines. Example with IS and interval: addresses 0-5 hold
        ' settings, 6-8 the IS block, 9-13 the tail, 14-15 the interval pair and 16 the final
        ' line, with 17-63 zeroed. Without interval, the final line lands at 14.
        If intervalActivateFlag Then
            ' Interval Count
            tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
            seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
            MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1 ' bank,DOR
            seq = Focus
            MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1 ' bank,DOR
        Else
            cntr += 1 : cntr += 1
        End If
        tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
        seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1 ' return
        ' Every address from counter up to 63 is set to 0, so no bytes from an earlier, longer
        ' program remain.
        For i = counter To 63
            MainForm.Commander.WriteSequencerRAM(i, 0)
        Next
    End Sub

    Private Sub loadADCSetting2()
        Dim counter As Integer = 0
        Dim seq As Byte, strScale As Integer, mindex As Integer, cntr As Integer = 0
        Dim tmpstr As String
        Dim i As Byte
        tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
        seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1 ' Register Adddress for read
        mindex = cbxAfeModeSetDataOutRate.SelectedIndex
        If mindex = -1 Then
            tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
            seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        Else
            tmpstr = loggerSettingParameter(LOGGER_SETTING_DATA_RATE)(mindex) ' 0x0F,DataOutRate
            seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        End If
        MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1 ' DataOutRate 
        mindex = cbxAfeModeSetPowerMode.SelectedIndex
        If mindex = -1 Then
            tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
            seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        Else
            tmpstr = loggerSettingParameter(LOGGER_SETTING_POWER_MODE)(mindex) ' 0x0F,PowerMode
            seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        End If
        MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1 ' PowerMode)
        mindex = cbxLogDSMInputCh.SelectedIndex
        If mindex = -1 Then
            tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
            seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        Else
            tmpstr = loggerSettingParameter(LOGGER_SETTING_DSM_INPUT_CH)(mindex)
            seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16) ' DSMPositiveInput, DSMNegativeInput
        End If
        MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1 ' DSM Input Ch
        mindex = cbxLogADVrefSetting.SelectedIndex
        If mindex = -1 Then
            tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
            seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        Else
            tmpstr = loggerSettingParameter(LOGGER_SETTING_AD_VREF)(mindex)
            seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16) ' ADVrefSettiung)
        End If
        MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1 ' ADVrefSettiung)
        mindex = cbxAfeModeSetFIR.SelectedIndex
        If mindex = -1 Then
            tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
            seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        Else
            tmpstr = loggerSettingParameter(LOGGER_SETTING_FIR_SETTING)(mindex) ' FIR Setting
            seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        End If
        MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1 ' FIR Setting
        If chkLogEnableIS.Checked Then
            tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
            seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
            MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1 ' Enable IS,POW
            ' "Enable IS",0x04,IMColChCntn1
            tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
            seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
            MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1
            'IS Current
            mindex = cbxLogCurrent.SelectedIndex
            If mindex = -1 Then
                tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
                seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
            Else
                tmpstr = loggerSettingParameter(LOGGER_SETTING_IS_ENABLE)(mindex)
                seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
            End If
            MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1 ' Enable IS,POW
        Else
            seq = &H30 : MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1 ' Disable IS
            cntr += 1 : cntr += 1
        End If
        tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
        seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1 ' Disable IS
        tmpstr = loggerSettingParameter(LOGGER_SETTING_SEQUENCE)(cntr)
        seq = Convert.ToByte(Mid(tmpstr.Split(","c)(1), 1, 2), 16)
        MainForm.Commander.WriteSequencerRAM(counter, seq) : counter += 1 : cntr += 1
        ' Focus is the address of the first fixed byte, and it is written after &H58 as that
        ' byte's operand.
        Dim Focus As Byte
        Focus = counter
        MainForm.Commander.WriteSequencerRAM(counter, &H4B) : counter += 1 : cntr += 1 ' SINC3 Filter
        MainForm.Commander.WriteSequencerRAM(counter, &H6) : counter += 1 : cntr += 1 ' increment count 1
        MainForm.Commander.WriteSequencerRAM(counter, &H70) : counter += 1 : cntr += 1 ' return  until 1->0
        MainForm.Commander.WriteSequencerRAM(counter, &H75) : counter += 1 : cntr += 1 ' WriteMa6
        MainForm.Commander.WriteSequencerRAM(counter, &HC0) : counter += 1 : cntr += 1 ' ConvertSync
        MainForm.Commander.WriteSequencerRAM(counter, &HC1) : counter += 1 : cntr += 1 ' WaitDrdyb
        MainForm.Commander.WriteSequencerRAM(counter, &H58) : counter += 1 : cntr += 1 ' Interval Count
        MainForm.Commander.WriteSequencerRAM(counter, Focus) : counter += 1 : cntr += 1 ' bank,DOR
        MainForm.Commander.WriteSequencerRAM(counter, 0) : counter += 1 : cntr += 1 ' return
        For i = counter To 63 : MainForm.Commander.WriteSequencerRAM(i, 0) : Next ' All NOP
    End Sub

    ''' <summary>
    ''' Programs the sequencer from the shared sequence list, or from UserData\sample_sequence.seq
    ''' when that list is Nothing, then writes 16 coefficients to MAC RAM. Each line's whole second
    ''' comma field is the byte in hex, written at the line's index. Each line's third field must
    ''' parse as a decimal byte. Interval runs overwrite the last two lines with &amp;H58 and 0 and
    ''' add a 0 after them.
    ''' </summary>
    Private Sub loadTabSequenceSetting()
        Dim SEQUENCE_SIZE As Byte
        Dim coefstr As String
        Dim tmparray() As String
        Dim i As Byte

        Dim strScale As Integer, mindex As Integer, keyindex As Integer
        Dim switchbyte As Byte
        Dim tmpbyte() As Byte
        Dim idx As Byte
        Dim k As Byte
        Dim icount As Byte
        Dim temparray() As String = MM3609.GlobalSequenceList
        Dim tmparray2() As String = MM3609.GlobalCoefficientList


        If temparray Is Nothing Then
            If Utility.strCurrentDir = "" Then
                Utility.strCurrentDir = System.IO.Directory.GetCurrentDirectory()
            End If
            Dim tmpstr As String = ""
            Dim list As ArrayList = New ArrayList()
            Dim listidx As Integer = 0
            Dim j As Integer = 0
            ReDim temparray(0)
            temparray(0) = ""
            ' The relative file name needs the current directory switched to UserData, and it
            ' stays switched afterwards.
            System.IO.Directory.SetCurrentDirectory(Utility.strCurrentDir & "\" & "UserData")
            Try
                Using fs As New System.IO.StreamReader("sample_sequence.seq", System.Text.Encoding.GetEncoding("Shift_JIS")) '###
                    tmpstr = fs.ReadLine
                    If tmpstr = "" Then 'format check
                        MessageBox.Show("The format of 'sample_sequence.seq' is wrong.")
                        Exit Sub
                    End If
                    '=============================================================================
                    While Not tmpstr Is Nothing
                        ' Blank lines are skipped. Storing a 63rd non-blank line shows a message
                        ' and abandons the whole method, so at most 62 lines are accepted.
                        If tmpstr = "" Then
                        Else
                            ReDim Preserve temparray(j)
                            temparray(j) = tmpstr
                            j += 1
                        End If
                        If j >= &H3F Then
                            MessageBox.Show("The number of sequence command is over the upper limit.")
                            Exit Sub
                        End If

                        '=============================================================================
                        list.Add(tmpstr)
                        tmpstr = fs.ReadLine
                        listidx += 1
                    End While

                End Using

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
        For seqIndex As Integer = 0 To temparray.Length - 1
            tmparray = temparray(seqIndex).Split(","c)
            switchbyte = Convert.ToByte(tmparray(1), 16)
            icount = Convert.ToByte(tmparray(2), 10)
            MainForm.Commander.WriteSequencerRAM(seqIndex, switchbyte)
        Next
        SEQUENCE_SIZE = temparray.Length
        ' Example with a 10-line list: addresses 0-9 are written from the list, then 8 becomes
        ' &H58, 9 and 10 become 0, and 11 to 63 are cleared. Without interval, the clearing starts
        ' at address 10.
        If intervalActivateFlag Then
            SEQUENCE_SIZE -= 2
            MainForm.Commander.WriteSequencerRAM(SEQUENCE_SIZE, &H58)
            SEQUENCE_SIZE += 1
            MainForm.Commander.WriteSequencerRAM(SEQUENCE_SIZE, &H0)
            SEQUENCE_SIZE += 1
            MainForm.Commander.WriteSequencerRAM(SEQUENCE_SIZE, &H0)
            SEQUENCE_SIZE += 1
        End If
        For i = SEQUENCE_SIZE To &H3F
            MainForm.Commander.WriteSequencerRAM(i, &H0)
        Next

        'Write Coefficient to MA6-MA7
        tmpbyte = New Byte(0 To 3) {}
        ' Each coefficient's second field is read as hex, shifted left four bits and written
        ' big-endian to MAC address &H60 + idx. Example: "123456" becomes &H1234560, sent as bytes
        ' 01 23 45 60. The coefficient list must hold at least 16 entries.
        For idx = 0 To &HF Step 1
            coefstr = tmparray2(idx).Split(","c)(1)
            keyindex = Convert.ToInt32(coefstr, 16)
            keyindex = keyindex << 4
            tmpbyte(3) = CByte(keyindex And &HFF) : keyindex = keyindex >> 8
            tmpbyte(2) = CByte(keyindex And &HFF) : keyindex = keyindex >> 8
            tmpbyte(1) = CByte(keyindex And &HFF) : keyindex = keyindex >> 8
            tmpbyte(0) = CByte(keyindex And &HFF)
            k = CByte(&H60 + idx)
            MainForm.Commander.WriteMACRAM(k, tmpbyte)
        Next
    End Sub

    ''' <summary>
    ''' Loads the sequence list the same way as loadTabSequenceSetting. The difference is that the
    ''' last two lines are always replaced by &amp;H58 and &amp;H13, a trailing 0 follows, and no
    ''' coefficients are written.
    ''' </summary>
    Private Sub loadTabSequenceSetting2()
        Dim k As Integer
        Dim SEQUENCE_SIZE As Byte
        Dim switchbyte As Byte, icount As Byte
        Dim tmparray() As String
        Dim i As Byte

        Dim temparray() As String = MM3609.GlobalSequenceList
        If temparray Is Nothing Then
            If Utility.strCurrentDir = "" Then
                Utility.strCurrentDir = System.IO.Directory.GetCurrentDirectory()
            End If
            Dim tmpstr As String = ""
            Dim list As ArrayList = New ArrayList()
            Dim listidx As Integer = 0
            Dim j As Integer = 0
            ReDim temparray(0)
            temparray(0) = ""
            System.IO.Directory.SetCurrentDirectory(Utility.strCurrentDir & "\" & "UserData")
            Try
                Using fs As New System.IO.StreamReader("sample_sequence.seq", System.Text.Encoding.GetEncoding("Shift_JIS")) '###
                    tmpstr = fs.ReadLine
                    If tmpstr = "" Then 'format check
                        MessageBox.Show("The format of 'sample_sequence.seq' is wrong.")
                        Exit Sub
                    End If

                    While Not tmpstr Is Nothing '### not to write with Do
                        If tmpstr = "" Then
                        Else
                            ReDim Preserve temparray(j)
                            temparray(j) = tmpstr
                            j += 1
                        End If
                        If j >= &H3F Then
                            MessageBox.Show("The number of sequence command is over the upper limit.")
                            Exit Sub
                        End If

                        list.Add(tmpstr)
                        tmpstr = fs.ReadLine
                        listidx += 1
                    End While

                End Using

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
        For k = 0 To temparray.Length - 1 Step 1
            tmparray = temparray(k).Split(","c)
            switchbyte = Convert.ToByte(tmparray(1), 16)
            icount = Convert.ToByte(tmparray(2), 10)
            MainForm.Commander.WriteSequencerRAM(k, switchbyte)
        Next
        SEQUENCE_SIZE = temparray.Length
        SEQUENCE_SIZE -= 2

        MainForm.Commander.WriteSequencerRAM(SEQUENCE_SIZE, &H58)		'### Interval_count
        SEQUENCE_SIZE += 1
        MainForm.Commander.WriteSequencerRAM(SEQUENCE_SIZE, &H13)		'# Interval_count
        SEQUENCE_SIZE += 1
        MainForm.Commander.WriteSequencerRAM(SEQUENCE_SIZE, &H0)		'# Return
        SEQUENCE_SIZE += 1
        For i = SEQUENCE_SIZE To &H3F
            MainForm.Commander.WriteSequencerRAM(i, &H0)
        Next
    End Sub


    ''' <summary>
    ''' Keyboard filter for the interval box: only 0-9 and backspace get through.
    ''' </summary>
    Private Sub tbxLogIntervalTime_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbxLogIntervalTime.KeyPress
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' When requestDrawGraph is set, redraws the latest stored sample at index loggerCount - 1, so
    ''' loggerCount must be at least 1. Once no run is active the timer disables itself but still
    ''' finishes this tick.
    ''' </summary>
    Private Sub timerGraphic_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerGraphic.Tick
        If operatingActivateFlag = False Then
            timerGraphic.Enabled = False
        End If
        If requestDrawGraph Then
            If rdbADRawValue.Checked Then
                drawADRawValue(loggerADRawData(loggerCount - 1), loggerPastTime)
            ElseIf rdbCompensationValue.Checked Then
                drawADRawValue(loggerADRawData(loggerCount - 1), loggerPastTime)
                drawCompensationTemperature(loggerCompTempDegree(loggerCount - 1), loggerPastTime)
                drawCompensationSensor(loggerCompSensorPhyVal(loggerCount - 1), loggerPastTime)
            End If
            requestDrawGraph = False
        End If
    End Sub

    ''' <summary>
    ''' Updates the AD plot. The X window follows the newest time and stays XRange seconds wide, the
    ''' Y range comes from the min and max boxes, and the whole sample arrays are bound again.
    ''' Example: with range 10, time 25.3 shows 15.3 to 25.3, while time 4 shows 0 to 10.
    ''' </summary>
    Private Sub drawADRawValue(ByVal data As Integer, ByVal time As Double)
        Dim YMax As Double
        Dim YMin As Double
        Dim writeData As Integer
        Dim XRange As Double

        ' 1.X axis (Keep the distance between the logging time and the maximum displayed time (10[sec]))
        Try
            ' Text that does not convert to Double throws, and the field default is used instead.
            ' The same pattern guards every range box below.
            XRange = tbxTimeRange.Text
        Catch ex As Exception
            XRange = LoggerTimeDrawRange
        End Try
        If time > XRange Then
            ps2dAdcRawData.XAxis1.WorldMin = (time - XRange)
            ps2dAdcRawData.XAxis1.WorldMax = time
        Else
            ps2dAdcRawData.XAxis1.WorldMin = 0
            ps2dAdcRawData.XAxis1.WorldMax = XRange
        End If

        ' 2.Y axis
        ' Maximum Value of Range
        Try
            YMax = tbxADRawMax.Text
        Catch ex As Exception
            YMax = LOGGER_INIT_ADC_MAX
        End Try
        ' Minimum Value of Range
        Try
            YMin = tbxADRawMin.Text
        Catch ex As Exception
            YMin = LOGGER_INIT_ADC_MIN
        End Try
        ' Renew Range
        ps2dAdcRawData.YAxis1.WorldMin = YMin
        ps2dAdcRawData.YAxis1.WorldMax = YMax


        ' 3.Draw Graph
        nppADRawData.OrdinateData = loggerADRawData
        ' ReDim Preserve allocates a new array, so the plot must be given the current arrays on
        ' every call or it would keep showing an old one.
        nppADRawData.AbscissaData = loggerTime

        ' 4.Write Data(TextBox(Dec,Hex))
        writeData = data
        ' The value boxes show the value passed in, not the array entry. Utility.dec2hex gets 8 as
        ' its width argument.
        tbxLogAdcValueDec.Text = System.Convert.ToString(writeData)
        tbxLogAdcValueHex.Text = Utility.dec2hex(writeData, 8)

    End Sub

    ''' <summary>
    ''' Temperature counterpart of drawADRawValue, using tbxTempMin and tbxTempMax with 0 and 60 as
    ''' fallbacks. Its value box receives the already scaled temperature.
    ''' </summary>
    Private Sub drawCompensationTemperature(ByVal data As Double, ByVal time As Double)
        Dim YCompTempMax As Double
        Dim YCompTempMin As Double
        Dim XRange As Double

        ' 1.X axis (Keep the distance between the logging time and the maximum displayed time (10[sec]))
        Try
            XRange = tbxTimeRange.Text
        Catch ex As Exception
            XRange = LoggerTimeDrawRange
        End Try
        If time > XRange Then
            ps2dCompensationTemp.XAxis1.WorldMin = (time - XRange)
            ps2dCompensationTemp.XAxis1.WorldMax = time
        Else
            ps2dCompensationTemp.XAxis1.WorldMin = 0
            ps2dCompensationTemp.XAxis1.WorldMax = XRange
        End If

        ' 2.Y axis
        ' Maximum Value of Range
        Try
            YCompTempMax = tbxTempMax.Text
        Catch ex As Exception
            YCompTempMax = LOGGER_INIT_TEMP_MAX
        End Try
        ' Minimum Value of Range
        Try
            YCompTempMin = tbxTempMin.Text
        Catch ex As Exception
            YCompTempMin = LOGGER_INIT_TEMP_MIN
        End Try
        ' Renew Range
        ps2dCompensationTemp.YAxis1.WorldMin = YCompTempMin
        ps2dCompensationTemp.YAxis1.WorldMax = YCompTempMax

        ' 3.Draw Graph
        nppCompTemp.OrdinateData = loggerCompTempDegree
        nppCompTemp.AbscissaData = loggerTime

        ' 4.Write Data
        tbxLogTemp.Text = System.Convert.ToString(data)

    End Sub

    ''' <summary>
    ''' Sensor counterpart of drawADRawValue, using tbxSensorMin and tbxSensorMax with 9.5 and 12 as
    ''' fallbacks.
    ''' </summary>
    Private Sub drawCompensationSensor(ByVal data As Double, ByVal time As Double)
        Dim YCompSensorMax As Double
        Dim YCompSensorMin As Double
        Dim XRange As Double

        ' 1.X axis (Keep the distance between the logging time and the maximum displayed time (10[sec]))
        Try
            XRange = tbxTimeRange.Text
        Catch ex As Exception
            XRange = LoggerTimeDrawRange
        End Try
        If time > XRange Then
            ps2dCompensationSensor.XAxis1.WorldMin = (time - XRange)
            ps2dCompensationSensor.XAxis1.WorldMax = time
        Else
            ps2dCompensationSensor.XAxis1.WorldMin = 0
            ps2dCompensationSensor.XAxis1.WorldMax = XRange
        End If

        ' 2.Y axis
        ' Maximum Value of Range
        Try
            YCompSensorMax = tbxSensorMax.Text
        Catch ex As Exception
            YCompSensorMax = LOGGER_INIT_SENSOR_MAX
        End Try
        ' Minimum Value of Range
        Try
            YCompSensorMin = tbxSensorMin.Text
        Catch ex As Exception
            YCompSensorMin = LOGGER_INIT_SENSOR_MIN
        End Try
        ' Renew Range
        ps2dCompensationSensor.YAxis1.WorldMin = YCompSensorMin
        ps2dCompensationSensor.YAxis1.WorldMax = YCompSensorMax

        ' 3.Draw Graph
        nppCompSensor.OrdinateData = loggerCompSensorPhyVal
        nppCompSensor.AbscissaData = loggerTime

        ' 4.Write Data
        tbxLogSensor.Text = System.Convert.ToString(data)

    End Sub

    ''' <summary>
    ''' Resets the axes of all three plots from the range boxes, using each field default when the
    ''' text does not convert, and starts every X axis at 0. It runs on load and at the start of
    ''' each single or interval run.
    ''' </summary>
    Private Sub initializeGraphic()

        Dim XdrawTime As Double
        Dim YCompTempMax As Double
        Dim YCompTempMin As Double
        Dim YCompSensorMax As Double
        Dim YCompSensorMin As Double
        Dim YMax As Double
        Dim YMin As Double
        Try
            XdrawTime = tbxTimeRange.Text
        Catch ex As Exception
            XdrawTime = LoggerTimeDrawRange
        End Try

        ' Label for X Axis
        ps2dAdcRawData.XAxis1.Label = "Measured Time[s]"
        ' Maximum Value of Range
        Try
            YMax = tbxADRawMax.Text
        Catch ex As Exception
            YMax = LOGGER_INIT_ADC_MAX
        End Try
        ' Minimum Value of Range
        Try
            YMin = tbxADRawMin.Text
        Catch ex As Exception
            YMin = LOGGER_INIT_ADC_MIN
        End Try
        ' Renew Range
        ps2dAdcRawData.YAxis1.WorldMin = YMin
        ps2dAdcRawData.YAxis1.WorldMax = YMax
        ps2dAdcRawData.XAxis1.WorldMin = 0
        ps2dAdcRawData.XAxis1.WorldMax = XdrawTime

        ' Maximum Temperature of Range
        Try
            YCompTempMax = tbxTempMax.Text
        Catch ex As Exception
            YCompTempMax = LOGGER_INIT_TEMP_MAX
        End Try
        ' Minimum Temperature of Range
        Try
            YCompTempMin = tbxTempMin.Text
        Catch ex As Exception
            YCompTempMin = LOGGER_INIT_TEMP_MIN
        End Try
        ' Renew Temperature of Range
        ps2dCompensationTemp.YAxis1.WorldMin = YCompTempMin
        ps2dCompensationTemp.YAxis1.WorldMax = YCompTempMax
        ps2dCompensationTemp.XAxis1.WorldMin = 0
        ps2dCompensationTemp.XAxis1.WorldMax = XdrawTime

        ' Maximum Sensor of Range
        Try
            YCompSensorMax = tbxSensorMax.Text
        Catch ex As Exception
            YCompSensorMax = LOGGER_INIT_SENSOR_MAX
        End Try
        ' Minimum Sensor of Range
        Try
            YCompSensorMin = tbxSensorMin.Text
        Catch ex As Exception
            YCompSensorMin = LOGGER_INIT_SENSOR_MIN
        End Try
        ' Renew Sensor Value of Range
        ps2dCompensationSensor.YAxis1.WorldMin = YCompSensorMin
        ps2dCompensationSensor.YAxis1.WorldMax = YCompSensorMax
        ps2dCompensationSensor.XAxis1.WorldMin = 0
        ps2dCompensationSensor.XAxis1.WorldMax = XdrawTime


    End Sub

    ''' <summary>
    ''' Resets the AD plot to the default Y limits regardless of the text boxes. It then clears the
    ''' AD buffer to a single zero element and redraws.
    ''' </summary>
    Private Sub initializeADRawValue()

        ps2dAdcRawData.YAxis1.WorldMin = LOGGER_INIT_ADC_MIN
        ps2dAdcRawData.YAxis1.WorldMax = LOGGER_INIT_ADC_MAX

        'clear  global variable
        ReDim loggerADRawData(0)
        drawADRawValue(0, 0)

    End Sub

    ''' <summary>
    ''' Strips a numeric text box down to an optional leading minus and a number without leading
    ''' zeros. Digits 1-9 are kept, 0 only after a non-zero digit, and everything else is dropped.
    ''' Examples: "-007" becomes "-7", "12.50" becomes "1250" and "0" becomes empty. The caret moves
    ''' back by the number of removed characters. Setting Text raises TextChanged again, but that
    ''' pass removes nothing, so the recursion stops.
    ''' </summary>
    Private Sub checkTextBoxTextChenged(ByRef textbox As TextBox)

        Dim strLen As Integer = textbox.Text.Length
        Dim removeCount As Integer = 0
        Dim strAfterRemove As String = ""
        Dim curSelStra As Integer = textbox.SelectionStart

        Dim first As Boolean = False
        For i As Integer = 1 To strLen Step 1
            Dim checkstr As String = Mid(textbox.Text, i, 1)
            If i = 1 AndAlso checkstr = "-" Then
                strAfterRemove &= checkstr
            ElseIf checkstr >= "1" AndAlso checkstr <= "9" Then
                strAfterRemove &= checkstr
                first = True
            ElseIf checkstr = "0" AndAlso first Then
                strAfterRemove &= checkstr
            Else
                removeCount += 1
            End If
        Next
        If removeCount > 0 Then
            textbox.Text = strAfterRemove
            textbox.SelectionStart = curSelStra - removeCount
        End If

    End Sub

    Private Sub tbxLogShiftValueTemp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxLogShiftValueTemp.TextChanged
    End Sub

    Private Sub tbxLogShiftValueSensor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxLogShiftValueSensor.TextChanged
    End Sub
    ''' <summary>
    ''' The AD range box is filtered on every edit, so drawADRawValue normally sees a whole number.
    ''' </summary>
    Private Sub tbxADRawMax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxADRawMax.TextChanged
        checkTextBoxTextChenged(tbxADRawMax)
    End Sub

    Private Sub tbxADRawMin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxADRawMin.TextChanged
        checkTextBoxTextChenged(tbxADRawMin)
    End Sub

    Private Sub tbxTempMax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxTempMax.TextChanged
        checkTextBoxTextChenged(tbxTempMax)
    End Sub

    Private Sub tbxTempMin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxTempMin.TextChanged
        checkTextBoxTextChenged(tbxTempMin)
    End Sub

    Private Sub tbxSensorMax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxSensorMax.TextChanged
        checkTextBoxTextChenged(tbxTempMax)
    End Sub

    Private Sub tbxSensorMin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxSensorMin.TextChanged
        checkTextBoxTextChenged(tbxTempMax)
    End Sub

    Private Sub tbxTimeRange_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxTimeRange.TextChanged
        checkTextBoxTextChenged(tbxTempMax)
    End Sub

    ''' <summary>
    ''' Plots a generated test waveform on the AD surface. Each tick stores adrawdata(count) at X =
    ''' count and keeps the X window 100 units wide. It also draws a horizontal line at the first
    ''' sample's level and widens the Y range when needed. The tick period is tbxLogIntervalTime
    ''' seconds, or 50 ms when that is 0, and count advances by Interval * 10, or by 1.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim Interval As Integer
        Interval = tbxLogIntervalTime.Text
        If Interval = 0 Then
            Timer1.Interval = 50
        Else
            Timer1.Interval = Interval * 1000
        End If

        '-----Set horizontal axis scale-----
        If count > 100 Then
            ps2dAdcRawData.XAxis1.WorldMin = count - 100
            ps2dAdcRawData.XAxis1.WorldMax = count
        Else
            ps2dAdcRawData.XAxis1.WorldMin = 0
            ps2dAdcRawData.XAxis1.WorldMax = 100
        End If

        ReDim Preserve time(0 To count)
        ReDim Preserve savetime(0 To counti)
        ReDim Preserve savedata(0 To counti)

        '-----Set ADC Rawdata-----
        time(count) = count
        ' savedata is Integer, so the Double from adrawdata is rounded on assignment; adrawdata(0)
        ' is -50.
        savetime(counti) = time(count)
        savedata(counti) = adrawdata(count)


        xdataint = savedata(counti)

        '-----Draw graph-----
        nppADRawData.OrdinateData = savedata
        nppADRawData.AbscissaData = savetime
        xAxis.OrdinateData = xdata
        xAxis.AbscissaData = xtime


        If count > 100 Then
            xtime(0) = xtime(0) + 1
            xtime(1) = xtime(1) + 1
        End If
        ' The reference line is pinned to the first sample's value at both ends.
        xdata(0) = savedata(0)
        xdata(1) = savedata(0)

        ' The first sample sets a range of ±50 % around itself, so -50 gives -75 to -25. A later
        ' sample outside the range widens it on both sides by the overshoot. Example: -20 against
        ' a maximum of -25 moves the maximum to -20 and the minimum from -75 to -80.
        If count = 0 Then
            ps2dAdcRawData.YAxis1.WorldMax = savedata(0) + Math.Abs(savedata(0) * 0.5)
            ps2dAdcRawData.YAxis1.WorldMin = savedata(0) - Math.Abs(savedata(0) * 0.5)
            '-----Aspects necessary for autoscale process start-----
        ElseIf savedata(counti) > ps2dAdcRawData.YAxis1.WorldMax Then
            ps2dAdcRawData.YAxis1.WorldMin = ps2dAdcRawData.YAxis1.WorldMin + (ps2dAdcRawData.YAxis1.WorldMax - savedata(counti))
            ps2dAdcRawData.YAxis1.WorldMax = savedata(counti)
        ElseIf savedata(counti) < ps2dAdcRawData.YAxis1.WorldMin Then
            ps2dAdcRawData.YAxis1.WorldMax = ps2dAdcRawData.YAxis1.WorldMax + (ps2dAdcRawData.YAxis1.WorldMin - savedata(counti))
            ps2dAdcRawData.YAxis1.WorldMin = savedata(counti)
            '-----Aspects necessary for autoscale process end-----
        End If

        '-----Calculate work area-----
        xdata10 = xdataint
        ' Hex prints negatives in two's complement form, so -50 shows as FFFFFFCE.
        xdata16 = Hex(xdataint)

        '-----Display ADC Rawdata-----
        tbxLogAdcValueDec.Text = xdata10
        tbxLogAdcValueHex.Text = xdata16

        '-----graph refresh-----
        ps2dAdcRawData.Refresh()
        ps2dCompensationTemp.Refresh()
        ps2dCompensationSensor.Refresh()

        drawtiming = 0

        '-----Increment process-----
        If Interval = 0 Then
            count = count + 1
        Else
            count = count + (Interval * 10)

        End If

        '-----Increment process-----
        counti = counti + 1

        System.Windows.Forms.Application.DoEvents()

        '-----stop logger-----
        If stopFlag Then
            Timer1.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' Writes the logger arrays as comma-separated text to a file the user chooses. The file starts
    ''' with a timestamp line and a header, then has one row per sample with time to six decimals
    ''' and interval to three.
    ''' </summary>
    Private Sub btnLogSelectSaveFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogSelectSaveFile.Click

        Dim fileName As String = "C:\"
        '-----Create a Save File Dialog object-----'
        Dim dialog As New SaveFileDialog
        Dim fileCount As Integer
        ' Before the first logging run there is nothing to save.
        If loggerTime Is Nothing Then Exit Sub
        '-----Set default file name-----'
        dialog.FileName = "newfile.txt"
        '-----Set initial directory-----'
        dialog.InitialDirectory = Utility.strCurrentDir & "\" & "UserData"
        '-----Set filter -----'
        dialog.Filter = "HTML file(*.html;*.htm)|*.html;*.htm|All file(*.*)|*.*"
        '-----Set filter initial value-----'
        dialog.FilterIndex = 2
        '-----Set dialog title-----'
        dialog.Title = "Please select the save file"
        '-----Restore current directory flag ON-----'
        dialog.RestoreDirectory = True
        '-----Overwrite an existing file with notification-----'
        dialog.OverwritePrompt = True
        '-----Check path -----'
        dialog.CheckPathExists = True
        '-----Show File Save Dialog window-----'
        If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            fileName = dialog.FileName
        Else
            Exit Sub
        End If
        'Open the destination file for output
        Dim FileHandle1 As System.IO.StreamWriter
        FileHandle1 = New System.IO.StreamWriter(fileName)
        'print always wite
        FileHandle1.WriteLine(DateTime.Now.ToString())

        '-----Fix variable length-----'
        fileCount = loggerCount + 1
        ' The row count is loggerCount + 1, capped by the array lengths. After an interval run of
        ' 5 samples, loggerCount is 5 and the arrays hold 5 entries, so 6 is capped to 5. A single
        ' run gives one row, and after a continuous run the trimmed arrays set the cap. Only four
        ' arrays are checked, so the other three written ones must be at least as long.
        If fileCount > loggerTime.Length Then
            fileCount = loggerTime.Length
        End If
        If fileCount > loggerADRawData.Length Then
            fileCount = loggerADRawData.Length
        End If
        If fileCount > loggerCompTempData.Length Then
            fileCount = loggerCompTempData.Length
        End If
        If fileCount > loggerCompSensorData.Length Then
            fileCount = loggerCompSensorData.Length
        End If

        FileHandle1.WriteLine("count,Measured Time[s],AD Value[LSB],Temperature[degree C],Sensor Value[physical value],Interval Time[ms],Cache")
        For i As Integer = 0 To fileCount - 1
            FileHandle1.WriteLine(CStr(i) & "," & Format(loggerTime(i), "0.000000") & "," & CStr(loggerADRawData(i)) & "," & CStr(loggerCompTempDegree(i)) & "," & CStr(loggerCompSensorPhyVal(i)) & "," & Format(loggerInterval(i), "0.000") & "," & CStr(loggercnt(i)))
        Next
        FileHandle1.Close()
        MessageBox.Show("To save logs was finished")

    End Sub

    ''' <summary>
    ''' Resets the test-waveform state used by Timer1_Tick. X goes back to 0-100 and Y to 0-0, the
    ''' reference line returns to its start, the plotted arrays become zero-length through ReDim to
    ''' -1, and both counters return to 0.
    ''' </summary>
    Private Sub btnClearPlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ps2dAdcRawData.XAxis1.WorldMin = 0
        ps2dAdcRawData.XAxis1.WorldMax = 100
        ps2dAdcRawData.YAxis1.WorldMin = 0
        ps2dAdcRawData.YAxis1.WorldMax = 0

        xtime(0) = 0
        xtime(1) = 100
        xdata(0) = 0
        xdata(1) = 0

        ReDim time(-1)
        ReDim data(-1)
        nppADRawData.OrdinateData = data
        nppADRawData.AbscissaData = time
        ps2dAdcRawData.Refresh()

        count = 0
        counti = 0

        ReDim savetime(-1)
        ReDim savedata(-1)

    End Sub

    ''' <summary>
    ''' Runs a whole continuous acquisition in one call. It makes sure the device reports status
    ''' &amp;HE5, reads trim data from NVM and writes it back, programs the sequencer with
    ''' loadADCSetting2 and starts measurement. It then drains the FIFO in a loop, storing each
    ''' record, until a receive error, 1,000,000 passes or a cleared operatingActivateFlag. Finally
    ''' it trims the arrays, stops measurement and hands back to timerLogger_Tick at phase 10.
    ''' </summary>
    Private Sub ContinuousActivate()
        ' The tick timer is stopped so the DoEvents calls in the loop cannot start another tick.
        ' Every exit path re-enables it with phase 10.
        timerLogger.Enabled = False
        Dim status As Byte
        Dim itemno As Integer
        Dim sequenceRate As Integer
        Dim Ta() As Double
        ' Ta and the logger arrays are sized to 10,000,001 entries, and loggerCount indexes them
        ' directly, so one run holds at most that many records.
        ReDim Ta(0 To 10000000)
        Dim napT As Double
        Dim i As Long, startTime As Long, wt As Long
        Dim cnt As Double
        Dim IntervalRegValue As Integer
        Dim conv_cpos As Integer
        Dim AIN2datai As Long
        Dim DOR As Integer
        Dim daois As Integer
        Dim conv_cold As Integer
        Dim m_time1 As Long
        Dim m_time2 As Long
        Dim fileheadflag As Boolean
        Dim rData2() As Byte
        Dim FIFODepth As Integer
        Dim j As Byte
        Dim k As Integer
        Dim conv_csen As Integer
        Dim conv_ypos As Integer
        Dim conv_ysen As Integer
        Dim timeCache As Long
        Dim nvmStatus() As Byte
        Dim nvmRead As Byte
        Dim Trim() As Byte
        Dim repeatCount As Integer = 90
        Dim writeADcount As Integer

        status = MainForm.Commander.Status
        ' A status other than &HE5 gets Idle, a wait and the same register write as phase 0, and
        ' then the status is read again. If it still differs and no command error occurred, the
        ' run ends with the message below.
        If status <> &HE5 Then
            MainForm.Commander.Idle()
            MainForm.Utilities.WaitTime(10)
            MainForm.Commander.WriteRegister(&H21, &H20)
            status = MainForm.Commander.Status
        End If
        If MainForm.Commander.CommandError = 0 Then
            If status <> &HE5 Then
                MsgBox("NG:MM3609 didn't transit to Idle state.")
                loggerOperatingPhase = 10
                timerLogger.Enabled = True
                gpbLoggerLoggingTarget.Enabled = True
            Else
                ' NVMCheck returns a flag and four trim bytes, and TrimWrite writes them to the
                ' device only when the flag is 0.
                nvmStatus = NVMCheck()
                TrimWrite(nvmStatus)
                tbxLogAdcValueHex.Text = 0
                loadADCSetting2()
                MemorySetteing()
                MainForm.Commander.WriteRegister(&H76, &H80)     '### chSel yplus(current feed)
                MainForm.Commander.WriteRegister(&H21, &H81)    '### start continuous conversion
                MainForm.Commander.StartMeasurement(&H0)
                ReDim Preserve loggercnt(0 To 10000000)
                ReDim Preserve loggerTime(0 To 10000000)
                ReDim Preserve loggerADRawData(0 To 10000000)
                ReDim Preserve loggerCompTempData(0 To 10000000)
                ReDim Preserve loggerCompSensorData(0 To 10000000)
                ReDim Preserve loggerCompTempDegree(0 To 10000000)
                ReDim Preserve loggerCompSensorPhyVal(0 To 10000000)
                ReDim Preserve loggerInterval(0 To 10000000)
                ReDim Preserve loggerSysemTime(0 To 10000000)

                startTime = timeGetTime()
                fileheadflag = True
                loggerCount = 0
                i = 1
                Do While i <= 1000000
                    '-----store Master FIFO buffer-----
                    rData2 = MainForm.Commander.DataReceiver  '# Master FIFO to PC(Buffer)
                    ' A first byte of &HFF from DataReceiver clears the error and ends the loop.
                    If rData2(0) = &HFF Then
                        MainForm.Commander.ClearError()
                        Exit Do
                    End If
                    ' Byte 1 is the payload length and each record is 6 bytes. Example: a length
                    ' of 18 gives 3 records, at offsets 2, 8 and 14.
                    FIFODepth = rData2(1) / 6
                    For k = 0 To FIFODepth - 1
                        'measure time
                        wt = timeGetTime
                        napT = m_time2
                        cnt = m_time1

                        ' The first three bytes of a record are shifted left four bits into a
                        ' 28-bit value and sign-extended at bit 27. In a Long, &HF0000000 extends
                        ' to all the upper bits, so bytes 80 00 00 give -134217728. The next three
                        ' bytes form an unsigned value that becomes the record's interval after
                        ' division by 1000.
                        AIN2datai = (rData2(2 + (k * 6)) * 256 * 256 + rData2(3 + (k * 6)) * 256 + rData2(4 + (k * 6))) * 16
                        conv_cold = rData2(5 + (k * 6)) * 256 * 256 + rData2(6 + (k * 6)) * 256 + rData2(7 + (k * 6))
                        If AIN2datai >= &H8000000 Then
                            AIN2datai = AIN2datai Or &HF0000000
                        End If
                        Common.ADdata = AIN2datai
                        ' Values pass through Format strings and back through implicit conversion,
                        ' so stored numbers are rounded to three decimals. loggercnt records k,
                        ' the record's position within its batch.
                        loggercnt(loggerCount) = Format(k, "0.000")
                        Ta(loggerCount) = Format(m_time2, "0.000")
                        loggerADRawData(loggerCount) = Format(AIN2datai, "0.000")
                        loggerInterval(loggerCount) = Format((conv_cold / 1000), "0.000")
                        loggerSysemTime(loggerCount) = Format(napT, "0.000")
                        ' loggerTime accumulates interval / 1000 per record, so intervals of 2.000
                        ' give times 0.002, 0.004 and 0.006.
                        If loggerCount = 0 Then
                            loggerTime(loggerCount) = loggerInterval(loggerCount) / 1000
                        Else
                            loggerTime(loggerCount) = loggerTime(loggerCount - 1) + loggerInterval(loggerCount) / 1000
                        End If
                        loggerCount = loggerCount + 1
                    Next

                    tbxLogAdcValueDec.Text = AIN2datai
                    tbxLogAdcValueHex.Text = Utility.dec2hex(AIN2datai, 8)

                    'Computing average data
                    Try
                        averageNum = tbxAverageNum.Text
                    Catch ex As Exception
                        tbxAverageNum.Text = "16"
                    End Try

                    If averageNum <= 0 Then
                        tbxAverageNum.Text = "16"
                        tbxAverageValue.Text = ""
                    ElseIf loggerCount >= averageNum Then
                        ' Unlike phase 4, loggerCount has already advanced here, so the average
                        ' includes the newest record. With loggerCount 20 and averageNum 16, it
                        ' sums indices 4 to 19.
                        averageValue = 0
                        For x As Integer = 1 To averageNum
                            averageValue += loggerADRawData(loggerCount - x)
                        Next

                        averageValue = averageValue / averageNum
                        tbxAverageValue.Text = averageValue
                        Common.ADdata = averageValue
                    Else
                        tbxAverageValue.Text = ""
                    End If

                    ' The UI is pumped every fifth pass. This is where a second press of the
                    ' continuous button clears operatingActivateFlag and ends the loop.
                    If i Mod 5 = 0 Then
                        System.Windows.Forms.Application.DoEvents()
                    End If

                    If operatingActivateFlag = False Then
                        Exit Do
                    End If
                    i += 1
                Loop
                'save when convert finished
                ReDim Preserve loggerTime(0 To loggerCount - 1)
                ' After the loop, the arrays are cut to exactly loggerCount entries, or to zero
                ' length when nothing arrived. The save routine's length cap relies on this.
                ReDim Preserve loggerCompTempData(0 To loggerCount - 1)
                ReDim Preserve loggerCompSensorData(0 To loggerCount - 1)
                ReDim Preserve loggerCompTempDegree(0 To loggerCount - 1)
                ReDim Preserve loggerCompSensorPhyVal(0 To loggerCount - 1)
                ReDim Preserve loggerADRawData(0 To loggerCount - 1)
                ReDim Preserve loggerInterval(0 To loggerCount - 1)
                ReDim Preserve loggercnt(0 To loggerCount - 1)
                ReDim Trim(0 To 2)
                ' StopMeasurement is retried until its first two bytes are both 0. That means at
                ' most 91 calls, because the loop also leaves when j reaches repeatCount, which is
                ' 90.
                For j = 0 To 100
                    Trim = MainForm.Commander.StopMeasurement()
                    If (Trim(0) = 0 And Trim(1) = 0) Then
                        Exit For
                    End If
                    If j = repeatCount Then
                        Exit For
                    End If
                Next
            End If

        End If
        ' Every path, including the not-idle one, ends by handing phase 10 to the restarted tick
        ' timer.
        loggerOperatingPhase = 10
        timerLogger.Enabled = True
        gpbLoggerLoggingTarget.Enabled = True
    End Sub

    ''' <summary>
    ''' Test waveform for Timer1_Tick: a sine with a period of about 40 units, an amplitude that
    ''' grows by 1.25 per unit, and an offset of -50. Example: t = 10 gives 25 * sin(1.57) * 0.5 -
    ''' 50, about -37.5.
    ''' </summary>
    Private Function adrawdata(ByVal adtime As Integer) As Double
        Dim adone As Double

        '-----Generate sin wave Value-----
        adone = (25 * (Math.Sin(3.14 * (adtime / 20))) * (adtime / 20)) - 50

        '-----A return value in a function.-----
        adrawdata = adone
    End Function

    ''' <summary>
    ''' Draws str rotated 90 degrees counter-clockwise into a new bitmap the size of the picture box
    ''' and shows that bitmap in it. The origin moves to (xAxis, yAxis) before rotating, so the text
    ''' runs upward from that point. yAxis must be at least the text's length in pixels for it to
    ''' fit, which is why longer captions get larger values on load.
    ''' </summary>
    Private Sub createLabel(ByVal obj As PictureBox, ByVal str As String, ByVal xAxis As Integer, ByVal yAxis As Integer)
        'Create a Bitmap object(Bitmap size same PictureBox)
        Dim bmp As New Bitmap(obj.Width, obj.Height)
        'Obtain an object of the Graphics Drawing to the Bitmap
        Dim g As Graphics = Graphics.FromImage(bmp)
        ' Specifies the coordinate origin
        g.TranslateTransform(xAxis, yAxis)
        'rotation
        g.RotateTransform(-90)
        '-----MS UI Gothic: maru can not use.-----
        Dim f As New Font("MS UI Gothic", 10)
        '(0, 0) to begin drawing the strings
        g.DrawString(str, f, Brushes.Black, 0, 0)
        'Release resources
        f.Dispose()
        g.Dispose()
        'Configure an Image content with the PictureBox
        obj.Image = bmp
    End Sub

    ''' <summary>
    ''' Copies the current setting selections into Common. AD_OSR is &amp;H6A plus the data-rate
    ''' index, so index 2 gives &amp;H6C; the other fields take the plain indices. IsValue is
    ''' updated only while IS is enabled, so otherwise it keeps its last value.
    ''' </summary>
    Private Sub MemorySetteing()
        Common.AD_OSR = CByte(&H6A + cbxAfeModeSetDataOutRate.SelectedIndex)
        Common.FIR_Dec = CByte(cbxAfeModeSetFIR.SelectedIndex)
        Common.Ch = cbxLogDSMInputCh.SelectedIndex
        Common.PM = cbxAfeModeSetPowerMode.SelectedIndex
        Common.EnVref = CByte(cbxLogADVrefSetting.SelectedIndex)
        If chkLogEnableIS.Checked Then
            Common.ENIs = 1
            Common.IsValue = CByte(cbxLogCurrent.SelectedIndex)
        Else
            Common.ENIs = 0
        End If
    End Sub

    Private Sub tbsAverageTimes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxAverageNum.TextChanged
        checkTextBoxTextChenged(tbxADRawMax)
    End Sub
    ''' <summary>
    ''' Returns five bytes. Element 0 is 1 when register &amp;H54 read 7 after any of the reads, and
    ''' 0 otherwise. Elements 1 to 4 are NVM addresses 2 to 5 of area 2. The device is put into Idle
    ''' and given 1 ms before the NVM is opened, and the write to register &amp;H3C closes it
    ''' afterwards.
    ''' </summary>
    Private Function NVMCheck() As Byte()
        Dim result As Byte = 0
        Dim Ypos_amp(0 To 3) As Byte
        Dim Trim_info(0 To 4) As Byte
        Dim Tim_13 As Byte = 0
        Dim st_Ms As Int64
        Dim i As Integer
        MainForm.Commander.Idle()
        System.Threading.Thread.Sleep(1)
        ' open NVM
        MainForm.Commander.WriteRegisterNVMMAN(&H0)
        ' Read NVM
        MainForm.Commander.SelectNVMArea(2)

        For i = 0 To 3 Step 1
            Ypos_amp(i) = MainForm.Commander.ReadNVM(CByte(2 + i))
            Trim_info(i + 1) = Ypos_amp(i)
            Tim_13 = MainForm.Commander.ReadRegister(&H54)
            If MainForm.Commander.ReadRegister(&H54) = &H7 Then
                result = 1
            End If
        Next
        ' close NVM
        MainForm.Commander.WriteRegister(&H3C, &H0)
        Trim_info(0) = result

        NVMCheck = Trim_info
    End Function

    ''' <summary>
    ''' Applies NVMCheck's result. Only when the flag is 0, it writes &amp;H81 to register &amp;H70
    ''' and then the four NVM bytes in order to &amp;H71 through &amp;H74.
    ''' </summary>
    Private Sub TrimWrite(ByVal data() As Byte)
        If data(0) = 0 Then
            MainForm.Commander.WriteRegister(&H70, &H81)
            MainForm.Commander.WriteRegister(&H71, data(1))
            MainForm.Commander.WriteRegister(&H72, data(2))
            MainForm.Commander.WriteRegister(&H73, data(3))
            MainForm.Commander.WriteRegister(&H74, data(4))
        End If
    End Sub
End Class
