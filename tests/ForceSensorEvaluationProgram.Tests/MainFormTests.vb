Imports System.Globalization

''' <summary>MainForm's own jobs (COM Set, protocol, slave addresses, rails, tabs, closing) and its Demo tab.</summary>
Public Class MainFormTests

    Private Shared ReadOnly I2cPort As String = Environment.GetEnvironmentVariable("BOARD_PORT")

    ''' <summary>Reply to an I2C status read (80) at addr: 00 01 status, or 02 00 when no chip answers.</summary>
    Private Shared Function I2cStatus(f As MainForm, addr As Byte) As Byte()
        f.Commander.I2CWrite(addr, 1, {&H80})
        Return f.Commander.I2CRead(addr, 1)
    End Function

    <Fact>
    Public Sub ComSetOnI2cBoardShowsFirmwareAndI2cAndInit4FMovesEveryChipToThatAddress()
        Dim f = Boards.OpenMainForm(I2cPort)
        Try
            Assert.Equal("Firmware Version : 2.0.0.0", f.TSSL_FirmVersion.Text)
            Assert.True(f.rdbI2cSelect.Checked AndAlso f.gpbProtocolSelect.Visible AndAlso f.gpb_regulator.Enabled)
            Assert.Equal(0, CInt(f.Commander.TargetPSEL))
            Assert.All(f.tbxSlaveAddr, Sub(t) Assert.Equal(SystemColors.WindowText, t.ForeColor))
            Assert.Equal(New Byte() {0, 1, &HE5}, I2cStatus(f, &H71))
            Ui.Run(Sub() f.btnInitSlaveAddr.PerformClick())
            Assert.All(f.tbxSlaveAddr, Sub(t) Assert.Equal(Color.Red, t.ForeColor))
            ' With 3.3 V off the addresses are still sent, then the user is told to check the rails.
            f.cb_reg33.Checked = False
            Dim opened = Ui.Run(Sub() f.btnSetI2CSlaveAddress.PerformClick())
            Assert.StartsWith("Please check the power supply", Ui.MessageText(opened.Single()))
            Assert.All(f.tbxSlaveAddr, Sub(t) Assert.Equal("4F", t.Text))
            Assert.All(f.tbxSlaveAddr, Sub(t) Assert.Equal(SystemColors.WindowText, t.ForeColor))
            Assert.Equal(New Byte() {0, 1, &HE5}, I2cStatus(f, &H4F))
            Assert.Equal(2, CInt(I2cStatus(f, &H71)(0)))
        Finally
            Boards.CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub SlaveAddressOf80StaysRedAndUnsentWhileTheOthersAreSent()
        Dim f = Boards.OpenMainForm(I2cPort)
        Try
            f.tbxSlaveAddr_Fx.Text = "10"
            f.tbxSlaveAddr_Fz.Text = "80"
            Dim opened = Ui.Run(Sub() f.btnSetI2CSlaveAddress.PerformClick())
            Assert.Empty(opened)
            Assert.Equal(SystemColors.WindowText, f.tbxSlaveAddr_Fx.ForeColor)
            Assert.Equal(Color.Red, f.tbxSlaveAddr_Fz.ForeColor)
            Assert.Equal(New Byte() {0, 1, &HE5}, I2cStatus(f, &H10))
            ' Fz's chip keeps the address it had, Mz's (after the bad box) got its own again.
            Assert.Equal(New Byte() {0, 1, &HE5}, I2cStatus(f, &H73))
            Assert.Equal(New Byte() {0, 1, &HE5}, I2cStatus(f, &H76))
        Finally
            Boards.CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub ComSetOnSpiBoardSelectsSpiAndHardResetReturnsAnActiveChipToIdle()
        Dim f = Boards.OpenMainForm(Environment.GetEnvironmentVariable("BOARD_PORT_SPI"))
        Try
            Assert.True(f.rdbSpiSelect.Checked AndAlso f.tbcMain.Enabled AndAlso f.btnAfeReset.Enabled)
            Assert.False(f.gpbProtocolSelect.Visible OrElse f.gbxI2cSlaveAddress.Enabled)
            Assert.Equal(1, CInt(f.Commander.TargetPSEL))
            f.Commander.SelectAxis(3)
            f.Commander.Active(0)
            Assert.Equal(&HED, CInt(f.Commander.Status()))
            Ui.Run(Sub() f.btnAfeReset.PerformClick())
            Assert.Equal(&HE5, CInt(f.Commander.Status()))
        Finally
            Boards.CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub RailCheckboxesSwitchAndKeep33And45Exclusive()
        Dim f = Boards.OpenMainForm(I2cPort)
        Try
            Assert.Equal({"ON", "ON"}, {f.cb_reg12.Text, f.cb_reg33.Text})
            Assert.False(f.cb_reg45.Enabled)
            f.cb_reg33.Checked = False
            f.cb_reg45.Checked = True
            Assert.Equal({"OFF", "ON"}, {f.cb_reg33.Text, f.cb_reg45.Text})
            Assert.False(f.cb_reg33.Enabled)
            f.cb_reg45.Checked = False
            f.cb_reg12.Checked = False
            Assert.Equal({"OFF", "OFF"}, {f.cb_reg12.Text, f.cb_reg45.Text})
            Assert.True(f.cb_reg33.Enabled)
        Finally
            Boards.CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub EvalTabEnablesComBoxes1To3AndTheirDropDownListsThePortsAgain()
        Dim f = Boards.OpenMainForm(I2cPort)
        Try
            Dim extra = {f.cbxPortName1, f.cbxPortName2, f.cbxPortName3}
            f.tbcMain.SelectedTab = f.TabPage7
            Assert.All(extra, Sub(c) Assert.True(c.Enabled))
            f.cbxPortName1.Items.Clear()
            f.cbxPortName1.DroppedDown = True
            f.cbxPortName1.DroppedDown = False
            Assert.Contains(I2cPort, f.cbxPortName1.Items.Cast(Of String)())
            Assert.Equal("", f.cbxPortName1.Text)
            f.tbcMain.SelectedTab = f.TabPage1
            Assert.All(extra, Sub(c) Assert.False(c.Enabled))
        Finally
            Boards.CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub ClosingWritesMainSettingsWhoseSizeTheNextLoadUses()
        Dim f = Boards.OpenMainForm(I2cPort)
        Dim dir = Utility.strCurrentDir
        f.Size = New Size(1100, 850)
        Boards.CloseMainForm(f)
        Dim file = Path.Combine(dir, "Settings", "MainSettings.txt")
        Assert.Equal({"X,1100", "Y,850"}, IO.File.ReadAllLines(file))
        Dim g = ForceSensor_EvaluationProgram.My.MyProject.Forms.MainForm
        Try
            g.AdvancedFlag = True
            Ui.Run(Sub() g.Show())
            Assert.Equal(New Size(1100, 850), g.Size)
        Finally
            Boards.CloseMainForm(g)
        End Try
    End Sub

    <Fact>
    Public Sub DemoTabLogsTheBoardsForceCancelsTheOffsetAndSavesTheLog()
        Dim f = Boards.OpenMainForm(I2cPort)
        Try
            Dim logger = DirectCast(f.TabPage1.Controls(0).Controls(0), LoggerForm)
            Dim boxes = {logger.tbxFxValue, logger.tbxFyValue, logger.tbxFzValue, logger.tbxMxValue, logger.tbxMyValue, logger.tbxMzValue}
            Dim shown = Boards.Force.Select(Function(v, i) v.ToString(If(i < 3, "0.000", "0.00000"))).ToArray()
            Ui.Run(Sub() logger.btnInit.PerformClick())
            Assert.True(logger.btnStart.Enabled)
            logger.btnStart.PerformClick()
            Assert.True(Ui.WaitFor(Function() boxes.Select(Function(b) b.Text).SequenceEqual(shown)))
            logger.btnStop.PerformClick()
            Assert.True(Ui.WaitFor(Function() logger.btnStart.Enabled))
            Dim opened = Ui.Run(Sub() logger.btnSave.PerformClick())
            Assert.Equal("To save logs was finished", Ui.MessageText(opened.Single()))
            Dim log = IO.File.ReadAllLines(Directory.GetFiles(Path.Combine(Utility.strCurrentDir, "UserData"), "log*.txt").Single())
            Assert.True(log.Length > 2)
            Assert.EndsWith(String.Join(",", shown), log.Last())
            logger.btnCancelOffset.PerformClick()
            logger.btnStart.PerformClick()
            Assert.True(Ui.WaitFor(Function() boxes.All(Function(b) Math.Abs(Double.Parse(b.Text, CultureInfo.InvariantCulture)) < 0.0000001)))
            logger.btnStop.PerformClick()
            Ui.Run(Sub() logger.btnInit.PerformClick())
            Assert.False(logger.btnStart.Enabled)
        Finally
            Boards.CloseMainForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub ClosingWithoutASettingsFolderStillClosesThePort()
        Dim f = Boards.OpenMainForm(I2cPort)
        Directory.Delete(Path.Combine(Utility.strCurrentDir, "Settings"), True)
        Boards.CloseMainForm(f)
        Assert.False(f.Commander.IsOpen)
    End Sub

End Class
