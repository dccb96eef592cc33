' A user control that sends operating-mode commands to six front-end devices and reads a result
' back from them. The devices are numbered 0 to 5 and are picked by name in the cbxSelectAfe list.
' The load handler fills that list and builds index-to-control arrays so that per-device tabs and
' indicators can be reached by device number. Every button handler follows the same sequence:
' route MainForm.Commander to the chosen device, confirm communication, then send one command.
' Choosing "All" repeats that sequence for devices 0 through 5 in order. The routing state lives
' on the shared Commander, so each command must be sent right after its own routing step.
Partial Public Class TabCmd
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Runs once when the control loads, before any button can be used, so the arrays and selector
    ''' filled here are ready for the click handlers.
    ''' </summary>
    Private Sub TabCmd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Utilities = New Utilities()

        ' Initialize Trim
        CmbTrim.Text = "Default"

        ' Initialize Slave Select
        cbxSelectAfe.Items.Add("Fx")
        ' The order of these items is significant: positions 0 to 5 become the device number sent
        ' by the handlers, and position 6 ("All") is what sends them into their loop branch.
        cbxSelectAfe.Items.Add("Fy")
        cbxSelectAfe.Items.Add("Fz")
        cbxSelectAfe.Items.Add("Mx")
        cbxSelectAfe.Items.Add("My")
        cbxSelectAfe.Items.Add("Mz")
        cbxSelectAfe.Items.Add("All")
        ' Starting at 0 means a click with no user choice targets the first device rather than all
        ' of them.
        cbxSelectAfe.SelectedIndex = 0

        ' Initilize Tab Connect
        tabPages(0) = tpFx
        ' The tab slots follow the same 0 to 5 order as the selector, so one index addresses the
        ' same device in both.
        tabPages(1) = tpFy
        tabPages(2) = tpFz
        tabPages(3) = tpMx
        tabPages(4) = tpMy
        tabPages(5) = tpMz
        ' The first device's tab is shown to match the selector's initial choice.
        tcStatus.SelectedTab = tabPages(0)

        ' Each group of indicator arrays uses the same index order as the selector and tab pages,
        ' so device n's indicators are all found at index n.
        PcbEN_REG(0) = PcbEN_REG_Fx
        PcbEN_REG(1) = PcbEN_REG_Fy
        PcbEN_REG(2) = PcbEN_REG_Fz
        PcbEN_REG(3) = PcbEN_REG_Mx
        PcbEN_REG(4) = PcbEN_REG_My
        PcbEN_REG(5) = PcbEN_REG_Mz
        PcbEN_POR12(0) = PcbEN_POR12_Fx
        PcbEN_POR12(1) = PcbEN_POR12_Fy
        PcbEN_POR12(2) = PcbEN_POR12_Fz
        PcbEN_POR12(3) = PcbEN_POR12_Mx
        PcbEN_POR12(4) = PcbEN_POR12_My
        PcbEN_POR12(5) = PcbEN_POR12_Mz
        PcbEN_INOSC(0) = PcbEN_INOSC_Fx
        PcbEN_INOSC(1) = PcbEN_INOSC_Fy
        PcbEN_INOSC(2) = PcbEN_INOSC_Fz
        PcbEN_INOSC(3) = PcbEN_INOSC_Mx
        PcbEN_INOSC(4) = PcbEN_INOSC_My
        PcbEN_INOSC(5) = PcbEN_INOSC_Mz
        PcbEN_EXOSC(0) = PcbEN_EXOSC_Fx
        PcbEN_EXOSC(1) = PcbEN_EXOSC_Fy
        PcbEN_EXOSC(2) = PcbEN_EXOSC_Fz
        PcbEN_EXOSC(3) = PcbEN_EXOSC_Mx
        PcbEN_EXOSC(4) = PcbEN_EXOSC_My
        PcbEN_EXOSC(5) = PcbEN_EXOSC_Mz
        PcbEN_SEQ(0) = PcbEN_SEQ_Fx
        PcbEN_SEQ(1) = PcbEN_SEQ_Fy
        PcbEN_SEQ(2) = PcbEN_SEQ_Fz
        PcbEN_SEQ(3) = PcbEN_SEQ_Mx
        PcbEN_SEQ(4) = PcbEN_SEQ_My
        PcbEN_SEQ(5) = PcbEN_SEQ_Mz
        PcbRSTB(0) = PcbRSTB_Fx
        PcbRSTB(1) = PcbRSTB_Fy
        PcbRSTB(2) = PcbRSTB_Fz
        PcbRSTB(3) = PcbRSTB_Mx
        PcbRSTB(4) = PcbRSTB_My
        PcbRSTB(5) = PcbRSTB_Mz

        ' These two arrays follow the same 0 to 5 device order as the arrays above.
        PcbEN_EXPSW(0) = PcbEN_EXPSW_Fx
        PcbEN_EXPSW(1) = PcbEN_EXPSW_Fy
        PcbEN_EXPSW(2) = PcbEN_EXPSW_Fz
        PcbEN_EXPSW(3) = PcbEN_EXPSW_Mx
        PcbEN_EXPSW(4) = PcbEN_EXPSW_My
        PcbEN_EXPSW(5) = PcbEN_EXPSW_Mz
        PcbEN_NVMSW(0) = PcbEN_NVMSW_Fx
        PcbEN_NVMSW(1) = PcbEN_NVMSW_Fy
        PcbEN_NVMSW(2) = PcbEN_NVMSW_Fz
        PcbEN_NVMSW(3) = PcbEN_NVMSW_Mx
        PcbEN_NVMSW(4) = PcbEN_NVMSW_My
        PcbEN_NVMSW(5) = PcbEN_NVMSW_Mz

    End Sub
    ''' <summary>
    ''' Sends Idle either to the selected device or, when "All" is chosen, to each device in turn.
    ''' </summary>
    Private Sub BtnIdle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnIdle.Click

        ' Indices 0 to 5 name a single device; only the "All" entry at index 6 falls through to
        ' the loop.
        If cbxSelectAfe.SelectedIndex < 6 Then
            Dim tmpPselNo As Byte = cbxSelectAfe.SelectedIndex
            ' There are two routing modes. When TargetPSEL is 0, the device is chosen by setting
            ' the Commander's slave address for this index. Otherwise, command 28 is sent with the
            ' index as a one-byte payload.
            If MainForm.Commander.TargetPSEL = 0 Then
                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(tmpPselNo)
            Else
                Dim dat(0) As Byte
                dat(0) = tmpPselNo
                MainForm.Commander.TestCommander(28, dat)
            End If

            ' The command is sent only if the communication check passes; otherwise the click does
            ' nothing, and the user gets no feedback from this handler.
            If MainForm.CheckAfeCommunication() Then
                MainForm.Commander.Idle()
            End If
        Else
            ' Each pass routes first and then checks, so a device that fails its check is skipped
            ' while the loop still goes on to the rest.
            For i = 0 To 5
                If MainForm.Commander.TargetPSEL = 0 Then
                    MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(i)
                Else
                    Dim dat(0) As Byte
                    ' The loop values 0 to 5 fit in the one-byte payload.
                    dat(0) = i
                    MainForm.Commander.TestCommander(28, dat)
                End If

                If MainForm.CheckAfeCommunication() Then
                    MainForm.Commander.Idle()
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Works the same way as the Idle handler, but the command sent is Standby.
    ''' </summary>
    Private Sub BtnStandby_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStandby.Click

        If cbxSelectAfe.SelectedIndex < 6 Then
            Dim tmpPselNo As Byte = cbxSelectAfe.SelectedIndex
            If MainForm.Commander.TargetPSEL = 0 Then
                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(tmpPselNo)
            Else
                Dim dat(0) As Byte
                dat(0) = tmpPselNo
                MainForm.Commander.TestCommander(28, dat)
            End If

            If MainForm.CheckAfeCommunication() Then
                MainForm.Commander.Standby()
            End If
        Else
            For i = 0 To 5
                If MainForm.Commander.TargetPSEL = 0 Then
                    MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(i)
                Else
                    Dim dat(0) As Byte
                    dat(0) = i
                    MainForm.Commander.TestCommander(28, dat)
                End If

                If MainForm.CheckAfeCommunication() Then
                    MainForm.Commander.Standby()
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Works the same way as the Idle handler, but the command sent is Shutdown.
    ''' </summary>
    Private Sub BtnShutdown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShutdown.Click

        If cbxSelectAfe.SelectedIndex < 6 Then
            Dim tmpPselNo As Byte = cbxSelectAfe.SelectedIndex
            If MainForm.Commander.TargetPSEL = 0 Then
                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(tmpPselNo)
            Else
                Dim dat(0) As Byte
                dat(0) = tmpPselNo
                MainForm.Commander.TestCommander(28, dat)
            End If

            If MainForm.CheckAfeCommunication() Then
                MainForm.Commander.Shutdown()
            End If
        Else
            For i = 0 To 5
                If MainForm.Commander.TargetPSEL = 0 Then
                    MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(i)
                Else
                    Dim dat(0) As Byte
                    dat(0) = i
                    MainForm.Commander.TestCommander(28, dat)
                End If

                If MainForm.CheckAfeCommunication() Then
                    MainForm.Commander.Shutdown()
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Works the same way as the Idle handler, but the command sent is Reset.
    ''' </summary>
    Private Sub BtnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReset.Click

        If cbxSelectAfe.SelectedIndex < 6 Then
            Dim tmpPselNo As Byte = cbxSelectAfe.SelectedIndex
            If MainForm.Commander.TargetPSEL = 0 Then
                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(tmpPselNo)
            Else
                Dim dat(0) As Byte
                dat(0) = tmpPselNo
                MainForm.Commander.TestCommander(28, dat)
            End If

            If MainForm.CheckAfeCommunication() Then
                MainForm.Commander.Reset()
            End If
        Else
            For i = 0 To 5
                If MainForm.Commander.TargetPSEL = 0 Then
                    MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(i)
                Else
                    Dim dat(0) As Byte
                    dat(0) = i
                    MainForm.Commander.TestCommander(28, dat)
                End If

                If MainForm.CheckAfeCommunication() Then
                    MainForm.Commander.Reset()
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Works the same way as the Idle handler, but the command sent is ResetALL.
    ''' </summary>
    Private Sub BtnResetAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnResetAll.Click

        If cbxSelectAfe.SelectedIndex < 6 Then
            Dim tmpPselNo As Byte = cbxSelectAfe.SelectedIndex
            If MainForm.Commander.TargetPSEL = 0 Then
                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(tmpPselNo)
            Else
                Dim dat(0) As Byte
                dat(0) = tmpPselNo
                MainForm.Commander.TestCommander(28, dat)
            End If

            If MainForm.CheckAfeCommunication() Then
                MainForm.Commander.ResetALL()
            End If
        Else
            For i = 0 To 5
                If MainForm.Commander.TargetPSEL = 0 Then
                    MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(i)
                Else
                    Dim dat(0) As Byte
                    dat(0) = i
                    MainForm.Commander.TestCommander(28, dat)
                End If

                If MainForm.CheckAfeCommunication() Then
                    MainForm.Commander.ResetALL()
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Sends Active with the position chosen in CmbActive as its argument, using the same routing
    ''' as the other buttons.
    ''' </summary>
    Private Sub BtnActiveset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnActiveset.Click

        If cbxSelectAfe.SelectedIndex < 6 Then
            Dim tmpPselNo As Byte = cbxSelectAfe.SelectedIndex
            If MainForm.Commander.TargetPSEL = 0 Then
                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(tmpPselNo)
            Else
                Dim dat(0) As Byte
                dat(0) = tmpPselNo
                MainForm.Commander.TestCommander(28, dat)
            End If
            If MainForm.CheckAfeCommunication() Then
                ' With nothing chosen in CmbActive, the index is -1, so nothing is sent, even
                ' though routing has already happened above.
                If CmbActive.SelectedIndex >= 0 Then
                    MainForm.Commander.Active(CmbActive.SelectedIndex)
                End If
            End If
        Else
            For i = 0 To 5
                If MainForm.Commander.TargetPSEL = 0 Then
                    MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(i)
                Else
                    Dim dat(0) As Byte
                    dat(0) = i
                    MainForm.Commander.TestCommander(28, dat)
                End If
                If MainForm.CheckAfeCommunication() Then
                    ' The CmbActive choice is read on every pass, so every device gets the same
                    ' argument.
                    If CmbActive.SelectedIndex >= 0 Then
                        MainForm.Commander.Active(CmbActive.SelectedIndex)
                    End If
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Reads the result chosen in CmbResult and shows it in TxbResult, either for one device or for
    ''' all six.
    ''' </summary>
    Private Sub BtnResultRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnResultRead.Click

        ' Every path below assigns this string, so it is always set before the text box is
        ' updated.
        Dim tmpStr As String

        If cbxSelectAfe.SelectedIndex < 6 Then
            Dim tmpPselNo As Byte = cbxSelectAfe.SelectedIndex
            If MainForm.Commander.TargetPSEL = 0 Then
                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(tmpPselNo)
            Else
                Dim dat(0) As Byte
                dat(0) = tmpPselNo
                MainForm.Commander.TestCommander(28, dat)
            End If
            If MainForm.CheckAfeCommunication() Then
                ' In single-device mode, a failed check or a missing CmbResult choice gives an
                ' empty string, so the box is cleared rather than left showing an old value.
                If CmbResult.SelectedIndex >= 0 Then
                    tmpStr = MainForm.Commander.Result(CmbResult.SelectedIndex).ToString()
                Else
                    tmpStr = ""
                End If
            Else
                tmpStr = ""
            End If
        Else
            ' Starts empty so that the loop can append one entry per device.
            tmpStr = ""
            For i = 0 To 5
                If MainForm.Commander.TargetPSEL = 0 Then
                    MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(i)
                Else
                    Dim dat(0) As Byte
                    dat(0) = i
                    MainForm.Commander.TestCommander(28, dat)
                End If
                If MainForm.CheckAfeCommunication() Then
                    If CmbResult.SelectedIndex >= 0 Then
                        ' Each device adds its value followed by ", ". With values 5, 7, 9, 3 and
                        ' 1 and device 2 failing its check, the text becomes "5, 7, , 9, 3, 1, ".
                        tmpStr &= MainForm.Commander.Result(CmbResult.SelectedIndex).ToString() & ", "
                    Else
                        tmpStr &= ", "
                    End If
                Else
                    ' A failed device still adds its separator, so the text always has six slots
                    ' in device order and each position matches its device number.
                    tmpStr &= ", "
                End If
            Next
        End If

        ' The box is overwritten on every click, so earlier results are not kept.
        TxbResult.Text = tmpStr

    End Sub

End Class
