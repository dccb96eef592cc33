' Loads and saves the evaluation tab's settings as KEY,value lines, and runs a temperature-cycle
' measurement over up to four sample ports. Start copies the text boxes into the input fields,
' fixes the last step index cycleCounter and writes a header to each active port's file. It then,
' for each step, repetition and port, puts six sensors into idle, sends a bootload command and
' calls MeasureMatrixCycle. Stop only raises StopBtnPushFlag, which the start loop reads after
' each interval wait. MEASURE3 reads repeated device frames, decodes them into signed values and
' returns per-row logs and averages.
Imports System.Threading
Imports System.Math
Imports System.IO
Imports System.Text

Partial Public Class TabEval
    Inherits System.Windows.Forms.UserControl

#Region "Parameter"

#Region "Input Setting File"



#End Region

    ''' <summary>
    ''' Number of consecutive failed frame reads MEASURE3 accepts; the tenth failure in a row sets
    ''' emergencyStopFlag and makes it return 1. Any good read resets the count.
    ''' </summary>
    Private Const AFE_ERR_MAX As Integer = 10
#End Region

#Region "Form operation"
    ''' <summary>
    ''' Fills the tab's text boxes from the settings file written by TabEval_SaveSetting. Lines are
    ''' matched by key, so their order does not matter, and keys it does not know are ignored.
    ''' </summary>
    Public Sub TabEval_LoadSetting()
        Dim RS As StreamReader

        Dim TextCSV As String()
        Dim TextLine As String()
        Dim ValueCSV As String()

        Dim FileName As String
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim ReadValue As String(,)

        FileName = Utility.strCurrentDir & "\Settings" & "\Eval_Setting.txt"

        ' A missing or unreadable file leaves every control as it was.
        Try
            RS = New StreamReader(FileName, Encoding.Default)
        Catch
            Exit Sub
        End Try
        TextCSV = Split(RS.ReadToEnd(), vbCrLf)
        RS.Close()

        ' The last element of the split is never read. For a file "A\r\nB\r\n" the split gives
        ' "A", "B" and "", so UBound is 2 and rows 0 and 1 are read.
        i = UBound(TextCSV)
        j = i
        i = i - 1

        ' The column count comes from the first line, so every later line needs at least that many
        ' fields or the copy below goes out of range. SaveSetting's lines have two fields, giving
        ' k = 1.
        ValueCSV = Split(TextCSV(0), ",")
        k = UBound(ValueCSV)
        ReDim ReadValue(i, k)

        For j = 0 To i
            TextLine = Split(TextCSV(j), ",")
            For l = 0 To k
                ReadValue(j, l) = TextLine(l)
            Next
            ' Indices 0 to 16 cover the 17 step rows. Keys are compared whole, so "TEMP1" does not
            ' match "TEMP10". Exit For stops at the first match.
            For l = 0 To 16
                If ReadValue(j, 0) = "TEMP" & l.ToString Then
                    TempTgt(l).Text = ReadValue(j, 1)
                    Exit For
                End If

                If ReadValue(j, 0) = "INTERVAL" & l.ToString Then
                    interval(l).Text = ReadValue(j, 1)
                    Exit For
                End If

                If ReadValue(j, 0) = "COUNT" & l.ToString Then
                    point(l).Text = ReadValue(j, 1)
                    Exit For
                End If
            Next

            For l = 0 To 3
                If ReadValue(j, 0) = "LOT" & l.ToString Then
                    Lot(l).Text = ReadValue(j, 1)
                    Exit For
                End If

                If ReadValue(j, 0) = "NUMBER" & l.ToString Then
                    Number(l).Text = ReadValue(j, 1)
                    Exit For
                End If
            Next

            ' These three keys are checked on every line, whatever the loops above found.
            If ReadValue(j, 0) = "CHAMBER_STB_TIME" Then
                ChamberStabilityTime.Text = ReadValue(j, 1)
            End If

            If ReadValue(j, 0) = "THERMO_STB_TIME" Then
                ThermometerStabilityTime.Text = ReadValue(j, 1)
            End If

            If ReadValue(j, 0) = "THERMO_RANGE" Then
                ThermometerCheckRange.Text = ReadValue(j, 1)
            End If
        Next j
    End Sub

    ''' <summary>
    ''' Writes the current control values as KEY,value lines in the key set TabEval_LoadSetting
    ''' reads back.
    ''' </summary>
    Public Sub TabEval_SaveSetting()
        Dim FileEvalSetting As String
        Dim l As Integer

        FileEvalSetting = Utility.strCurrentDir & "\Settings" & "\Eval_Setting.txt"

        ' Refreshes the input fields from the controls, so the file always holds what is on
        ' screen.
        InputSettingData()
        ' Only the first line goes through WriteText; every other line is added with WriteTextAdd
        ' after it.
        MainForm.Utilities.WriteText(FileEvalSetting, "TEMP" & "0" & "," & inputTemp(0))
        For l = 1 To 16
            MainForm.Utilities.WriteTextAdd(FileEvalSetting, "TEMP" & l.ToString & "," & inputTemp(l))
        Next l

        For l = 0 To 16
            MainForm.Utilities.WriteTextAdd(FileEvalSetting, "INTERVAL" & l.ToString & "," & inputInterval(l))
        Next l

        For l = 0 To 16
            MainForm.Utilities.WriteTextAdd(FileEvalSetting, "COUNT" & l.ToString & "," & inputCount(l))
        Next l

        For l = 0 To 3
            MainForm.Utilities.WriteTextAdd(FileEvalSetting, "LOT" & l.ToString & "," & inputLot(l))
        Next l

        For l = 0 To 3
            MainForm.Utilities.WriteTextAdd(FileEvalSetting, "NUMBER" & l.ToString & "," & inputNumber(l))
        Next l

        MainForm.Utilities.WriteTextAdd(FileEvalSetting, "CHAMBER_STB_TIME" & "," & inputChamberStabilityTime)
        MainForm.Utilities.WriteTextAdd(FileEvalSetting, "THERMO_STB_TIME" & "," & inputThermometerStabilityTime)
        MainForm.Utilities.WriteTextAdd(FileEvalSetting, "THERMO_RANGE" & "," & inputJudeRange)

    End Sub


    ''' <summary>
    ''' Runs measNumber good frame reads and decodes five groups of six values per frame. The third
    ''' group goes into result(row, sample) and is averaged into ave. log(row) receives the five
    ''' groups' values for that row. The caller must size result to at least (5, measNumber - 1),
    ''' and ave and log to at least 6 entries.
    ''' </summary>
    Private Function MEASURE3(ByVal measNumber As Integer, ByVal active As Integer, _
              ByRef result(,) As Integer, ByRef ave() As Integer, ByRef log() As String) As Byte
        Dim j As Integer
        Dim sum() As Integer

        Dim data() As Byte
        Dim dataSend(50) As Byte
        Dim targetNoSend() As Byte
        Dim targetNoRecv() As Byte
        Dim dataRecv(50) As Byte
        Dim selectSensor() As Byte

        Dim i As Integer
        Dim j1 As Integer
        Dim j2 As Integer
        Dim j3 As Integer
        Dim j4 As Integer
        Dim k1 As Byte
        Dim afeErrCnt As Integer

        ' Each array is indexed (row 0..5, sample). The matching save strings collect each row's
        ' values as "v1,v2,...,".
        Dim hx(5, measNumber - 1) As Integer
        Dim saveX() As String

        Dim hy(5, measNumber - 1) As Integer
        Dim saveY() As String

        Dim hz1(5, measNumber - 1) As Integer
        Dim saveZ1() As String

        Dim hz2(5, measNumber - 1) As Integer
        Dim saveZ2() As String
        Dim saveZ3() As String

        sum = New Integer(5) {}
        saveX = New String(5) {}
        saveY = New String(5) {}
        saveZ1 = New String(5) {}
        saveZ2 = New String(5) {}
        saveZ3 = New String(5) {}

        afeErrCnt = 0
        selectSensor = New Byte(0) {}

        selectSensor(0) = 0
        ' Command &H42 goes out with a single zero byte, and its status is not acted on. The wait
        ' that follows runs before the first read.
        data = MainForm.Commander.TestCommander(&H42, selectSensor)
        If data(0) <> 0 Then
        End If
        MainForm.Utilities.WaitTime(60000)


        For i = 0 To measNumber - 1
            selectSensor = New Byte(0) {}
            selectSensor(0) = 0
            dataRecv = MainForm.Commander.TestCommander(&H22, selectSensor)

            ' On a nonzero status, i is decremented so that Continue For repeats the same sample.
            ' After 10 failures in a row the method sets emergencyStopFlag and returns 1, leaving
            ' log and ave unfilled.
            If dataRecv(0) <> 0 Then
                i = i - 1
                afeErrCnt = afeErrCnt + 1
                If afeErrCnt >= AFE_ERR_MAX Then
                    emergencyStopFlag = True
                    Return 1
                End If
                Continue For
            End If

            afeErrCnt = 0
            ' Each group of six values is read big-endian from the reply. Here the group uses
            ' bytes 4 to 27, four per value, and the next groups start at 30, 56, 82 and 102. The
            ' reply must therefore be at least 120 bytes long.
            For j1 = 0 To 5
                hx(j1, i) = CInt(dataRecv(2 + j1 * 4 + 2)) << 24
                hx(j1, i) = hx(j1, i) + (CInt(dataRecv(2 + j1 * 4 + 3)) << 16)
                hx(j1, i) = hx(j1, i) + (CInt(dataRecv(2 + j1 * 4 + 4)) << 8)
                hx(j1, i) = hx(j1, i) + dataRecv(2 + j1 * 4 + 5)
                ' Keeping 28 bits and then shifting left and right by 4 sign-extends bit 27. For
                ' example, bytes 0F FF FF FF give &H0FFFFFFF, shifting left gives -16, and the
                ' arithmetic right shift gives -1.
                hx(j1, i) = hx(j1, i) And &HFFFFFFF

                hx(j1, i) = hx(j1, i) << 4
                hx(j1, i) = (hx(j1, i) >> 4)

                saveX(j1) = saveX(j1) & hx(j1, i) & ","
            Next j1
            For j2 = 0 To 5
                hy(j2, i) = CInt(dataRecv(28 + j2 * 4 + 2)) << 24
                hy(j2, i) = hy(j2, i) + (CInt(dataRecv(28 + j2 * 4 + 3)) << 16)
                hy(j2, i) = hy(j2, i) + (CInt(dataRecv(28 + j2 * 4 + 4)) << 8)
                hy(j2, i) = hy(j2, i) + dataRecv(28 + j2 * 4 + 5)
                hy(j2, i) = hy(j2, i) And &HFFFFFFF

                hy(j2, i) = hy(j2, i) << 4
                hy(j2, i) = (hy(j2, i) >> 4)

                saveY(j2) = saveY(j2) & hy(j2, i) & ","
            Next j2
            For j3 = 0 To 5
                hz1(j3, i) = CInt(dataRecv(54 + j3 * 4 + 2)) << 24
                hz1(j3, i) = hz1(j3, i) + (CInt(dataRecv(54 + j3 * 4 + 3)) << 16)
                hz1(j3, i) = hz1(j3, i) + (CInt(dataRecv(54 + j3 * 4 + 4)) << 8)
                hz1(j3, i) = hz1(j3, i) + dataRecv(54 + j3 * 4 + 5)
                hz1(j3, i) = hz1(j3, i) And &HFFFFFFF

                hz1(j3, i) = hz1(j3, i) << 4
                hz1(j3, i) = (hz1(j3, i) >> 4)

                saveZ1(j3) = saveZ1(j3) & hz1(j3, i) & ","
            Next j3

            For j4 = 0 To 5
                ' These values use three bytes each, and the shift pair by 8 sign-extends bit 23.
                ' For example, FF FF FE gives -2.
                result(j4, i) = CInt(dataRecv(80 + j4 * 3 + 2)) << 16
                result(j4, i) = result(j4, i) + (CInt(dataRecv(80 + j4 * 3 + 3)) << 8)
                result(j4, i) = result(j4, i) + dataRecv(80 + j4 * 3 + 4)
                result(j4, i) = result(j4, i) And &HFFFFFF

                result(j4, i) = result(j4, i) << 8
                result(j4, i) = result(j4, i) >> 8
                ' Only this group feeds the averages.
                sum(j4) = sum(j4) + (result(j4, i))
                saveZ2(j4) = saveZ2(j4) & result(j4, i) & ","
            Next j4

            For j4 = 0 To 5
                hz2(j4, i) = CInt(dataRecv(100 + j4 * 3 + 2)) << 16
                hz2(j4, i) = hz2(j4, i) + (CInt(dataRecv(100 + j4 * 3 + 3)) << 8)
                hz2(j4, i) = hz2(j4, i) + dataRecv(100 + j4 * 3 + 4)
                hz2(j4, i) = hz2(j4, i) And &HFFFFFF

                hz2(j4, i) = hz2(j4, i) << 8
                hz2(j4, i) = hz2(j4, i) >> 8
                saveZ3(j4) = saveZ3(j4) & hz2(j4, i) & ","
            Next j4
        Next i

        ' For each row the matching target is selected, by slave address when TargetPSEL is 0 or
        ' otherwise by command &H1C with the index, and then shut down. A shutdown error only
        ' shows a message; the loop goes on.
        For k1 = 0 To 5

            If MainForm.Commander.TargetPSEL = 0 Then
                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(k1)
            Else
                targetNoSend = New Byte(0) {}
                targetNoSend(0) = k1
                MainForm.Commander.TestCommander(&H1C, targetNoSend)
            End If


            MainForm.Commander.Shutdown()
            If MainForm.Commander.CommandError <> 0 Then
                MessageBox.Show("Shutdown. Error")
            End If


            ' Each save string already ends in a comma, so groups are separated by ",,". For
            ' example, with two samples this gives "5,7,,1,2,,…".
            log(k1) = saveZ2(k1) & "," & _
               saveX(k1) & "," & _
               saveZ3(k1) & "," & _
               saveY(k1) & "," & _
               saveZ1(k1)
            ' The quotient is converted to Integer with the language's rounding. With measNumber =
            ' 0 the division gives a value that cannot convert to Integer.
            ave(k1) = sum(k1) / measNumber

        Next k1
        Return 0
    End Function

