''' <summary>
''' Runs a six-channel force and moment sensor from one window and shows its state as a lit 3D
''' pyramid. Load restores settings from Settings\PyramidSettings.txt, the power button switches two
''' regulator rails, and Init starts main.DataLogging on its own thread. Each updateData event from
''' main then feeds updateDataHandler, which keeps per-channel moving averages, runs the soft/hard
''' contact detector and, with calibration on, decides when to request an offset cancel. Between
''' Start and Stop a 10 ms timer repaints the OpenGL control, where drawRotate turns those averages
''' into a translation and a rotation. The averages and the softness verdict are the state shared by
''' the event handler and the drawing path; closing the form, or switching to the logger form, stops
''' the thread, turns the rails off and writes the settings back.
''' </summary>
Public Class PyramidForm
    Public WithEvents main As MMS101_main = New MMS101_main
    Public FirmwareVer(3) As Byte
    Private firmware_version() As String = {"1.0.0.0", "2.0.0.0"}

    ''' <summary>
    ''' Span of the timeGetTime counter as softnessDetect uses it: when a reading falls below a
    ''' stored start reading, the pending wait is shortened by the distance from that start up to
    ''' this value.
    ''' </summary>
    Private Const MAX_TIME_GET_TIME As Long = 4294967296
    Private calibFlag As Boolean = False
    Private loggerCount As Integer
    Private moveX_avg As Double = 0
    Private moveY_avg As Double = 0
    Private moveZ_avg As Double = 0
    Private rotateX_avg As Double = 0
    Private rotateY_avg As Double = 0
    Private rotateZ_avg As Double = 0
    ''' <summary>
    ''' Window length for the six moving averages. updateDataHandler adds one sample and drops the
    ''' oldest once the count reaches this value, so each list settles at 29 samples.
    ''' </summary>
    Private moveArrMax As Integer = 30
    Private moveX_arr As List(Of Double)
    Private moveY_arr As List(Of Double)
    Private moveZ_arr As List(Of Double)
    Private rotateX_arr As List(Of Double)
    Private rotateY_arr As List(Of Double)
    Private rotateZ_arr As List(Of Double)
    ''' <summary>
    ''' preSoftHard holds the last verdict (1 soft, 2 hard) so that softnessDetect can keep
    ''' returning it during the display period. preTarget lets it notice a change of target channel.
    ''' </summary>
    Private preSoftHard As Byte = 0
    Private preTarget As Byte = 0
    ''' <summary>
    ''' State for softnessDetect: collisionControlFlag True with detectingSoftness False means
    ''' waiting for contact, collisionControlFlag False means timing a contact, and
    ''' detectingSoftness True means a verdict is being shown. The three Long fields below are
    ''' timeGetTime readings and the current wait in milliseconds.
    ''' </summary>
    Private detectingSoftness As Boolean = False
    Private collisionControlFlag As Boolean = True
    Private softnessWaitTime As Long = 0
    Private softnessTime As Long = 0
    Private softnessDisplayTime As Long = 0
    Private intervalTime As Integer = 5000
    Private restartTiming As Integer = 1000

    ''' <summary>
    ''' Settings are parsed and written with the invariant culture, so the decimal separator of the
    ''' user's locale cannot change the file format.
    ''' </summary>
    Private cultureInvariant As System.Globalization.CultureInfo
    Private cultureBackup As System.Globalization.CultureInfo

    Private intervalCycle As Integer = 0    '割り込み読み込み時間[msec]
    Private restartCycle As Integer = 0     '割り込み読み込み回数設定 [回数]
    Private tRange As Double = 0           '方位振れ角[μm]
    Public strCurrentDir As String
    ''' <summary>
    ''' Gain-applied averaged channels in sensor column order 0 to 5, indexed by
    ''' SoftnessDetectTarget inside softnessDetect.
    ''' </summary>
    Private softnessInput(6) As Double
    ''' <summary>
    ''' Runs while calibration is on. chkUpdateOffset restarts it whenever the signal is not quiet,
    ''' so its reading is how long the sensor has been continuously still.
    ''' </summary>
    Private autoOffsetCancelTime As New Diagnostics.Stopwatch
    Private ch_fx As Integer = 0
    Private ch_fy As Integer = 1
    Private ch_fz As Integer = 2
    Private ch_mx As Integer = 3
    Private ch_my As Integer = 4
    Private ch_mz As Integer = 5
    Private ch_temp As Integer = 5

    Private stabilityNum As Integer = 0


    Private connectingDirection_fx As Integer = 1
    Private connectingDirection_fy As Integer = 1
    Private connectingDirection_fz As Integer = 1
    Private connectingDirection_mx As Integer = 1
    Private connectingDirection_my As Integer = 1
    Private connectingDirection_mz As Integer = 1
    Private connectingDirection_temp As Integer = 1

    Private DataPacketSize As Integer = 23

    Private timer_start As Long = 0
    ''' <summary>
    ''' activeFlag is True while the logging thread started by btnInitialize_Click runs. updateFlag
    ''' is True between Start and Stop, and it is what makes the graph timer stop itself.
    ''' </summary>
    Private activeFlag As Boolean = False       '起動中フラグ
    Private updateFlag As Boolean = False

    Private graphicFlag As Boolean = True

    Public ComPortFlag As Boolean = False

    Private dataLogging As Threading.Thread
    Private SoftnessDetectTarget As Integer = &H2
    Private softness As Byte
    ''' <summary>
    ''' True only while updateDataHandler runs, so tbxGain_TextChanged does not reload the gain
    ''' copies in the middle of a sample.
    ''' </summary>
    Private eventflag As Boolean = False

    ''' <summary>
    ''' Gain copies used by updateDataHandler, refreshed from the numeric boxes only by
    ''' tbxGain_TextChanged.
    ''' </summary>
    Private Fx_Value As Double
    Private Fy_Value As Double
    Private Fz_Value As Double
    Private Mx_Value As Double
    Private My_Value As Double
    Private Mz_Value As Double

    Public EvaluationBoardIndex As Byte = 0
    Public model_select As Byte = 0
    Private updataFlag As Boolean = True

    Private Const SCROLL_UNIT As Double = 0.1
    Private Const SCROLL_MAX As Integer = 2147483646
    ''' <summary>
    ''' Counts per second of readTimerCounter's source, set by checkTimerCounter: either the
    ''' performance counter frequency, or 10,000,000 when DateTime ticks are used instead.
    ''' </summary>
    Private timerFrequency As Long
    Private timerCounterFlag As Boolean = True







    ''' <summary>
    ''' Puts defaults on the controls first and then overrides them from the settings file, so a
    ''' missing file keeps the defaults.
    ''' </summary>
    Private Sub TabPyramid_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        StartPosition = FormStartPosition.CenterScreen

        If strCurrentDir = "" Then
            strCurrentDir = System.IO.Directory.GetCurrentDirectory()
        End If

        cultureBackup = System.Globalization.CultureInfo.CurrentCulture
        cultureInvariant = System.Globalization.CultureInfo.InvariantCulture

        Dim fileVersion As FileVersionInfo = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location)

        tssApplicationVersion.Text = "Application Version : " + fileVersion.FileVersion().ToString

        moveX_arr = New List(Of Double)
        moveY_arr = New List(Of Double)
        moveZ_arr = New List(Of Double)
        rotateX_arr = New List(Of Double)
        rotateY_arr = New List(Of Double)
        rotateZ_arr = New List(Of Double)

        ' Index 4 places the settingView camera at about (0, 0, -3). The force gains default to -1
        ' and the moment gains to 1.
        cbxVertexDirection.SelectedIndex = 4
        nudGainFx.Value = -1
        nudGainFy.Value = -1
        nudGainFz.Value = -1
        nudGainMx.Value = 1
        nudGainMy.Value = 1
        nudGainMz.Value = 1

        ' Defaults for softnessDetect: target index 2 is the Z force column, contact starts at
        ' 1.5, a reading of 3.5 or more counts as hard, the settle time is 500 ms and the display
        ' time is 4000 ms.
        cbxSoftnessDetectTarget.SelectedIndex = 2
        ckbSoftnessDetectEnable.Checked = True
        nudCollisionDetectTh.Value = 1.5D
        nudSoftnessDetectTh.Value = 3.5D
        nudSoftnessDetectTime.Text = 500
        nudSoftnessDisplayTime.Value = 4000

        ' The file must hold exactly 19 "Name,value" lines in the order PyramidForm_Closing writes
        ' them. Only the text after the first comma is read, and the names are not checked.
        Dim setFileName As String = strCurrentDir + "\Settings\PyramidSettings.txt"
        Try
            Dim fileReadData() As String = System.IO.File.ReadAllLines(setFileName, System.Text.Encoding.GetEncoding("Shift_JIS"))
            ' Any other line count skips the whole block. A parse error inside the block is
            ' swallowed, so values parsed before the bad line stay applied and later ones keep
            ' their defaults.
            If fileReadData.Length = 19 Then
                intervalCycle = Integer.Parse(fileReadData(0).Split(",")(1), Globalization.NumberStyles.Any, cultureInvariant)
                restartCycle = Integer.Parse(fileReadData(1).Split(",")(1), Globalization.NumberStyles.Any, cultureInvariant)
                tRange = Double.Parse(fileReadData(2).Split(",")(1), Globalization.NumberStyles.Any, cultureInvariant)
                ' Setting SelectedIndex raises SelectedIndexChanged, so this and the
                ' SoftnessTarget assignment also run settingView and set SoftnessDetectTarget.
                cbxVertexDirection.SelectedIndex = UInteger.Parse(fileReadData(3).Split(",")(1), Globalization.NumberStyles.Any, cultureInvariant)
                nudGainFx.Value = Double.Parse(fileReadData(4).Split(",")(1), Globalization.NumberStyles.Any, cultureInvariant)
                nudGainFy.Value = Double.Parse(fileReadData(5).Split(",")(1), Globalization.NumberStyles.Any, cultureInvariant)
                nudGainFz.Value = Double.Parse(fileReadData(6).Split(",")(1), Globalization.NumberStyles.Any, cultureInvariant)
                nudGainMx.Value = Double.Parse(fileReadData(7).Split(",")(1), Globalization.NumberStyles.Any, cultureInvariant)
                nudGainMy.Value = Double.Parse(fileReadData(8).Split(",")(1), Globalization.NumberStyles.Any, cultureInvariant)
                nudGainMz.Value = Double.Parse(fileReadData(9).Split(",")(1), Globalization.NumberStyles.Any, cultureInvariant)
                nudOffsetOpenTh.Value = Double.Parse(fileReadData(10).Split(",")(1), Globalization.NumberStyles.Any, cultureInvariant)
                nudOffsetDeltaForceTh.Value = Double.Parse(fileReadData(11).Split(",")(1), Globalization.NumberStyles.Any, cultureInvariant)
                nudOffsetDownTime.Value = UInteger.Parse(fileReadData(12).Split(",")(1), Globalization.NumberStyles.Any, cultureInvariant)
                cbxSoftnessDetectTarget.SelectedIndex = UInteger.Parse(fileReadData(13).Split(",")(1), Globalization.NumberStyles.Any, cultureInvariant)
                nudCollisionDetectTh.Value = Double.Parse(fileReadData(14).Split(",")(1), Globalization.NumberStyles.Any, cultureInvariant)
                nudSoftnessDetectTh.Value = Double.Parse(fileReadData(15).Split(",")(1), Globalization.NumberStyles.Any, cultureInvariant)
                nudSoftnessDetectTime.Value = Double.Parse(fileReadData(16).Split(",")(1), Globalization.NumberStyles.Any, cultureInvariant)
                nudSoftnessDisplayTime.Value = Double.Parse(fileReadData(17).Split(",")(1), Globalization.NumberStyles.Any, cultureInvariant)
                ' The model index is written as an integer and narrowed to Byte here; the radio
                ' buttons are set from it after the block.
                model_select = Integer.Parse(fileReadData(18).Split(",")(1), Globalization.NumberStyles.Any, cultureInvariant)

                tbxInterval.Text = intervalCycle
                tbxRestartTiming.Text = restartCycle
            End If

        Catch ex As Exception
        End Try

        ' None of the run buttons can be used until power is switched on in btnPower_Click or the
        ' port is prepared by SetComport.
        btnInit.Enabled = False
        btnCalibration.Enabled = False
        btnStart2.Enabled = False
        btnStop.Enabled = False
        tbxInterval.Enabled = True
        tbxRestartTiming.Enabled = True

        calibFlag = False

        ' Board index 2 gets no power rails or model choice in this form, so those indicators are
        ' hidden.
        If EvaluationBoardIndex = 2 Then
            pbxVDD12.Visible = False
            lblVDD12.Visible = False
            pbxVDD45.Visible = False
            lbllVDD45.Visible = False
            gbxModelSelect.Visible = False
        End If

        Select Case model_select
            Case 0
                RadioButton1.Checked = True
            Case 1
                RadioButton2.Checked = True
        End Select

        ' Chooses the clock source for readTimerCounter before any sample arrives.
        Call checkTimerCounter()
    End Sub

    Private Sub PyramidForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ''シリアルポートがオープンされている場合はクローズする
        main.mcuController.Close()
        ' Not disposed here: under Mono, disposing a modal form inside its own loop ends the next dialog at once.
    End Sub
    ''' <summary>
    ''' Stops logging, switches the rails off and saves the settings. Clearing the flags tells
    ''' main's logging thread to finish. The loop then blocks the UI thread in 10 ms steps until
    ''' main reports DataLoggingFinishFlag, the same stop sequence btnInitialize_Click uses.
    ''' </summary>
    Public Sub PyramidForm_Closing(sender As Object, e As EventArgs) Handles MyBase.FormClosing

        If activeFlag Then
            activeFlag = False
            main.DataLoggingFlag = False
            main.DataOutputFlag = False
            updateFlag = False


            Do
                System.Threading.Thread.Sleep(10)
            Loop Until main.DataLoggingFinishFlag

            tbxInterval.Enabled = True
            tbxRestartTiming.Enabled = True
            btnStart2.Enabled = False
            btnStop.Enabled = False
            btnCalibration.Enabled = False
            btnInit.BackColor = SystemColors.ControlLight
            TimerGraphUpdate.Stop()
        End If

        ' The rails are switched off only while the port is open, because SwitchRegulator goes
        ' through it.
        If main.mcuController.IsOpen Then
            Call vdd12_OFF()
            Call vdd45_OFF()
        End If


        ' Uses the same names and order that TabPyramid_Load reads by position, and
        ' btnChangeLogger_Click writes an identical block. A new setting has to be added in all
        ' three places.
        Dim setFileName As String = strCurrentDir + "\Settings\PyramidSettings.txt"
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim sw As New System.IO.StreamWriter(setFileName, False, enc)

        ' If a text box holds something that is not a number, the previous intervalCycle or
        ' restartCycle is kept and the save goes on.
        Try
            intervalCycle = tbxInterval.Text
            restartCycle = tbxRestartTiming.Text
        Catch ex As Exception
        End Try

        Try
            sw.WriteLine("Interval," + intervalCycle.ToString(cultureInvariant))
            sw.WriteLine("RestartTimes," + restartCycle.ToString(cultureInvariant))
            sw.WriteLine("XWidth," + tRange.ToString(cultureInvariant))
            sw.WriteLine("VertexDirection," + cbxVertexDirection.SelectedIndex.ToString(cultureInvariant))
            sw.WriteLine("GainFx," + nudGainFx.Value.ToString(cultureInvariant))
            sw.WriteLine("GainFy," + nudGainFy.Value.ToString(cultureInvariant))
            sw.WriteLine("GainFz," + nudGainFz.Value.ToString(cultureInvariant))
            sw.WriteLine("GainMx," + nudGainMx.Value.ToString(cultureInvariant))
            sw.WriteLine("GainMy," + nudGainMy.Value.ToString(cultureInvariant))
            sw.WriteLine("GainMz," + nudGainMz.Value.ToString(cultureInvariant))
            sw.WriteLine("OffsetOpenTh," + nudOffsetOpenTh.Value.ToString(cultureInvariant))
            sw.WriteLine("OffsetDeltaTh," + nudOffsetDeltaForceTh.Value.ToString(cultureInvariant))
            sw.WriteLine("OffsetDownTime," + nudOffsetDownTime.Value.ToString(cultureInvariant))
            sw.WriteLine("SoftnessTarget," + cbxSoftnessDetectTarget.SelectedIndex.ToString(cultureInvariant))
            sw.WriteLine("CollisionDetectTh," + nudCollisionDetectTh.Value.ToString(cultureInvariant))
            sw.WriteLine("SoftnessDetectTh," + nudSoftnessDetectTh.Value.ToString(cultureInvariant))
            sw.WriteLine("SoftnessDetectTime," + nudSoftnessDetectTime.Value.ToString(cultureInvariant))
            sw.WriteLine("SoftnessDispTime," + nudSoftnessDisplayTime.Value.ToString(cultureInvariant))
            sw.WriteLine("ModelSelect," + model_select.ToString(cultureInvariant))
        Catch ex As Exception

        End Try

        sw.Close()

        main.mcuController.Close()
    End Sub

    Public Sub enableInitButton(ByVal enable As Boolean)
        Me.btnInit.Enabled = enable
    End Sub

    ''' <summary>
    ''' Renders text into a new bitmap the size of the PictureBox and shows it as the box's image.
    ''' The text is drawn at (xAxis, yAxis) and rotated by angle degrees about that point.
    ''' </summary>
    Private Sub createLabel(ByVal obj As PictureBox, ByVal str As String, ByVal xAxis As Integer, ByVal yAxis As Integer, ByVal angle As Single)

        Dim screen As Bitmap = New Bitmap(obj.Width, obj.Height)

        Dim g As Graphics = Graphics.FromImage(screen)

        g.TranslateTransform(xAxis, yAxis)

        g.RotateTransform(angle)

        Dim fnt As Font = New Font("MS UI Gothic", 11)

        g.DrawString(str, fnt, Brushes.Black, 0, 0)

        fnt.Dispose()

        g.Dispose()

        obj.Image = screen
        Return

    End Sub

    ''' <summary>
    ''' Works as a toggle. While running, it stops logging and restores the idle controls. Otherwise
    ''' it validates the interval and restart fields, passes them to main, initialises main and
    ''' starts main.DataLogging on a new thread.
    ''' </summary>
    Private Sub btnInitialize_Click(sender As Object, e As EventArgs) Handles btnInit.Click

        main.EvaluationBoardIndex = EvaluationBoardIndex

        '動作中なら停止
        If activeFlag Then
            activeFlag = False
            main.DataLoggingFlag = False
            main.DataOutputFlag = False
            updateFlag = False
            Do
                System.Threading.Thread.Sleep(10)
            Loop Until main.DataLoggingFinishFlag
            tbxInterval.Enabled = True
            tbxRestartTiming.Enabled = True
            btnStart2.Enabled = False
            btnStop.Enabled = False
            btnCalibration.Enabled = False
            btnPower.Enabled = True
            btnInit.BackColor = SystemColors.ControlLight
            btnChangeLogger.Enabled = True
            gbxModelSelect.Enabled = True
            TimerGraphUpdate.Stop()
            Exit Sub
        End If

        '取得間隔設定
        Try
            ' The text is multiplied by 1000 before the range check, so only 1 to 10,000 in the
            ' box passes; for example, 5 becomes 5000.
            intervalTime = CInt(tbxInterval.Text) * 1000
        Catch ex As Exception
            MessageBox.Show("IntervalTime Error")
            ' An entry that is not a number is reset to 1 before returning.
            tbxInterval.Text = 1
            Exit Sub
        End Try

        If intervalTime > 10000000 Or intervalTime < 1000 Then
            MessageBox.Show("Interval[ms] =1~10,000")
            Exit Sub
        End If
        main.IntervalMeasureTime = intervalTime

        '間引き回数設定
        Try
            ' Unlike the interval, this value is passed to main without scaling.
            restartTiming = tbxRestartTiming.Text
        Catch ex As Exception
            MessageBox.Show("Restart Setting Error")
            Exit Sub
        End Try

        If restartTiming > 10000000 Or restartTiming < 0 Then
            MessageBox.Show("Restart Timing[count] =0~10,000,000")
            Exit Sub
        End If
        main.IntervalRestartTime = restartTiming


        ' The controls switch to the running state before main.Initialize is called, so they are
        ' already locked when it reports failure.
        tbxInterval.Enabled = False
        tbxRestartTiming.Enabled = False
        btnStart2.Enabled = True
        btnStop.Enabled = False
        btnCalibration.Enabled = True
        btnStart2.Select()
        btnInit.BackColor = Color.GreenYellow
        btnChangeLogger.Enabled = False
        btnPower.Enabled = False
        gbxModelSelect.Enabled = False

        If Not main.Initialize() Then
            MessageBox.Show("Initialize Error")
            Exit Sub
        End If

        ' DataLoggingFlag must be set before the thread starts. The stop paths clear it and then
        ' wait for main.DataLoggingFinishFlag.
        main.DataLoggingFlag = True
        Dim loggingThread As System.Threading.Thread = New System.Threading.Thread(AddressOf main.DataLogging)
        loggingThread.Start()

        ' activeFlag is set only after the thread has started, and it is what sends the next click
        ' of this button down the stop path.
        activeFlag = True
    End Sub
    ''' <summary>
    ''' Toggles automatic offset cancelling. Switching on requests one offset cancel at once and
    ''' starts the quiet-time stopwatch. Switching off requests raw data from main and stops the
    ''' stopwatch; with calibFlag False, updateDataHandler also skips chkUpdateOffset.
    ''' </summary>
    Private Sub btnCalibration_Click(sender As Object, e As EventArgs) Handles btnCalibration.Click
        If calibFlag Then
            calibFlag = False
            btnCalibration.BackColor = Color.LightGray
            main.RequestSensorRawData = True
            autoOffsetCancelTime.Stop()
        Else
            calibFlag = True
            btnCalibration.BackColor = Color.GreenYellow
            main.RequestSensorOffsetCancel = True
            autoOffsetCancelTime.Reset()
            autoOffsetCancelTime.Start()
        End If

    End Sub
    ''' <summary>
    ''' Turns on data output from main and starts the 10 ms redraw timer, which keeps running until
    ''' a tick sees updateFlag False.
    ''' </summary>
    Private Sub btnStart2_Click(sender As Object, e As EventArgs) Handles btnStart2.Click

        main.DataOutputFlag = True
        btnStop.Enabled = True
        updateFlag = True
        TimerGraphUpdate.Interval = 10
        TimerGraphUpdate.Start()


    End Sub
    ''' <summary>
    ''' Only clears the flags. The next TimerGraphUpdate tick sees updateFlag False, re-enables the
    ''' buttons and stops itself.
    ''' </summary>
    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        main.DataOutputFlag = False
        updateFlag = False

    End Sub
    ''' <summary>
    ''' Sets the request flag that main acts on; the offset itself is not computed in this form.
    ''' </summary>
    Private Sub calcOffset()
        main.RequestSensorOffsetCancel = True
    End Sub

    ''' <summary>
    ''' Decides whether the sensor has been still long enough to re-zero. Every averaged force must
    ''' be below avgTh and every averaged moment below avgTh/100. The newest sample of each channel
    ''' must lie within sigmaTh of its average (sigmaTh/100 for moments). No soft/hard verdict may
    ''' be active, and the stopwatch must have passed updateTime milliseconds.
    ''' </summary>
    Private Function chkUpdateOffset(ByVal avgTh As Double, ByVal sigmaTh As Double, ByVal updateTime As Integer) As Boolean

        Dim ret As Boolean = True
        Dim currentElapsedTime As Integer
        currentElapsedTime = CInt(autoOffsetCancelTime.ElapsedMilliseconds)
        ' Example: with avgTh 0.5, a moment average of 0.006 already fails, because the moment
        ' limit is 0.005.
        If Math.Abs(moveX_avg) >= avgTh Or Math.Abs(moveY_avg) >= avgTh Or Math.Abs(moveZ_avg) >= avgTh Or
            Math.Abs(rotateX_avg) >= avgTh / 100 Or Math.Abs(rotateY_avg) >= avgTh / 100 Or Math.Abs(rotateZ_avg) >= avgTh / 100 Then

            ret = False
        End If

        ' The newest sample is the last list element, compared against the moving average that
        ' already includes it.
        If (Math.Abs(moveX_avg - moveX_arr(moveX_arr.Count - 1)) >= sigmaTh Or Math.Abs(moveY_avg - moveY_arr(moveY_arr.Count - 1)) >= sigmaTh Or Math.Abs(moveZ_avg - moveZ_arr(moveZ_arr.Count - 1)) >= sigmaTh Or
            Math.Abs(rotateX_avg - rotateX_arr(rotateX_arr.Count - 1)) >= sigmaTh / 100 Or Math.Abs(rotateY_avg - rotateY_arr(rotateY_arr.Count - 1)) >= sigmaTh / 100 Or Math.Abs(rotateZ_avg - rotateZ_arr(rotateZ_arr.Count - 1)) >= sigmaTh / 100) Then
            ret = False
        End If

        ' Every failing case restarts the stopwatch, so quiet time counts from zero again. The
        ' passing case restarts it too, so the next re-zero needs another full updateTime. Only
        ' the "not long enough yet" case leaves it running.
        If ret = False Then
            autoOffsetCancelTime.Reset()
            autoOffsetCancelTime.Start()
        ElseIf softness <> 0 Then
            autoOffsetCancelTime.Reset()
            autoOffsetCancelTime.Start()
            ret = False
        ElseIf currentElapsedTime > updateTime Then
            autoOffsetCancelTime.Reset()
            autoOffsetCancelTime.Start()
        Else
            ret = False
        End If

        Return ret

    End Function

    Private Sub tbxInterval_TextChanged(sender As Object, e As EventArgs) Handles tbxInterval.TextChanged

    End Sub

    ''' <summary>
    ''' Returns a raw timestamp in units of timerFrequency: performance counter counts when a
    ''' counter is available, otherwise DateTime ticks.
    ''' </summary>
    Private Function readTimerCounter() As Long
        Dim timerValue As Long

        If timerCounterFlag Then
            QueryPerformanceCounter(timerValue)
        Else
            timerValue = DateTime.Now().Ticks
        End If
        Return timerValue
    End Function

    Private Sub checkTimerCounter()
        ' QueryPerformanceFrequency returns False when no high-resolution counter exists. The
        ' fallback frequency matches DateTime's 100 ns ticks.
        If Not QueryPerformanceFrequency(timerFrequency) Then
            timerCounterFlag = False
            timerFrequency = 10000000
        Else
            timerCounterFlag = True
        End If
    End Sub

    ''' <summary>
    ''' Classifies a contact on one channel as soft (1), hard (2), or no verdict (0). A reading at
    ''' or above the collision threshold starts timing. After the detect time, the same channel is
    ''' compared with the softness threshold, and the verdict is returned on every call for the
    ''' display time. With the defaults, Fz rises to 2.0 and stays there for 500 ms; since 2.0 &lt;
    ''' 3.5, 1 is returned for the next 4000 ms, then 0.
    ''' </summary>
    Private Function softnessDetect(ByRef valueOutput() As Double) As Byte

        Dim retDetectFlag As Byte = 0

        ' When detection is disabled, no state is touched and 0 is returned, so the state machine
        ' resumes where it stopped once it is enabled again.
        If ckbSoftnessDetectEnable.Checked Then
            Try
                ' A change of target channel abandons any timing or display in progress.
                If preTarget <> SoftnessDetectTarget Then
                    detectingSoftness = False
                    collisionControlFlag = True
                    preTarget = SoftnessDetectTarget
                End If
                If Not detectingSoftness Then

                    If collisionControlFlag Then
                        If valueOutput(SoftnessDetectTarget) >= nudCollisionDetectTh.Value Then
                            collisionControlFlag = False
                            softnessTime = timeGetTime()
                            ' The box value, in milliseconds, is copied so that the wrap
                            ' adjustment can shorten the wait without changing the control.
                            softnessWaitTime = nudSoftnessDetectTime.Value

                        End If
                    Else
                        ' If the counter has wrapped since softnessTime, the wait is reduced by
                        ' the span from softnessTime up to MAX_TIME_GET_TIME.
                        If timeGetTime() - softnessTime < 0 Then
                            softnessWaitTime = softnessWaitTime - (MAX_TIME_GET_TIME - softnessTime)
                        End If
                        If timeGetTime() - softnessTime >= softnessWaitTime Then
                            If valueOutput(SoftnessDetectTarget) >= nudSoftnessDetectTh.Value Then
                                preSoftHard = 2
                            Else
                                preSoftHard = 1
                            End If
                            retDetectFlag = preSoftHard
                            detectingSoftness = True
                            softnessDisplayTime = timeGetTime()
                            softnessWaitTime = nudSoftnessDisplayTime.Value
                        Else
                            ' If the reading drops below the contact threshold before the detect
                            ' time ends, the measurement is cancelled without a verdict.
                            If valueOutput(SoftnessDetectTarget) < nudCollisionDetectTh.Value Then
                                detectingSoftness = False
                                collisionControlFlag = True
                            End If

                        End If
                    End If
                Else
                    ' The same wrap handling, here for the display period measured from
                    ' softnessDisplayTime.
                    If timeGetTime() - softnessDisplayTime < 0 Then
                        softnessWaitTime = softnessWaitTime - (MAX_TIME_GET_TIME - softnessDisplayTime)
                    End If
                    If timeGetTime() - softnessDisplayTime >= softnessWaitTime Then
                        retDetectFlag = 0
                        detectingSoftness = False
                        collisionControlFlag = True
                    Else
                        retDetectFlag = preSoftHard

                    End If
                End If
            Catch ex As Exception
                ' Any error, such as a target index outside valueOutput, returns the detector to
                ' the waiting state with a result of 0.
                detectingSoftness = False
                collisionControlFlag = True
            End Try

        End If
        Return retDetectFlag
    End Function

    Private Sub glcPyramid_Load(sender As Object, e As EventArgs) Handles glcPyramid.Load

        ' Runs once the GL context exists. The white background and depth testing make the
        ' pyramid's nearer faces hide the ones behind them.
        OpenTK.Graphics.OpenGL.GL.ClearColor(System.Drawing.Color.White)
        OpenTK.Graphics.OpenGL.GL.Enable(OpenTK.Graphics.OpenGL.EnableCap.DepthTest)
    End Sub
    ''' <summary>
    ''' Loads a fresh modelview matrix that looks at the origin from a point on a sphere of radius
    ''' 3, chosen by cbxVertexDirection, and then places four lights. vTheta turns the camera around
    ''' the Y axis and vPhi tilts it: index 5 (0, 0) gives a camera at (0, 0, 3), and index 4 (0,
    ''' 3.14) gives about (0, 0.005, -3).
    ''' </summary>
    Private Sub settingView()

        Dim vTheta As Double = 0
        Dim vPhi As Double = 0
        Dim lightV1Direction() As Single
        Dim lightV2Direction() As Single

        Select Case cbxVertexDirection.SelectedIndex
            Case 0
                vTheta = 0
                vPhi = 1.8
                lightV1Direction = {1.0F, -2.0F, 3.0F, 0.0F}
                lightV2Direction = {-1.0F, 2.0F, 3.0F, 0.0F}

            Case 1
                vTheta = 0
                vPhi = 1.57
                lightV1Direction = {1.0F, 2.0F, 3.0F, 0.0F}
                lightV2Direction = {-1.0F, -2.0F, 3.0F, 0.0F}
            Case 2
                vTheta = -1.6
                vPhi = 0.8
                lightV1Direction = {1.0F, 2.0F, 3.0F, 0.0F}
                lightV2Direction = {-1.0F, -2.0F, 3.0F, 0.0F}
            Case 3
                vTheta = 1.6
                vPhi = 0.8
                lightV1Direction = {-1.0F, 2.0F, 3.0F, 0.0F}
                lightV2Direction = {1.0F, -2.0F, 3.0F, 0.0F}
            Case 4
                vTheta = 0
                vPhi = 3.14
                lightV1Direction = {1.0F, 2.0F, 3.0F, 0.0F}
                lightV2Direction = {-1.0F, -2.0F, 3.0F, 0.0F}
            Case 5
                vTheta = 0
                vPhi = 0
                lightV1Direction = {1.0F, 2.0F, 3.0F, 0.0F}
                lightV2Direction = {-1.0F, -2.0F, 3.0F, 0.0F}
            Case Else
                vTheta = 0
                vPhi = 3.14
                lightV1Direction = {1.0F, 2.0F, 3.0F, 0.0F}
                lightV2Direction = {-1.0F, -2.0F, 3.0F, 0.0F}

        End Select

        ' Lights 2 and 3 point straight along +Y and -Y, whatever the view.
        Dim LightFaceDirection() As Single = {0.0F, 3.0F, 0.0F, 0.0F}
        Dim LightBottomDirection() As Single = {0.0F, -3.0F, 0.0F, 0.0F}
        Dim lightColor(3) As Single

        ' Spherical coordinates: x and z come from the turn vTheta scaled by cos(vPhi), and y from
        ' the tilt vPhi alone.
        Dim x As Double = 3.0 * System.Math.Sin(vTheta) * System.Math.Cos(vPhi)
        Dim y As Double = 3.0 * System.Math.Sin(vPhi)
        Dim z As Double = 3.0 * System.Math.Cos(vTheta) * System.Math.Cos(vPhi)

        ' LoadMatrix replaces the current modelview rather than multiplying into it, so repeated
        ' calls do not accumulate.
        Dim modelView As OpenTK.Matrix4 = OpenTK.Matrix4.LookAt(New OpenTK.Vector3(CSng(x), CSng(y), CSng(z)), OpenTK.Vector3.Zero, OpenTK.Vector3.UnitY)
        OpenTK.Graphics.OpenGL.GL.LoadMatrix(modelView)
        OpenTK.Graphics.OpenGL.GL.Enable(OpenTK.Graphics.OpenGL.EnableCap.Lighting)

        'ライトの明るさ設定
        lightColor = {0.3F, 0.3F, 0.3F, 1.0F}
        ' Only light 0 gets an ambient term; lights 1 to 3 keep OpenGL's default black ambient.
        OpenTK.Graphics.OpenGL.GL.Light(OpenTK.Graphics.OpenGL.LightName.Light0, OpenTK.Graphics.OpenGL.LightParameter.Ambient, lightColor)

        'ライト色
        OpenTK.Graphics.OpenGL.GL.Light(OpenTK.Graphics.OpenGL.LightName.Light0, OpenTK.Graphics.OpenGL.LightParameter.Diffuse, System.Drawing.Color.Navy)
        OpenTK.Graphics.OpenGL.GL.Light(OpenTK.Graphics.OpenGL.LightName.Light0, OpenTK.Graphics.OpenGL.LightParameter.Specular, System.Drawing.Color.Black)

        ' OpenGL transforms a light position by the modelview matrix current at this call. Setting
        ' the positions after LoadMatrix therefore fixes the lights in world space, where the
        ' later object transforms in drawRotate do not move them. A w of 0 makes each light
        ' directional.
        OpenTK.Graphics.OpenGL.GL.Light(OpenTK.Graphics.OpenGL.LightName.Light0, OpenTK.Graphics.OpenGL.LightParameter.Position, lightV1Direction)

        'ライト色
        OpenTK.Graphics.OpenGL.GL.Light(OpenTK.Graphics.OpenGL.LightName.Light1, OpenTK.Graphics.OpenGL.LightParameter.Diffuse, System.Drawing.Color.Blue)

        OpenTK.Graphics.OpenGL.GL.Light(OpenTK.Graphics.OpenGL.LightName.Light1, OpenTK.Graphics.OpenGL.LightParameter.Position, lightV2Direction)

        OpenTK.Graphics.OpenGL.GL.Light(OpenTK.Graphics.OpenGL.LightName.Light2, OpenTK.Graphics.OpenGL.LightParameter.Diffuse, System.Drawing.Color.Cyan)
        OpenTK.Graphics.OpenGL.GL.Light(OpenTK.Graphics.OpenGL.LightName.Light2, OpenTK.Graphics.OpenGL.LightParameter.Position, LightFaceDirection)

        OpenTK.Graphics.OpenGL.GL.Light(OpenTK.Graphics.OpenGL.LightName.Light3, OpenTK.Graphics.OpenGL.LightParameter.Diffuse, System.Drawing.Color.Red)
        OpenTK.Graphics.OpenGL.GL.Light(OpenTK.Graphics.OpenGL.LightName.Light3, OpenTK.Graphics.OpenGL.LightParameter.Position, LightBottomDirection)


        OpenTK.Graphics.OpenGL.GL.Enable(OpenTK.Graphics.OpenGL.EnableCap.Light0)
        OpenTK.Graphics.OpenGL.GL.Enable(OpenTK.Graphics.OpenGL.EnableCap.Light1)
        OpenTK.Graphics.OpenGL.GL.Enable(OpenTK.Graphics.OpenGL.EnableCap.Light2)
        OpenTK.Graphics.OpenGL.GL.Enable(OpenTK.Graphics.OpenGL.EnableCap.Light3)



    End Sub

    ''' <summary>
    ''' Rebuilds the viewport and a 60-degree perspective for the new aspect ratio, with a depth
    ''' range of 0.1 to 10 that contains the camera distance of 3 from settingView. The mode is set
    ''' back to Modelview before settingView, because that method loads into whichever matrix is
    ''' current.
    ''' </summary>
    Private Sub glcPyramid_Resize(sender As Object, e As EventArgs) Handles glcPyramid.Resize
        OpenTK.Graphics.OpenGL.GL.Viewport(0, 0, glcPyramid.Size.Width, glcPyramid.Size.Height)
        OpenTK.Graphics.OpenGL.GL.MatrixMode(OpenTK.Graphics.OpenGL.MatrixMode.Projection)
        Dim p As OpenTK.Matrix4 = OpenTK.Matrix4.CreatePerspectiveFieldOfView(Math.PI / 3, CSng(glcPyramid.AspectRatio), CSng(0.1), CSng(10))
        OpenTK.Graphics.OpenGL.GL.LoadMatrix(p)
        OpenTK.Graphics.OpenGL.GL.MatrixMode(OpenTK.Graphics.OpenGL.MatrixMode.Modelview)
        Call Me.settingView()

    End Sub

    ''' <summary>
    ''' Clears colour and depth, sets the pyramid's material, draws it under the current view and
    ''' then shows the back buffer.
    ''' </summary>
    Private Sub glPyramid_Paint(sender As Object, e As PaintEventArgs) Handles glcPyramid.Paint

        OpenTK.Graphics.OpenGL.GL.Clear(OpenTK.Graphics.OpenGL.ClearBufferMask.ColorBufferBit Or OpenTK.Graphics.OpenGL.ClearBufferMask.DepthBufferBit)

        OpenTK.Graphics.OpenGL.GL.Material(OpenTK.Graphics.OpenGL.MaterialFace.FrontAndBack, OpenTK.Graphics.OpenGL.MaterialParameter.Ambient, System.Drawing.Color.Blue)
        OpenTK.Graphics.OpenGL.GL.Material(OpenTK.Graphics.OpenGL.MaterialFace.FrontAndBack, OpenTK.Graphics.OpenGL.MaterialParameter.Diffuse, System.Drawing.Color.SkyBlue)
        OpenTK.Graphics.OpenGL.GL.Material(OpenTK.Graphics.OpenGL.MaterialFace.FrontAndBack, OpenTK.Graphics.OpenGL.MaterialParameter.Specular, System.Drawing.Color.Navy)

        Call Me.drawRotate()

        glcPyramid.SwapBuffers()
    End Sub

    ''' <summary>
    ''' Moves and turns the pyramid from the current moving averages: forces translate it, and
    ''' moments rotate it about X, then Y, then Z. PushMatrix and PopMatrix leave the view from
    ''' settingView unchanged for the next frame.
    ''' </summary>
    Private Sub drawRotate()

        OpenTK.Graphics.OpenGL.GL.PushMatrix()

        ' Example: moveX_avg 2 with gain -1 shifts the model by -1 on X. The Fz term is scaled by
        ' 0.2 and passed as the third, Z, argument.
        Dim rotation1 As Double = moveX_avg * 0.5 * nudGainFx.Value
        Dim rotation3 As Double = moveY_avg * 0.5 * nudGainFy.Value
        Dim rotation2 As Double = moveZ_avg * 0.2 * nudGainFz.Value

        ' Mod binds looser than *, so the whole product is reduced to an angle in degrees between
        ' -360 and 360. For example, rotateX_avg 0.01 with gain 1 gives 30 degrees.
        Dim rotation4 As Double = rotateX_avg * 3000 * nudGainMx.Value Mod 360
        Dim rotation5 As Double = rotateY_avg * 3000 * nudGainMy.Value Mod 360
        Dim rotation6 As Double = rotateZ_avg * 4000 * nudGainMz.Value Mod 360

        OpenTK.Graphics.OpenGL.GL.Translate(rotation1, rotation3, rotation2)
        OpenTK.Graphics.OpenGL.GL.Rotate(rotation4, 1.0, 0.0, 0.0) 'x軸周り
        OpenTK.Graphics.OpenGL.GL.Rotate(rotation5, 0.0, 1.0, 0.0) 'y軸周り
        OpenTK.Graphics.OpenGL.GL.Rotate(rotation6, 0.0, 0.0, 1.0) 'z軸周り

        Call Me.drawBox()

        OpenTK.Graphics.OpenGL.GL.PopMatrix()
    End Sub
    ''' <summary>
    ''' Draws a square pyramid with edge a. The base square lies in the z = 0 plane, centred on the
    ''' origin, and the apex sits 0.866·a along -Z. Each side is a single triangle from the apex
    ''' with one axis-aligned normal for lighting, and the base is two triangles split along the
    ''' rightFore–leftRear diagonal.
    ''' </summary>
    Private Sub drawBox()

        Dim a As Double = 1.0
        Dim top() As Double = {0.0, 0.0, -1.0 * 0.866 * a}
        Dim rightFore() As Double = {1.0 * 0.5 * a, 1.0 * 0.5 * a, 0.0}
        Dim rightRear() As Double = {1.0 * 0.5 * a, -1.0 * 0.5 * a, 0.0}
        Dim leftRear() As Double = {-1.0 * 0.5 * a, -1.0 * 0.5 * a, 0.0}
        Dim leftFore() As Double = {-1.0 * 0.5 * a, 1.0 * 0.5 * a, 0.0}

        OpenTK.Graphics.OpenGL.GL.Begin(OpenTK.Graphics.OpenGL.PrimitiveType.TriangleStrip)
        OpenTK.Graphics.OpenGL.GL.Normal3(OpenTK.Vector3.UnitX)
        OpenTK.Graphics.OpenGL.GL.Vertex3(top(0), top(1), top(2))
        OpenTK.Graphics.OpenGL.GL.Vertex3(rightFore(0), rightFore(1), rightFore(2))
        OpenTK.Graphics.OpenGL.GL.Vertex3(rightRear(0), rightRear(1), rightRear(2))
        OpenTK.Graphics.OpenGL.GL.End()

        OpenTK.Graphics.OpenGL.GL.Begin(OpenTK.Graphics.OpenGL.PrimitiveType.TriangleStrip)
        OpenTK.Graphics.OpenGL.GL.Normal3(-OpenTK.Vector3.UnitX)
        OpenTK.Graphics.OpenGL.GL.Vertex3(top(0), top(1), top(2))
        OpenTK.Graphics.OpenGL.GL.Vertex3(leftRear(0), leftRear(1), leftRear(2))
        OpenTK.Graphics.OpenGL.GL.Vertex3(leftFore(0), leftFore(1), leftFore(2))
        OpenTK.Graphics.OpenGL.GL.End()

        OpenTK.Graphics.OpenGL.GL.Begin(OpenTK.Graphics.OpenGL.PrimitiveType.TriangleStrip)
        OpenTK.Graphics.OpenGL.GL.Normal3(OpenTK.Vector3.UnitZ)
        OpenTK.Graphics.OpenGL.GL.Vertex3(top(0), top(1), top(2))
        OpenTK.Graphics.OpenGL.GL.Vertex3(rightFore(0), rightFore(1), rightFore(2))
        OpenTK.Graphics.OpenGL.GL.Vertex3(leftFore(0), leftFore(1), leftFore(2))
        OpenTK.Graphics.OpenGL.GL.End()

        OpenTK.Graphics.OpenGL.GL.Begin(OpenTK.Graphics.OpenGL.PrimitiveType.TriangleStrip)
        OpenTK.Graphics.OpenGL.GL.Normal3(-OpenTK.Vector3.UnitZ)
        OpenTK.Graphics.OpenGL.GL.Vertex3(top(0), top(1), top(2))
        OpenTK.Graphics.OpenGL.GL.Vertex3(rightRear(0), rightRear(1), rightRear(2))
        OpenTK.Graphics.OpenGL.GL.Vertex3(leftRear(0), leftRear(1), leftRear(2))
        OpenTK.Graphics.OpenGL.GL.End()


        OpenTK.Graphics.OpenGL.GL.Begin(OpenTK.Graphics.OpenGL.PrimitiveType.TriangleStrip)
        OpenTK.Graphics.OpenGL.GL.Normal3(-OpenTK.Vector3.UnitY)
        OpenTK.Graphics.OpenGL.GL.Vertex3(rightFore(0), rightFore(1), rightFore(2))
        OpenTK.Graphics.OpenGL.GL.Vertex3(rightRear(0), rightRear(1), rightRear(2))
        OpenTK.Graphics.OpenGL.GL.Vertex3(leftRear(0), leftRear(1), leftRear(2))
        OpenTK.Graphics.OpenGL.GL.End()


        OpenTK.Graphics.OpenGL.GL.Begin(OpenTK.Graphics.OpenGL.PrimitiveType.TriangleStrip)
        OpenTK.Graphics.OpenGL.GL.Normal3(-OpenTK.Vector3.UnitY)
        OpenTK.Graphics.OpenGL.GL.Vertex3(rightFore(0), rightFore(1), rightFore(2))
        OpenTK.Graphics.OpenGL.GL.Vertex3(leftRear(0), leftRear(1), leftRear(2))
        OpenTK.Graphics.OpenGL.GL.Vertex3(leftFore(0), leftFore(1), leftFore(2))
        OpenTK.Graphics.OpenGL.GL.End()


    End Sub


    Private Sub cbxRotation_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxVertexDirection.SelectedIndexChanged

        ' Re-aims the camera whenever the view selection changes, including when Load sets it.
        Call settingView()
    End Sub

    ''' <summary>
    ''' The button text doubles as the state. Hiding the controller group moves the GL panel up and
    ''' makes it taller by the same amount, and showing it reverses exactly that, so two clicks
    ''' restore the layout.
    ''' </summary>
    Private Sub btnEnableMenu_Click(sender As Object, e As EventArgs) Handles btnEnableMenu.Click
        If btnEnableMenu.Text = "<<" Then
            gbxControler.Visible = False
            btnEnableMenu.Text = ">>"
            pnlPyramid.Top = pnlPyramid.Top - (gbxControler.Height - btnEnableMenu.Height - 10)
            pnlPyramid.Height = pnlPyramid.Height + (gbxControler.Height - btnEnableMenu.Height - 10)

        Else
            gbxControler.Visible = True
            btnEnableMenu.Text = "<<"
            pnlPyramid.Top = pnlPyramid.Top + (gbxControler.Height - btnEnableMenu.Height - 10)
            pnlPyramid.Height = pnlPyramid.Height - (gbxControler.Height - btnEnableMenu.Height - 10)
        End If
    End Sub

    Private Sub ckbSoftnessDetectEnable_CheckedChanged(sender As Object, e As EventArgs) Handles ckbSoftnessDetectEnable.CheckedChanged
        ' Only shows or hides the display box; softnessDetect checks the same checkbox on its own.
        If ckbSoftnessDetectEnable.Checked Then
            tbxSoftnessDisp.Visible = True
        Else
            tbxSoftnessDisp.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Runs every 10 ms while active: it shows the latest soft/hard verdict, repaints the pyramid
    ''' from the current averages and pumps messages. Nothing happens until updateDataHandler has
    ''' delivered at least one sample.
    ''' </summary>
    Private Sub TimerGraphUpdate_Tick(sender As Object, e As EventArgs) Handles TimerGraphUpdate.Tick
        'まだ更新されていない場合処理終了
        If loggerCount = 0 Then
            Exit Sub
        End If

        If softness = 1 Then
            tbxSoftnessDisp.Text = "Soft"
            tbxSoftnessDisp.ForeColor = Color.Blue

        ElseIf softness = 2 Then
            tbxSoftnessDisp.Text = "Hard"
            tbxSoftnessDisp.ForeColor = Color.Red

        Else
            tbxSoftnessDisp.Text = "-"
            tbxSoftnessDisp.ForeColor = SystemColors.WindowText

        End If
        ' Refresh paints at once, running glPyramid_Paint and drawRotate with the averages as they
        ' are at this moment.
        Call glcPyramid.Refresh()
        System.Windows.Forms.Application.DoEvents()

        ' After Stop, this tick restores the buttons and stops the timer. Start is re-enabled only
        ' if logging is still active.
        If updateFlag = False Then
            btnInit.Enabled = True
            If activeFlag Then
                btnStart2.Enabled = True
            End If

            btnStop.Enabled = False
            TimerGraphUpdate.Stop()

        End If
    End Sub

    ''' <summary>
    ''' Runs for each main.updateData event. It appends the six raw channels to their windows and
    ''' recomputes the moving averages. It then derives gain-applied averages for softnessDetect
    ''' and, when calibration is on, checks for an automatic re-zero. Finally it scales
    ''' main.SensorData in place by the gains. The averages stay unscaled, and drawRotate applies
    ''' the box gains to them itself.
    ''' </summary>
    Private Sub updateDataHandler() Handles main.updateData

        eventflag = True
        moveX_arr.Add(main.SensorData(MMS101_main.ColNum.ColMoveX))
        moveY_arr.Add(main.SensorData(MMS101_main.ColNum.ColMoveY))
        moveZ_arr.Add(main.SensorData(MMS101_main.ColNum.ColMoveZ))
        rotateX_arr.Add(main.SensorData(MMS101_main.ColNum.ColRotateX))
        rotateY_arr.Add(main.SensorData(MMS101_main.ColNum.ColRotateY))
        rotateZ_arr.Add(main.SensorData(MMS101_main.ColNum.ColRotateZ))

        ' All six lists grow and shrink together, so moveX_arr's count stands for all of them.
        If moveX_arr.Count() >= moveArrMax Then
            moveX_arr.RemoveAt(0)
            moveY_arr.RemoveAt(0)
            moveZ_arr.RemoveAt(0)
            rotateX_arr.RemoveAt(0)
            rotateY_arr.RemoveAt(0)
            rotateZ_arr.RemoveAt(0)
        End If
        moveX_avg = moveX_arr.Average()
        moveY_avg = moveY_arr.Average()
        moveZ_avg = moveZ_arr.Average()
        rotateX_avg = rotateX_arr.Average()
        rotateY_avg = rotateY_arr.Average()
        rotateZ_avg = rotateZ_arr.Average()

        softnessInput(0) = moveX_avg * Fx_Value
        softnessInput(1) = moveY_avg * Fy_Value
        softnessInput(2) = moveZ_avg * Fz_Value
        softnessInput(3) = rotateX_avg * Mx_Value
        softnessInput(4) = rotateY_avg * My_Value
        softnessInput(5) = rotateZ_avg * Mz_Value

        ' softness is read by the graph timer, and by chkUpdateOffset, which will not re-zero
        ' while a verdict is shown.
        softness = softnessDetect(softnessInput)
        If calibFlag Then
            Dim updateOffsetFlag As Boolean = False
            Try
                ' The boxes supply the average limit, the sample-to-average limit and the quiet
                ' time in milliseconds; any exception counts as "do not re-zero".
                updateOffsetFlag = chkUpdateOffset(nudOffsetOpenTh.Value, nudOffsetDeltaForceTh.Value, nudOffsetDownTime.Value)
            Catch ex As Exception
            End Try

            If updateOffsetFlag Then
                Call calcOffset()
            End If
        End If
        ' Applied after the raw values have been copied, so the windows never see gain-scaled
        ' data, while main.SensorData holds scaled values from here on.
        main.SensorData(MMS101_main.ColNum.ColMoveX) *= +Fx_Value
        main.SensorData(MMS101_main.ColNum.ColMoveY) *= +Fy_Value
        main.SensorData(MMS101_main.ColNum.ColMoveZ) *= +Fz_Value
        main.SensorData(MMS101_main.ColNum.ColRotateX) *= +Mx_Value
        main.SensorData(MMS101_main.ColNum.ColRotateY) *= +My_Value
        main.SensorData(MMS101_main.ColNum.ColRotateZ) *= +Mz_Value
        main.SensorTime *= 1

        ' loggerCount only has to become non-zero for the graph timer to start drawing.
        loggerCount += 1
        eventflag = False

    End Sub

    ''' <summary>
    ''' Tracks whether both rails are on. The power button toggles them together and enables Init
    ''' only while they are on.
    ''' </summary>
    Private powerSwitch As Boolean = False

    Private Sub btnPower_Click(sender As Object, e As EventArgs) Handles btnPower.Click

        If powerSwitch Then
            Call vdd12_OFF()
            Call vdd45_OFF()
            powerSwitch = False
            btnInit.Enabled = False
        Else
            Call vdd12_ON()
            Call vdd45_ON()
            powerSwitch = True
            btnInit.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Each rail call sends a regulator number and an on/off value to the controller, then updates
    ''' that rail's indicator image.
    ''' </summary>
    Private Sub vdd12_ON()
        main.mcuController.SwitchRegulator(0, 1)
        pbxVDD12.Image = (My.Resources.ResourceManager.GetObject("yellow_on"))
    End Sub

    ''' <summary>
    ''' Public because SetComport reaches it through a late-bound Object.
    ''' </summary>
    Public Sub vdd12_OFF()
        main.mcuController.SwitchRegulator(0, 0)
        pbxVDD12.Image = (My.Resources.ResourceManager.GetObject("light_off"))
    End Sub

    Private Sub vdd45_ON()
        main.mcuController.SwitchRegulator(5, 1)
        pbxVDD45.Image = (My.Resources.ResourceManager.GetObject("yellow_on"))
    End Sub

    Public Sub vdd45_OFF()
        main.mcuController.SwitchRegulator(5, 0)
        pbxVDD45.Image = (My.Resources.ResourceManager.GetObject("light_off"))

    End Sub

    Private Sub cbxSoftnessDetectTarget_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxSoftnessDetectTarget.SelectedIndexChanged

        ' The combo index is used directly as the column index into softnessInput, so its items
        ' must follow sensor column order 0 to 5.
        SoftnessDetectTarget = cbxSoftnessDetectTarget.SelectedIndex
    End Sub

    ''' <summary>
    ''' Saves the settings, closes this form and opens a LoggerForm on the same port as a modal
    ''' dialog. Me.Close first runs PyramidForm_Closing, which stops logging, switches the rails
    ''' off, writes the file again and closes the port; SetComport then reopens the port on the new
    ''' form.
    ''' </summary>
    Private Sub btnChangeLogger_Click(sender As Object, e As EventArgs) Handles btnChangeLogger.Click

        Dim setFileName As String = strCurrentDir + "\Settings\PyramidSettings.txt"
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim sw As New System.IO.StreamWriter(setFileName, False, enc)

        Try
            intervalCycle = tbxInterval.Text
            restartCycle = tbxRestartTiming.Text
        Catch ex As Exception
        End Try

        Try

            sw.WriteLine("Interval," + intervalCycle.ToString(cultureInvariant))
            sw.WriteLine("RestartTimes," + restartCycle.ToString(cultureInvariant))
            sw.WriteLine("XWidth," + tRange.ToString(cultureInvariant))
            sw.WriteLine("VertexDirection," + cbxVertexDirection.SelectedIndex.ToString(cultureInvariant))
            sw.WriteLine("GainFx," + nudGainFx.Value.ToString(cultureInvariant))
            sw.WriteLine("GainFy," + nudGainFy.Value.ToString(cultureInvariant))
            sw.WriteLine("GainFz," + nudGainFz.Value.ToString(cultureInvariant))
            sw.WriteLine("GainMx," + nudGainMx.Value.ToString(cultureInvariant))
            sw.WriteLine("GainMy," + nudGainMy.Value.ToString(cultureInvariant))
            sw.WriteLine("GainMz," + nudGainMz.Value.ToString(cultureInvariant))
            sw.WriteLine("OffsetOpenTh," + nudOffsetOpenTh.Value.ToString(cultureInvariant))
            sw.WriteLine("OffsetDeltaTh," + nudOffsetDeltaForceTh.Value.ToString(cultureInvariant))
            sw.WriteLine("OffsetDownTime," + nudOffsetDownTime.Value.ToString(cultureInvariant))
            sw.WriteLine("SoftnessTarget," + cbxSoftnessDetectTarget.SelectedIndex.ToString(cultureInvariant))
            sw.WriteLine("CollisionDetectTh," + nudCollisionDetectTh.Value.ToString(cultureInvariant))
            sw.WriteLine("SoftnessDetectTh," + nudSoftnessDetectTh.Value.ToString(cultureInvariant))
            sw.WriteLine("SoftnessDetectTime," + nudSoftnessDetectTime.Value.ToString(cultureInvariant))
            sw.WriteLine("SoftnessDispTime," + nudSoftnessDisplayTime.Value.ToString(cultureInvariant))
            sw.WriteLine("ModelSelect," + model_select.ToString(cultureInvariant))
        Catch ex As Exception

        End Try

        sw.Close()

        Me.Close()
        ' Not disposed here: under Mono, disposing a modal form inside its own loop ends the next dialog at once.

        Dim LoggerForm As LoggerForm = New LoggerForm
        LoggerForm.model_select = model_select
        LoggerForm.EvaluationBoardIndex = EvaluationBoardIndex
        ' SetComport uses this form's port name and board index, not the new form's.
        Call SetComport(LoggerForm)
        LoggerForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' One handler serves all six gain boxes and recopies all six values, except while
    ''' updateDataHandler is running.
    ''' </summary>
    Private Sub tbxGain_TextChanged(sender As Object, e As EventArgs) Handles nudGainMy.TextChanged, nudGainMx.TextChanged, nudGainFz.TextChanged, nudGainFy.TextChanged, nudGainFx.TextChanged, nudGainMz.TextChanged
        If eventflag Then

        Else
            Fx_Value = nudGainFx.Value
            Fy_Value = nudGainFy.Value
            Fz_Value = nudGainFz.Value
            Mx_Value = nudGainMx.Value
            My_Value = nudGainMy.Value
            Mz_Value = nudGainMz.Value
        End If
    End Sub

    ''' <summary>
    ''' Prepares another form that has the same members as this one, reached late-bound through
    ''' Object. It reopens that form's port with this form's port name, at a baud rate chosen by
    ''' EvaluationBoardIndex, then selects the board and reads the firmware version. If the version
    ''' is in firmware_version, it switches the rails off and enables the form's Init and power
    ''' controls. A non-zero first reply byte stops the setup.
    ''' </summary>
    Public Sub SetComport(f As Object)

        Dim byteArray = New Byte(16) {}
        Call f.main.mcuController.Close()
        f.main.mcuController.PortName = main.mcuController.PortName
        f.ComPortFlag = ComPortFlag

        ' Board 0 uses 1,000,000 baud, board 2 uses 250,000, and board 1 or any other index uses
        ' 921,600.
        If EvaluationBoardIndex = 0 Then
            f.main.mcuController.BaudRate = 1000000
        ElseIf EvaluationBoardIndex = 1 Then
            f.main.mcuController.BaudRate = 921600
        ElseIf EvaluationBoardIndex = 2 Then
            f.main.mcuController.BaudRate = 250000
        Else
            f.main.mcuController.BaudRate = 921600
        End If

        f.main.mcuController.Open()

        ' Board 2 skips SelectBoard. Every other index must answer with status 0 in the first
        ' byte; otherwise setup returns with no message and the port still open.
        If EvaluationBoardIndex = 0 Then
            byteArray = f.main.mcuController.SelectBoard()
            If byteArray(0) <> &H0 Then
                Exit Sub
            Else
            End If
        ElseIf EvaluationBoardIndex = 1 Then
            byteArray = f.main.mcuController.SelectBoard()
            If byteArray(0) <> &H0 Then
                Exit Sub
            Else
            End If
        ElseIf EvaluationBoardIndex = 2 Then
        Else
            byteArray = f.main.mcuController.SelectBoard()
            If byteArray(0) <> &H0 Then
                Exit Sub
            Else
            End If
        End If

        byteArray = f.main.mcuController.ReadFwVersion()

        If byteArray(0) <> &H0 Then
            MessageBox.Show("Please confirm COMPORT.")

            Exit Sub
        End If
        Dim ver As String = byteArray(2).ToString()
        f.FirmwareVer(0) = byteArray(2)
        For i As Integer = 3 To byteArray.Length - 1          ' データ分を読み込む
            ver += "." + byteArray(i).ToString()
            f.FirmwareVer(i - 2) = byteArray(i)                        ' バージョン格納
        Next

        f.tssFirmwareVersion.Text = "Firmware Version : " + ver

        ' N counts the entries passed before a match, so it equals the list length only when no
        ' entry matched.
        Dim N As Integer = 0

        For k As Integer = 0 To firmware_version.Length - 1
            If ver = firmware_version(k) Then
                Exit For
            End If
            N += 1
        Next

        If N = firmware_version.Length Then
            MessageBox.Show("Firmware Version Mismatch! You cannot use this application." + Environment.NewLine + f.tssApplicationVersion.Text + Environment.NewLine + f.tssFirmwareVersion.Text)
        Else
            ' On a match the rails start off and the user powers them with btnPower. Board 2 has
            ' no power group to enable.
            f.vdd12_OFF()
            f.vdd45_OFF()
            f.btnInit.Enabled = True
            If EvaluationBoardIndex <> 2 Then
                f.gbxPower.Enabled = True
            End If
            f.btnPower.Select()
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnModelSet.Click
        ' Sends model_select to the controller; Init is enabled only when the first reply byte is
        ' 0.
        If main.mcuController.ModelSet(model_select)(0) <> &H0 Then
            MessageBox.Show("Sensor model set error! You cannot use this application.")
            Exit Sub
        End If

        btnInit.Enabled = True
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        ' The model_select chosen here is what btnModelSet sends and what the settings file
        ' stores.
        model_select = 0
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        model_select = 1
    End Sub
End Class
