Imports System.Reflection

''' <summary>Form_Ethernet against the UDP board stand-in on 127.0.0.1:$BOARD_UDP_PORT.</summary>
Public Class EthernetTests
    Implements IDisposable

    Private ReadOnly dir As String = Ui.TempDir()
    Private ReadOnly boardPort As Integer = Integer.Parse(If(Environment.GetEnvironmentVariable("BOARD_UDP_PORT"), "47001"))
    Private ReadOnly force As Double() = Boards.Force
    Private ReadOnly xunitContext As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
    Private form As Form_Ethernet = Open()

    Private Function Open() As Form_Ethernet
        Directory.CreateDirectory(Path.Combine(dir, "UserData"))
        Dim f As New Form_Ethernet
        f.Show()
        f.tbxDistIP.Text = "127.0.0.1"
        f.tbxDistPort.Text = boardPort.ToString()
        f.tbxSourcePort.Text = (boardPort + 50).ToString()
        Return f
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing resets a measuring board and frees the source port for the next test.
        If Not form.IsDisposed Then Ui.Run(Sub() form.Close())
        Ui.WaitFor(Function() Not form.BackgroundWorker1.IsBusy, 2)
        Application.DoEvents()
        Threading.SynchronizationContext.SetSynchronizationContext(xunitContext)
    End Sub

    Private Sub Bind()
        ' The form's BackgroundWorker reports to the context current when it starts; as in the
        ' program that must be the form's message loop, not xunit's context for the test.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Assert.Empty(Ui.Run(Sub() form.btnBind.PerformClick()))
        Assert.Equal("OK", form.TSSL_message.Text)
    End Sub

    Private Sub SelectSensors(ParamArray sensors As Integer())
        Dim boxes = {form.ckbS1, form.ckbS2, form.ckbS3, form.ckbS4, form.ckbS5}
        form.ckbSPI.Checked = True
        For i = 0 To 4
            boxes(i).Checked = sensors.Contains(i + 1)
        Next
        form.btnSelect.PerformClick()
    End Sub

    Private Function Rows() As Integer
        Return Integer.Parse(form.lblCounter.Text)
    End Function

    ''' <summary>BIND, SELECT sensors 1 and 3, INIT, START, and wait until rows come in.</summary>
    Private Sub Measure()
        Bind()
        SelectSensors(1, 3)
        form.btnInit.PerformClick()
        form.btnStart.PerformClick()
        Assert.True(Ui.WaitFor(Function() Rows() > 20))
    End Sub

    ''' <summary>The six value texts the form shows (and logs) for the stand-in's force.</summary>
    Private Function Shown(Optional zero As Boolean = False) As String()
        Return force.Select(Function(v, k) If(zero, 0.0, v).ToString(If(k < 3, "0.000", "0.00000"))).ToArray()
    End Function

    Private Function Labels(n As Integer) As String()
        Return {"Fx", "Fy", "Fz", "Mx", "My", "Mz"}.Select(
            Function(a) form.Controls.Find("lbl" & a & "Value" & n, True).Single().Text).ToArray()
    End Function

    Private Function Field(name As String) As Object
        Return GetType(Form_Ethernet).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
    End Function

    <Fact>
    Public Sub BindReadsTheBoardVersionAndUnlocksSensorSelection()
        Bind()
        Assert.Equal("Hardware Version : 1.0", form.TSSL_HWVersion.Text)
        Assert.Equal("Firmware Version : 2.0.0.0", form.TSSL_FWVersion.Text)
        Assert.True(form.btnFree.Enabled AndAlso form.btnSelect.Enabled AndAlso form.ckbS5.Enabled)
        Assert.False(form.btnBind.Enabled OrElse form.tbxDistIP.Enabled OrElse form.btnInit.Enabled)
    End Sub

    <Fact>
    Public Sub BindWithNoBoardAtTheAddressReportsReceiveTimeout()
        form.tbxDistPort.Text = (boardPort + 51).ToString()
        Dim opened = Ui.Run(Sub() form.btnBind.PerformClick())
        Assert.Equal("Data Receive Timeout", Ui.MessageText(opened.Single()))
        Assert.True(form.btnBind.Enabled)
        Assert.False(form.gbxSensorSetting.Enabled)
    End Sub

    <Fact>
    Public Sub FreeClosesTheSocketSoTheSamePortBindsAgain()
        Bind()
        form.btnFree.PerformClick()
        Assert.Equal("Hardware Version : x.x", form.TSSL_HWVersion.Text)
        Assert.True(form.btnBind.Enabled AndAlso form.tbxSourcePort.Enabled)
        Assert.False(form.gbxSensorSetting.Enabled OrElse form.btnStatus.Enabled)
        Bind()
    End Sub

    <Fact>
    Public Sub SelectLocksTheSensorChoiceAndReleaseUnlocksIt()
        Bind()
        SelectSensors()
        Assert.Equal("Error: Sensor selection incorrect.", form.TSSL_message.Text)
        Assert.False(form.btnInit.Enabled)
        form.ckbI2C.Checked = True          ' I2C takes sensor 1 alone
        form.btnSelect.PerformClick()
        Assert.Equal("OK", form.TSSL_message.Text)
        Assert.True(form.btnInit.Enabled AndAlso form.btnRelease.Enabled)
        Assert.False(form.ckbSPI.Enabled OrElse form.ckbS1.Enabled OrElse form.btnSelect.Enabled)
        form.btnRelease.PerformClick()
        Assert.True(form.ckbSPI.Enabled AndAlso form.btnSelect.Enabled)
        Assert.False(form.btnInit.Enabled OrElse form.btnRelease.Enabled)
    End Sub

    <Fact>
    Public Sub StatusShowsTheBoardsStatusReply()
        Bind()
        form.btnReset.PerformClick()
        form.btnStatus.PerformClick()
        Assert.Equal("Response Data: 00 00 00 00 01 00", form.TSSL_message.Text)
    End Sub

    <Fact>
    Public Sub InitBootsTheBoardAndSetsItMeasuring()
        Bind()
        SelectSensors(1)
        form.btnInit.PerformClick()
        Assert.Equal("OK", form.TSSL_message.Text)
        Assert.Equal(Color.GreenYellow, form.btnInit.BackColor)
        Assert.True(form.btnStart.Enabled AndAlso form.BackgroundWorker1.IsBusy)
        Assert.False(form.gbxSensorSetting.Enabled)
        Ui.WaitFor(Function() False, 0.3)
        form.btnStatus.PerformClick()       ' while measuring the worker asks
        Assert.True(Ui.WaitFor(Function() form.TSSL_message.Text = "Response Data: 00 00 00 00 04 00"))
    End Sub

    <Fact>
    Public Sub InitRefusesAnIntervalOutside1To1000()
        Bind()
        SelectSensors(1)
        form.tbxIntervalTime.Text = "1001"
        Dim opened = Ui.Run(Sub() form.btnInit.PerformClick())
        Assert.Equal("Interval[ms] =1~1,000", Ui.MessageText(opened.Single()))
        Assert.False(form.BackgroundWorker1.IsBusy OrElse form.btnStart.Enabled)
    End Sub

    <Fact>
    Public Sub StartShowsTheBoardsForceForTheSelectedSensorsInLabelsAndGraphs()
        Measure()
        Assert.True(Ui.WaitFor(Function() Labels(3).SequenceEqual(Shown())))
        Assert.Equal(Shown(), Labels(1))
        Assert.Equal(Shown(True), Labels(2))
        Assert.True(Ui.WaitFor(Function() CType(CType(Field("nppFzData3"), NPlot.LinePlot).OrdinateData, Double()).Length > 5))
        Dim plotted = CType(CType(Field("nppFzData1"), NPlot.LinePlot).OrdinateData, Double())
        Assert.All(plotted, Sub(v) Assert.Equal(force(2), v))
        Assert.False(form.btnStart.Enabled)
    End Sub

    <Fact>
    Public Sub StopEndsTheRowsAndOffersStartAgain()
        Measure()
        form.btnStop.PerformClick()
        Ui.WaitFor(Function() False, 0.3)
        Dim n = Rows()
        Ui.WaitFor(Function() False, 0.5)
        Assert.Equal(n, Rows())
        Assert.Equal("OK", form.TSSL_message.Text)
        Assert.True(form.btnStart.Enabled)
        Assert.False(form.btnStop.Enabled)
    End Sub

    <Fact>
    Public Sub OffsetZeroesTheShownForceAndCancelBringsItBack()
        Measure()
        Assert.True(Ui.WaitFor(Function() Labels(1).SequenceEqual(Shown())))
        form.btnCalib.PerformClick()
        Assert.Equal(Color.Red, form.btnCalib.ForeColor)
        Assert.True(Ui.WaitFor(Function() Labels(1).SequenceEqual(Shown(True)) AndAlso Labels(3).SequenceEqual(Shown(True))))
        form.btnCalib.PerformClick()
        Assert.True(Ui.WaitFor(Function() Labels(1).SequenceEqual(Shown())))
    End Sub

    <Fact>
    Public Sub ResetWhileMeasuringStopsTheWorkerAndAsksForInitAgain()
        Measure()
        form.btnReset.PerformClick()
        Assert.True(Ui.WaitFor(Function() form.btnInit.BackColor <> Color.GreenYellow))
        Assert.False(form.BackgroundWorker1.IsBusy OrElse form.btnStart.Enabled)
        Assert.True(form.btnInit.Enabled AndAlso form.gbxSensorSetting.Enabled)
        form.btnStatus.PerformClick()
        Assert.Equal("Response Data: 00 00 00 00 01 00", form.TSSL_message.Text)
    End Sub

    <Fact>
    Public Sub ImmediateTemperatureRestartIsSentAndTheRowsGoOn()
        form.tbxTempInterval.Text = "0"     ' no timed restarts, only the button's
        Measure()
        form.btnTempImmediately.PerformClick()
        Assert.Equal(6, CInt(CByte(Field("stateOfMeasurement"))))
        Assert.True(Ui.WaitFor(Function() CByte(Field("stateOfMeasurement")) = 2))
        Dim n = Rows()
        Assert.True(Ui.WaitFor(Function() Rows() > n + 20))
        Assert.Equal("OK", form.TSSL_message.Text)
    End Sub

    <Fact>
    Public Sub SaveWritesTheMeasuredRowsToAUserDataLog()
        Measure()
        form.btnStop.PerformClick()
        Ui.WaitFor(Function() False, 0.3)
        Dim opened = Ui.Run(Sub() form.btnSave.PerformClick())
        Assert.Equal("To save logs was finished", Ui.MessageText(opened.Single()))
        Dim lines = File.ReadAllLines(Directory.GetFiles(Path.Combine(dir, "UserData"), "log*.txt").Single())
        Assert.StartsWith("count[times],Measured Time[s],Interval[usec],DataUpdate[count],S1Fx[N],S1Fy[N],S1Fz[N],S1Mx[Nm],S1My[Nm],S1Mz[Nm],S3Fx[N]", lines(0))
        Assert.Equal(Rows() + 1, lines.Length)
        Dim first = lines(1).Split(","c)
        Dim last = lines.Last().Split(","c)
        Assert.Equal(Shown().Concat(Shown()), last.Skip(4))
        Assert.Equal(lines.Length - 2, Integer.Parse(last(3)) - Integer.Parse(first(3)))
    End Sub

    <Fact>
    Public Sub ClosingWhileMeasuringResetsTheBoardAndFreesThePort()
        Measure()
        form.Close()
        Assert.True(form.IsDisposed)
        form = Open()
        Bind()
        form.btnStatus.PerformClick()
        Assert.Equal("Response Data: 00 00 00 00 01 00", form.TSSL_message.Text)
    End Sub

    <Fact>
    Public Sub FreeWhileMeasuringResetsTheBoardAndASecondFreeLetsInitBootAgain()
        Measure()
        form.btnFree.PerformClick()
        Assert.True(Ui.WaitFor(Function() Not form.BackgroundWorker1.IsBusy))
        Assert.NotEqual(Color.GreenYellow, form.btnInit.BackColor)
        form.btnFree.PerformClick()
        Bind()
        SelectSensors(1)
        form.btnInit.PerformClick()
        Assert.Equal("OK", form.TSSL_message.Text)
        Assert.True(form.BackgroundWorker1.IsBusy)
    End Sub

End Class