#End Region

#Region "Button"

    Private Sub TempCycleMeasureStart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TempCycleMeasureStart.Click
        Dim temp As Double
        Dim tmp As Double
        Dim mid As Double
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim np As Integer

        Dim targetNoSend() As Byte
        Dim targetNoRecv() As Byte

        ' The green colour marks a running cycle and is reset at runEnd.
        TempCycleMeasureStart.BackColor = Color.LightGreen

        RemoteControl = CntRemote.Checked
        execInfoNo.Text = "1"
        execInfoCount.Text = "1"
        execInfoSample.Text = "1"

        ' Remote mode builds and opens the thermometer and chamber before any step runs.
        If RemoteControl Then
            Thermometer = New Agilent34401A()
            Chamber = New EspecSH241()

            Open()
        End If


        TempCycleMeasureStart.Enabled = False
        TempCycleMeasureStop.Enabled = True

        ' This call sets cycleCounter and writes each active port's header. If it sets -1, the
        ' step loop does nothing.
        InputTempSettingData()

        For j = 0 To cycleCounter
            firstReadFlag = False

            If RemoteControl Then
                ' In remote mode a step runs only when stabilityTemperature returns 1. Any other
                ' value sets j to cycleCounter, which ends the loop after this step. Local mode
                ' always runs the step.
                k = stabilityTemperature(j)
            Else
                k = 1
            End If

            If k = 1 Then
                ' An empty step between filled ones has no count and is run zero times.
                For i = 0 To Val(inputCount(j)) - 1
                    ' Each of the four sample ports is handled in turn, and ports with an empty
                    ' name are skipped. The progress labels show 1-based step, repetition and port
                    ' numbers.
                    For np = 0 To 3

                        execInfoNo.Text = (j + 1).ToString
                        execInfoCount.Text = (i + 1).ToString
                        execInfoSample.Text = (np + 1).ToString

                        If MainForm.cbxPortName(np).Text = "" Then
                        Else
                            MainForm.CommunicationCheck(np)

                            ' All six sensors are put into idle, and the first failure ends that
                            ' loop. After an idle failure the bootload command is skipped, but the
                            ' measurement below still runs.
                            Dim sensor As Boolean = False
                            For k1 As Byte = 0 To 5
                                If MainForm.Commander.TargetPSEL = 0 Then
                                    MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(k1)
                                Else
                                    targetNoSend = New Byte(0) {}
                                    targetNoSend(0) = k1
                                    targetNoRecv = MainForm.Commander.TestCommander(&H1C, targetNoSend)
                                End If

                                MainForm.Commander.Idle()
                                If MainForm.Commander.CommandError <> 0 Then
                                    MessageBox.Show("Idle Error")
                                    sensor = True
                                    Exit For
                                End If
                            Next
                            MainForm.Utilities.WaitTime(1)

                            If sensor = False Then
                                Dim dataSend(0) As Byte
                                Dim dataRecv() As Byte
                                ' Command &HB0 is sent with one zero byte. A nonzero status aborts
                                ' the whole cycle through runEnd.
                                dataRecv = MainForm.Commander.TestCommander(&HB0, dataSend)
                                If dataRecv(0) <> 0 Then
                                    MessageBox.Show("Bootload Error")
                                    GoTo runEnd
                                End If
                            End If

                            ' The flag is cleared before each call so that only a failure in this
                            ' call is seen below.
                            emergencyStopFlag = False
                            MeasureMatrixCycle(j, np)

                            If emergencyStopFlag = True Then
                                MessageBox.Show("AFE Access Error:sampleNo." & np)
                                GoTo runEnd
                            End If

                        End If
                    Next

                    ' This waits until the step's interval has passed since the last port
                    ' finished, comparing the tick difference divided by 1000 with the interval,
                    ' which the header labels in seconds. DoEvents keeps the form responsive so
                    ' that a Stop click can be seen. The wait also runs after the last repetition.
                    mid = timeGetTime
                    Do
                        'Wait time
                        Application.DoEvents()
                        Thread.Sleep(0)
                        temp = ((timeGetTime - mid) / 1000)
                    Loop While CDbl(inputInterval(j)) > temp

                    ' Stop ends this step's repetitions and every later step.
                    If StopBtnPushFlag Then
                        i = CInt(inputCount(j))
                        j = cycleCounter
                    End If

                Next i
            Else
                j = cycleCounter
            End If

        Next j

        ' In remote mode the chamber is set back to 25 degrees when the loop ends, also after a
        ' bootload or AFE access error.
