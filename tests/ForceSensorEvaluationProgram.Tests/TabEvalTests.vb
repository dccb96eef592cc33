Imports System.Globalization
Imports System.Reflection

''' <summary>
''' MainForm's Eval tab (TabEval) against the I2C board stand-in and the GPIB stand-ins that tests/run
''' puts on the bus (GPIB_INSTRUMENTS: chamber at 1, meter at 4, as TabEval opens them; fast chamber).
''' </summary>
Public Class TabEvalTests

    ''' <summary>
    ''' TabEval is read from MainForm's private eval field by reflection, so the tests can drive its
    ''' controls directly.
    ''' </summary>
    Private Shared Function EvalTab(f As MainForm) As TabEval
        Dim fld = GetType(MainForm).GetField("eval", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return CType(fld.GetValue(f), TabEval)
    End Function

    ''' <summary>MainForm on the I2C board with the Eval tab selected (its Load has run).</summary>
    Private Shared Function OpenEval(ByRef f As MainForm) As TabEval
        f = Boards.OpenMainForm(Environment.GetEnvironmentVariable("BOARD_PORT"))
        ' The page is shown before the tab object is returned, so its Load has filled the table.
        ShowEvalPage(f)
        Return EvalTab(f)
    End Function

    Private Shared Sub ShowEvalPage(f As MainForm)
        ' The page is found by its caption, not by its position among the tabs.
        Ui.Run(Sub() f.tbcMain.SelectedTab = f.tbcMain.TabPages.Cast(Of TabPage)().First(Function(p) p.Text = "Eval"))
    End Sub

    ''' <summary>Steps as (temperature, interval s, count); lot L, number 1; short stability times.</summary>
    Private Shared Sub FillTable(ev As TabEval, remote As Boolean, ParamArray steps As String()())
        ev.CntRemote.Checked = remote
        ' The boxes are laid out three per step, so step i, column k is boxes(3 * i + k). At most
        ' three steps fit.
        Dim boxes = {ev.TempTgt1, ev.interval1, ev.point1, ev.TempTgt2, ev.interval2, ev.point2, ev.TempTgt3, ev.interval3, ev.point3}
        For i = 0 To steps.Length - 1
            For k = 0 To 2
                boxes(3 * i + k).Text = steps(i)(k)
            Next
        Next
        ' One-second stability times and a 0.2 range keep remote runs short.
        ev.ChamberStabilityTime.Text = "1"
        ev.ThermometerStabilityTime.Text = "1"
        ev.ThermometerCheckRange.Text = "0.2"
        ev.Lot1.Text = "L"
        ev.Number1.Text = "1"
    End Sub

    ''' <summary>
    ''' Presses Start and returns when the run ends. during runs every 50 ms; the program's own
    ''' Utilities.StopWait cuts MEASURE3's 60 s settling wait short.
    ''' </summary>
    Private Shared Function RunEval(f As MainForm, ev As TabEval, Optional during As Action = Nothing) As List(Of Form)
        ' A Windows Forms timer ticks on the UI thread while Ui.Run pumps messages, so StopWait
        ' and during act between the run's own steps. The timer is disposed even if the run
        ' throws.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               f.Utilities.StopWait = True
                               during?.Invoke()
                           End Sub
        t.Start()
        Try
            ' Returns the windows the run opened; most tests expect none.
            Return Ui.Run(Sub() ev.TempCycleMeasureStart.PerformClick())
        Finally
            t.Dispose()
        End Try
    End Function

    Private Shared Function ResultLines() As String()
        ' The file name follows from lot L and number 1, which FillTable enters.
        Return File.ReadAllLines(Path.Combine(Utility.strCurrentDir, "UserData", "Eval_L_1.txt"))
    End Function

    ''' <summary>Measurement rows (testNo,test_Eval,time,temperature,force,axis,data,log) split at commas.</summary>
    Private Shared Function Rows(lines As String()) As String()()
        ' Only lines with more than seven fields and test_Eval in the second column count as rows.
        ' Header lines and the 200 and 300 status lines drop out.
        Return lines.Select(Function(l) l.Split(","c)).Where(Function(c) c.Length > 7 AndAlso c(1) = "test_Eval").ToArray()
    End Function

    ''' <summary>The log's physical-result group (third ,,-separated group) of a row.</summary>
    Private Shared Function PhysicalResults(row As String()) As Integer()
        ' Splitting at commas cut the log apart, so the fields from index 7 on are joined back.
        ' Groups are separated by ",,", and the third group's non-empty entries are the values:
        ' "a,,b,,10,20," gives 10 and 20.
        Dim log = String.Join(",", row.Skip(7))
        Return log.Split({",,"}, StringSplitOptions.None)(2).Split(","c).Where(Function(v) v <> "").Select(Function(v) CInt(v)).ToArray()
    End Function

    <Fact>
    Public Sub LoadFillsTheTableFromEvalSettingWhenTheTabFirstShows()
        Dim f As MainForm = Nothing
        Try
            f = Boards.OpenMainForm(Environment.GetEnvironmentVariable("BOARD_PORT"))
            ' The file is written after the form opens but before the tab shows, so the tab's Load
            ' reads it. Keys count from 0 and controls from 1: TEMP1 fills TempTgt2, COUNT16 fills
            ' point17 and LOT3 fills Lot4.
            File.WriteAllText(Path.Combine(Utility.strCurrentDir, "Settings", "Eval_Setting.txt"),
                              "TEMP0,40" & vbCrLf & "TEMP1,-5" & vbCrLf & "INTERVAL1,3" & vbCrLf & "COUNT16,7" & vbCrLf &
                              "LOT3,LX" & vbCrLf & "NUMBER0,9" & vbCrLf & "CHAMBER_STB_TIME,60" & vbCrLf &
                              "THERMO_STB_TIME,30" & vbCrLf & "THERMO_RANGE,0.1" & vbCrLf)
            Dim ev = EvalTab(f)
            ShowEvalPage(f)
            Assert.Equal({"40", "-5", "3", "7", "LX", "9", "60", "30", "0.1"},
                         {ev.TempTgt1.Text, ev.TempTgt2.Text, ev.interval2.Text, ev.point17.Text, ev.Lot4.Text,
                          ev.Number1.Text, ev.ChamberStabilityTime.Text, ev.ThermometerStabilityTime.Text, ev.ThermometerCheckRange.Text})
            ' There is no TEMP2 key, so the third temperature stays empty.
            Assert.Equal("", ev.TempTgt3.Text)
        Finally
            If f IsNot Nothing Then Boards.CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub ClosingMainFormSavesTheEvalTableToEvalSetting()
        Dim f As MainForm = Nothing
        Dim settings As String
        Try
            Dim ev = OpenEval(f)
            FillTable(ev, True, {"30", "2", "5"})
            ev.Lot4.Text = "Q"
            ' The file is read only after the form closes, since the table is saved on close.
            settings = Path.Combine(Utility.strCurrentDir, "Settings", "Eval_Setting.txt")
        Finally
            If f IsNot Nothing Then Boards.CloseMainForm(f)
        End Try
        Dim saved = File.ReadAllLines(settings)
        ' Empty boxes are saved too, as a key with nothing after the comma, as with TEMP1.
        For Each l In {"TEMP0,30", "TEMP1,", "INTERVAL0,2", "COUNT0,5", "LOT0,L", "LOT3,Q", "NUMBER0,1",
                       "CHAMBER_STB_TIME,1", "THERMO_STB_TIME,1", "THERMO_RANGE,0.2"}
            Assert.Contains(l, saved)
        Next
    End Sub

    <Fact>
    Public Sub RemoteStartStepsTheChamberAndWritesRowsAtEachStabilisedTemperature()
        Dim f As MainForm = Nothing
        Try
            Dim ev = OpenEval(f)
            ' Two remote steps, 30 then -8, each with interval 0 and count 1.
            FillTable(ev, True, {"30", "0", "1"}, {"-8", "0", "1"})
            Assert.Empty(RunEval(f, ev))
            Dim lines = ResultLines()
            Assert.Contains("ChamberRemoteCheck: True", lines)
            ' the chamber counts as stable only near each target (it takes ~2 s from 30 to -8 C)
            Dim chamberTemps = lines.Where(Function(l) l.StartsWith("200,ChamberTemp:") AndAlso l.EndsWith("Stability:OK")).
                Select(Function(l) Double.Parse(l.Split(","c)(1).Substring(12), CultureInfo.InvariantCulture)).ToArray()
            ' There is one stable chamber line per step.
            Assert.Equal(2, chamberTemps.Length)
            Assert.InRange(chamberTemps(0), 29.7, 30.3)
            Assert.InRange(chamberTemps(1), -8.3, -7.7)
            Assert.Equal(2, lines.Count(Function(l) l.StartsWith("300,Multimeter:") AndAlso l.EndsWith("Stability:OK")))
            Dim r = Rows(lines)
            ' Rows come six per count, one per axis, so two steps with count 1 give 12.
            Assert.Equal(12, r.Length)
            For Each row In r
                ' step 0 at 30 C, step 1 at -8 C, read by the meter in the chamber
                Dim target = If(row(0) = "0", 30.0, -8.0)
                Assert.InRange(Double.Parse(row(3), CultureInfo.InvariantCulture), target - 0.2, target + 0.2)
                Assert.All(PhysicalResults(row), Sub(v) Assert.Equal(Boards.Raw(CInt(row(5))), v))
            Next
            ' Both steps ran, in table order.
            Assert.Equal({"0", "1"}, r.Select(Function(x) x(0)).Distinct().ToArray())
            ' Start is enabled again once the run ends.
            Assert.True(ev.TempCycleMeasureStart.Enabled)
        Finally
            If f IsNot Nothing Then Boards.CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub StartWithoutRemoteMeasuresOnlyAndSkipsAStepLeftHalfFilled()
        Dim f As MainForm = Nothing
        Try
            Dim ev = OpenEval(f)
            ' step 2 has an interval but no count: the run leaves it out
            FillTable(ev, False, {"", "0", "2"}, {"", "0", ""})
            Assert.Empty(RunEval(f, ev))
            Dim lines = ResultLines()
            Assert.Contains("ChamberRemoteCheck: False", lines)
            ' Without remote control, no chamber (200) or meter (300) lines are written.
            Assert.DoesNotContain(lines, Function(l) l.StartsWith("200,") OrElse l.StartsWith("300,"))
            Dim r = Rows(lines)
            ' The one complete step has count 2, and 2 times 6 axes gives 12 rows.
            Assert.Equal(12, r.Length)
            Assert.All(r, Sub(row)
                              ' With the chamber unused, the temperature column is "-" and the
                              ' force column is "0".
                              Assert.Equal({"0", "-", "0"}, {row(0), row(3), row(4)})
                              Assert.All(PhysicalResults(row), Sub(v) Assert.Equal(Boards.Raw(CInt(row(5))), v))
                          End Sub)
        Finally
            If f IsNot Nothing Then Boards.CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub StartWithoutRemoteSkipsAnEmptyStepBetweenFilledOnes()
        Dim f As MainForm = Nothing
        Try
            Dim ev = OpenEval(f)
            FillTable(ev, False, {"", "0", "1"}, {"", "", ""}, {"", "0", "1"})
            Assert.Empty(RunEval(f, ev))
            ' The empty middle step adds no rows, and the third step keeps its table number, 2.
            Assert.Equal({"0", "2"}, Rows(ResultLines()).Select(Function(x) x(0)).Distinct().ToArray())
        Finally
            If f IsNot Nothing Then Boards.CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub StopDuringAMeasurementEndsTheRunWithoutTheLaterSteps()
        Dim f As MainForm = Nothing
        Try
            Dim ev = OpenEval(f)
            FillTable(ev, False, {"", "0", "1"}, {"", "0", "1"})
            ' during clicks Stop as soon as it is enabled, so only the first step's rows appear.
            Assert.Empty(RunEval(f, ev, Sub() If ev.TempCycleMeasureStop.Enabled Then ev.TempCycleMeasureStop.PerformClick()))
            Assert.Equal({"0"}, Rows(ResultLines()).Select(Function(x) x(0)).Distinct().ToArray())
            Assert.True(ev.TempCycleMeasureStart.Enabled)
        Finally
            If f IsNot Nothing Then Boards.CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub RemoteStartWithoutAFirstTemperatureWarnsOnceAndRunsNothing()
        Dim f As MainForm = Nothing
        Try
            Dim ev = OpenEval(f)
            FillTable(ev, True, {"", "0", "1"}, {"30", "0", "1"})
            Dim boxes = RunEval(f, ev)
            ' Exactly one message box appears, and Start is left usable.
            Assert.Equal({"No Setting Temperature Value"}, boxes.Select(Function(b) Ui.MessageText(b)).ToArray())
            Assert.True(ev.TempCycleMeasureStart.Enabled)
        Finally
            If f IsNot Nothing Then Boards.CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub BootloadErrorEndsTheRunAndStartCanBeClickedAgain()
        Dim f As MainForm = Nothing
        Dim mz As Byte
        Try
            Dim ev = OpenEval(f)
            FillTable(ev, False, {"", "0", "1"})
            ' Mz is left active, its slot names Fx and its box holds an address the port check
            ' does not send, so no Idle reaches it and the board refuses to bootload.
            mz = f.Commander.GetTargetMultiSlaveAddress(5)
            Ui.Run(Sub()
                       f.Commander.TargetSlaveAddress = mz
                       f.Commander.Active(0)
                       f.Commander.SetTargetMultiSlaveAddress(5, f.Commander.GetTargetMultiSlaveAddress(0))
                   End Sub)
            f.tbxSlaveAddr_Mz.Text = "80"
            Dim boxes = RunEval(f, ev)
            Assert.Equal({"Bootload Error"}, boxes.Select(Function(b) Ui.MessageText(b)).ToArray())
            Assert.True(ev.TempCycleMeasureStart.Enabled)
            Assert.False(ev.TempCycleMeasureStop.Enabled)
        Finally
            If f IsNot Nothing Then
                ' The text box, the slot and the chip's Idle state are put back as they were
                ' before the test changed them.
                f.tbxSlaveAddr_Mz.Text = mz.ToString("X")
                Ui.Run(Sub()
                           f.Commander.SetTargetMultiSlaveAddress(5, mz)
                           f.Commander.TargetSlaveAddress = mz
                           f.Commander.Idle()
                       End Sub)
                Boards.CloseMainForm(f)
            End If
        End Try
    End Sub

    <Fact>
    Public Sub MeterOpenFailsOnAMissingBoardOrTheChambersAddressAndThenOpensOnItsOwn()
        ' Board 1 does not exist: the failed device creation fails Open before the identity query.
        Dim meter As New Agilent34401A With {.BoardNumber = 1, .Address = 4}
        ' This failure shows no message box and only sets ErrorFlag.
        Assert.Empty(Ui.Run(Sub() meter.Open()))
        Assert.True(meter.ErrorFlag)
        ' The chamber at 1 answers *IDN? with a line that has no comma.
        meter.BoardNumber = 0
        meter.Address = 1
        ' The address-1 failure shows one message box, unlike the missing-board failure.
        Assert.Single(Ui.Run(Sub() meter.Open()))
        Assert.True(meter.ErrorFlag)
        ' The same object is reopened at the right address, and a successful Open clears
        ' ErrorFlag.
        meter.Address = 4
        Assert.Empty(Ui.Run(Sub() meter.Open()))
        Assert.False(meter.ErrorFlag)
    End Sub

    <Fact>
    Public Sub StopDuringTheChamberWaitEndsTheRunWithoutMeasuring()
        Dim f As MainForm = Nothing
        Try
            Dim ev = OpenEval(f)
            FillTable(ev, True, {"30", "0", "1"}, {"20", "0", "1"})
            ' A 5 s chamber stability time keeps the run waiting long enough for a 50 ms tick to
            ' press Stop during the wait.
            ev.ChamberStabilityTime.Text = "5"
            Assert.Empty(RunEval(f, ev, Sub() If ev.TempCycleMeasureStop.Enabled Then ev.TempCycleMeasureStop.PerformClick()))
            Dim lines = ResultLines()
            Assert.Single(lines, Function(l) l.StartsWith("200,") AndAlso l.EndsWith("Stability:StopButtonEnable"))
            Assert.Single(lines, Function(l) l.StartsWith("300,Multimeter:0") AndAlso l.EndsWith("Stability:SKIP"))
            ' No measurement rows are written.
            Assert.Empty(Rows(lines))
            Assert.True(ev.TempCycleMeasureStart.Enabled)
            Assert.False(ev.TempCycleMeasureStop.Enabled)
        Finally
            If f IsNot Nothing Then Boards.CloseMainForm(f)
        End Try
    End Sub

End Class
