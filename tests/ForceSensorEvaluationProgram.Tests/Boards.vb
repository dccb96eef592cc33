Imports System.Diagnostics
Imports System.Globalization
Imports System.Threading

''' <summary>
''' Test helper: the force the board stand-ins report, and the MainForm program as its start runs
''' it (default instance, AdvancedFlag set), connected to a stand-in's port.
''' </summary>
Friend Module Boards

    ''' <summary>Fx, Fy, Fz (N), Mx, My, Mz (Nm) that every stand-in reports (BOARD_FORCE).</summary>
    Public ReadOnly Force As Double() = Environment.GetEnvironmentVariable("BOARD_FORCE").Split(","c).
        Select(Function(v) Double.Parse(v, CultureInfo.InvariantCulture)).ToArray()

    ''' <summary>The raw value the chips give for axis: N * 1000, Nm * 100000.</summary>
    Public Function Raw(axis As Integer) As Integer
        Return CInt(Math.Round(Force(axis) * If(axis < 3, 1000, 100000)))
    End Function

    Private nextTty As Integer = CInt(Environment.GetEnvironmentVariable("BOARD_TTY_NEXT"))

    ''' <summary>
    ''' Shows MainForm in a fresh working folder, picks port in COM box 0 and presses Set. On an I2C
    ''' board the 1.2 V and 3.3 V rails are then switched on and the slave addresses sent, which
    ''' enables the tabs as a user would.
    ''' </summary>
    Public Function OpenMainForm(port As String) As MainForm
        Dim dir = Ui.TempDir()
        Directory.CreateDirectory(Path.Combine(dir, "Settings"))
        Directory.CreateDirectory(Path.Combine(dir, "UserData"))
        Utility.strCurrentDir = dir
        Dim f = ForceSensor_EvaluationProgram.My.MyProject.Forms.MainForm
        f.AdvancedFlag = True
        Ui.Run(Sub() f.Show())
        f.cbxPortName0.SelectedItem = port
        Ui.Run(Sub() f.btnSetComport.PerformClick())
        If f.rdbI2cSelect.Checked Then
            Ui.Run(Sub()
                       f.cb_reg12.Checked = True
                       f.cb_reg33.Checked = True
                       f.btnSetI2CSlaveAddress.PerformClick()
                   End Sub)
        End If
        Return f
    End Function

    Public Sub CloseMainForm(f As MainForm)
        Ui.Run(Sub() f.Close())
    End Sub

    ''' <summary>
    ''' Starts one more serial board stand-in, a board with its NVM as it left the factory, for a
    ''' test that programs NVM (it can be written only once); returns its port. tests/run stops it.
    ''' </summary>
    Public Function NewBoard(Optional protocol As String = "i2c") As String
        Dim tty = Interlocked.Increment(nextTty)
        Dim args = String.Format("""{0}"" --tty {1} --dir ""{2}"" --force {3} --protocol {4}",
                                 Environment.GetEnvironmentVariable("BOARD_START"), tty,
                                 Path.Combine(Environment.GetEnvironmentVariable("BOARD_RUN_DIR"), "board" & tty),
                                 Environment.GetEnvironmentVariable("BOARD_FORCE"), protocol)
        Dim start As New ProcessStartInfo("bash", args) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p = Process.Start(start)
            Dim port = p.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.None).
                First(Function(l) l.StartsWith("PORT=")).Substring(5)
            p.WaitForExit()
            Return port
        End Using
    End Function

End Module