runEnd:
        If RemoteControl Then
            Chamber.TargetTemperature = 25.0
        End If
        ' The stop flag is cleared so that the next start is not stopped at once.
        StopBtnPushFlag = False
        TempCycleMeasureStart.BackColor = SystemColors.Control
        TempCycleMeasureStart.Enabled = True
        TempCycleMeasureStop.Enabled = False

    End Sub

    ''' <summary>
    ''' Only raises the flag. The cycle ends after the current repetition's interval wait, not
    ''' immediately.
    ''' </summary>
    Private Sub TempCycleMeasureStop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TempCycleMeasureStop.Click
        StopBtnPushFlag = True
    End Sub

#End Region

#Region "dataget"
    ''' <summary>
    ''' Copies all 17 step rows, 4 lot, number and port entries and the three stability values from
    ''' the controls into the fields that SaveSetting and the cycle use.
    ''' </summary>
    Private Sub InputSettingData()
        Dim i As Integer

        For i = 0 To 16
            inputTemp(i) = TempTgt(i).Text
            inputInterval(i) = interval(i).Text
            inputCount(i) = point(i).Text
        Next i

        For i = 0 To 3
            inputLot(i) = Lot(i).Text
            inputNumber(i) = Number(i).Text
            saveCom(i) = MainForm.cbxPortName(i).Text
        Next i

        inputChamberStabilityTime = ChamberStabilityTime.Text
        inputThermometerStabilityTime = ThermometerStabilityTime.Text
        inputJudeRange = ThermometerCheckRange.Text
    End Sub

    ''' <summary>
    ''' Refreshes the inputs, chooses cycleCounter and fills in default intervals and counts, then
    ''' appends a header block to each active port's sample file.
    ''' </summary>
    Private Sub InputTempSettingData()
        Dim i As Integer
        Dim tmp As Object
        Dim fw_ver As String
        Dim app_ver As FileVersionInfo
        Dim nowTemperature As String = ""
        Dim nowInterval As String = ""
        Dim nowCount As String = ""
        Dim nowDate As String

        InputSettingData()

        nowDate = Now()

        ' cycleCounter is not reset here, so if no step qualifies it keeps its earlier value; in
        ' remote mode an empty first temperature sets it to -1.
        For i = 0 To 16
            ' In remote mode cycleCounter becomes the highest row with a temperature. A row
            ' missing either its interval or its count gets both defaults, and all 17 rows appear
            ' in the header strings.
            If RemoteControl Then
                If inputTemp(0) = "" Then
                    ' No step is run: the caller's loop to cycleCounter is left empty.
                    MsgBox("No Setting Temperature Value")
                    cycleCounter = -1
                    Exit Sub
                Else
                    If inputTemp(i) <> "" Then
                        cycleCounter = i
                    End If
                    If inputInterval(i) = "" Or inputCount(i) = "" Then
                        inputInterval(i) = defaultInterval
                        inputCount(i) = defaultCount
                    End If

                    nowTemperature = nowTemperature & inputTemp(i) & ","
                    nowInterval = nowInterval & inputInterval(i) & ","
                    nowCount = nowCount & inputCount(i) & ","
                End If
            Else
                ' In local mode cycleCounter becomes the highest row that has both an interval and
                ' a count. Only those rows appear in the header strings.
                If inputInterval(i) <> "" And inputCount(i) <> "" Then
                    cycleCounter = i
                    ' Row 0 gets defaults when any qualifying row is found and row 0 lacks either
                    ' value. For example, if only row 2 is filled, cycleCounter is 2, row 0 runs
                    ' with the defaults and row 1 runs zero times.
                    If inputInterval(0) = "" Or inputCount(0) = "" Then
                        inputInterval(0) = defaultInterval
                        inputCount(0) = defaultCount
                    End If
                    nowTemperature = nowTemperature & inputTemp(i) & ","
                    nowInterval = nowInterval & inputInterval(i) & ","
                    nowCount = nowCount & inputCount(i) & ","
                End If
            End If
        Next

        '*****Set Firmware Version*****
        fw_ver = CStr(MainForm.FirmwareVer(0)) & "." & CStr(MainForm.FirmwareVer(1)) _
                 & "." & CStr(MainForm.FirmwareVer(2)) & "." & CStr(MainForm.FirmwareVer(3))

        '*****Set Application Version*****
        app_ver =
            FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location)

        For i = 0 To 3
            If MainForm.cbxPortName(i).Text = "" Then
            Else
                ' The file name is built from the port's lot and number, so two ports with the
                ' same pair share one file.
                saveSampleDir(i) = Utility.strCurrentDir & "\UserData\Eval_" _
                                  & inputLot(i) & "_" & inputNumber(i) & ".txt"


                MainForm.Utilities.WriteTextAdd(saveSampleDir(i), "SampleInfo: " & inputLot(i) & "_" & inputNumber(i))
                MainForm.Utilities.WriteTextAdd(saveSampleDir(i), "FW_ver: " & fw_ver)
                MainForm.Utilities.WriteTextAdd(saveSampleDir(i), "APP_ver: " & app_ver.FileVersion.ToString & "-For_Temperature")
                MainForm.Utilities.WriteTextAdd(saveSampleDir(i), "StartDay: " & nowDate)
                MainForm.Utilities.WriteTextAdd(saveSampleDir(i), "ChamberRemoteCheck: " & CStr(RemoteControl))

                MainForm.Utilities.WriteTextAdd(saveSampleDir(i), "InputTemp[deg]: " & nowTemperature)
                MainForm.Utilities.WriteTextAdd(saveSampleDir(i), "InputInterval[second]: " & nowInterval)
                MainForm.Utilities.WriteTextAdd(saveSampleDir(i), "InputCount[count]: " & nowCount)
                MainForm.Utilities.WriteTextAdd(saveSampleDir(i), "ChamberStabilityTime[second]: " & inputChamberStabilityTime)
                MainForm.Utilities.WriteTextAdd(saveSampleDir(i), "inputThermometerStabilityTime[second]: " & inputThermometerStabilityTime)
                MainForm.Utilities.WriteTextAdd(saveSampleDir(i), "inputThermometerJudeRange[deg]: " & inputJudeRange)
                MainForm.Utilities.WriteTextAdd(saveSampleDir(i), "Select_Com: " & saveCom(i))
                ' The last header line gives the column names for the data rows written after it.
                MainForm.Utilities.WriteTextAdd(saveSampleDir(i), "TestNo,TestName,Time,Temperature,Force,AxisNo,Data,Log")
            End If
        Next i

    End Sub

#End Region

#Region "Initial"
    ''' <summary>
    ''' Opens both instruments on GPIB board 0: the thermometer at address 4 and the chamber at
    ''' address 1. Only remote mode calls this.
    ''' </summary>
    Private Sub Open()
        With Thermometer
            .BoardNumber = 0
            .Address = 4
            .Timeout = Gpib.TimeoutType.LongTime
            .Open()
            ' The thermometer is set to measure 4-wire resistance with an integration time of 100
            ' power-line cycles.
            .SetMeasureFunction(Multimeter.FunctionType.Resistance4wire)
            .Nplc = 100
        End With

        With Chamber
            .BoardNumber = 0
            .Address = 1
            .Timeout = Gpib.TimeoutType.VeryLongTime
            .Open()
        End With

    End Sub
#End Region

End Class
