Imports System.Globalization

''' <summary>
''' Test helper: the force the board stand-ins report, and the MainForm program as its start runs
''' it (default instance, AdvancedFlag set), connected to a stand-in's port.
''' </summary>
Friend Module Boards

    ''' <summary>Fx, Fy, Fz (N), Mx, My, Mz (Nm) that every stand-in reports (BOARD_FORCE).</summary>
    Public ReadOnly Force As Double() = Environment.GetEnvironmentVariable("BOARD_FORCE").Split(","c).
        Select(Function(v) Double.Parse(v, CultureInfo.InvariantCulture)).ToArray()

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

End Module
