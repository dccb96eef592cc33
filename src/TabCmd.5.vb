' Reads and shows the state of up to six AFE ports, scans the I2C bus of each port, and gathers
' temperature and pressure A/D readings that are appended as comma-separated lines to text files
' in the application startup folder. Every device call goes through MainForm.Commander. GetADValue
' and GetADValue2 each run a Shutdown, Standby and Idle cycle, program the converter registers,
' take readings and reset the device at the end. Both ReDim the class-level time array with one
' timestamp per reading, and MessurePress2 and Button3_Click read that array afterwards. The last
' temperature log kept in ModuleTemporaryData is reused as the Temp column by later runs.
Option Explicit On

Imports System.Threading

Partial Public Class TabCmd
    Inherits System.Windows.Forms.UserControl

#Region "General"

    ''' <summary>
    ''' Reads the status byte of one port, or of all six, and shows it as a state name, as hex text,
    ''' and as eight lamps, one lamp per bit.
    ''' </summary>
    Private Sub BtnStatusRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStatusRead.Click
        Dim State As String
        Dim i As Byte
        Dim port As Byte
        Dim portIndex As Integer
        TxtState.Text = ""
        ' Every lamp on all six ports is switched off first, so a port that fails the
        ' communication check stays dark.
        For i = 0 To 5
            PcbEN_REG(i).Image = My.Resources.Light_off
            PcbEN_POR12(i).Image = My.Resources.Light_off
            PcbEN_INOSC(i).Image = My.Resources.Light_off
            PcbEN_EXOSC(i).Image = My.Resources.Light_off
            PcbEN_SEQ(i).Image = My.Resources.Light_off
            PcbRSTB(i).Image = My.Resources.Light_off
            PcbEN_EXPSW(i).Image = My.Resources.Light_off
            PcbEN_NVMSW(i).Image = My.Resources.Light_off
        Next

        ' Indexes 0 to 5 select a single port, and any higher index means all ports.
        If (cbxSelectAfe.SelectedIndex < 6) Then
            port = cbxSelectAfe.SelectedIndex

            ' With TargetPSEL = 0 the port is chosen by slave address, otherwise by sending
            ' command 28 with the port number as its only parameter.
            If (MainForm.Commander.TargetPSEL = 0) Then
                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(port)
            Else
                Dim parameterData(0) As Byte
                parameterData(0) = port
                MainForm.Commander.TestCommander(28, parameterData)
            End If
            If (MainForm.CheckAfeCommunication) Then
                Dim data As Byte
                data = MainForm.Commander.Status
                ' Only four exact byte values get a name, and any other pattern shows Unknown
                ' while its bits still drive the lamps.
                If (data = 0) Then
                    TxbStatus.Text = "Shutdown"
                ElseIf (data = &HC5) Then
                    TxbStatus.Text = "Standby"
                ElseIf (data = &HE5) Then
                    TxbStatus.Text = "Idle"
                ElseIf (data = &HED) Then
                    TxbStatus.Text = "Active"
                Else
                    TxbStatus.Text = "Unknown"
                End If
                TxtState.Text = dec2hex(data) & "h"
                ' Bit 7 maps to EN_REG and bit 0 to EN_NVMSW. For example &HC5 (1100 0101) lights
                ' EN_REG, EN_POR12, RSTB and EN_NVMSW, and &HED adds EN_INOSC and EN_SEQ.
                PcbEN_REG(port).Image = If((data And &H80) <> 0, My.Resources.Light_on, My.Resources.Light_off)
                PcbEN_POR12(port).Image = If((data And &H40) <> 0, My.Resources.Light_on, My.Resources.Light_off)
                PcbEN_INOSC(port).Image = If((data And &H20) <> 0, My.Resources.Light_on, My.Resources.Light_off)
                PcbEN_EXOSC(port).Image = If((data And &H10) <> 0, My.Resources.Light_on, My.Resources.Light_off)
                PcbEN_SEQ(port).Image = If((data And &H8) <> 0, My.Resources.Light_on, My.Resources.Light_off)
                PcbRSTB(port).Image = If((data And &H4) <> 0, My.Resources.Light_on, My.Resources.Light_off)
                PcbEN_EXPSW(port).Image = If((data And &H2) <> 0, My.Resources.Light_on, My.Resources.Light_off)
                PcbEN_NVMSW(port).Image = If((data And &H1) <> 0, My.Resources.Light_on, My.Resources.Light_off)
            End If
        Else
            ' In all-port mode TxbStatus is overwritten on each pass, so it ends up showing the
            ' last port that answered.
            State = ""
            For portIndex = 0 To 5
                If (MainForm.Commander.TargetPSEL = 0) Then
                    MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(portIndex)
                Else
                    Dim parameterData(0) As Byte
                    parameterData(0) = portIndex
                    MainForm.Commander.TestCommander(28, parameterData)
                End If
                ' A port that fails the check adds nothing to State, so the list can hold fewer
                ' than six entries.
                If (MainForm.CheckAfeCommunication) Then
                    Dim data As Byte
                    data = MainForm.Commander.Status
                    If (data = 0) Then
                        TxbStatus.Text = "Shutdown"
                    ElseIf (data = &HC5) Then
                        TxbStatus.Text = "Standby"
                    ElseIf (data = &HE5) Then
                        TxbStatus.Text = "Idle"
                    ElseIf (data = &HED) Then
                        TxbStatus.Text = "Active"
                    Else
                        TxbStatus.Text = "Unknown"
                    End If
                    ' Produces text such as "C5h, E5h, " with a trailing separator.
                    State = State & dec2hex(data) & "h, "
                    PcbEN_REG(portIndex).Image = If((data And &H80) <> 0, My.Resources.Light_on, My.Resources.Light_off)
                    PcbEN_POR12(portIndex).Image = If((data And &H40) <> 0, My.Resources.Light_on, My.Resources.Light_off)
                    PcbEN_INOSC(portIndex).Image = If((data And &H20) <> 0, My.Resources.Light_on, My.Resources.Light_off)
                    PcbEN_EXOSC(portIndex).Image = If((data And &H10) <> 0, My.Resources.Light_on, My.Resources.Light_off)
                    PcbEN_SEQ(portIndex).Image = If((data And &H8) <> 0, My.Resources.Light_on, My.Resources.Light_off)
                    PcbRSTB(portIndex).Image = If((data And &H4) <> 0, My.Resources.Light_on, My.Resources.Light_off)
                    PcbEN_EXPSW(portIndex).Image = If((data And &H2) <> 0, My.Resources.Light_on, My.Resources.Light_off)
                    PcbEN_NVMSW(portIndex).Image = If((data And &H1) <> 0, My.Resources.Light_on, My.Resources.Light_off)
                End If
            Next portIndex
            TxtState.Text = State
        End If
    End Sub

    ''' <summary>
    ''' For the all-ports choice the first tab page is shown.
    ''' </summary>
    Private Sub cbxSelectAfe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxSelectAfe.SelectedIndexChanged
        If (cbxSelectAfe.SelectedIndex < 6) Then
            tcStatus.SelectedTab = tabPages(cbxSelectAfe.SelectedIndex)
        Else
            tcStatus.SelectedTab = tabPages(0)
        End If
    End Sub

    ''' <summary>
    ''' For each port in turn, passes 1 to ResetSample for that port and 0 for the other five, then
    ''' probes addresses 0 to 127 with a one-byte write of &amp;H70. Addresses that answer are
    ''' listed in hex, with one comma-terminated group per port.
    ''' </summary>
    Private Sub btnCheckI2CAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckI2CAddress.Click
        Dim port As Byte
        Dim target As Byte
        Dim i As Integer
        Dim returnData2() As Byte
        Dim data2() As Byte

        Dim text As String = ""
        Dim subaddresses As Byte = 1
        Dim mode As Byte = &H70
        ReDim data2(subaddresses - 1)
        data2(0) = mode

        ' The control stays disabled for the whole scan, which runs on the UI thread and blocks it
        ' through the sleeps and 768 probes.
        Me.Enabled = False
        For port = 0 To 5 Step 1
            For target = 0 To 5 Step 1
                If (target = port) Then
                    MainForm.Commander.ResetSample(target, 1)
                Else
                    MainForm.Commander.ResetSample(target, 0)
                End If
            Next
            Thread.Sleep(10)
            For i = 0 To 127 Step 1
                returnData2 = MainForm.Commander.I2CWrite(i, subaddresses, data2)
                ' A first returned byte of 0 counts as the address answering.
                If (returnData2(0) = 0) Then
                    ' Hex values are appended without a separator, so port 0 answering at &H48 and
                    ' &H49 gives "4849,".
                    text = text & Hex(i)
                End If
            Next
            text = text & ","
            tbxI2CAddress.Text = text
            ' Sleep(0) only yields the rest of the time slice and adds no delay.
            Thread.Sleep(0)
        Next

        ' After the scan every port gets ResetSample(port, 1).
        For port = 0 To 5 Step 1
            MainForm.Commander.ResetSample(port, 1)
        Next
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes &amp;H81 to register &amp;H21, but only when the communication check passes.
    ''' </summary>
    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MainForm.CheckAfeCommunication() Then
            MainForm.Commander.WriteRegister(&H21, &H81)

        End If
    End Sub

    ''' <summary>
    ''' Writes &amp;H00 and then &amp;H81 to register &amp;H21 with no communication check.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        MainForm.Commander.WriteRegister(&H21, &H0)
        MainForm.Commander.WriteRegister(&H21, &H81)
    End Sub
#End Region

#Region "Get AD Value"


    ''' <summary>
    ''' The loop runs 0 To 100000 inclusive, so it makes 100001 calls to Messuretemp with a
    ''' WaitTime(10000) pause after each one.
    ''' </summary>
    Private Sub btnTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemp.Click
        Dim measNumber As Integer = 100000
        Dim i As Integer

        For i = 0 To measNumber
            Messuretemp(0)
            Utilities.WaitTime(10000)
            tbxCount.Text = i
        Next
        MsgBox("Getting data was completed.")
    End Sub

    ''' <summary>
    ''' Averages two thermometer readings and 16 A/D readings from channel 2, then appends one
    ''' summary line and one raw-value line to two files named with tbxFileName.
    ''' </summary>
    Public Sub Messuretemp(ByVal startTime As Long)
        Dim packchar1, packchar2 As String
        Dim tempLIA() As Integer
        Dim tempo As String
        Dim temporary As Long
        Dim measNitarate As Byte
        Dim time As Long
        Dim TempOpcFinish As Boolean
        Dim packchar3 As String
        Dim Temperature As Double
        Dim string2 As String
        Dim i, j As Integer

        ' This local time hides the class-level time array, so this method does not change the
        ' array.
        time = timeGetTime()

        measNitarate = 16
        Temperature = 0

        ReDim tempLIA(measNitarate - 1)

        tempo = ""
        packchar2 = time & ","
        packchar1 = ""

        ' Each of the two passes starts a measurement, polls until completion reports True, and
        ' adds the reading rounded to 3 decimals. The sum is then halved.
        For j = 0 To 1

            Call Thermometer.Initiate()

            ' The polling has no timeout, so a thermometer that never completes stalls the UI.
            Do
                TempOpcFinish = Thermometer.OPC()
            Loop While TempOpcFinish <> "True"

            string2 = Thermometer.Fetch()
            Temperature = Temperature + Math.Round(Thermometer.CalcurateTemperature(string2), 3)

        Next
        Temperature = Temperature / 2

        temporary = 0
        tempo = ""
        ' GetADValue runs a full power cycle and register setup before the 16 readings are taken.
        tempLIA = GetADValue(measNitarate, TEMPERATURE_OSR, POWER_MODE, 2)
        For i = 0 To measNitarate - 1
            tempo = tempo & tempLIA(i) & ","
            temporary = temporary + tempLIA(i)
        Next
        ' With sums such as 1600 over 16 readings the average is 100. It is stored for reuse by
        ' the Temp column of Button3_Click.
        ModuleTemporaryData.measureADValueTemperature = temporary / measNitarate
        ModuleTemporaryData.measureADValueTemperatureLog = tempo

        packchar1 = packchar1 & ModuleTemporaryData.measureADValueTemperature & "," & Temperature
        ' packchar2 already ends with a comma, so the line reads time,,v0,v1,...,v15, with an
        ' empty second field.
        packchar2 = packchar2 & "," & tempo

        ' With startTime = 0, as passed by btnTemp_Click, the first field is just the current
        ' timeGetTime value divided by 1000.
        packchar3 = (time - startTime) / 1000 & "," & packchar1
        Dim FileDir As String
        FileDir = Application.StartupPath()
        Call Utilities.WriteTextAdd(FileDir & "\EnvironmentDataNo" & tbxFileName.Text & ".txt", packchar3)
        Call Utilities.WriteTextAdd(FileDir & "\EnvironmentTemperature" & tbxFileName.Text & ".txt", packchar2)
        tbxCount.Text = packchar3
    End Sub

    ''' <summary>
    ''' Takes measNumber + 5 readings of one channel. Each reading restarts the conversion through
    ''' register &amp;H2A, waits, and reads MAC RAM &amp;H70. measNumber must be at least 1, because
    ''' the last slot is written directly.
    ''' </summary>
    Public Function GetADValue(ByVal measNumber As Integer, ByVal osr As Integer, ByVal powerMode As String, ByVal channel As Byte) As Integer()
        Dim waitInterval As Long
        Dim logText As String
        Dim channelSelect, osrSetting, lowPower As Byte
        Dim adValue(measNumber - 1) As Integer
        Dim retryCount As Byte
        Dim count, value As Integer

        logText = ""
        ' The class-level time array gets measNumber + 6 slots, which is enough for the measNumber
        ' + 5 timestamps of the loop below.
        ReDim time(measNumber + 5)
        ' osrSetting is log2(osr) minus 6, with a floor of 0. For example osr 1024 gives 10 - 6 =
        ' 4, and osr 64 or less gives 0.
        osrSetting = CByte(Math.Round(Math.Log(osr, 2)))
        If osrSetting > 6 Then
            osrSetting = osrSetting - 6
        Else
            osrSetting = 0
        End If
        If powerMode = POWER_MODE Then
            lowPower = 1
        Else
            lowPower = 0
        End If
        ' Channels 0, 1 and 2 become the one-hot masks 1, 2 and 4, and any other channel becomes
        ' 0.
        If channel = 0 Then
            channelSelect = 1
        ElseIf channel = 1 Then
            channelSelect = 2
        ElseIf channel = 2 Then
            channelSelect = 4
        Else
            channelSelect = 0
        End If

        ' The device is taken through Shutdown, Standby and Idle, with a write of &H20 to register
        ' &H21, before any converter register is set.
        MainForm.Commander.Shutdown()
        Utilities.WaitTime(10)
        MainForm.Commander.Standby()
        Utilities.WaitTime(10)
        MainForm.Commander.WriteRegister(&H21, &H20)
        Utilities.WaitTime(10)
        MainForm.Commander.Idle()
        Utilities.WaitTime(50)
        ' The three trim boxes must hold hex text that fits in a byte, since "&H" is prepended
        ' before CByte. For example "1F" becomes 31. The values written are read back and shown.
        If CmbTrim.Text = "Custom" Then
            MainForm.Commander.WriteRegister(&H70, &H80)
            MainForm.Commander.WriteRegister(&H71, CByte("&H" & tbx71h.Text))
            MainForm.Commander.WriteRegister(&H73, CByte("&H" & tbx73h.Text))
            MainForm.Commander.WriteRegister(&H74, CByte("&H" & tbx74h.Text))
            tbxR71h.Text = dec2hex(MainForm.Commander.ReadRegister(&H71))
            tbxR73h.Text = dec2hex(MainForm.Commander.ReadRegister(&H73))
            tbxR74h.Text = dec2hex(MainForm.Commander.ReadRegister(&H74))
        End If
        MainForm.Commander.WriteRegister(&H31, &H80)
        MainForm.Commander.WriteRegister(&H2A, &H80)
        MainForm.Commander.WriteRegister(&H33, channelSelect)
        MainForm.Commander.WriteRegister(&H29, &H80)
        MainForm.Commander.WriteRegister(&H2B, &HA1)
        MainForm.Commander.WriteRegister(&H2A, CByte(&H90 + osrSetting))
        ' For example lowPower 1 and channel 2 give &H90 + 32 + (4 << 1) = &HB8.
        MainForm.Commander.WriteRegister(&H31, CByte(&H90 + 32 * lowPower + (channelSelect << 1)))
        ' For example osr 1024 with lowPower 1 gives 4224000 / 1310720 ≈ 3.22, which is stored as
        ' 3. The wait below is twice this value.
        waitInterval = (osr * 4 + 128) * 1000 / (655360 * (1 + lowPower))

        For count = 0 To measNumber - 1 + 5
            time(count) = timeGetTime()
            value = 0
            retryCount = 0
            ' A reading of 0 or 255 is retried, up to 5 attempts. After the fifth attempt whatever
            ' was read is kept.
            Do
                MainForm.Commander.WriteRegister(&H2A, CByte(&H90 + osrSetting))
                Utilities.WaitTime(waitInterval * 2)
                value = MainForm.Commander.ReadMACRAM(&H70)
                ' The 28-bit result is sign-extended: &HFFFFFFF (268435455) becomes -1.
                If value >= 2 ^ 27 Then
                    value = value - 2 ^ 28
                End If
                ' The conversion is stopped after each read, so the next pass starts a new one.
                MainForm.Commander.WriteRegister(&H2A, &H0)
                retryCount = retryCount + 1
            Loop Until (value <> 0 And value <> 255) Or retryCount = 5
            logText = logText & value & ","
            ' Readings before the last slot go to their own index, and all later ones overwrite
            ' the last slot. With measNumber 16, counts 0 to 14 fill slots 0 to 14 and counts 15
            ' to 20 all land in slot 15, which keeps the reading from count 20.
            If count < measNumber - 1 Then
                adValue(count) = value
            Else
                adValue(measNumber - 1) = value
            End If
            tbxCount.Text = count
        Next
        GetADValue = adValue
        ' COMRTRY is True only when the kept final reading is still 255 after the retries. A final
        ' 0 leaves it False.
        If adValue(measNumber - 1) = 255 Then
            COMRTRY = True
        Else
            COMRTRY = False
        End If
        ' The return value is already set, so this cleanup and ResetALL run after the readings are
        ' taken.
        MainForm.Commander.WriteRegister(&H2A, &H0)
        MainForm.Commander.WriteRegister(&H2E, &H0)
        MainForm.Commander.WriteRegister(&H2F, &H0)
        MainForm.Commander.WriteRegister(&H31, &H0)
        MainForm.Commander.WriteRegister(&H33, &H0)
        MainForm.Commander.ResetALL()
    End Function

    ''' <summary>
    ''' Sets up the converter like GetADValue but without custom trim. The conversion started
    ''' through &amp;H2A is left running for the whole loop and polled.
    ''' </summary>
    Public Function GetADValue2(ByVal measNumber As Integer, ByVal osr As Integer, ByVal powerMode As String, ByVal channel As Byte) As Integer()
        Dim waitInterval As Long
        Dim logText As String
        Dim channelSelect, osrSetting, lowPower As Byte
        Dim adValue(measNumber - 1) As Integer
        Dim retryCount As Byte
        Dim count, value As Integer

        logText = ""
        ReDim time(measNumber + 5)
        osrSetting = CByte(Math.Round(Math.Log(osr, 2)))
        If osrSetting > 6 Then
            osrSetting = osrSetting - 6
        Else
            osrSetting = 0
        End If
        If powerMode = POWER_MODE Then
            lowPower = 1
        Else
            lowPower = 0
        End If
        If channel = 0 Then
            channelSelect = 1
        ElseIf channel = 1 Then
            channelSelect = 2
        ElseIf channel = 2 Then
            channelSelect = 4
        Else
            channelSelect = 0
        End If

        MainForm.Commander.Shutdown()
        Utilities.WaitTime(10)
        MainForm.Commander.Standby()
        Utilities.WaitTime(10)
        MainForm.Commander.WriteRegister(&H21, &H20)
        Utilities.WaitTime(10)
        MainForm.Commander.Idle()
        Utilities.WaitTime(50)
        MainForm.Commander.WriteRegister(&H31, &H80)
        MainForm.Commander.WriteRegister(&H2A, &H80)
        MainForm.Commander.WriteRegister(&H33, channelSelect)
        MainForm.Commander.WriteRegister(&H29, &H80)
        MainForm.Commander.WriteRegister(&H2B, &HA1)
        MainForm.Commander.WriteRegister(&H2A, CByte(&H90 + osrSetting))
        MainForm.Commander.WriteRegister(&H31, CByte(&H90 + 32 * lowPower + (channelSelect << 1)))
        waitInterval = (osr * 4 + 128) * 1000 / (655360 * (1 + lowPower))

        For count = 0 To measNumber - 1 + 5
            time(count) = timeGetTime()
            value = 0
            retryCount = 0
            Do
                ' The first read waits twice the conversion interval. Later reads wait a third of
                ' it, which for waitInterval 3 is CLng(1.0) = 1.
                If count = 0 Then
                    Utilities.WaitTime(waitInterval * 2)
                Else
                    Utilities.WaitTime(CLng(waitInterval / 3))
                End If
                value = MainForm.Commander.ReadMACRAM(&H70)
                If value >= 2 ^ 27 Then
                    value = value - 2 ^ 28
                End If
                retryCount = retryCount + 1
            Loop Until (value <> 0 And value <> 255) Or retryCount = 5
            logText = logText & value & ","
            If count < measNumber - 1 Then
                adValue(count) = value
            Else
                adValue(measNumber - 1) = value
            End If
            tbxCount.Text = count
        Next
        GetADValue2 = adValue
        If adValue(measNumber - 1) = 255 Then
            COMRTRY = True
        Else
            COMRTRY = False
        End If
        MainForm.Commander.WriteRegister(&H2A, &H0)
        MainForm.Commander.WriteRegister(&H2E, &H0)
        MainForm.Commander.WriteRegister(&H2F, &H0)
        MainForm.Commander.WriteRegister(&H31, &H0)
        MainForm.Commander.WriteRegister(&H33, &H0)
        MainForm.Commander.ResetALL()
    End Function

    ''' <summary>
    ''' TbxTimes must parse as an integer, and that value becomes the number of pressure readings
    ''' taken by MessurePress2.
    ''' </summary>
    Private Sub btnPress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPress.Click
        Dim times As Integer = CInt(TbxTimes.Text)
        MessurePress2(times)
        MsgBox("Getting data was completed.")
    End Sub

    ''' <summary>
    ''' Takes times + 1 sample pairs, each one a temperature reading on channel 2 and a pressure
    ''' reading on channel 1, then appends "timestamp,temp,press" lines.
    ''' </summary>
    Public Sub MessurePress(ByVal times As Integer)
        Dim packchar1, packchar2 As String
        Dim adValues() As Integer
        Dim tempo As String
        Dim temporary As Long
        Dim measNitarate As Byte
        Dim timeStamp(times) As Long
        Dim pressValues() As Integer
        Dim tempValues(times) As Integer
        Dim count, i, j, index As Integer
        Dim FileDir As String

        measNitarate = 1
        ReDim adValues(measNitarate - 1)
        tempo = ""
        packchar2 = ""
        packchar1 = ""
        ReDim pressValues(times)

        For count = 0 To times
            timeStamp(count) = timeGetTime()
            temporary = 0
            tempo = ""
            ' With measNumber 1, all six readings of each call overwrite slot 0, so only the last
            ' one is returned. Every call also repeats the full power cycle.
            adValues = GetADValue(measNitarate, TEMPERATURE_OSR, POWER_MODE, 2)
            For i = 0 To measNitarate - 1
                tempo = tempo & adValues(i) & ","
                temporary = temporary + adValues(i)
            Next
            ModuleTemporaryData.measureADValueTemperature = temporary / measNitarate
            ModuleTemporaryData.measureADValueTemperatureLog = tempo
            tempValues(count) = ModuleTemporaryData.measureADValueTemperature
            temporary = 0
            tempo = ""
            adValues = GetADValue(measNitarate, PRESSURE_OSR, POWER_MODE, 1)
            For j = 0 To measNitarate - 1
                tempo = tempo & adValues(j) & ","
                temporary = temporary + adValues(j)
            Next
            ModuleTemporaryData.measureADValuePressure = temporary / measNitarate
            ModuleTemporaryData.measureADValuePressureLog = tempo
            pressValues(count) = ModuleTemporaryData.measureADValuePressure
            tbxCount.Text = count
        Next

        ' The lines are written only after all sampling is done, so the timestamps reflect
        ' sampling time rather than write time.
        For index = 0 To times
            packchar2 = timeStamp(index) & "," & tempValues(index) & "," & pressValues(index)
            FileDir = Application.StartupPath()
            Call Utilities.WriteTextAdd(FileDir & "\EnvironmentDataNo" & tbxFileName.Text & ".txt", packchar2)
        Next
    End Sub

    ''' <summary>
    ''' Takes one temperature reading, then times continuous pressure readings through GetADValue2.
    ''' It writes a header and times lines to the ADData file, and every line repeats the same
    ''' temperature.
    ''' </summary>
    Public Sub MessurePress2(ByVal times As Integer)
        Dim packchar1, packchar2 As String
        Dim adValues() As Integer
        Dim tempo As String
        Dim temporary As Long
        Dim measNitarate As Byte
        Dim timeStamp(times) As Long
        Dim pressValues() As Integer
        Dim tempValues(times) As Integer
        Dim i, index As Integer
        Dim FileDir As String

        measNitarate = 1
        ReDim adValues(measNitarate - 1)
        tempo = ""
        packchar2 = ""
        packchar1 = ""
        ReDim pressValues(times)

        timeStamp(0) = timeGetTime()
        temporary = 0
        tempo = ""
        adValues = GetADValue(measNitarate, TEMPERATURE_OSR, POWER_MODE, 2)
        For i = 0 To measNitarate - 1
            ' No comma is appended here, so the stored log holds a single bare value that fits in
            ' one CSV field.
            tempo = tempo & adValues(i)
            temporary = temporary + adValues(i)
        Next
        ModuleTemporaryData.measureADValueTemperature = temporary / measNitarate
        ModuleTemporaryData.measureADValueTemperatureLog = tempo
        temporary = 0
        tempo = ""
        ' times must be at least 1. The time array read below is the one filled by this
        ' GetADValue2 call, because it replaces the array sized by the temperature call.
        pressValues = GetADValue2(times, PRESSURE_OSR, POWER_MODE, 1)
        packchar2 = "Time,Temp,Press"
        FileDir = Application.StartupPath()
        Call Utilities.WriteTextAdd(FileDir & "\ADData" & tbxFileName.Text & ".txt", packchar2)
        For index = 0 To times - 1
            ' time(index) is the stamp taken when reading index started.
            packchar2 = time(index) & "," & ModuleTemporaryData.measureADValueTemperatureLog & "," & pressValues(index)
            Call Utilities.WriteTextAdd(FileDir & "\ADData" & tbxFileName.Text & ".txt", packchar2)
        Next
    End Sub

    ''' <summary>
    ''' Reads MAC RAM &amp;H70 and Result(0) times over, without configuring the device first, with
    ''' a TbxWaitTime pause before each read. It then appends one line per read to the M_ACTIVEData
    ''' file.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim packchar As String
        Dim resultValues(), tempValues(), macValues() As Integer
        Dim FileDir As String
        Dim times As Integer = CInt(TbxTimes.Text)
        Dim i, index As Integer

        ReDim resultValues(times)
        packchar = ""
        ReDim tempValues(times)
        ReDim macValues(times)
        ' This replaces the shared time array, so timestamps left by an earlier GetADValue or
        ' GetADValue2 call are lost.
        ReDim time(times)
        packchar = "Time,Temp,Press,MAC"
        FileDir = Application.StartupPath()
        Call Utilities.WriteTextAdd(FileDir & "\M_ACTIVEData" & tbxFileName.Text & ".txt", packchar)
        For i = 0 To times - 1
            Utilities.WaitTime(CLng(TbxWaitTime.Text))
            time(i) = timeGetTime()
            ' The MAC value is recorded raw, without the 28-bit sign extension used in GetADValue.
            macValues(i) = MainForm.Commander.ReadMACRAM(&H70)
            resultValues(i) = MainForm.Commander.Result(0)
            tbxCount.Text = i & "," & resultValues(i) & "," & macValues(i)
        Next
        For index = 0 To times - 1
            ' The Temp column repeats the temperature log kept by the last Messuretemp,
            ' MessurePress or MessurePress2 run, so it stays the same on every line.
            packchar = time(index) & "," & ModuleTemporaryData.measureADValueTemperatureLog & "," & resultValues(index) & "," & macValues(index)
            Call Utilities.WriteTextAdd(FileDir & "\M_ACTIVEData" & tbxFileName.Text & ".txt", packchar)
        Next
    End Sub

#End Region
End Class
