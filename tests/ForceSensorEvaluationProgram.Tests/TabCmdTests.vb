Imports System.Reflection
Imports ForceSensor_EvaluationProgram.My.Resources

''' <summary>
''' MainForm's Cmd tab (TabCmd) against the I2C board stand-in's six AFE chips.
''' </summary>
Public Class TabCmdTests

    ''' <summary>Opens MainForm on the I2C board, shows the Cmd tab (which loads it) and runs body.</summary>
    Private Shared Sub WithCmdTab(body As Action(Of MainForm, TabCmd), Optional board As String = "BOARD_PORT")
        ' board names the environment variable that holds the port, so the SPI test can pass
        ' BOARD_PORT_SPI.
        Dim f = Boards.OpenMainForm(Environment.GetEnvironmentVariable(board))
        Try
            ' TabCmd is read from MainForm's private cmd field by reflection.
            Dim cmd = CType(GetType(MainForm).GetField("cmd", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), TabCmd)
            f.tbcMain.SelectedTab = f.TabPage4
            ' Selecting TabPage4 loads the tab. The wait lasts until the chip list has seven
            ' entries: the six chips plus index 6, which these tests use for all chips at once.
            Assert.True(Ui.WaitFor(Function() cmd.cbxSelectAfe.Items.Count = 7))
            body(f, cmd)
        Finally
            Boards.CloseMainForm(f)
        End Try
    End Sub

    ''' <summary>A control of the tab by name (CmbActive and CmbResult are Protected).</summary>
    Private Shared Function Ctl(Of T As Control)(cmd As TabCmd, name As String) As T
        ' Find searches nested controls too. Indexing with (0) throws if no control has that name.
        Return CType(cmd.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Clicks a button as the user does; returns the texts of the message boxes it showed.</summary>
    Private Shared Function Click(b As Button) As String()
        ' Every window the click opened is read as a message box, so an empty array means none was
        ' shown.
        Return Ui.Run(Sub() b.PerformClick()).Select(Function(w) Ui.MessageText(w)).ToArray()
    End Function

    ''' <summary>A lamp is lit when it shows Light_on's colour.</summary>
    Private Shared Function Lit(pb As PictureBox) As Boolean
        Return Ui.Lamp(pb.Image) = Ui.Lamp(Resources.Light_on)
    End Function

    <Theory>
    <InlineData("BtnShutdown", &H0, "Shutdown")>
    <InlineData("BtnStandby", &HC5, "Standby")>
    <InlineData("BtnIdle", &HE5, "Idle")>
    <InlineData("BtnReset", &HE5, "Idle")>
    <InlineData("BtnActiveset", &HED, "Active")>
    Public Sub StateButtonSetsTheSelectedChipAndStatusReadShowsItsNameCodeAndLamps(button As String, code As Integer, name As String)
        WithCmdTab(Sub(f, cmd)
                       ' Chip Fy starts in another state than the one the button gives.
                       f.Commander.TargetSlaveAddress = f.Commander.GetTargetMultiSlaveAddress(1)
                       ' For the Shutdown row (code 0) Fy is put in Standby, and for every other
                       ' row in Shutdown, so an old status cannot match by chance.
                       If code = 0 Then f.Commander.Standby() Else f.Commander.Shutdown()
                       cmd.cbxSelectAfe.SelectedIndex = 1
                       ' CmbActive is set on every row, so the Activeset row has a choice to send.
                       Ctl(Of ComboBox)(cmd, "CmbActive").SelectedIndex = 2
                       Assert.Empty(Click(Ctl(Of Button)(cmd, button)))
                       Assert.Empty(Click(cmd.BtnStatusRead))
                       Assert.Equal(name, cmd.TxbStatus.Text)
                       ' The status is shown as two upper-case hex digits followed by h: &HC5
                       ' gives C5h and 0 gives 00h.
                       Assert.Equal(code.ToString("X2") & "h", cmd.TxtState.Text)
                       ' Lamps EN_REG .. EN_NVMSW show bits 7 .. 0 of the status byte.
                       Dim lamps = {cmd.PcbEN_REG_Fy, cmd.PcbEN_POR12_Fy, cmd.PcbEN_INOSC_Fy, cmd.PcbEN_EXOSC_Fy,
                                    cmd.PcbEN_SEQ_Fy, cmd.PcbRSTB_Fy, cmd.PcbEN_EXPSW_Fy, cmd.PcbEN_NVMSW_Fy}
                       ' Index i tests the mask &H80 >> i, so i = 0 checks bit 7 for EN_REG and i
                       ' = 7 checks bit 0 for EN_NVMSW. With code 0 every lamp must be dark.
                       Assert.Equal(Enumerable.Range(0, 8).Select(Function(i) (code And (&H80 >> i)) <> 0).ToArray(),
                                    lamps.Select(AddressOf Lit).ToArray())
                   End Sub)
    End Sub

    <Fact>
    Public Sub ResetAllOnAllBringsEverySixChipsFromShutdownToIdle()
        WithCmdTab(Sub(f, cmd)
                       ' Index 6 sends each command to all six chips.
                       cmd.cbxSelectAfe.SelectedIndex = 6
                       Assert.Empty(Click(cmd.BtnShutdown))
                       Assert.Empty(Click(cmd.BtnStatusRead))
                       ' With all chips selected, each code is followed by ", ", including the
                       ' last one.
                       Assert.Equal(String.Concat(Enumerable.Repeat("00h, ", 6)), cmd.TxtState.Text)
                       Assert.Empty(Click(cmd.BtnResetAll))
                       Assert.Empty(Click(cmd.BtnStatusRead))
                       Assert.Equal(String.Concat(Enumerable.Repeat("E5h, ", 6)), cmd.TxtState.Text)
                       Assert.Equal("Idle", cmd.TxbStatus.Text)
                       ' Mz's EN_REG lamp shows that the last chip's status page was updated too.
                       Assert.True(Lit(cmd.PcbEN_REG_Mz))
                   End Sub)
    End Sub

    <Fact>
    Public Sub OnTheSpiBoardTheSelectedChipIsTheOneTheCommandReaches()
        WithCmdTab(Sub(f, cmd)
                       ' All chips are reset, then only chip index 3 gets Standby. The list must
                       ' show C5h in the fourth position only, which proves the selection picks
                       ' the chip the command reaches.
                       cmd.cbxSelectAfe.SelectedIndex = 6
                       Assert.Empty(Click(cmd.BtnResetAll))
                       cmd.cbxSelectAfe.SelectedIndex = 3
                       Assert.Empty(Click(cmd.BtnStandby))
                       cmd.cbxSelectAfe.SelectedIndex = 6
                       Assert.Empty(Click(cmd.BtnStatusRead))
                       Assert.Equal("E5h, E5h, E5h, C5h, E5h, E5h, ", cmd.TxtState.Text)
                   End Sub, "BOARD_PORT_SPI")
    End Sub

    <Fact>
    Public Sub ResultReadListsEveryChipsPhysicalValueFromTheForceAndOneChipsTemperature()
        WithCmdTab(Sub(f, cmd)
                       Dim result = Ctl(Of ComboBox)(cmd, "CmbResult")
                       cmd.cbxSelectAfe.SelectedIndex = 6
                       Ctl(Of ComboBox)(cmd, "CmbActive").SelectedIndex = 0
                       Assert.Empty(Click(cmd.BtnActiveset))
                       result.SelectedIndex = 0
                       Assert.Empty(Click(cmd.BtnResultRead))
                       ' Result type 0 on all chips gives one value per chip, Boards.Raw(0) to
                       ' Boards.Raw(5) in chip order, each followed by ", ".
                       Assert.Equal(String.Concat(Enumerable.Range(0, 6).Select(Function(i) Boards.Raw(i) & ", ")),
                                    cmd.TxbResult.Text)
                       cmd.cbxSelectAfe.SelectedIndex = 4
                       result.SelectedIndex = 1
                       Assert.Empty(Click(cmd.BtnResultRead))
                       ' A single chip's value is shown alone, with no separator.
                       Assert.Equal("2500", cmd.TxbResult.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ChipSelectorShowsThatChipsStatusPageAndAllShowsFx()
        WithCmdTab(Sub(f, cmd)
                       cmd.cbxSelectAfe.SelectedIndex = 4
                       ' Index 4 selects the fifth chip's page, tpMy; index 6 shows Fx's page.
                       Assert.Same(cmd.tpMy, cmd.tcStatus.SelectedTab)
                       cmd.cbxSelectAfe.SelectedIndex = 6
                       Assert.Same(cmd.tpFx, cmd.tcStatus.SelectedTab)
                   End Sub)
    End Sub

    <Fact>
    Public Sub CheckI2CAddressListsTheAddressOfEachOfTheSixChips()
        WithCmdTab(Sub(f, cmd)
                       Assert.Empty(Click(cmd.btnCheckI2CAddress))
                       ' There is one address per chip, each followed by a comma, and the tab is
                       ' enabled again after the check.
                       Assert.Equal("71,72,73,74,75,76,", cmd.tbxI2CAddress.Text)
                       Assert.True(cmd.Enabled)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ChipThatDoesNotAnswerGivesAfeErrorAndItsSlotInTheResultListHoldsTheNackCode()
        WithCmdTab(Sub(f, cmd)
                       ' The program addresses Fx at 10h, where no chip is: the board NACKs (status 02).
                       f.Commander.SetTargetMultiSlaveAddress(0, &H10)
                       Ctl(Of ComboBox)(cmd, "CmbResult").SelectedIndex = 1
                       cmd.cbxSelectAfe.SelectedIndex = 6
                       Assert.Equal({"AFE Error"}, Click(cmd.BtnResultRead))
                       ' The failing chip's slot holds its status 2, and all six slots still
                       ' appear, so one chip's error does not shorten the list.
                       Assert.StartsWith("2, ", cmd.TxbResult.Text)
                       Assert.Equal(6, cmd.TxbResult.Text.Split({", "}, StringSplitOptions.None).Length - 1)
                       cmd.cbxSelectAfe.SelectedIndex = 0
                       ' A status read on the single chip shows the same error box, and the name
                       ' falls back to Unknown.
                       Assert.Equal({"AFE Error"}, Click(cmd.BtnStatusRead))
                       Assert.Equal("Unknown", cmd.TxbStatus.Text)
                       Assert.Equal("02h", cmd.TxtState.Text)
                   End Sub)
    End Sub

End Class
