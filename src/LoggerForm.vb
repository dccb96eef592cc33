' Connects to an evaluation board over a serial port and runs a logging loop in main. It records
' six force and moment channels into shared arrays, plots them on two NPlot charts and saves them
' as delimited text. The expected order is btnSetComport (open the port, check the firmware, power
' off), then optionally Power and model set, then btnInit to start main.DataLogging on a new
' thread, then Start and Stop to fill the arrays through the updateData event, and finally Save.
' updateDataHandler, the chart timer and the save routine all read the logging arrays and
' loggingCounter. Window size, graph size and entry values persist in Settings\LoggerSettings.txt
' between runs.
Imports NPlot
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports System.Threading
Imports System.Globalization

Public Class LoggerForm

    ''' <summary>
    ''' Four version bytes read from the board. Index 0 holds response byte 2 and the rest come from
    ''' the bytes after it; btnSetComport fills this array, or another form's SetComport call does.
    ''' </summary>
    Public FirmwareVer(3) As Byte
    Dim applicationTile As String = "MMS101 Evaluation Program"
    ''' <summary>
    ''' Firmware versions that the version check accepts. firmware_version2 is also accepted, and
    ''' when the board reports it, btnSetComport turns model selection off.
    ''' </summary>
    Dim firmware_version() As String = {"1.0.0.0", "2.0.0.0"}
    Dim firmware_version2 As String = "2.0.0.4"
    ''' <summary>
    ''' Defaults used when the settings file is missing or unreadable. initWidth and initHeight are
    ''' also the baseline from which SizeChanged measures how much the charts grow.
    ''' </summary>
    Dim initWidth As Integer = 990
    Dim initHeight As Integer = 780
    Dim GraphWidth As Integer = 759
    Dim GraphHeight As Integer = 290

    ''' <summary>
    ''' The invariant culture parses and writes the settings file, so it reads the same under any
    ''' regional format. cultureBackup is the user's culture, and the log save uses it to detect a
    ''' clash with the decimal separator.
    ''' </summary>
    Private cultureInvariant As CultureInfo 'Font
    Dim cultureBackup As CultureInfo
    Public EvaluationBoardIndex As Byte = 0

    Dim strCurrentDir As String
    ''' <summary>
    ''' Each array has one slot per sample plus an unused slot 0. btnStart sizes each to
    ''' numberOfMeasuringCycles + 1 elements and updateDataHandler writes from index 1, so
    ''' loggingCounter is both the sample count and the index of the newest sample.
    ''' </summary>
    Dim loggingTime() As Double
    Dim loggingFxData() As Double
    Dim loggingFyData() As Double
    Dim loggingFzData() As Double
    Dim loggingMxData() As Double
    Dim loggingMyData() As Double
    Dim loggingMzData() As Double
    Dim loggingCounter As Integer

    ''' <summary>
    ''' Line series attached to the two charts in Load. drawFxFyFz and drawMxMyMz replace their data
    ''' arrays on every redraw.
    ''' </summary>
    Dim nppFxData As New NPlot.LinePlot
    Dim nppFyData As New NPlot.LinePlot
    Dim nppFzData As New NPlot.LinePlot
    Dim nppMxData As New NPlot.LinePlot
    Dim nppMyData As New NPlot.LinePlot
    Dim nppMzData As New NPlot.LinePlot
    Dim nppTempData As New NPlot.LinePlot

    ''' <summary>
    ''' The sample count at which updateDataHandler stops recording; btnStart sets it.
    ''' </summary>
    Dim numberOfMeasuringCycles As Integer
    ''' <summary>
    ''' Fallback values used when a range text box does not convert. The center values are the
    ''' midpoints of the Y axes that the draw routines use.
    ''' </summary>
    Dim defaultTimeRange As Double = 10.0
    Dim defaultForceRange As Double = 40.0
    Dim defaultMomentRange As Double = 0.2
    Dim chartForceCenter As Double = 0.0
    Dim chartMomentCenter As Double = 0.0
    ''' <summary>
    ''' The largest time span, in seconds, that the charts may show: ten times the interval box
    ''' value. btnStart and initializeGraphicChart recompute it.
    ''' </summary>
    Dim chartTimeRangeLimit As Double = 10.0
    ''' <summary>
    ''' Values last loaded from or saved to the settings file. If a text box fails to convert at
    ''' save time, the save falls back to the value held here.
    ''' </summary>
    Dim backupIntervalTime As Integer = 0
    Dim backupRestartCycle As Integer = 0
    Dim backupmeasureCycle As Integer = 0
    Dim backupTimeRange As Double = 0
    Dim backupForceRange As Double = 0
    Dim backupMomentRange As Double = 0

    ''' <summary>
    ''' activeFlag is True while the logging thread started by btnInit should run. updateFlag is
    ''' True while samples are recorded, between Start and either Stop or the cycle limit.
    ''' graphicFlag alternates which chart the timer redraws. offsetFlag True means the next Cancel
    ''' Offset click asks for offset cancelling.
    ''' </summary>
    Dim activeFlag As Boolean = False
    Dim updateFlag As Boolean = False
    Dim graphicFlag As Boolean = True
    Dim offsetFlag As Boolean = True
    ''' <summary>
    ''' Set at the end of Load so SizeChanged ignores the resizes Load itself makes. ComPortFlag
    ''' records a successful port setup, and SetComport copies it to the next form.
    ''' </summary>
    Public initializeFlag As Boolean = False
    Public ComPortFlag As Boolean = False
    Public model_select As Byte = 0
    ''' <summary>
    ''' True when the board's firmware allows the sensor model to be chosen; btnSetComport decides
    ''' it from the version read.
    ''' </summary>
    Public modelChangeEnable As Boolean = False

    Dim dataLogging As Thread
    ''' <summary>
    ''' Toggled by btnPower. It tracks only what this form last sent, not a state read back from the
    ''' board.
    ''' </summary>
    Dim powerSwitch As Boolean = False
    ''' <summary>
    ''' Counts per second of the source that readTimerCounter uses; checkTimerCounter sets it.
    ''' </summary>
    Dim timerFrequency As Int64


    Dim timerCounterFlag As Boolean = True

    ''' <summary>
    ''' Holds the serial controller and the logging flags. WithEvents lets updateDataHandler receive
    ''' its updateData event.
    ''' </summary>
    Public WithEvents main As New MMS101_main

#Region "Import Dll"




