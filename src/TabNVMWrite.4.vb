' Event handlers on this control read and program the NVM of six slave devices, indices 0 to 5,
' through MainForm.Commander, and record combo-box choices for later writes. Most hardware loops
' select each slave first: when TargetPSEL is 0 they exclude that slave's reset assertion and set
' TargetSlaveAddress, otherwise they pass the index to TestCommander(28). When TargetPSEL is 0,
' reset assertion is released afterwards. The NVM area check fills per-slave status arrays and
' checkNvmAreaFlag, and the radio-button handler later redraws the grid from them. The PD and trim
' read buttons fill pdValue and TrimData and set PDGetFlag and TrimGetFlag, which gate the initial
' setup write; that write clears both flags once it finishes.
Partial Public Class TabNVMWrite
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Runs six passes, one per slave. Each pass takes NVMWritedCheck's table, turns it into
    ''' written/blank flags, writes 0 to registers 60 and 61, calls CheckTopLevelBank and repaints
    ''' the grid. abort is never reset inside the loop. After the first failure, later slaves are
    ''' only selected and released, checkNvmAreaFlag stays False for them, and nvmControlEnable is
    ''' not called.
    ''' </summary>
    Private Sub btnCheckNVMArea_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCheckNVMArea.Click
        Dim i As Byte
        Dim areaStatus(3, 4) As Byte
        Dim slave As Byte = 0
        Dim abort As Boolean = False

        ' Start busy state
        Me.Enabled = False

        slave = 0
        Do
            ' select slave device
            If (MainForm.Commander.TargetPSEL = 0) Then
                ' exclude reset pin assertion
                excludeResetAssertion(slave)

                ' Only this path sets the slave address. The other path passes the slave index to
                ' TestCommander(28) instead.
                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(slave)
            Else
                MainForm.Commander.TestCommander(28, New Byte() {slave})
            End If

            ' check NVM area
            areaStatus = NVMWritedCheck(slave)
            ' A Nothing table marks this slave as failed. The abort flag then stays set for every
            ' remaining slave.
            If areaStatus Is Nothing = True Then
                abort = True
            End If

            '---- area status
            If Not abort Then

                ' Example: areaStatus(2, 1) = 7 leaves areaStatusUserSetting(slave, 2) False,
                ' shown as a blue "blank" cell, while a value of 5 sets it True, shown as a red
                ' "written" cell.
                For i = 0 To 3
                    ' A PCONG read of 7 marks a blank cell (as CheckTopLevelBank takes it); any
                    ' other value marks that bank of the area as written.
                    areaStatusInitialSetting(slave, i) = areaStatus(i, 0) <> 7
                    areaStatusUserSetting(slave, i) = areaStatus(i, 1) <> 7
                    areaStatusSequencerSetting(slave, i) = areaStatus(i, 2) <> 7
                    areaStatusCoefficientSetting(slave, i) = areaStatus(i, 3) <> 7
                    areaStatusChecksumSetting(slave, i) = areaStatus(i, 4) <> 7
                Next
                ' Read Area 0x60
                MainForm.Commander.WriteRegister(60, &H0)
                ' The empty Then branch is deliberate, since only a nonzero CommandError changes
                ' anything.
                If MainForm.Commander.CommandError = 0 Then
                Else
                    abort = True
                End If
            End If

            If Not abort Then
                ' Read Area 0x61
                MainForm.Commander.WriteRegister(61, &H0)
                If MainForm.Commander.CommandError = 0 Then
                Else
                    abort = True
                End If
            End If

            ' Area 0x62 Verification
            If Not abort Then
                ' Runs after the five flag arrays are filled and before they are painted, so the
                ' grid shows the flags as they stand after this call.
                CheckTopLevelBank(slave, areaStatus)

                ' display 
                For i = 0 To 3
                    ' Grid column i is the bank and rows 0..4 are the five areas; red means
                    ' written, blue means blank. rbtnSelect_CheckedChanged repeats this mapping,
                    ' so change both together.
                    If areaStatusInitialSetting(slave, i) Then
                        DataGridView1.Rows(0).Cells(i).Value = "written"
                        DataGridView1(i, 0).Style.BackColor = Color.Red
                    Else
                        DataGridView1.Rows(0).Cells(i).Value = "blank"
                        DataGridView1(i, 0).Style.BackColor = Color.Blue
                    End If

                    If areaStatusUserSetting(slave, i) Then
                        DataGridView1.Rows(1).Cells(i).Value = "written"
                        DataGridView1(i, 1).Style.BackColor = Color.Red
                    Else
                        DataGridView1.Rows(1).Cells(i).Value = "blank"
                        DataGridView1(i, 1).Style.BackColor = Color.Blue
                    End If

                    If areaStatusSequencerSetting(slave, i) Then
                        DataGridView1.Rows(2).Cells(i).Value = "written"
                        DataGridView1(i, 2).Style.BackColor = Color.Red
                    Else
                        DataGridView1.Rows(2).Cells(i).Value = "blank"
                        DataGridView1(i, 2).Style.BackColor = Color.Blue
                    End If

                    If areaStatusCoefficientSetting(slave, i) Then
                        DataGridView1.Rows(3).Cells(i).Value = "written"
                        DataGridView1(i, 3).Style.BackColor = Color.Red
                    Else
                        DataGridView1.Rows(3).Cells(i).Value = "blank"
                        DataGridView1(i, 3).Style.BackColor = Color.Blue
                    End If

                    If areaStatusChecksumSetting(slave, i) Then
                        DataGridView1.Rows(4).Cells(i).Value = "written"
                        DataGridView1(i, 4).Style.BackColor = Color.Red
                    Else
                        DataGridView1.Rows(4).Cells(i).Value = "blank"
                        DataGridView1(i, 4).Style.BackColor = Color.Blue
                    End If

                Next

                ' enable area status selecting
                ' call "rbtnSelect_CheckedChanged"
                DataGridView1.CurrentCell = Nothing

                ' Set only for a slave whose check completed. rbtnSelect_CheckedChanged uses it to
                ' choose between replaying the stored flags and blanking the grid.
                checkNvmAreaFlag(slave) = True
            End If

            ' free reset pin
            If (MainForm.Commander.TargetPSEL = 0) Then
                ' Released inside each pass, so one slave's reset exclusion is undone before the
                ' next slave is selected.
                clearAllResetAssertion()
            End If

            ' The condition is tested after the body, so the loop runs exactly for slaves 0
            ' through 5.
            slave = slave + 1
        Loop While slave <= 5

        ' end busy state
        Me.Enabled = True

        ' Reached with abort False only if every one of the six slaves passed all steps.
        If Not abort Then
            nvmControlEnable(True)
        Else
            ' Do nothing
        End If
    End Sub

    ''' <summary>
    ''' Redraws the grid for the chosen slave from the arrays that btnCheckNVMArea_Click filled.
    ''' </summary>
    Private Sub rbtnSelect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnSelect_Fx.CheckedChanged, rbtnSelect_Fy.CheckedChanged, rbtnSelect_Fz.CheckedChanged, rbtnSelect_Mx.CheckedChanged, rbtnSelect_My.CheckedChanged, rbtnSelect_Mz.CheckedChanged
        Dim selectedSlave As Byte
        Dim i As Byte

        selectedSlave = 0
        ' Takes the first checked button. If none is checked, selectedSlave stays 0.
        For i = 0 To 5
            If rbtnSelect(i).Checked Then
                selectedSlave = i
                Exit For
            End If
        Next

        ' A slave that has not completed an area check gets empty white cells, not stale colours
        ' from another slave.
        If checkNvmAreaFlag(selectedSlave) Then
            ' update contents according to the selected slave
            For i = 0 To 3
                '---- area status
                If areaStatusInitialSetting(selectedSlave, i) Then
                    DataGridView1.Rows(0).Cells(i).Value = "written"
                    DataGridView1(i, 0).Style.BackColor = Color.Red
                Else
                    DataGridView1.Rows(0).Cells(i).Value = "blank"
                    DataGridView1(i, 0).Style.BackColor = Color.Blue
                End If

                If areaStatusUserSetting(selectedSlave, i) Then
                    DataGridView1.Rows(1).Cells(i).Value = "written"
                    DataGridView1(i, 1).Style.BackColor = Color.Red
                Else
                    DataGridView1.Rows(1).Cells(i).Value = "blank"
                    DataGridView1(i, 1).Style.BackColor = Color.Blue
                End If

                If areaStatusSequencerSetting(selectedSlave, i) Then
                    DataGridView1.Rows(2).Cells(i).Value = "written"
                    DataGridView1(i, 2).Style.BackColor = Color.Red
                Else
                    DataGridView1.Rows(2).Cells(i).Value = "blank"
                    DataGridView1(i, 2).Style.BackColor = Color.Blue
                End If

                If areaStatusCoefficientSetting(selectedSlave, i) Then
                    DataGridView1.Rows(3).Cells(i).Value = "written"
                    DataGridView1(i, 3).Style.BackColor = Color.Red
                Else
                    DataGridView1.Rows(3).Cells(i).Value = "blank"
                    DataGridView1(i, 3).Style.BackColor = Color.Blue
                End If

                If areaStatusChecksumSetting(selectedSlave, i) Then
                    DataGridView1.Rows(4).Cells(i).Value = "written"
                    DataGridView1(i, 4).Style.BackColor = Color.Red
                Else
                    DataGridView1.Rows(4).Cells(i).Value = "blank"
                    DataGridView1(i, 4).Style.BackColor = Color.Blue
                End If
            Next
        Else
            For i = 0 To 3
                DataGridView1.Rows(0).Cells(i).Value = ""
                DataGridView1(i, 0).Style.BackColor = Color.White

                DataGridView1.Rows(1).Cells(i).Value = ""
                DataGridView1(i, 1).Style.BackColor = Color.White

                DataGridView1.Rows(2).Cells(i).Value = ""
                DataGridView1(i, 2).Style.BackColor = Color.White

                DataGridView1.Rows(3).Cells(i).Value = ""
                DataGridView1(i, 3).Style.BackColor = Color.White

                DataGridView1.Rows(4).Cells(i).Value = ""
                DataGridView1(i, 4).Style.BackColor = Color.White
            Next
        End If
        DataGridView1.CurrentCell = Nothing
    End Sub

    ''' <summary>
    ''' Needs both a PD read and a trim read. It then programs every slave with SettingfileProgram,
    ''' using InitialsettingBank and that slave's pdValue. A failing slave does not stop the loop.
    ''' Both flags are cleared at the end whether or not the write succeeded, so a new PD and trim
    ''' read is needed before the next write.
    ''' </summary>
    Private Sub btnWriteInitialSetupValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteInitialSetupValue.Click
        Dim i As Byte
        Dim pdvalue_slave As Integer
        Dim re As Byte
        Dim result_total As Byte = 0

        ' Checked before the control is disabled, so an early exit leaves the control usable.
        If PDGetFlag = False Then
            MessageBox.Show("NG:Invalid Program Detect Value")     '@040
            Exit Sub
        End If
        If TrimGetFlag = False Then
            MessageBox.Show("NG:Invalid Analog Trming Value")      '@040
            Exit Sub
        End If
        Me.Enabled = False  '@040

        MainForm.tspbProgressBar.Minimum = 0
        MainForm.tspbProgressBar.Maximum = 6
        MainForm.tspbProgressBar.Value = 0
        For i = 0 To 5
            pdvalue_slave = pdValue(i)
            If (MainForm.Commander.TargetPSEL = 0) Then
                ' exclude reset pin assertion
                excludeResetAssertion(i)
            Else
                MainForm.Commander.TestCommander(28, New Byte() {i})
            End If

            ' Any return value other than 1 counts as failure for the summary message.
            re = SettingfileProgram(i, InitialsettingBank, pdvalue_slave)
            If re <> 1 Then         '@050
                result_total = 255  '@050
            End If
            ' The bar runs from 0 to 6. Example: after slave 2 it stands at 3.
            MainForm.tspbProgressBar.Value = i + 1
        Next

        If (MainForm.Commander.TargetPSEL = 0) Then
            clearAllResetAssertion()
        End If

        If result_total = 0 Then
            MessageBox.Show("NVM initial setting was completed. ")        '@050
        Else
            MessageBox.Show("Error: NVM initial setting. ")        '@050
        End If
        ' Clears the gates and returns the read buttons to ControlLight, the state they are
        ' highlighted from after a successful read.
        PDGetFlag = False   '@040
        TrimGetFlag = False '@040
        btnPdGet.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlLight)    '@040
        btnGetTRIM.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlLight)  '@040
        btnGetTRIMR.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlLight) '@040

        MainForm.tspbProgressBar.Value = 0      '@050
        Me.Enabled = True   '@040
    End Sub
    ''' <summary>
    ''' Needs only PDGetFlag. It passes each slave index and pdValue straight to
    ''' DebugSettingfileProgram without a slave-selection step, ignores the results and leaves
    ''' PDGetFlag set, so it can be run again.
    ''' </summary>
    Private Sub btnWriteDebugSetupValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteDebugSetupValue.Click
        Dim i As Byte
        Dim pdvalue_slave As Integer

        If PDGetFlag = False Then       '@040
            MessageBox.Show("Unusable program Detect value is inputted.")   '@040
            Exit Sub        '@040
        End If
        For i = 0 To 5
            pdvalue_slave = pdValue(i)
            DebugSettingfileProgram(i, pdvalue_slave)
        Next

    End Sub

    ''' <summary>
    ''' For each slave it goes to idle, waits 1 ms, writes 0 to NVMMAN, selects NVM area 2 and reads
    ''' byte 1. An error sets abort but does not stop the loop, so all six values are still stored
    ''' and listed. PDGetFlag ends True only if every command on every slave reported no error.
    ''' </summary>
    Private Sub btnPdGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPdGet.Click
        Dim slave As Byte
        Dim result As Byte
        Dim abort As Boolean = False

        Me.Enabled = False
        tb_InitialValue.Text = ""
        slave = 0
        Do
            If (MainForm.Commander.TargetPSEL = 0) Then
                ' exclude reset pin assertion
                excludeResetAssertion(slave)

                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(slave)
            Else
                MainForm.Commander.TestCommander(28, New Byte() {slave})
            End If

            ' Idle is issued first, then NVMMAN and area selection, so ReadNVM targets area 2.
            MainForm.Commander.Idle()
            If MainForm.Commander.CommandError <> 0 Then
                abort = True
            End If

            Threading.Thread.Sleep(1)

            MainForm.Commander.WriteRegisterNVMMAN(0)
            If MainForm.Commander.CommandError <> 0 Then
                abort = True
            End If


            MainForm.Commander.SelectNVMArea(2)
            If MainForm.Commander.CommandError <> 0 Then
                abort = True
            End If

            result = MainForm.Commander.ReadNVM(1)
            If MainForm.Commander.CommandError <> 0 Then
                abort = True
            End If
            ' Only the low three bits are kept. Example: a read of &H2D (45) gives 45 And 7 = 5,
            ' shown as "5, ".
            tb_InitialValue.Text &= (result And &H7) & ", "
            pdValue(slave) = result And &H7
            Threading.Thread.Sleep(1)
            slave += 1
        Loop While slave <= 5

        ' On success this handler highlights btnPdGet and dims both trim buttons, but it leaves
        ' TrimGetFlag unchanged.
        If abort = False Then
            PDGetFlag = True
        Else
            PDGetFlag = False
        End If

        If (MainForm.Commander.TargetPSEL = 0) Then
            ' free reset pin
            clearAllResetAssertion()
        End If
        btnPdGet.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Highlight)       '@040
        btnGetTRIM.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlLight)  '@040
        btnGetTRIMR.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlLight) '@040
        Me.Enabled = True


    End Sub

    ''' <summary>
    ''' Fills pdValue from PDTMainRoutine for each slave. There is no slave selection, control
    ''' disabling or error check here, and PDGetFlag is set unconditionally.
    ''' </summary>
    Private Sub btnPDT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPDT.Click
        Dim slave As Byte
        Dim PDT As String
        tb_InitialValue.Text = ""
        slave = 0

        Do
            PDT = PDTMainRoutine((slave))
            tb_InitialValue.Text &= PDT & ", "
            ' Overwrites the same pdValue entries that btnPdGet_Click fills, so whichever button
            ' ran last supplies the initial setup write.
            pdValue(slave) = PDT
            slave += 1
        Loop While slave <= 5
        PDGetFlag = True        '@013

    End Sub

    ''' <summary>
    ''' Reads twelve bytes at NVM area 2 offsets 6..17 for each slave and packs them into four
    ''' 24-bit values, most significant byte first. The values are only shown, and no CommandError
    ''' is checked.
    ''' </summary>
    Private Sub btnGetTCoef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetTCoef.Click        '@018
        Dim slave As Byte
        Dim content_c(11) As Byte
        Dim i As Byte
        Dim j As Byte
        Dim TCoef(3) As Integer
        Dim TCoef_kekka As String
        TCoef_kekka = ""
        slave = 0

        Me.Enabled = False
        Do
            If (MainForm.Commander.TargetPSEL = 0) Then
                ' exclude reset pin assertion
                excludeResetAssertion(slave)

                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(slave)
            Else
                MainForm.Commander.TestCommander(28, New Byte() {slave})
            End If

            MainForm.Commander.Idle()

            Threading.Thread.Sleep(1)
            MainForm.Commander.WriteRegisterNVMMAN(0)

            MainForm.Commander.SelectNVMArea(2)

            ' Offset i + 6 puts content_c(0) at NVM byte 6 and content_c(11) at byte 17.
            For i = 0 To 11
                content_c(i) = MainForm.Commander.ReadNVM(i + 6)
            Next

            For i = 0 To 3
                For j = 0 To 2
                    ' Example: bytes 1, 2, 3 give (1 * 256 + 2) * 256 + 3 = 66051.
                    TCoef(i) = (content_c(i * 3) * 256 + content_c(i * 3 + 1)) * 256 + content_c(i * 3 + 2)
                Next
            Next
            TCoef_kekka = TCoef_kekka & TCoef(0) & "," & TCoef(1) & "," & TCoef(2) & "," & TCoef(3) & vbNewLine
            slave += 1
        Loop While slave <= 5
        MessageBox.Show(TCoef_kekka)


        If (MainForm.Commander.TargetPSEL = 0) Then
            ' free reset pin
            clearAllResetAssertion()
        End If
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Uses the same selection and area-2 sequence as btnPdGet_Click, and reads NVM bytes 2..5 into
    ''' TrimData(slave, 2..5).
    ''' </summary>
    Private Sub TrimGet(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetTRIM.Click     '@019
        Dim z As Boolean
        Dim ret As Byte
        Dim re As String
        Dim slave As Byte
        ret = 0
        re = ""

        z = False
        Me.Enabled = False
        slave = 0

        Do
            If (MainForm.Commander.TargetPSEL = 0) Then
                ' exclude reset pin assertion
                excludeResetAssertion(slave)

                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(slave)
            Else
                MainForm.Commander.TestCommander(28, New Byte() {slave})
            End If

            MainForm.Commander.Idle()
            If MainForm.Commander.CommandError <> 0 Then
                z = True
            End If

            Threading.Thread.Sleep(1)
            MainForm.Commander.WriteRegisterNVMMAN(0)
            If MainForm.Commander.CommandError <> 0 Then
                z = True
            End If

            MainForm.Commander.SelectNVMArea(2)
            If MainForm.Commander.CommandError <> 0 Then
                z = True
            End If

            ' Every read is followed by its own CommandError test, so z records any failure in the
            ' sequence.
            TrimData(slave, 2) = MainForm.Commander.ReadNVM(2)
            If MainForm.Commander.CommandError <> 0 Then
                z = True
            End If
            TrimData(slave, 3) = MainForm.Commander.ReadNVM(3)
            If MainForm.Commander.CommandError <> 0 Then
                z = True
            End If
            TrimData(slave, 4) = MainForm.Commander.ReadNVM(4)
            If MainForm.Commander.CommandError <> 0 Then
                z = True
            End If
            TrimData(slave, 5) = MainForm.Commander.ReadNVM(5)
            If MainForm.Commander.CommandError <> 0 Then
                z = True
            End If

            ' Leaves the loop before slave is incremented or the line appended. The message then
            ' lists only the slaves read before the failing one.
            If z = True Then
                Exit Do
            End If

            ' TrimData columns 0 and 1 are not written in this handler, so they show whatever
            ' values they already held.
            re = re & TrimData(slave, 0) & "," & TrimData(slave, 1) & "," & TrimData(slave, 2) & "," & TrimData(slave, 3) & "," & TrimData(slave, 4) & "," & TrimData(slave, 5) & vbNewLine
            slave += 1
        Loop While slave <= 5

        MessageBox.Show(re)

        ' On success only btnGetTRIM is highlighted. The PD and register-trim buttons keep their
        ' colours.
        If z = True Then
            TrimGetFlag = False '@040
        Else
            TrimGetFlag = True  '@040
            btnGetTRIM.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Highlight)    '@040
        End If
        If (MainForm.Commander.TargetPSEL = 0) Then
            ' free reset pin
            clearAllResetAssertion()
        End If
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' For each slave it reads sixteen MAC RAM words at &amp;H60..&amp;H6F, shifts each right by 4
    ''' bits and formats it with Utility.dec2hex. It then lists entries 9, 10 and 11.
    ''' </summary>
    Private Sub btnGetTCoefR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetTCoefR.Click
        Dim rdata() As Integer
        Dim rdata_h() As String
        Dim re As String
        Dim count As Byte
        Dim re_data As Byte
        Dim tcoef(3) As String
        Dim slave As Byte
        re = ""
        ReDim rdata(15)
        ReDim rdata_h(15)

        Me.Enabled = False
        slave = 0

        Do
            If (MainForm.Commander.TargetPSEL = 0) Then
                ' exclude reset pin assertion
                excludeResetAssertion(slave)

                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(slave)
            Else
                MainForm.Commander.TestCommander(28, New Byte() {slave})
            End If

            MainForm.Commander.Idle()
            System.Threading.Thread.Sleep(1)

            ' re_data is a Byte. &H60 + 15 = &H6F, which still fits.
            For count = 0 To 15
                re_data = &H60 + count
                rdata(count) = MainForm.Commander.ReadMACRAM(re_data)
                ' Example: a word of &H12340 becomes &H1234 before formatting.
                rdata_h(count) = Utility.dec2hex(rdata(count) >> 4, 6)   '@022
            Next
            tcoef(0) = rdata_h(9)
            tcoef(1) = rdata_h(10)
            tcoef(2) = rdata_h(11)

            ' tcoef(3) is never assigned, so the fourth field of each line is empty.
            re = re & tcoef(0) & "," & tcoef(1) & "," & tcoef(2) & "," & tcoef(3) & vbNewLine
            slave += 1
        Loop While slave <= 5

        MessageBox.Show(re)
        If (MainForm.Commander.TargetPSEL = 0) Then
            ' free reset pin
            clearAllResetAssertion()
        End If
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Same flow and error handling as TrimGet, but the four trim bytes come from registers
    ''' 113..116 instead of NVM, so no NVMMAN or area selection is done.
    ''' </summary>
    Private Sub btnGetTRIMR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetTRIMR.Click
        Dim abort As Boolean
        Dim slave As Byte
        Dim re As String
        slave = 0
        re = ""
        abort = False

        Me.Enabled = False
        slave = 0

        Do
            If (MainForm.Commander.TargetPSEL = 0) Then
                ' exclude reset pin assertion
                excludeResetAssertion(slave)

                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(slave)
            Else
                MainForm.Commander.TestCommander(28, New Byte() {slave})
            End If

            MainForm.Commander.Idle()
            If MainForm.Commander.CommandError <> 0 Then
                abort = True
            End If

            Threading.Thread.Sleep(1)

            ' These fill the same TrimData(slave, 2..5) entries as TrimGet, and set the same
            ' TrimGetFlag, so either button can satisfy the initial setup write.
            TrimData(slave, 2) = MainForm.Commander.ReadRegister(113)
            If MainForm.Commander.CommandError <> 0 Then
                abort = True
            End If
            TrimData(slave, 3) = MainForm.Commander.ReadRegister(114)
            If MainForm.Commander.CommandError <> 0 Then
                abort = True
            End If
            TrimData(slave, 4) = MainForm.Commander.ReadRegister(115)
            If MainForm.Commander.CommandError <> 0 Then
                abort = True
            End If
            TrimData(slave, 5) = MainForm.Commander.ReadRegister(116)
            If MainForm.Commander.CommandError <> 0 Then
                abort = True
            End If

            ' On error the loop exits before the slave's line is added, and TrimGetFlag is set
            ' False below.
            If abort Then
                Exit Do
            End If

            re = re & TrimData(slave, 0) & "," & TrimData(slave, 1) & "," & TrimData(slave, 2) & "," & TrimData(slave, 3) & "," & TrimData(slave, 4) & "," & TrimData(slave, 5) & vbNewLine
            slave += 1
        Loop While slave <= 5
        MessageBox.Show(re)

        If abort = True Then
            TrimGetFlag = False
        Else
            TrimGetFlag = True
            btnGetTRIMR.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Highlight)    '@040
        End If

        If (MainForm.Commander.TargetPSEL = 0) Then
            ' free reset pin
            clearAllResetAssertion()
        End If
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Stores the Id of the selected MyComboBoxItem in StateABL.
    ''' </summary>
    Private Sub SelectStateAfterBL(ByVal sender As Object, ByVal e As EventArgs) Handles cbStateAfterBL.SelectedIndexChanged
        Dim cbitem As MyComboBoxItem
        cbitem = cbStateAfterBL.SelectedItem
        StateABL = cbitem.Id
    End Sub

    Private Sub SelectUserSettingBank_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbUserSettingBank_Fx.SelectedIndexChanged, cbUserSettingBank_Fy.SelectedIndexChanged, cbUserSettingBank_Fz.SelectedIndexChanged, cbUserSettingBank_Mx.SelectedIndexChanged, cbUserSettingBank_My.SelectedIndexChanged, cbUserSettingBank_Mz.SelectedIndexChanged
        Dim cbitem As MyComboBoxItem
        Dim axis As Byte

        ' The sender's Tag is used as the axis index. It must equal the combo's position in
        ' cbUserSettingBank, or the wrong axis is updated.
        axis = sender.Tag

        cbitem = cbUserSettingBank(axis).SelectedItem
        ReadBANK(axis, 0) = cbitem.Id
    End Sub

    Private Sub SelectModeTemp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbMode0Temp.SelectedIndexChanged, cbMode1Temp.SelectedIndexChanged, cbMode2Temp.SelectedIndexChanged, cbMode3Temp.SelectedIndexChanged
        Dim cbitem As MyComboBoxItem
        Dim axis As Byte

        ' The Tag indexes cbModeTemp and CICModeTemp. The flag set to 1 records that a value was
        ' chosen for that mode.
        axis = sender.Tag

        cbitem = cbModeTemp(axis).SelectedItem
        CICModeTemp(axis) = cbitem.Id
        CICModeTempFlag(axis) = 1
    End Sub

    Private Sub SelectModePhys_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbMode0Phys.SelectedIndexChanged, cbMode1Phys.SelectedIndexChanged, cbMode2Phys.SelectedIndexChanged, cbMode3Phys.SelectedIndexChanged
        Dim cbitem As MyComboBoxItem
        Dim axis As Byte

        axis = sender.Tag

        cbitem = cbModePhys(axis).SelectedItem
        CICModePhys(axis) = cbitem.Id
        CICModePhysFlag(axis) = 1
    End Sub

    ''' <summary>
    ''' Checking the box shows the file-selection controls and locks the eight mode combos and the
    ''' six I2C address boxes. Unchecking does the reverse.
    ''' </summary>
    Private Sub cb_loadFile_CheckedChanged(sender As Object, e As EventArgs) Handles cb_loadFile.CheckedChanged
        Dim count As Byte

        If cb_loadFile.Checked() Then
            tbUserSettingFileName.Visible = True
            btnSelectUserSettingFile.Visible = True
            L_selectfile.Visible = True
            cbMode0Temp.Enabled = False
            cbMode1Temp.Enabled = False
            cbMode2Temp.Enabled = False
            cbMode3Temp.Enabled = False
            cbMode0Phys.Enabled = False
            cbMode1Phys.Enabled = False
            cbMode2Phys.Enabled = False
            cbMode3Phys.Enabled = False

            For count = 0 To 5
                tbI2CAddress(count).Enabled = False
            Next

            ' As coded, USFileloadFlag is 0 while file loading is selected and 1 while the manual
            ' entries are in use.
            USFileloadFlag = 0
        Else
            tbUserSettingFileName.Visible = False
            btnSelectUserSettingFile.Visible = False
            L_selectfile.Visible = False
            cbMode0Temp.Enabled = True
            cbMode1Temp.Enabled = True
            cbMode2Temp.Enabled = True
            cbMode3Temp.Enabled = True
            cbMode0Phys.Enabled = True
            cbMode1Phys.Enabled = True
            cbMode2Phys.Enabled = True
            cbMode3Phys.Enabled = True
            For count = 0 To 5
                tbI2CAddress(count).Enabled = True
            Next

            USFileloadFlag = 1
        End If
    End Sub
End Class
