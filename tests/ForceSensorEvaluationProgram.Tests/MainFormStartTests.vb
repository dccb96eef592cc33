Public Class MainFormStartTests

    <Fact>
    Public Sub MainFormStartsWithItsSevenTabsAndTestCommanderFramesReachTheBoard()
        Dim f = Boards.OpenMainForm(Environment.GetEnvironmentVariable("BOARD_PORT"))
        Try
            Assert.Equal({"Demo", "Calib", "Verify", "Cmd", "NVM Write", "Debug", "Eval"},
                         f.tbcMain.TabPages.Cast(Of TabPage)().Select(Function(p) p.Text).ToArray())
            Assert.True(f.tbcMain.Enabled)
            ' 54 01 15: firmware version, no arguments.
            Assert.Equal(New Byte() {0, 4, 2, 0, 0, 0}, f.Commander.TestCommander(&H15, {}))
            ' 54 03 1B 02 40: slave address of chip 2; chip 9 does not exist.
            Assert.Equal(New Byte() {0, 0}, f.Commander.TestCommander(&H1B, {2, &H40}))
            Assert.NotEqual(0, CInt(f.Commander.TestCommander(&H1B, {9, &H40})(0)))
        Finally
            Boards.CloseMainForm(f)
        End Try
    End Sub

End Class