#End Region

    ''' <summary>
    ''' Builds the port list, loads saved settings, sizes and wires both charts, then enables
    ''' controls. Which controls are enabled depends on ComPortFlag (already set when another form
    ''' passed the port on through SetComport) and on the board type.
    ''' </summary>
    Private Sub LoggerForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cultureMS As CultureInfo
        Dim strTmp() As String
        'カレントディレクトリの取得
        If strCurrentDir = "" Then
            strCurrentDir = System.IO.Directory.GetCurrentDirectory
        End If

        '初期数値をコンマ交じりにする
        cultureBackup = CultureInfo.CurrentCulture  '現在の設定を保存
        cultureInvariant = CultureInfo.InvariantCulture

        'コンポート名取得
        Dim portNames As String() = SerialPort.GetPortNames()
        Dim portName As String

        For Each portName In portNames
            cbxPortName.Items.Add(portName)
        Next
        ' Selects the last listed port. With no ports the index becomes -1, which leaves the box
        ' empty.
        cbxPortName.SelectedIndex = portNames.Length - 1
        Me.Text = applicationTile

        Dim fileVer As FileVersionInfo
        'アプリケーションバージョンを取得する
        fileVer = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location)
        tssApplicationVersion.Text = "Application Version : " & fileVer.FileVersion.ToString()

        '設定書式ファイル取得
        Dim readDataFile As String
        Dim linesStr() As String
        Dim strWord() As String
        Dim msglog As String


        readDataFile = strCurrentDir & "\Settings\LoggerSettings.txt"
        ' The file is used only when it has exactly 11 lines, in the order FormClosing writes
        ' them. Each line is "name,value" and only the part after the first comma is parsed. Any
        ' exception (missing file, short line, bad number) is swallowed: fields not yet reached
        ' keep their defaults, while fields parsed before the failure keep their new values.
        Try
            linesStr = System.IO.File.ReadAllLines(readDataFile, System.Text.Encoding.GetEncoding("Shift_JIS"))
            If linesStr.Length = 11 Then
                strWord = linesStr(0).Split(","c)
                initWidth = (Integer.Parse(strWord(1), NumberStyles.Any, cultureInvariant))

                strWord = linesStr(1).Split(","c)
                initHeight = (Integer.Parse(strWord(1), NumberStyles.Any, cultureInvariant))

                strWord = linesStr(2).Split(","c)
                backupIntervalTime = (Integer.Parse(strWord(1), NumberStyles.Any, cultureInvariant))

                strWord = linesStr(3).Split(","c)
                backupRestartCycle = (Integer.Parse(strWord(1), NumberStyles.Any, cultureInvariant))

                strWord = linesStr(4).Split(","c)
                backupmeasureCycle = (Integer.Parse(strWord(1), NumberStyles.Any, cultureInvariant))

                strWord = linesStr(5).Split(","c)
                backupTimeRange = (Double.Parse(strWord(1), NumberStyles.Any, cultureInvariant))

                strWord = linesStr(6).Split(","c)
                backupForceRange = (Double.Parse(strWord(1), NumberStyles.Any, cultureInvariant))

                strWord = linesStr(7).Split(","c)
                backupMomentRange = (Double.Parse(strWord(1), NumberStyles.Any, cultureInvariant))

                strWord = linesStr(8).Split(","c)
                cbxSeparator.SelectedIndex = (Integer.Parse(strWord(1), NumberStyles.Any, cultureInvariant))

                strWord = linesStr(9).Split(","c)
                GraphWidth = (Integer.Parse(strWord(1), NumberStyles.Any, cultureInvariant))
                strWord = linesStr(10).Split(","c)
                GraphHeight = (Integer.Parse(strWord(1), NumberStyles.Any, cultureInvariant))


                ' The text boxes are filled only after all eleven values have parsed, so any
                ' failure leaves the boxes at their designer values.
                tbxInterval.Text = backupIntervalTime
                tbxRestartCycles.Text = backupRestartCycle
                tbxMeasuringCycles.Text = backupmeasureCycle
                tbxXwidth.Text = backupTimeRange
                tbxYFwidth.Text = backupForceRange
                tbxYMwidth.Text = backupMomentRange

            End If
        Catch ex As Exception

        End Try
        ' Setting the size raises SizeChanged, which does nothing yet because initializeFlag is
        ' still False.
        Me.Width = initWidth
        Me.Height = initHeight
        'グラフエリアの設定
        ps2dCompensationFxFyFz.Add(nppFxData)
        ps2dCompensationFxFyFz.Add(nppFyData)
        ps2dCompensationFxFyFz.Add(nppFzData)
        nppFyData.Pen.Color = Color.Blue
        nppFxData.Pen.Color = Color.Red
        nppFzData.Pen.Color = Color.Green
        nppFyData.Pen.Width = 2
        nppFxData.Pen.Width = 2
        nppFzData.Pen.Width = 2
        ps2dCompensationFxFyFz.Width = GraphWidth
        ps2dCompensationFxFyFz.Height = GraphHeight
        ps2dCompensationMxMyMz.Add(nppMxData)
        ps2dCompensationMxMyMz.Add(nppMyData)
        ps2dCompensationMxMyMz.Add(nppMzData)
        nppMxData.Pen.Color = Color.Red
        nppMyData.Pen.Color = Color.Blue
        nppMzData.Pen.Color = Color.Green
        nppMyData.Pen.Width = 2
        nppMxData.Pen.Width = 2
        nppMzData.Pen.Width = 2
        ps2dCompensationMxMyMz.Width = GraphWidth
        ps2dCompensationMxMyMz.Height = GraphHeight
        ps2dCompensationMxMyMz.Top = ps2dCompensationFxFyFz.Top + ps2dCompensationFxFyFz.Height + 7
        Label10.Top = ps2dCompensationMxMyMz.Top + 15
        Label9.Top = ps2dCompensationMxMyMz.Top + 30
        Label8.Top = ps2dCompensationMxMyMz.Top + 45
        MxValueTextLabel.Top = ps2dCompensationMxMyMz.Top + 13
        MyValueTextLabel.Top = ps2dCompensationMxMyMz.Top + 43
        MzValueTextLabel.Top = ps2dCompensationMxMyMz.Top + 73
        tbxMxValue.Top = ps2dCompensationMxMyMz.Top + 10
        tbxMyValue.Top = ps2dCompensationMxMyMz.Top + 40
        tbxMzValue.Top = ps2dCompensationMxMyMz.Top + 70
        MzUnitTextLabel.Top = ps2dCompensationMxMyMz.Top + 95

        ' Runs after the text boxes are filled from the settings, so the initial axis ranges
        ' reflect the saved values.
        initializeGraphicChart()

        ' All run controls start disabled. Board type 2 hides the power group, and also hides
        ' model selection when modelChangeEnable is set.
        btnStart.Enabled = False
        btnStop.Enabled = False
        btnCancelOffset.Enabled = False
        gbxPower.Enabled = False    '電源スイッチ
        gbxModelSelect.Enabled = False

        If EvaluationBoardIndex = 2 Then
            gbxPower.Visible = False
            If modelChangeEnable Then
                gbxModelSelect.Visible = False
            End If
        End If

        ' When a previous form has already opened the port, Init and the demo switch are usable at
        ' once and the port selector is locked. Board type 2 still gets no power or model
        ' controls.
        If ComPortFlag Then
            'ボタンの制御
            btnInit.Enabled = True
            gpbComSelect.Enabled = False
            btnChangeDemo.Enabled = True


            If EvaluationBoardIndex = 2 Then
            Else
                gbxPower.Enabled = True
                If modelChangeEnable Then
                    gbxModelSelect.Enabled = True
                End If
            End If
        Else
            btnInit.Enabled = False

        End If
        tbxInterval.Enabled = True        ''Initボタンまで制御できないテキストボックスを操作可能に
        tbxRestartCycles.Enabled = True
        tbxMeasuringCycles.Enabled = True

        offsetFlag = True
        activeFlag = False
        ' Chooses the timer source before anything calls readTimerCounter.
        checkTimerCounter()
        ps2dCompensationFxFyFz.Width = GraphWidth
        ps2dCompensationFxFyFz.Height = GraphHeight
        Me.StartPosition = FormStartPosition.CenterScreen

        initializeFlag = True

    End Sub

    Private Sub LoggerForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed

        ' シリアルポートを閉じる
        main.mcuController.Close()
        ' Not disposed here: under Mono, disposing a modal form inside its own loop ends the next dialog at once.

    End Sub
    ''' <summary>
    ''' Stops any running logging, powers both regulators off, saves the settings and closes the
    ''' port. The wait loop polls on the UI thread in 10 ms steps until main reports that its
    ''' logging loop has finished, so the form stays unresponsive until then.
    ''' </summary>
    Private Sub LoggerForm_closing(sender As Object, e As EventArgs) Handles MyBase.FormClosing
        Dim strWhriteData As String
        Dim writeDataFile As String
        Dim sw As System.IO.StreamWriter
        Dim enc As System.Text.Encoding
        Dim strWord() As String

        If activeFlag = True Then
            activeFlag = False
            main.DataLoggingFlag = False
            main.DataOutputFlag = False
            updateFlag = False
            Do
                System.Threading.Thread.Sleep(10)
            Loop Until main.DataLoggingFinishFlag = True

            tbxInterval.Enabled = True        ''Initボタンまで制御できないテキストボックスを操作可能に
            tbxRestartCycles.Enabled = True
            tbxMeasuringCycles.Enabled = True
            btnStart.Enabled = False
            btnStop.Enabled = False
            btnCancelOffset.Enabled = False
            btnPower.Enabled = True
            btnInit.BackColor = Color.LightGray
            TimerGraphUpdate.Stop()

            Me.Refresh()
        End If

        ' The regulator commands go through mcuController, so they are sent only when its port is
        ' open.
        If main.mcuController.IsOpen = True Then
            vdd12_OFF()
            vdd45_OFF()
        End If

        ' Without the Settings folder nothing is saved, and the port is still closed below.
        If System.IO.Directory.Exists(strCurrentDir & "\Settings") Then
            '終了時に大きさ情報を保存する
            '保存書式ファイル取得
            writeDataFile = strCurrentDir & "\Settings\LoggerSettings.txt"
            enc = System.Text.Encoding.GetEncoding("Shift_JIS")
            sw = New System.IO.StreamWriter(writeDataFile, False, enc)

            '最後に、1行に文字列を書き込む
            strWhriteData = "X," & Me.Width.ToString(cultureInvariant)
            sw.WriteLine(strWhriteData)
            strWhriteData = "Y," & Me.Height.ToString(cultureInvariant)
            sw.WriteLine(strWhriteData)

            ' The saved values come from the text boxes as they are now, converted implicitly; a box
            ' that does not convert keeps the value loaded or saved before. The lines keep the order
            ' and count that Load expects.
            Try
                backupIntervalTime = tbxInterval.Text
                backupRestartCycle = tbxRestartCycles.Text
                backupmeasureCycle = tbxMeasuringCycles.Text
                backupTimeRange = tbxXwidth.Text
                backupForceRange = tbxYFwidth.Text
                backupMomentRange = tbxYMwidth.Text
            Catch ex As Exception
            End Try
            strWhriteData = "Interval," & backupIntervalTime.ToString(cultureInvariant)
            sw.WriteLine(strWhriteData)
            strWhriteData = "Restart," & backupRestartCycle.ToString(cultureInvariant)
            sw.WriteLine(strWhriteData)
            strWhriteData = "Measurement," & backupmeasureCycle.ToString(cultureInvariant)
            sw.WriteLine(strWhriteData)
            strWhriteData = "XRange," & backupTimeRange.ToString(cultureInvariant)
            sw.WriteLine(strWhriteData)
            strWhriteData = "FRange," & backupForceRange.ToString(cultureInvariant)
            sw.WriteLine(strWhriteData)
            strWhriteData = "MRange," & backupMomentRange.ToString(cultureInvariant)
            sw.WriteLine(strWhriteData)
            strWhriteData = "Separator," & cbxSeparator.SelectedIndex.ToString(cultureInvariant)
            sw.WriteLine(strWhriteData)
            ' The graph size is saved from the force chart; SizeChanged always gives the moment
            ' chart the same size.
            strWhriteData = "GraphWidth," & ps2dCompensationFxFyFz.Width.ToString(cultureInvariant)
            sw.WriteLine(strWhriteData)
            strWhriteData = "GraphHeight," & ps2dCompensationFxFyFz.Height.ToString(cultureInvariant)
            sw.WriteLine(strWhriteData)

            sw.Close()
        End If

        ' シリアルポートを閉じる
        main.mcuController.Close()

    End Sub


    ''' <summary>
    ''' Switches both regulators together, so they are always on or off as a pair from this button.
    ''' </summary>
    Private Sub btnPower_Click(sender As Object, e As EventArgs) Handles btnPower.Click
        If powerSwitch = True Then
            Call vdd12_OFF()
            Call vdd45_OFF()
            powerSwitch = False
        Else
            Call vdd12_ON()
            Call vdd45_ON()
            powerSwitch = True
        End If
    End Sub

    Private Sub vdd12_ON()
        ' Regulators are addressed by number (0 here, 5 in the vdd45 pair), with 1 for on and 0
        ' for off. The picture shows the state that was sent. The OFF routines are Public because
        ' SetComport calls them on another form.
        main.mcuController.SwitchRegulator(0, 1)
        pbxVDD12.Image = My.Resources.yellow_on
    End Sub

    Public Sub vdd12_OFF()
        main.mcuController.SwitchRegulator(0, 0)
        pbxVDD12.Image = My.Resources.light_off
    End Sub


    Private Sub vdd45_ON()

        main.mcuController.SwitchRegulator(5, 1)
        pbxVDD45.Image = My.Resources.yellow_on
    End Sub

    Public Sub vdd45_OFF()

        main.mcuController.SwitchRegulator(5, 0)
        pbxVDD45.Image = My.Resources.light_off
    End Sub

    Private Sub btnInit_Click(sender As Object, e As EventArgs) Handles btnInit.Click
        Dim intervalTime As Integer
        Dim restartCycle As Integer

        ' Copied on every click, before either the stop branch or the start branch runs.
        main.EvaluationBoardIndex = EvaluationBoardIndex

        ' Stop branch: clears main's flags, then blocks in 10 ms steps until DataLoggingFinishFlag
        ' is True, and restores the controls to their pre-Init state.
        If activeFlag = True Then
            activeFlag = False
            main.DataLoggingFlag = False
            main.DataOutputFlag = False
            updateFlag = False
            Do
                System.Threading.Thread.Sleep(10)
            Loop Until main.DataLoggingFinishFlag = True

            tbxInterval.Enabled = True        ''Initボタンまで制御できないテキストボックスを操作可能に
            tbxRestartCycles.Enabled = True
            tbxMeasuringCycles.Enabled = True
            btnStart.Enabled = False
            btnStop.Enabled = False
            btnCancelOffset.Enabled = False
            btnPower.Enabled = True
            btnInit.BackColor = Color.LightGray

            If modelChangeEnable = True Then
                gbxModelSelect.Enabled = True
            End If

        Else

            '計測時間間隔,リスタート回数を設定
            intervalTime = 5000
            ' Non-numeric text shows an error and leaves logging stopped. For example, "5" gives
            ' 5000. The check below accepts 1000 to 10,000,000, which means box values from 1 to
            ' 10,000.
            Try
                intervalTime = CInt(tbxInterval.Text) * 1000
            Catch ex As Exception
                MessageBox.Show("IntervalTime Error")
                Exit Sub
            End Try
            If intervalTime > 10000000 Or intervalTime < 1000 Then
                MessageBox.Show("Interval[ms] =1~10,000")
                Exit Sub
            End If
            restartCycle = 1000
            Try
                ' The implicit conversion throws on non-numeric text, which is caught here. The
                ' accepted range is 0 to 10,000,000.
                restartCycle = tbxRestartCycles.Text
            Catch ex As Exception
                MessageBox.Show("Restart Setting Error")
                Exit Sub
            End Try
            If restartCycle > 10000000 Or restartCycle < 0 Then
                MessageBox.Show("Restart Timing[count] =0~10,000,000")
                Exit Sub
            End If
            ' 計測時間間隔,リスタート回数を設定
            main.IntervalMeasureTime = intervalTime
            main.IntervalRestartTime = restartCycle

            ' If Initialize fails, activeFlag stays False, so the next click tries the start path
            ' again.
            If main.Initialize() = False Then
                MessageBox.Show("Initialize Error")
                Exit Sub
            End If

            '計測スレッドオン
            main.DataLoggingFlag = True
            ' DataLoggingFlag is set before the thread starts, and the stop branch clears it and
            ' then waits for DataLoggingFinishFlag. The Thread object is not kept, so stopping
            ' relies only on those flags.
            Dim t As Thread = New Thread(AddressOf main.DataLogging)
            t.Start()

            ' Interval and restart are locked while the thread runs. The measuring-cycles box
            ' stays editable because Start reads it on each run.
            tbxInterval.Enabled = False
            tbxRestartCycles.Enabled = False
            btnStart.Enabled = True
            btnStop.Enabled = False
            btnCancelOffset.Enabled = True
            btnSave.Enabled = True
            btnPower.Enabled = False
            btnStart.Select()
            btnInit.BackColor = Color.GreenYellow

            If modelChangeEnable = True Then
                gbxModelSelect.Enabled = False
            End If

            activeFlag = True
        End If

    End Sub

    ''' <summary>
    ''' Starts a new recording run. This button is enabled only after Init succeeds, or when a run
    ''' ends while activeFlag is still True.
    ''' </summary>
    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        Dim timeRange As Double

        Try
            ' Text that does not convert, or a count below 1, falls back to 3,600,000 samples, and
            ' the box is rewritten to show it.
            numberOfMeasuringCycles = tbxMeasuringCycles.Text
        Catch ex As Exception
            numberOfMeasuringCycles = 3600000
            tbxMeasuringCycles.Text = numberOfMeasuringCycles
        End Try
        If numberOfMeasuringCycles < 1 Then
            numberOfMeasuringCycles = 3600000
            tbxMeasuringCycles.Text = numberOfMeasuringCycles
        End If

        Try
            ' The text is converted implicitly for the multiplication. For example, interval "5"
            ' gives 5 × 10000 / 1000 = 50 seconds, shown as "≦ 50 [sec]".
            chartTimeRangeLimit = tbxInterval.Text * 10000
            chartTimeRangeLimit /= 1000.0
        Catch ex As Exception
            MessageBox.Show("IntervalTime Error")
            Exit Sub
        End Try
        XwidthTimeLabel.Text = "≦ " & Math.Floor(chartTimeRangeLimit) & " [sec]"

        Try
            timeRange = tbxXwidth.Text
        Catch ex As Exception
            timeRange = defaultTimeRange
        End Try
        ' The requested X width is capped at that limit, and the box is rewritten with the value
        ' actually used.
        If timeRange > chartTimeRangeLimit Then
            timeRange = chartTimeRangeLimit
        End If

        tbxXwidth.Text = timeRange
        ' An upper bound of N gives N + 1 slots (0 to N). ReDim without Preserve discards the
        ' previous run, so a later Save sees only the new samples.
        ReDim loggingTime(numberOfMeasuringCycles)
        ReDim loggingFxData(numberOfMeasuringCycles)
        ReDim loggingFyData(numberOfMeasuringCycles)
        ReDim loggingFzData(numberOfMeasuringCycles)
        ReDim loggingMxData(numberOfMeasuringCycles)
        ReDim loggingMyData(numberOfMeasuringCycles)
        ReDim loggingMzData(numberOfMeasuringCycles)
        loggingCounter = 0

        ' DataOutputFlag lets samples reach updateData. updateFlag tells the timer that recording
        ' is active.
        main.DataOutputFlag = True
        updateFlag = True

        tbxMeasuringCycles.Enabled = False
        btnStart.Enabled = False
        btnStop.Enabled = True

        btnSave.Enabled = False

        ' The timer fires every 100 ms and redraws one chart per tick, so each chart refreshes
        ' every 200 ms.
        TimerGraphUpdate.Interval = 100
        TimerGraphUpdate.Start()

    End Sub

    ''' <summary>
    ''' Stores the newest sample from main. The pre-increment leaves index 0 empty. Rounding matches
    ''' the digits that the display and save formats use: 6 for time, 3 for forces, 5 for moments.
    ''' Once the counter reaches numberOfMeasuringCycles, output stops, and the timer then sees
    ''' updateFlag False and resets the buttons.
    ''' </summary>
    Private Sub updateDataHandler() Handles main.updateData
        loggingCounter += 1
        loggingTime(loggingCounter) = Math.Round(main.SensorTime, 6)

        loggingFxData(loggingCounter) = Math.Round(main.SensorData(0), 3)
        loggingFyData(loggingCounter) = Math.Round(main.SensorData(1), 3)
        loggingFzData(loggingCounter) = Math.Round(main.SensorData(2), 3)
        loggingMxData(loggingCounter) = Math.Round(main.SensorData(3), 5)
        loggingMyData(loggingCounter) = Math.Round(main.SensorData(4), 5)
        loggingMzData(loggingCounter) = Math.Round(main.SensorData(5), 5)
        If loggingCounter >= numberOfMeasuringCycles Then
            main.DataOutputFlag = False
            updateFlag = False
        End If
    End Sub

    ''' <summary>
    ''' Only clears the flags. The next timer tick restores the buttons and stops the timer.
    ''' </summary>
    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click

        main.DataOutputFlag = False
        updateFlag = False

    End Sub

    ''' <summary>
    ''' Alternates between asking main to cancel the sensor offset and asking it for raw data again.
    ''' The button color shows which mode is active.
    ''' </summary>
    Private Sub btnCancelOffset_Click(sender As Object, e As EventArgs) Handles btnCancelOffset.Click
        If offsetFlag = True Then
            offsetFlag = False
            btnCancelOffset.BackColor = Color.GreenYellow
            main.RequestSensorOffsetCancel = True
        Else
            offsetFlag = True
            btnCancelOffset.BackColor = Color.LightGray
            main.RequestSensorRawData = True
        End If
    End Sub

    Private Sub btnSaveLog_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim strWhriteData As String
        Dim strTemp As String
        Dim separatorChar As String = ","
        Dim strHeader As String
        Dim uDateTime As DateTime
        Dim writeDataFile As String
        Dim sw As System.IO.StreamWriter
        Dim enc As System.Text.Encoding


        ' Separator choice: index 0 is a comma, 1 a semicolon, 2 a tab. Any other index keeps the
        ' comma.
        If cbxSeparator.SelectedIndex = 0 Then
            separatorChar = ","
        ElseIf cbxSeparator.SelectedIndex = 1 Then
            separatorChar = ";"
        ElseIf cbxSeparator.SelectedIndex = 2 Then
            separatorChar = vbTab
        End If

        ' The values below are formatted without a culture, so they use the user's decimal mark.
        ' For example, under a culture whose decimal mark is a comma, choosing the comma separator
        ' would make the columns ambiguous, so saving is refused.
        If cultureBackup.NumberFormat.NumberDecimalSeparator = separatorChar Then
            MessageBox.Show("" & "The decimal sparator and the log separator are the same." & vbCrLf & "Please change the log separator.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        strHeader = "count[times]" & separatorChar
        strHeader = strHeader & "Measured Time[s]" & separatorChar
        strHeader = strHeader & "Fx Value[N]" & separatorChar
        strHeader = strHeader & "Fy Value[N]" & separatorChar
        strHeader = strHeader & "Fz Value[N]" & separatorChar
        strHeader = strHeader & "Mx Value[Nm]" & separatorChar
        strHeader = strHeader & "My Value[Nm]" & separatorChar
        strHeader = strHeader & "Mz Value[Nm]"

        '保存ファイル名の作成
        uDateTime = DateTime.Now
        ' One file per second, named log plus a yyyyMMddHHmmss timestamp. The UserData folder must
        ' already exist for the StreamWriter to create the file.
        writeDataFile = strCurrentDir & "\UserData\log" & uDateTime.ToString("yyyyMMddHHmmss") & ".txt"
        enc = System.Text.Encoding.GetEncoding("Shift_JIS")
        sw = New System.IO.StreamWriter(writeDataFile, False, enc)

        '最後に、1行に文字列を書き込む
        strWhriteData = uDateTime.ToString()
        sw.WriteLine(strWhriteData)
        sw.WriteLine(strHeader)
        ' Runs from 1 because slot 0 is never filled. With no samples, only the two header lines
        ' are written.
        For idx As Integer = 1 To loggingCounter
            strWhriteData = idx & separatorChar
            strWhriteData = strWhriteData & loggingTime(idx).ToString("0.000000") & separatorChar
            strWhriteData = strWhriteData & loggingFxData(idx).ToString("0.000") & separatorChar
            strWhriteData = strWhriteData & loggingFyData(idx).ToString("0.000") & separatorChar
            strWhriteData = strWhriteData & loggingFzData(idx).ToString("0.000") & separatorChar
            strWhriteData = strWhriteData & loggingMxData(idx).ToString("0.00000") & separatorChar
            strWhriteData = strWhriteData & loggingMyData(idx).ToString("0.00000") & separatorChar
            strWhriteData = strWhriteData & loggingMzData(idx).ToString("0.00000")
            sw.WriteLine(strWhriteData)
        Next
        '閉じる
        sw.Close()
        MessageBox.Show("To save logs was finished")

    End Sub

    ''' <summary>
    ''' Sets the starting axis ranges. X runs from 0 to the clamped time span, and Y is symmetric
    ''' around zero; for example, force range 40 gives -20 to 20. Boxes that do not convert fall
    ''' back to the defaults and are rewritten with the value used. A bad interval box shows an
    ''' error and skips all axis setup.
    ''' </summary>
    Private Sub initializeGraphicChart()
        Dim timeRange As Double
        Dim Ywidth1 As Double
        Dim Ywidth2 As Double

        Try
            chartTimeRangeLimit = tbxInterval.Text * 10000
            chartTimeRangeLimit /= 1000.0
        Catch ex As Exception
            MessageBox.Show("IntervalTime Error")
            Exit Sub
        End Try
        XwidthTimeLabel.Text = "≦ " & Math.Floor(chartTimeRangeLimit) & " [sec]"

        Try
            timeRange = tbxXwidth.Text
        Catch ex As Exception
            timeRange = defaultTimeRange
        End Try
        If timeRange > chartTimeRangeLimit Then
            timeRange = chartTimeRangeLimit
        End If

        tbxXwidth.Text = timeRange
        ps2dCompensationFxFyFz.XAxis1.Label = "Measured Time[s]"
        ps2dCompensationMxMyMz.XAxis1.Label = "Measured Time[s]"

        Try
            Ywidth1 = tbxYFwidth.Text
        Catch ex As Exception
            Ywidth1 = defaultForceRange
        End Try
        tbxYFwidth.Text = Ywidth1
        ps2dCompensationFxFyFz.YAxis1.WorldMin = 0.0 - Ywidth1 / 2.0
        ps2dCompensationFxFyFz.YAxis1.WorldMax = 0.0 + Ywidth1 / 2.0
        ps2dCompensationFxFyFz.XAxis1.WorldMin = 0.0
        ps2dCompensationFxFyFz.XAxis1.WorldMax = timeRange

        Try
            Ywidth2 = tbxYMwidth.Text
        Catch ex As Exception
            Ywidth2 = defaultMomentRange
        End Try
        tbxYMwidth.Text = Ywidth2
        ps2dCompensationMxMyMz.YAxis1.WorldMin = 0.0 - Ywidth2 / 2.0
        ps2dCompensationMxMyMz.YAxis1.WorldMax = 0.0 + Ywidth2 / 2.0
        ps2dCompensationMxMyMz.XAxis1.WorldMin = 0.0
        ps2dCompensationMxMyMz.XAxis1.WorldMax = timeRange
    End Sub

    ''' <summary>
    ''' Draws the text into a new bitmap the size of the picture box, shifted to (xAxis, yAxis) and
    ''' rotated by angle degrees, then sets that bitmap as the box's image.
    ''' </summary>
    Private Sub createLabel(ByVal obj As PictureBox, ByVal str As String, ByVal xAxis As Integer, ByVal yAxis As Integer, ByVal angle As Single)

        Dim bmp As Bitmap = New Bitmap(obj.Width, obj.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.TranslateTransform(xAxis, yAxis)
        g.RotateTransform(angle)
        Dim f As Font = New Font("MS UI Gothic", 11)
        g.DrawString(str, f, Brushes.Black, 0, 0)
        f.Dispose()       'Fontオブジェクトのリソースを解放する
        g.Dispose()       'Graphicsオブジェクトのリソースを解放する
        obj.Image = bmp

    End Sub

    ''' <summary>
    ''' Prepares the force series for the last timeRange seconds of data; the caller refreshes the
    ''' chart afterwards. dataCount must be at least 1 and within every array passed in.
    ''' </summary>
    Private Sub drawFxFyFz(ByVal data0() As Double, ByVal data1() As Double, ByVal data2() As Double, _
                           ByVal time() As Double, ByVal dataCount As Integer)

        Dim timeRange As Double
        Dim forceRange As Double
        Dim timeMin As Double
        Dim displayIndex As Integer
        Dim displayCount As Integer
        Dim dispDataX() As Double
        Dim dispDataY0() As Double
        Dim dispDataY1() As Double
        Dim dispDataY2() As Double

        Try
            timeRange = tbxXwidth.Text
        Catch ex As Exception
            timeRange = defaultTimeRange
            tbxXwidth.Text = timeRange
        End Try
        If timeRange > chartTimeRangeLimit Then
            timeRange = chartTimeRangeLimit
            tbxXwidth.Text = timeRange
        End If

        ' The newest time picks the window. With range 10 and newest time 23.4, the window is 13.4
        ' to 23.4; before 10 seconds have passed, it stays at 0 to 10.
        timeMin = time(dataCount)
        If timeMin > timeRange Then
            ps2dCompensationFxFyFz.XAxis1.WorldMin = timeMin - timeRange
            ps2dCompensationFxFyFz.XAxis1.WorldMax = timeMin
        Else
            ps2dCompensationFxFyFz.XAxis1.WorldMin = 0.0
            ps2dCompensationFxFyFz.XAxis1.WorldMax = timeRange
        End If

        Try
            forceRange = tbxYFwidth.Text
        Catch ex As Exception
            forceRange = defaultForceRange
        End Try
        tbxYFwidth.Text = forceRange
        ' The Y axis is centered on chartForceCenter. A box that does not convert falls back to
        ' the default and is rewritten.
        ps2dCompensationFxFyFz.YAxis1.WorldMin = chartForceCenter - forceRange / 2.0
        ps2dCompensationFxFyFz.YAxis1.WorldMax = chartForceCenter + forceRange / 2.0

        '表示すべきデータの最新の時刻を抽出
        timeMin = ps2dCompensationFxFyFz.XAxis1.WorldMin
        ' Scans back from the newest sample and keeps the first sample older than the window, so
        ' the line reaches the left edge. For example, with times 1 to 5 at indices 1 to 5 and a
        ' window start of 2.5, the scan stops at index 2 and four samples are shown. The scan
        ' never goes below index 1.
        displayIndex = dataCount
        Do
            If time(displayIndex) < timeMin Or displayIndex = 1 Then Exit Do
            displayIndex -= 1
        Loop
        displayCount = (dataCount - displayIndex + 1)
        ReDim dispDataX(displayCount - 1)
        ReDim dispDataY0(displayCount - 1)
        ReDim dispDataY1(displayCount - 1)
        ReDim dispDataY2(displayCount - 1)

        ' Copying from displayIndex works because samples start at slot 1. New arrays are handed
        ' to NPlot on each call, so the logging arrays themselves are never attached to the chart.
        Array.Copy(data0, displayIndex, dispDataY0, 0, displayCount)
        Array.Copy(data1, displayIndex, dispDataY1, 0, displayCount)
        Array.Copy(data2, displayIndex, dispDataY2, 0, displayCount)
        Array.Copy(time, displayIndex, dispDataX, 0, displayCount)
        nppFxData.OrdinateData = dispDataY0
        nppFyData.OrdinateData = dispDataY1
        nppFzData.OrdinateData = dispDataY2
        nppFxData.AbscissaData = dispDataX
        nppFyData.AbscissaData = dispDataX
        nppFzData.AbscissaData = dispDataX


    End Sub
    ''' <summary>
    ''' Same windowing and scan as drawFxFyFz, applied to the moment series with the moment range
    ''' and chartMomentCenter.
    ''' </summary>
    Private Sub drawMxMyMz(ByVal data0() As Double, ByVal data1() As Double, ByVal data2() As Double, _
                             ByVal time() As Double, ByVal dataCount As Integer)

        Dim timeRange As Double
        Dim momentRange As Double
        Dim timeMin As Double
        Dim displayIndex As Integer
        Dim displayCount As Integer
        Dim dispDataX() As Double
        Dim dispDataY0() As Double
        Dim dispDataY1() As Double
        Dim dispDataY2() As Double

        Try
            timeRange = tbxXwidth.Text
        Catch ex As Exception
            timeRange = defaultTimeRange
            tbxXwidth.Text = timeRange
        End Try
        If timeRange > chartTimeRangeLimit Then
            timeRange = chartTimeRangeLimit
            tbxXwidth.Text = timeRange
        End If

        ' Same window rule as the force chart, so both charts show the same time span.
        timeMin = time(dataCount)
        If timeMin > timeRange Then
            ps2dCompensationMxMyMz.XAxis1.WorldMin = timeMin - timeRange
            ps2dCompensationMxMyMz.XAxis1.WorldMax = timeMin
        Else
            ps2dCompensationMxMyMz.XAxis1.WorldMin = 0.0
            ps2dCompensationMxMyMz.XAxis1.WorldMax = timeRange
        End If

        Try
            momentRange = tbxYMwidth.Text
        Catch ex As Exception
            momentRange = defaultMomentRange
        End Try
        tbxYMwidth.Text = momentRange
        ps2dCompensationMxMyMz.YAxis1.WorldMin = chartMomentCenter - momentRange / 2.0
        ps2dCompensationMxMyMz.YAxis1.WorldMax = chartMomentCenter + momentRange / 2.0

        '表示すべきデータの最新の時刻を抽出
        timeMin = ps2dCompensationMxMyMz.XAxis1.WorldMin
        displayIndex = dataCount
        Do
            If time(displayIndex) < timeMin Or displayIndex = 1 Then
                Exit Do
            End If
            displayIndex -= 1
        Loop
        displayCount = (dataCount - displayIndex + 1)
        ReDim dispDataX(displayCount - 1)
        ReDim dispDataY0(displayCount - 1)
        ReDim dispDataY1(displayCount - 1)
        ReDim dispDataY2(displayCount - 1)

        Array.Copy(data0, displayIndex, dispDataY0, 0, displayCount)
        Array.Copy(data1, displayIndex, dispDataY1, 0, displayCount)
        Array.Copy(data2, displayIndex, dispDataY2, 0, displayCount)
        Array.Copy(time, displayIndex, dispDataX, 0, displayCount)
        nppMxData.OrdinateData = dispDataY0
        nppMyData.OrdinateData = dispDataY1
        nppMzData.OrdinateData = dispDataY2
        nppMxData.AbscissaData = dispDataX
        nppMyData.AbscissaData = dispDataX
        nppMzData.AbscissaData = dispDataX


    End Sub

    ''' <summary>
    ''' Runs every 100 ms while recording. It redraws the force and moment charts on alternate
    ''' ticks, updates the six value boxes and the sample count each time, and DoEvents processes
    ''' pending UI messages after each redraw. Until the first sample arrives it does nothing.
    ''' </summary>
    Private Sub TimerGraphUpdate_Tick(sender As Object, e As EventArgs) Handles TimerGraphUpdate.Tick

        If loggingCounter = 0 Then Exit Sub
        If graphicFlag Then
            graphicFlag = False
            drawFxFyFz(loggingFxData, loggingFyData, loggingFzData, loggingTime, loggingCounter)
            ps2dCompensationFxFyFz.Refresh()
            tbxFxValue.Text = loggingFxData(loggingCounter).ToString("0.000")
            tbxFyValue.Text = loggingFyData(loggingCounter).ToString("0.000")
            tbxFzValue.Text = loggingFzData(loggingCounter).ToString("0.000")
            tbxMxValue.Text = loggingMxData(loggingCounter).ToString("0.00000")
            tbxMyValue.Text = loggingMyData(loggingCounter).ToString("0.00000")
            tbxMzValue.Text = loggingMzData(loggingCounter).ToString("0.00000")
            System.Windows.Forms.Application.DoEvents()
        Else
            graphicFlag = True
            drawMxMyMz(loggingMxData, loggingMyData, loggingMzData, loggingTime, loggingCounter)
            ps2dCompensationMxMyMz.Refresh()
            tbxFxValue.Text = loggingFxData(loggingCounter).ToString("0.000")
            tbxFyValue.Text = loggingFyData(loggingCounter).ToString("0.000")
            tbxFzValue.Text = loggingFzData(loggingCounter).ToString("0.000")
            tbxMxValue.Text = loggingMxData(loggingCounter).ToString("0.00000")
            tbxMyValue.Text = loggingMyData(loggingCounter).ToString("0.00000")
            tbxMzValue.Text = loggingMzData(loggingCounter).ToString("0.00000")
            System.Windows.Forms.Application.DoEvents()
        End If
        tbxMeasuringCount.Text = loggingCounter.ToString

        ' Recording has ended through Stop or the cycle limit. Start is re-enabled only if the
        ' logging thread is still meant to be running, and the timer stops itself.
        If updateFlag = False Then
            tbxMeasuringCycles.Enabled = True
            If activeFlag = True Then

                btnStart.Enabled = True
            End If
            btnStop.Enabled = False
            btnSave.Enabled = True
            TimerGraphUpdate.Stop()

        End If

    End Sub

    ''' <summary>
    ''' Returns a raw timestamp: the performance counter when checkTimerCounter found one, otherwise
    ''' DateTime ticks. Dividing a difference of two readings by timerFrequency gives seconds.
    ''' </summary>
    Private Function readTimerCounter() As Int64
        Dim timervalue As Int64
        If timerCounterFlag = True Then
            'QueryPerformanceCounterをcsから呼び出し
            QueryPerformanceCounter(timervalue)
        Else
            timervalue = Date.Now.Ticks
        End If
        Return (timervalue)
    End Function

    Private Sub checkTimerCounter()
        'QueryPerformanceFrequencyをcsから呼び出し
        If QueryPerformanceFrequency(timerFrequency) = False Then
            timerCounterFlag = False
            ' 10,000,000 is the number of DateTime ticks per second, which matches the fallback in
            ' readTimerCounter.
            timerFrequency = 10000000
        Else
            timerCounterFlag = True
        End If
    End Sub

    ''' <summary>
    ''' Saves the settings (without the graph size lines), closes this form and opens PyramidForm
    ''' modally, passing on the model, board index and serial port.
    ''' </summary>
    Private Sub btnChangeDemo_Click(sender As Object, e As EventArgs) Handles btnChangeDemo.Click
        Dim strWriteData As String
        Dim writeDataFile As String
        Dim sw As System.IO.StreamWriter
        Dim enc As System.Text.Encoding

        '終了時に大きさ情報を保存する
        '保存書式ファイル取得
        writeDataFile = strCurrentDir & "\Settings\LoggerSettings.txt"
        enc = System.Text.Encoding.GetEncoding("Shift_JIS")
        sw = New System.IO.StreamWriter(writeDataFile, False, enc)

        '最後に、1行に文字列を書き込む
        strWriteData = "X," & Me.Width.ToString(cultureInvariant)
        sw.WriteLine(strWriteData)
        strWriteData = "Y," & Me.Height.ToString(cultureInvariant)
        sw.WriteLine(strWriteData)

        Try
            backupIntervalTime = tbxInterval.Text
            backupRestartCycle = tbxRestartCycles.Text
            backupmeasureCycle = tbxMeasuringCycles.Text
            backupTimeRange = tbxXwidth.Text
            backupForceRange = tbxYFwidth.Text
            backupMomentRange = tbxYMwidth.Text
        Catch ex As Exception
        End Try
        strWriteData = "Interval," & backupIntervalTime.ToString(cultureInvariant)
        sw.WriteLine(strWriteData)
        strWriteData = "Restart," & backupRestartCycle.ToString(cultureInvariant)
        sw.WriteLine(strWriteData)
        strWriteData = "Measurement," & backupmeasureCycle.ToString(cultureInvariant)
        sw.WriteLine(strWriteData)
        strWriteData = "XRange," & backupTimeRange.ToString(cultureInvariant)
        sw.WriteLine(strWriteData)
        strWriteData = "FRange," & backupForceRange.ToString(cultureInvariant)
        sw.WriteLine(strWriteData)
        strWriteData = "MRange," & backupMomentRange.ToString(cultureInvariant)
        sw.WriteLine(strWriteData)
        strWriteData = "Separator," & cbxSeparator.SelectedIndex.ToString(cultureInvariant)
        sw.WriteLine(strWriteData)

        sw.Close()

        Me.Close()
        ' Not disposed here: under Mono, disposing a modal form inside its own loop ends the next dialog at once.

        Dim childForm As New PyramidForm

        ' The child receives the model and board index before SetComport, which reads this form's
        ' board index and port name.
        childForm.model_select = model_select
        childForm.EvaluationBoardIndex = EvaluationBoardIndex

        SetComport(childForm)

        ' ShowDialog blocks this handler until the child form closes.
        childForm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Repeats btnSetComport's port setup for another form passed as arg, using this form's port
    ''' name and board index. arg is typed Object, so every member access is late bound and fails at
    ''' run time if that form lacks the member. On a board or version failure the child's power
    ''' group and Init stay disabled.
    ''' </summary>
    Public Sub SetComport(ByVal arg As Object)

        Dim receiveData(16) As Byte        '受信データバッファ

        '-------------------------------------
        'フォームクラスreceiveData(16) 
        '-> 子フォーム起動用（setComportForm.SetComport(Me)）
        '-------------------------------------

        ' シリアルポートをアクティベート用にクローズ
        arg.main.mcuController.Close()

        ' 選択されたポートを設定
        arg.main.mcuController.PortName = main.mcuController.PortName

        arg.ComPortFlag = ComPortFlag

        '通信レート設定
        If EvaluationBoardIndex = 0 Then
            ' Baud rate by board type: 0 gives 1,000,000, 2 gives 250,000, and 1 or any other
            ' value gives 921,600.
            arg.main.mcuController.BaudRate = 1000000
        ElseIf EvaluationBoardIndex = 1 Then
            arg.main.mcuController.BaudRate = 921600
        ElseIf EvaluationBoardIndex = 2 Then
            arg.main.mcuController.BaudRate = 250000
        Else
            arg.main.mcuController.BaudRate = 921600
        End If

        ' シリアルポートをオープン 
        arg.main.mcuController.Open()

        If EvaluationBoardIndex = 0 Then

            '評価基板セレクトBXXJ位置認識
            receiveData = arg.main.mcuController.SelectBoard()
            ' A non-zero first response byte means the board did not confirm. This exits without a
            ' message, and board type 2 skips this step.
            If receiveData(0) <> &H0 Then
                Exit Sub
            End If
        ElseIf EvaluationBoardIndex = 1 Then
            '評価基板セレクトBXXJ位置認識
            receiveData = arg.main.mcuController.SelectBoard()
            If receiveData(0) <> &H0 Then
                Exit Sub
            End If
        ElseIf EvaluationBoardIndex = 2 Then
            '評価基板セレクトBXXJ位置認識

        Else
            '評価基板セレクトBXXJ位置認識
            receiveData = arg.main.mcuController.SelectBoard()
            If receiveData(0) <> &H0 Then
                Exit Sub
            End If
        End If

        'MMSのファームウェアバージョンの要求とチェック
        receiveData = arg.main.mcuController.ReadFwVersion()
        If receiveData(0) <> &H0 Then
            MessageBox.Show("Please confirm COMPORT.")
            Exit Sub
        End If

        Dim readVersion As String
        readVersion = (receiveData(2)).ToString
        arg.FirmwareVer(0) = receiveData(2)

        '※マイナーバージョンも入れないとエラー
        For i As Integer = 3 To receiveData.Length - 1
            readVersion &= "." & (receiveData(i)).ToString
            arg.FirmwareVer(i - 2) = receiveData(i)
        Next


        arg.tssFirmwareVersion.Text = "Firmware Version : " & readVersion

        Dim flg As Integer = 0

        ' flg ends equal to the list length only when no entry matched.
        For i As Integer = 0 To firmware_version.Length - 1
            ' A match only leaves the loop, and the power-off and button enabling below go on.
            If (readVersion = firmware_version(i)) Then Exit For
            flg += 1
        Next

        ' A version is rejected only when it is in neither the list nor firmware_version2.
        If (flg = firmware_version.Length) AndAlso readVersion <> firmware_version2 Then
            MessageBox.Show("Firmware Version Mismatch! You cannot use this application." + Environment.NewLine +
                            arg.tssApplicationVersion.Text + Environment.NewLine +
                            arg.tssFirmwareVersion.Text)
            Exit Sub
        End If

        ' Both regulators are switched off before the child's power switch and Init button are
        ' enabled.
        arg.vdd12_OFF()
        arg.vdd45_OFF()
        arg.gbxPower.Enabled = True    '電源スイッチ
        arg.btnInit.Enabled = True
        arg.btnPower.Select()

    End Sub

    ''' <summary>
    ''' Resizes both charts by the change from the size loaded at startup: the width change goes
    ''' fully to each chart and the height change is split between them. The moment chart and its
    ''' labels are then moved to stay below the force chart.
    ''' </summary>
    Private Sub TabDemo_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        Dim deltaWidth As Integer
        Dim deltaHeight As Integer
        If initializeFlag = True Then
            deltaWidth = Me.Width - initWidth
            deltaHeight = Me.Height - initHeight


            ps2dCompensationFxFyFz.Width = GraphWidth + deltaWidth
            ' For example, a window 100 pixels taller gives each chart 50 more. An odd delta gives
            ' a .5 value, which the implicit Integer conversion rounds to the nearest even number.
            ps2dCompensationFxFyFz.Height = GraphHeight + deltaHeight * 0.5

            ps2dCompensationMxMyMz.Top = ps2dCompensationFxFyFz.Top + ps2dCompensationFxFyFz.Height + 7
            ps2dCompensationMxMyMz.Left = ps2dCompensationFxFyFz.Left
            ps2dCompensationMxMyMz.Width = GraphWidth + deltaWidth
            ps2dCompensationMxMyMz.Height = GraphHeight + deltaHeight * 0.5


            Label10.Top = ps2dCompensationMxMyMz.Top + 15
            Label9.Top = ps2dCompensationMxMyMz.Top + 30
            Label8.Top = ps2dCompensationMxMyMz.Top + 45
            MxValueTextLabel.Top = ps2dCompensationMxMyMz.Top + 13
            MyValueTextLabel.Top = ps2dCompensationMxMyMz.Top + 43
            MzValueTextLabel.Top = ps2dCompensationMxMyMz.Top + 73
            tbxMxValue.Top = ps2dCompensationMxMyMz.Top + 10
            tbxMyValue.Top = ps2dCompensationMxMyMz.Top + 40
            tbxMzValue.Top = ps2dCompensationMxMyMz.Top + 70
            MzUnitTextLabel.Top = ps2dCompensationMxMyMz.Top + 95
        End If
    End Sub

    ''' <summary>
    ''' Opens the port chosen in the list, confirms the board and checks its firmware. On success it
    ''' records the connection, powers the regulators off and enables the run controls.
    ''' </summary>
    Private Sub btnSetComport_Click(sender As Object, e As EventArgs) Handles btnSetComport.Click

        Dim receiveData(16) As Byte        '受信データバッファ

        ' Init is disabled first, so it stays off if any step below fails.
        btnInit.Enabled = False

        ' シリアルポートをアクティベート用にクローズ
        main.mcuController.Close()

        ' 選択されたポートを設定
        main.mcuController.PortName = cbxPortName.Text

        '通信レート設定
        If EvaluationBoardIndex = 0 Then
            ' Baud rate by board type, the same mapping that SetComport uses.
            main.mcuController.BaudRate = 1000000
        ElseIf EvaluationBoardIndex = 1 Then
            main.mcuController.BaudRate = 921600
        ElseIf EvaluationBoardIndex = 2 Then
            main.mcuController.BaudRate = 250000
        Else
            main.mcuController.BaudRate = 921600
        End If

        ' シリアルポートをオープン 
        main.mcuController.Open()

        If EvaluationBoardIndex = 0 Then

            '評価基板セレクトBXXJ位置認識
            receiveData = main.mcuController.SelectBoard()
            ' A non-zero first byte from board selection aborts without a message. Board type 2
            ' skips board selection.
            If receiveData(0) <> &H0 Then
                Exit Sub
            End If
        ElseIf EvaluationBoardIndex = 1 Then
            '評価基板セレクトBXXJ位置認識
            receiveData = main.mcuController.SelectBoard()
            If receiveData(0) <> &H0 Then
                Exit Sub
            End If
        ElseIf EvaluationBoardIndex = 2 Then
            '評価基板セレクトBXXJ位置認識

        Else
            '評価基板セレクトBXXJ位置認識
            receiveData = main.mcuController.SelectBoard()
            If receiveData(0) <> &H0 Then
                Exit Sub
            End If
        End If

        'MMSのファームウェアバージョンの要求とチェック
        receiveData = main.mcuController.ReadFwVersion()
        ' A non-zero first byte here means the version request failed, which usually points to the
        ' wrong port.
        If receiveData(0) <> &H0 Then
            MessageBox.Show("Please confirm COMPORT.")
            Exit Sub
        End If

        Dim readVersion As String
        ' Builds the dotted version string from byte 2 onward, as in SetComport, and stores each
        ' byte in FirmwareVer.
        readVersion = (receiveData(2)).ToString
        FirmwareVer(0) = receiveData(2)

        '※マイナーバージョンも入れないとエラー
        For i As Integer = 3 To receiveData.Length - 1
            readVersion &= "." & (receiveData(i)).ToString
            FirmwareVer(i - 2) = receiveData(i)
        Next


        tssFirmwareVersion.Text = "Firmware Version : " & readVersion

        Dim flg As Integer = 0

        For i As Integer = 0 To firmware_version.Length - 1
            If (readVersion = firmware_version(i)) Then Exit For
            flg += 1
        Next

        If (flg = firmware_version.Length) AndAlso readVersion <> firmware_version2 Then
            MessageBox.Show("Firmware Version Mismatch! You cannot use this application." & Environment.NewLine &
                            tssApplicationVersion.Text & Environment.NewLine &
                            tssFirmwareVersion.Text)
            Exit Sub
        End If

        ' Firmware matching firmware_version2 has no model selection, and any other accepted
        ' version enables it.
        If (readVersion = firmware_version2) Then
            modelChangeEnable = False
        Else
            modelChangeEnable = True
        End If

        'VddPwrの読み取り＆反映
        If EvaluationBoardIndex = 0 Then
            ' Board type 2 has no power group, so only the other types get their regulators
            ' switched off.
            vdd12_OFF()
            vdd45_OFF()
        ElseIf EvaluationBoardIndex = 1 Then
            vdd12_OFF()
            vdd45_OFF()
        ElseIf EvaluationBoardIndex = 2 Then
        Else
            vdd12_OFF()
            vdd45_OFF()
        End If

        ' Remembered so that a form opened later through SetComport starts with Init enabled.
        ComPortFlag = True       ''com接続されたことを記憶
        btnInit.Enabled = True
        btnSave.Enabled = True
        gbxSeparator.Enabled = True
        btnChangeDemo.Enabled = True
        If EvaluationBoardIndex = 2 Then
        Else
            gbxPower.Enabled = True    '電源スイッチ

            If modelChangeEnable = True Then ''Coreも差させるように
                gbxModelSelect.Enabled = True
                gbxModelSelect.Visible = True

                ' Model 0 is selected and sent to the board. A failure only shows a message and
                ' leaves the other controls enabled.
                RadioButton1.Checked = True
                model_select = 0
                receiveData = main.mcuController.ModelSet(model_select)
                If receiveData(0) <> &H0 Then
                    MessageBox.Show("Sensor model set error! You cannot use this application.")
                End If
            End If
        End If
        btnPower.Select()

    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        ' Both handlers run when a button is checked and when it is unchecked, and neither reads
        ' Checked, so model_select ends as set by whichever handler ran last.
        model_select = 0
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        model_select = 1
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnModelSet.Click

        Dim receiveData() As Byte        '受信データバッファ

        ' Sends the selected model to the board. Init is enabled only when the first response byte
        ' is zero.
        receiveData = main.mcuController.ModelSet(model_select)

        If receiveData(0) <> &H0 Then
            MessageBox.Show("Sensor model set error! You cannot use this application.")
            Exit Sub
        End If

        btnInit.Enabled = True

    End Sub
End Class
