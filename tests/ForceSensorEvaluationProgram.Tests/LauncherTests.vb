Public Class LauncherTests

    <Fact>
    Public Sub StartupFileModeOpensItsWindowAndFoldersAreCreated()
        Dim dir = Ui.TempDir()
        Directory.CreateDirectory(Path.Combine(dir, "Settings"))
        File.WriteAllText(Path.Combine(dir, "Settings", "Startup.txt"), "menu,3" & vbCrLf)
        Dim opened As List(Of Form) = Nothing
        ' The launcher ends this path with Application.Exit, which under Mono closes every window
        ' and posts a quit to the first UI thread: it runs on a thread of its own, and the stray
        ' quit is taken off this thread's queue afterwards.
        Dim own = New Threading.Thread(Sub()
                                          Dim launcher As New Form_Startup With {.strCurrentDir = dir}
                                          opened = Ui.Run(Sub() launcher.Show())
                                      End Sub)
        own.Start()
        own.Join()
        Application.DoEvents()
        Assert.IsType(Of Form_Ethernet)(opened.First())
        Assert.True(Directory.Exists(Path.Combine(dir, "UserData")))
    End Sub

    <Fact>
    Public Sub WithoutStartupFileTheMenuIsShownAndItsButtonOpensLogger()
        Dim dir = Ui.TempDir()
        Dim launcher As New Form_Startup With {.strCurrentDir = dir}
        Ui.Run(Sub() launcher.Show())
        Assert.True(launcher.Visible)
        Assert.True(Directory.Exists(Path.Combine(dir, "Settings")))
        Dim opened = Ui.Run(Sub() launcher.Button4.PerformClick())
        Dim logger = Assert.IsType(Of LoggerForm)(opened.First())
        Assert.Equal(2, CInt(logger.EvaluationBoardIndex))
    End Sub

End Class
