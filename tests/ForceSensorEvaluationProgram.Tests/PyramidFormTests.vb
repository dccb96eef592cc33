Imports System.Globalization
Imports Res = ForceSensor_EvaluationProgram.My.Resources.Resources

''' <summary>
''' PyramidForm, the 3D view, on the serial board stand-in at $BOARD_PORT reporting $BOARD_FORCE
''' (Fx, Fy, Fz, Mx, My, Mz).
''' </summary>
Public Class PyramidFormTests

    ''' <summary>
    ''' Expected board readings in the sample order Fx, Fy, Fz, Mx, My, Mz, so Force(2) is Fz and
    ''' Force(5) is Mz. The gain, offset and softness tests build their expected values from these.
    ''' </summary>
    Private Shared ReadOnly Force As Double() = Boards.Force

    ''' <summary>A LoggerForm (Evakit1) connected to the stand-in, in a fresh working folder.</summary>
    Private Shared Function ConnectedLogger() As LoggerForm
        ' The Settings folder is created first because the forms keep their settings files under
        ' it, as PyramidSettings.txt is in the settings test below.
        Directory.CreateDirectory(Path.Combine(Ui.TempDir(), "Settings"))
        Dim logger As New LoggerForm With {.EvaluationBoardIndex = 0}
        Ui.Run(Sub() logger.Show())
        logger.cbxPortName.Text = Environment.GetEnvironmentVariable("BOARD_PORT")
        ' Connecting here is what later lets SetComport give the view a working port; the demo
        ' test checks that the view's controller is open.
        Ui.Run(Sub() logger.btnSetComport.PerformClick())
        Return logger
    End Function

    ''' <summary>
    ''' Runs body on a view opened as LoggerForm's Demo button opens it (logger closed, port handed
    ''' over with SetComport), but shown modeless so the test can drive it; closes it afterwards.
    ''' </summary>
    Private Shared Sub WithPyramid(body As Action(Of PyramidForm))
        Dim logger = ConnectedLogger()
        ' Closing the logger before SetComport follows the Demo button's order. The port still
        ' reaches p, and the demo test shows this by finding the view's controller open.
        Ui.Run(Sub() logger.Close())
        Dim p As New PyramidForm With {.EvaluationBoardIndex = 0}
        Ui.Run(Sub() logger.SetComport(p))
        Ui.Run(Sub() p.Show())
        Try
            body(p)
        Finally
            ' Only a form not yet disposed is closed, so a body that closed the view itself does
            ' not make the cleanup throw.
            If Not p.IsDisposed Then Ui.Run(Sub() p.Close())
        End Try
    End Sub

    ''' <summary>Power, INIT and START; returns the samples (after the form's handler) as they arrive.</summary>
    Private Shared Function Start(p As PyramidForm) As List(Of Double())
        Dim samples As New List(Of Double())
        ' The handler is attached before Power, INIT and START so that no early sample is lost.
        ' ToArray gives each event its own array. The list is locked because Last and the count
        ' check read it while updates keep arriving.
        AddHandler p.main.updateData, Sub()
                                          SyncLock samples
                                              samples.Add(p.main.SensorData.ToArray())
                                          End SyncLock
                                      End Sub
        ' Power enables INIT (see PowerButtonSwitchesBothSuppliesAndGatesInit), so INIT would do
        ' nothing if it were clicked first; START follows INIT as a user presses them.
        Ui.Run(Sub() p.btnPower.PerformClick())
        Ui.Run(Sub() p.btnInit.PerformClick())
        Ui.Run(Sub() p.btnStart2.PerformClick())
        ' More than five samples means at least six updates have arrived, so Last always has a
        ' value once Start returns. A timeout fails the test here rather than later.
        Assert.True(Ui.WaitFor(Function() samples.Count > 5))
        Return samples
    End Function

    ''' <summary>
    ''' Reads the newest sample under the same lock that the updateData handler takes. Callers only
    ''' use it after Start, which ensures the list is not empty.
    ''' </summary>
    Private Shared Function Last(samples As List(Of Double())) As Double()
        SyncLock samples
            Return samples.Last()
        End SyncLock
    End Function

    ''' <summary>The view as it is on screen, sampled every 8 pixels, after a repaint.</summary>
    Private Shared Function ViewPixels(p As PyramidForm) As Integer()
        ' Refresh forces a repaint. WaitFor with a condition that is never true just runs its 0.3
        ' s timeout, so the drawing is on screen before it is copied.
        p.glcPyramid.Refresh()
        Ui.WaitFor(Function() False, 0.3)
        Dim g = p.glcPyramid
        Using bmp As New Bitmap(g.Width, g.Height)
            Using gr = Graphics.FromImage(bmp)
                ' CopyFromScreen reads whatever is on the screen at the control's position, so the
                ' form must be shown and uncovered for the pixels to be the view's.
                gr.CopyFromScreen(g.PointToScreen(Point.Empty), Point.Empty, g.Size)
            End Using
            ' A pixel is taken at every eighth x and y, in row order. A 400 by 300 control gives
            ' 50 by 37 = 1850 values, and two views count as equal only if all of these match.
            Return (From y In Enumerable.Range(0, g.Height \ 8) From x In Enumerable.Range(0, g.Width \ 8)
                    Select bmp.GetPixel(x * 8, y * 8).ToArgb()).ToArray()
        End Using
    End Function

    <Fact>
    Public Sub DemoButtonIsEnabledByConnectingAndOpensTheViewOnTheHandedOverPort()
        Directory.CreateDirectory(Path.Combine(Ui.TempDir(), "Settings"))
        Dim launcher As New Form_Startup
        Ui.Run(Sub() launcher.Show())
        ' Each flag starts at the opposite of its expected value, so an assertion can only pass if
        ' the callbacks below ran and set it.
        Dim demoBefore = True, demoAfter = False, fw = "", portOpen = False
        ' From the launcher, as a user goes: LoggerForm and then the view are modal windows.
        Dim opened = Ui.Run(Sub() launcher.Button1.PerformClick(),
                            Sub(f)
                                ' Ui.Run calls this for each form opened while the launcher click
                                ' runs. The logger's clicks are posted with BeginInvoke, so they
                                ' run after this callback returns, inside the logger's own modal
                                ' loop. demoAfter is read only after SetComport has connected.
                                Dim l = TryCast(f, LoggerForm)
                                If l IsNot Nothing Then
                                    demoBefore = l.btnChangeDemo.Enabled
                                    l.cbxPortName.Text = Environment.GetEnvironmentVariable("BOARD_PORT")
                                    l.BeginInvoke(New MethodInvoker(Sub()
                                                                        l.btnSetComport.PerformClick()
                                                                        demoAfter = l.btnChangeDemo.Enabled
                                                                        l.btnChangeDemo.PerformClick()
                                                                    End Sub))
                                Else
                                    ' The second form is the view opened by Demo. Its firmware
                                    ' text and port state are read before closing it ends its
                                    ' modal loop.
                                    fw = DirectCast(f, PyramidForm).tssFirmwareVersion.Text
                                    portOpen = DirectCast(f, PyramidForm).main.mcuController.IsOpen
                                    f.Close()
                                End If
                            End Sub)
        ' The order of the opened forms shows that the view was opened from the logger.
        Assert.Equal({GetType(LoggerForm), GetType(PyramidForm)}, opened.Select(Function(f) f.GetType()))
        Assert.False(demoBefore)
        Assert.True(demoAfter)
        ' This text comes from the board on BOARD_PORT, so it can only read like this if the
        ' handed-over port works.
        Assert.Equal("Firmware Version : 2.0.0.0", fw)
        Assert.True(portOpen)
    End Sub

    <Fact>
    Public Sub ViewIsDrawnByTheGlControlAndTheDirectionComboTurnsIt()
        WithPyramid(Sub(p)
                        Dim front = ViewPixels(p)
                        ' Mostly white, glcPyramid_Load's clear colour; the rest is the pyramid.
                        Dim white = front.Count(Function(c) c = Color.White.ToArgb())
                        ' Two bounds apply: more than half the samples are the white background,
                        ' and at least 101 are not. A blank white view fails as well as one with
                        ' nothing drawn.
                        Assert.True(white > front.Length \ 2 AndAlso front.Length - white > 100)
                        ' The test only needs a different picture after the direction changes, not
                        ' a particular one.
                        p.cbxVertexDirection.SelectedIndex = 0
                        Assert.NotEqual(front, ViewPixels(p))
                    End Sub)
    End Sub

    <Fact>
    Public Sub PowerButtonSwitchesBothSuppliesAndGatesInit()
        WithPyramid(Sub(p)
                        Assert.False(p.btnInit.Enabled)
                        ' Ui.Run returns the windows the click opened, so Empty means it raised no
                        ' message box.
                        Assert.Empty(Ui.Run(Sub() p.btnPower.PerformClick()))
                        Assert.True(p.btnInit.Enabled)
                        ' Lamps are compared through Ui.Lamp of their images rather than by image
                        ' reference.
                        Assert.Equal(Ui.Lamp(Res.yellow_on), Ui.Lamp(p.pbxVDD12.Image))
                        Assert.Equal(Ui.Lamp(Res.yellow_on), Ui.Lamp(p.pbxVDD45.Image))
                        ' A second press switches the supplies off again and disables INIT with
                        ' them.
                        Ui.Run(Sub() p.btnPower.PerformClick())
                        Assert.False(p.btnInit.Enabled)
                        Assert.Equal(Ui.Lamp(Res.light_off), Ui.Lamp(p.pbxVDD12.Image))
                    End Sub)
    End Sub

    <Fact>
    Public Sub ModelSetSendsTheChosenModelAndEnablesInit()
        WithPyramid(Sub(p)
                        p.RadioButton2.Checked = True
                        Assert.Equal(1, CInt(p.model_select))
                        ' Model Set enables INIT on its own; Power is never pressed in this test.
                        Assert.Empty(Ui.Run(Sub() p.btnModelSet.PerformClick()))
                        Assert.True(p.btnInit.Enabled)
                    End Sub)
    End Sub

    <Fact>
    Public Sub InitStartMovesTheViewWithTheForceAndStopHaltsIt()
        WithPyramid(Sub(p)
                        Dim atRest = ViewPixels(p)
                        Dim samples = Start(p)
                        Assert.False(p.btnChangeLogger.Enabled)
                        Assert.True(p.btnStop.Enabled)
                        Assert.NotEqual(atRest, ViewPixels(p))

                        Ui.Run(Sub() p.btnStop.PerformClick())
                        ' Stop is not reflected at once, so the test waits for both button states
                        ' instead of checking them immediately.
                        Assert.True(Ui.WaitFor(Function() Not p.btnStop.Enabled AndAlso p.btnStart2.Enabled))
                        Dim n = samples.Count
                        Ui.WaitFor(Function() False, 0.5)
                        ' The count taken after Stop must still hold 0.5 s later, which shows no
                        ' updateData event arrives once the run has stopped.
                        Assert.Equal(n, samples.Count)

                        ' INIT after a stop ends logging: the finish flag is set, the Logger
                        ' button comes back and START is disabled.
                        Ui.Run(Sub() p.btnInit.PerformClick())
                        Assert.True(p.main.DataLoggingFinishFlag)
                        Assert.True(p.btnChangeLogger.Enabled)
                        Assert.False(p.btnStart2.Enabled)
                    End Sub)
    End Sub

    <Fact>
    Public Sub InitRejectsAnIntervalOutsideOneToTenThousandMs()
        WithPyramid(Sub(p)
                        Ui.Run(Sub() p.btnPower.PerformClick())
                        ' "0" is just below the accepted range. The click must show exactly one
                        ' message box with the range text and leave START disabled.
                        p.tbxInterval.Text = "0"
                        Dim opened = Ui.Run(Sub() p.btnInit.PerformClick())
                        Assert.Equal("Interval[ms] =1~10,000", Ui.MessageText(Assert.Single(opened)))
                        Assert.False(p.btnStart2.Enabled)
                        Assert.True(p.main.DataLoggingFinishFlag)
                    End Sub)
    End Sub

    <Fact>
    Public Sub GainBoxesScaleTheSamples()
        WithPyramid(Sub(p)
                        p.nudGainFx.Value = 2
                        p.nudGainMz.Value = -0.5D
                        Dim samples = Start(p)
                        Dim s = Last(samples)
                        ' Samples are the reading times the gain, to 6 decimal places: gain 2
                        ' doubles Force(0), and gain -0.5 halves and negates Force(5).
                        Assert.Equal(Force(0) * 2, s(0), 6)
                        Assert.Equal(-Force(1), s(1), 6)     ' load default -1
                        Assert.Equal(Force(3), s(3), 6)      ' load default 1
                        Assert.Equal(Force(5) * -0.5, s(5), 6)
                    End Sub)
    End Sub

    <Fact>
    Public Sub OffsetCancelZeroesTheSamplesThenReZeroesWhileQuietAndOffRestoresThem()
        WithPyramid(Sub(p)
                        ' A short offset down time lets the form's own quiet-time re-zero happen
                        ' within the test's wait.
                        p.nudOffsetDownTime.Value = 100
                        Dim samples = Start(p)
                        Dim reZero = 0
                        Ui.Run(Sub() p.btnCalibration.PerformClick())
                        ' After the first Calibration click, every one of the six values in the
                        ' newest sample must be within 1e-6 of zero.
                        Assert.True(Ui.WaitFor(Function() Last(samples).All(Function(v) Math.Abs(v) < 0.000001)))
                        ' From here every offset request comes from the form's own quiet-time check.
                        AddHandler p.main.updateData, Sub() If p.main.RequestSensorOffsetCancel Then reZero += 1
                        ' reZero counts updates on which the request flag is set, so any value
                        ' above zero shows that the form raised a request itself.
                        Assert.True(Ui.WaitFor(Function() reZero > 0))

                        ' The second click turns offset cancel off. Fz then returns to -Force(2),
                        ' because its gain is the default -1, which the settings test shows on a
                        ' form with no valid file.
                        Ui.Run(Sub() p.btnCalibration.PerformClick())
                        Assert.True(Ui.WaitFor(Function() Math.Abs(Last(samples)(2) + Force(2)) < 0.000001))
                    End Sub)
    End Sub

    <Fact>
    Public Sub SoftnessShowsSoftBelowAndHardAboveTheThresholdForTheStandInsFz()
        WithPyramid(Sub(p)
                        ' With Fz gain 1 the Fz sample equals Force(2). The collision threshold is
                        ' set at half of that, and the softness threshold 0.5 above it, which must
                        ' show Soft.
                        p.cbxSoftnessDetectTarget.SelectedIndex = 2
                        p.nudGainFz.Value = 1
                        p.nudCollisionDetectTh.Value = CDec(Force(2) / 2)
                        p.nudSoftnessDetectTh.Value = CDec(Force(2) + 0.5)
                        p.nudSoftnessDetectTime.Value = 200
                        p.nudSoftnessDisplayTime.Value = 300
                        Start(p)
                        Assert.True(Ui.WaitFor(Function() p.tbxSoftnessDisp.Text = "Soft"))
                        ' Lowering the softness threshold to 0.5 below the reading changes the
                        ' display to Hard without restarting the run.
                        p.nudSoftnessDetectTh.Value = CDec(Force(2) - 0.5)
                        Assert.True(Ui.WaitFor(Function() p.tbxSoftnessDisp.Text = "Hard"))
                    End Sub)
    End Sub

    <Fact>
    Public Sub SettingsAreWrittenOnCloseAndReadBackOnlyFromANineteenLineFile()
        Dim dir = Ui.TempDir()
        Directory.CreateDirectory(Path.Combine(dir, "Settings"))
        Dim file = Path.Combine(dir, "Settings", "PyramidSettings.txt")
        ' No board index or port is given, so only loading and saving settings is exercised.
        Dim p As New PyramidForm
        Ui.Run(Sub() p.Show())
        p.tbxInterval.Text = "20"
        p.cbxVertexDirection.SelectedIndex = 2
        p.nudGainFz.Value = 2.5D
        p.nudOffsetDownTime.Value = 1234
        p.cbxSoftnessDetectTarget.SelectedIndex = 1
        p.nudSoftnessDisplayTime.Value = 777
        p.RadioButton2.Checked = True
        Ui.Run(Sub() p.Close())
        ' Closing the form writes the whole settings file, which has 19 lines.
        Assert.Equal(19, IO.File.ReadAllLines(file).Length)

        Dim q As New PyramidForm
        Ui.Run(Sub() q.Show())
        Assert.Equal("20", q.tbxInterval.Text)
        Assert.Equal(2, q.cbxVertexDirection.SelectedIndex)
        Assert.Equal(2.5D, q.nudGainFz.Value)
        Assert.Equal(1234D, q.nudOffsetDownTime.Value)
        Assert.Equal(1, q.cbxSoftnessDetectTarget.SelectedIndex)
        Assert.Equal(777D, q.nudSoftnessDisplayTime.Value)
        Assert.True(q.RadioButton2.Checked)
        Ui.Run(Sub() q.Close())

        ' Dropping the last line leaves 18 lines. The form then ignores the whole file, so
        ' direction and Fz gain come back as 4 and -1, not the saved 2 and 2.5.
        IO.File.WriteAllLines(file, IO.File.ReadAllLines(file).Take(18))
        Dim d As New PyramidForm
        Ui.Run(Sub() d.Show())
        Assert.Equal(4, d.cbxVertexDirection.SelectedIndex)
        Assert.Equal(-1D, d.nudGainFz.Value)
        Ui.Run(Sub() d.Close())
    End Sub

    <Fact>
    Public Sub LoggerButtonSavesAndReturnsToLoggerWithThePortHandedOver()
        Dim logger = ConnectedLogger()
        Ui.Run(Sub() logger.Close())
        Dim p As New PyramidForm With {.EvaluationBoardIndex = 0}
        Ui.Run(Sub() logger.SetComport(p))
        Dim ready = False, demo = False
        ' The view is modal, as the Demo button shows it, and opens the logger modal in turn.
        Dim opened = Ui.Run(Sub() p.ShowDialog(),
                            Sub(f)
                                If f Is p Then
                                    ' This runs when the view opens. The Logger click is posted
                                    ' with BeginInvoke so it runs inside the view's modal loop,
                                    ' after the direction change has been made.
                                    p.cbxVertexDirection.SelectedIndex = 3
                                    p.BeginInvoke(New MethodInvoker(AddressOf p.btnChangeLogger.PerformClick))
                                Else
                                    Dim l = DirectCast(f, LoggerForm)
                                    ' ready requires the logger to have the port back: its port
                                    ' flag set, INIT enabled and its controller open.
                                    ready = l.ComPortFlag AndAlso l.btnInit.Enabled AndAlso l.main.mcuController.IsOpen
                                    demo = l.btnChangeDemo.Enabled
                                    f.Close()
                                End If
                            End Sub)
        Assert.Equal({GetType(PyramidForm), GetType(LoggerForm)}, opened.Select(Function(f) f.GetType()))
        Assert.True(ready)
        Assert.True(demo)
        ' The relative path resolves against the current directory. Finding VertexDirection,3
        ' there shows the view saved its settings before handing over.
        Assert.Contains("VertexDirection,3", IO.File.ReadAllLines(Path.Combine("Settings", "PyramidSettings.txt")))
    End Sub

End Class
