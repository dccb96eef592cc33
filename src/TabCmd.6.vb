' Event handlers for a user-control tab that drive a sensor device through MainForm.Commander by
' writing and reading registers, switching sequencer modes and reading results, and that log
' readings to text files. Several handlers run long blocking loops on the UI thread. The
' continuous logger is the only one that calls Application.DoEvents, so btnStop can set the shared
' loggerStopFlag that btndataget checks. btndataget calls loadTabSequenceSetting to fill sequencer
' RAM before StartMeasurement and sends StopMeasurement once its receive loop ends. The
' temperature log reads a CSV schedule and steps the Chamber object through it while Messuretemp
' is called about once per step_Temp.
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Math
Imports System.Array
Imports System.Threading

Partial Public Class TabCmd
    Inherits System.Windows.Forms.UserControl

#Region "Field"

    'Chamber interface & device

#End Region

#Region "Controls"
#End Region

#Region "DllImports"




#End Region


#Region "Chamber Control"

#Region "Standby Button"


    Private Sub Button4_Click(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles Button4.Click
        ' Runs ResetALL, Standby, a write of &H20 to register &H21 and Active(0) in that order,
        ' with 10-unit waits after the first two steps.
        MainForm.Commander.ResetALL()
        MainForm.Utilities.WaitTime(10)
        MainForm.Commander.Standby()
        MainForm.Utilities.WaitTime(10)
        MainForm.Commander.WriteRegister(&H21, &H20)
        MainForm.Commander.Active(0)
    End Sub

#End Region

#Region "read CIC rate Result Register(51h) "

    Private Sub Button5_Click(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles Button5.Click

        Dim i As Byte
        ' The byte read from register &H51 is shown in tbxCount through an implicit conversion to
        ' text.
        i = MainForm.Commander.ReadRegister(&H51)
        Me.tbxCount.Text = i

    End Sub

#End Region

#Region "reset Sequencer Programm Counter reg "

    Private Sub Button6_Click(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles Button6.Click

        Dim reg22 As Byte
        ' Writes &H81 to register &H22, then re-reads it with no time limit until it reads exactly
        ' &H80, and only then writes &H00 to clear it.
        MainForm.Commander.WriteRegister(&H22, &H81)

        Do
            reg22 = MainForm.Commander.ReadRegister(&H22)
        Loop Until reg22 = &H80
        MainForm.Commander.WriteRegister(&H22, &H0)
    End Sub

#End Region

#Region "read MACRO RAM & offset correct"

    Private Sub Button7_Click(ByVal sender As System.Object, _
         ByVal e As System.EventArgs) Handles Button7.Click

        Dim addr As Byte
        Dim str As String
        Dim Diff As Long

        str = "&H" + Me.TextBox1.Text
        ' TextBox1 holds a bare hex address, so "&H" is prefixed before CByte; for example "70"
        ' becomes &H70 = 112, and text above FF cannot convert to a Byte.
        addr = CByte(str)
        Diff = MainForm.Commander.ReadMACRAM(addr)
        ' Treats the MACRO RAM word as a 28-bit two's-complement value; for example 268435455
        ' (2^28 - 1) becomes 268435455 - 268435456 = -1.
        If Diff > 2 ^ 27 Then
            Diff = Diff - 2 ^ 28
        End If
        Me.TextBox2.Text = CStr(Diff)

    End Sub
#End Region

#Region "change to active & read result"
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim returnvalue As String
        ' Active(3) is issued seven times with a 10-unit wait between calls, and only after the
        ' last call is Result(1) read.
        MainForm.Commander.Active(3)
        Utilities.WaitTime(10)
        MainForm.Commander.Active(3)
        Utilities.WaitTime(10)
        MainForm.Commander.Active(3)
        Utilities.WaitTime(10)
        MainForm.Commander.Active(3)
        Utilities.WaitTime(10)
        MainForm.Commander.Active(3)
        Utilities.WaitTime(10)
        MainForm.Commander.Active(3)
        Utilities.WaitTime(10)
        MainForm.Commander.Active(3)
        returnvalue = CStr(MainForm.Commander.Result(1))
        TxbResult.Text = returnvalue
    End Sub
#End Region

#Region "CIC Reset Action "

    Private Sub ButtonCICRST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCICRST.Click

        Dim Loop_i As Integer
        Dim Loop_j As Integer
        Dim reg31 As Byte
        Dim reg32 As Byte
        Dim mac70 As Integer


        ' Idle is sent once before the loop so the register writes below are not made while the
        ' sequencer is active.
        MainForm.Commander.Idle()

        Loop_i = 1
        Loop_j = 0
        Do
            ' Each pass writes &H80, &H01 and &HB2 around registers &H31/&H33 and sets &H2A to
            ' &H90, reads back &H31 and &H2A, waits, reads MACRO RAM &H70, and then restores &H2A
            ' to &H80 and &H31 to &HA2.
            MainForm.Commander.WriteRegister(&H31, &H80)
            MainForm.Commander.WriteRegister(&H33, &H1)
            MainForm.Commander.WriteRegister(&H31, &HB2)
            MainForm.Commander.WriteRegister(&H2A, &H90)
            reg31 = MainForm.Commander.ReadRegister(&H31)
            reg32 = MainForm.Commander.ReadRegister(&H2A)
            Utilities.WaitTime(10)

            mac70 = MainForm.Commander.ReadMACRAM(&H70)
            MainForm.Commander.WriteRegister(&H2A, &H80)
            MainForm.Commander.WriteRegister(&H31, &HA2)

            ' Shows the pass number and the hex values read back, for example "3,B2,90,1F".
            Me.tbxCount.Text = CStr(Loop_i) + "," + Hex(reg31) + "," + Hex(reg32) + "," + Hex(mac70)
            If (mac70 = 0) Then
                Exit Do
            End If

            ' Loop_j is decremented and then incremented, so it stays 0 and the While test stays
            ' true; the loop ends only when MACRO RAM &H70 reads zero.
            Loop_j = Loop_j - 1
            Loop_i = Loop_i + 1
            Loop_j = Loop_j + 1
        Loop While (Loop_j <= 10)

    End Sub
#End Region

#Region "btnTempLog_Click"
    'Log function
    Private Sub btnTempLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTempLog.Click

        Dim TimeTable() As String
        Dim sr As StreamReader
        Dim curtime As Date = System.DateTime.Now
        Dim LiineWrite As String
        Dim strText As String
        Dim sequenceVal() As String
        Dim LineVal() As String

        Dim intRet As Integer
        Dim ofdSFC As OpenFileDialog
        ofdSFC = New OpenFileDialog

        intRet = ofdSFC.ShowDialog()
        If intRet <> DialogResult.OK Then
            Exit Sub
        End If
        tbxFname.Text = System.IO.Path.GetFileName(ofdSFC.FileName) ' combo box open dialog
        sr = New StreamReader(ofdSFC.FileName, System.Text.Encoding.Default)
        strText = sr.ReadToEnd
        ' The first line is a header whose field count sets the column count. Every later line
        ' needs at least that many comma fields, column 0 being the target temperature and column
        ' 1 the hold time in seconds. The empty last line left by a trailing line break is
        ' dropped.
        TimeTable = Split(strText, vbCrLf)
        Dim iTimeRows As Integer
        Dim iTimeColumns As Integer
        iTimeRows = UBound(TimeTable)
        ' Split on vbCrLf leaves an empty final element when the file ends with a line break;
        ' stepping iTimeRows back keeps that element out of parsing.
        If TimeTable(iTimeRows) = "" Then iTimeRows = iTimeRows - 1
        sequenceVal = Split(TimeTable(0), ",")
        iTimeColumns = UBound(sequenceVal)
        ' For example, a header plus three data lines gives iTimeRows = 3, so TimeData has rows
        ' 0..3 and values has rows 0..2, one per data line.
        Dim TimeData(iTimeRows, iTimeColumns) As String
        Dim values(iTimeRows - 1, 1) As String
        For Index As Integer = 0 To iTimeRows
            LineVal = Split(TimeTable(Index), ",")

            For Index2 As Integer = 0 To iTimeColumns

                TimeData(Index, Index2) = LineVal(Index2)
            Next
            If (Index <> 0) Then
                ' The CDbl then CStr round trip rejects non-numeric fields here, before any
                ' instrument is opened.
                values(Index - 1, 0) = CStr(CDbl(TimeData(Index, 0)))
                values(Index - 1, 1) = CStr(CDbl(TimeData(Index, 1)))
            End If
        Next
        '----------------------------
        Thermometer = New Agilent34401A
        Chamber = New EspecSH241

        ' agilent34401A command class
        With Thermometer
            ' The meter is opened on board 0 at address &H16 with a very long timeout and set to
            ' four-wire resistance, auto range, 100 NPLC and immediate trigger.
            .BoardNumber = &H0
            .Address = &H16
            .Timeout = Gpib.TimeoutType.VeryLongTime
            .Open()
            .MeasureFunction = Multimeter.FunctionType.Resistance4wire
            .SetMeasureRangeAuto()
            .Nplc = CStr(100)
            .TriggerSource = Multimeter.TriggerSourceType.Imm
        End With
        '----------------------------
        ' EspecSH241 command class
        With Chamber
            ' The chamber is opened on the same board at address 1; both objects must be open
            ' before the schedule loop sets the target temperature.
            .BoardNumber = &H0
            .Address = &H1
            .Timeout = Gpib.TimeoutType.VeryLongTime
            .Open()
        End With
        '----------------------------
        Dim step_Temp As Integer = 1

        LiineWrite = curtime.ToString
        Dim dirPath As String
        dirPath = System.Windows.Forms.Application.StartupPath
        ' The log file EnvironmentDataNo<tbxFileName>.txt in the startup folder receives a start
        ' timestamp and a column header through WriteTextAdd.
        Utilities.WriteTextAdd(dirPath + "\EnvironmentDataNo" + tbxFileName.Text + ".txt", LiineWrite)
        LiineWrite = ("Time" + ", " + "Temperature AD Value[LSB]," + "RTD[degree]")

        Utilities.WriteTextAdd(dirPath + "\EnvironmentDataNo" + tbxFileName.Text + ".txt", LiineWrite)
        Dim timer_start As Long
        ' timer_start is the common zero for every Messuretemp call across all schedule rows,
        ' while LogSeqtime restarts at each row.
        timer_start = timeGetTime
        Dim tempor As Double
        Dim timeVal As Long
        Dim measuredTemp As Integer
        For j As Byte = 0 To iTimeRows - 1
            tempor = CDbl(CStr(values(j, 0)))
            timeVal = CLng(CStr(values(j, 1)))
            Dim LogSeqtime As Integer
            LogSeqtime = timeGetTime()

            With Chamber
                ' Each schedule row sets a new target temperature and constant mode; the measured
                ' temperature read back here is not used afterwards.
                .TargetTemperature = tempor
                .Mode = EspecSH241.ModeType.Constant
                'Degrees
                measuredTemp = .GetMeasuredTemperature()
            End With
            '--------------------------------------------------
            For index3 As Integer = 0 To timeVal / step_Temp + 100
                ' The inner loop stops at whichever comes first, more than timeVal seconds since
                ' the row began or timeVal/step_Temp + 100 passes; with timeVal = 60 and step_Temp
                ' = 1 the cap is 160 passes.
                If ((timeGetTime - LogSeqtime) / 1000 > timeVal) Then
                    Exit For
                End If
                Messuretemp(timer_start)
                Utilities.WaitTime(step_Temp)
                tbxCount.Text = CStr(index3)
            Next
        Next

        With Chamber
            ' After the last row the chamber is switched to standby mode.
            .Mode = EspecSH241.ModeType.Standby
        End With
        '----------------------------------
        MsgBox("Getting data was completed.")

    End Sub
#End Region

#Region "Idle->Active->Idle each Sequence get 200 times fast "

    Private Sub btnCICrst2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCICrst2.Click

        Dim Loop_i As Integer
        Dim result As Integer

        ' Idle first, then each pass restarts with Active(0), waits 50 units and reads Result(0),
        ' stopping at a zero result or after 10,000,001 passes.
        MainForm.Commander.Idle()

        Loop_i = 0
        Do
            MainForm.Commander.Active(0)
            Utilities.WaitTime(50)
            result = MainForm.Commander.Result(0)
            tbxCount.Text = CStr(Loop_i) + "," + Hex(result)
            If (result = 0) Then
                Exit Do
            End If
            Loop_i = Loop_i + 1
        Loop While (Loop_i <= 10000000)

    End Sub
#End Region

#Region " all Data get for read PSRR value "

    Private Sub btnPSRR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPSRR.Click

        Dim Count As Integer
        Dim TmCntAddres As Byte
        Dim filename As String

        ' TbxTimes must hold an integer; CInt raises an exception otherwise, and a value of 0 or
        ' less gives loops with no samples.
        Count = CInt(TbxTimes.Text) 'count time change text
        filename = tbxFileName.Text

        Dim timeStamp As Double
        Dim dirPath As String
        Dim timeNow As Date
        Dim temp_step As String
        Dim mode_Initial As Byte
        Dim time_select2 As Integer
        Dim time_select As Integer
        Dim MainResult As Integer
        Dim NowTime As Long
        Dim timeline As String
        dirPath = System.Windows.Forms.Application.StartupPath
        timeNow = System.DateTime.Now


        ' Each mode selects the Active argument (0 to 3), the wait after starting (time_select)
        ' and the wait between samples (time_select2); Mode4 uses the longest pair, 410 and 260.
        If (cbmMode.Text = "Mode1") Then
            mode_Initial = 0
            time_select = 31
            time_select2 = 16


        ElseIf (cbmMode.Text = "Mode2") Then
            mode_Initial = 1
            time_select = 18
            time_select2 = 8

        ElseIf (cbmMode.Text = "Mode3") Then
            mode_Initial = 2
            time_select = 12
            time_select2 = 4

        ElseIf (cbmMode.Text = "Mode4") Then
            mode_Initial = 3
            time_select = 410
            time_select2 = 260

        Else

            MsgBox("Please select Mode.")
            Exit Sub
        End If
        ' NowTime is the zero for the Time[sec] column; for example 2500 ms later timeGetTime -
        ' NowTime = 2500 gives 2.5.
        NowTime = timeGetTime
        If (cmbItem.Text = "Pressure") Then
            TmCntAddres = 0

            '--------------------------------------------------------------------------------------------------
            MainForm.Commander.Idle() 'Sequence stop 
            Utilities.WaitTime(10) 'Wait time 10 ms
            ' In Pressure mode the sequencer is started once and left running, and Result(0) is
            ' then polled Count times, time_select2 apart.
            MainForm.Commander.Active(mode_Initial)    'Sequencer start 
            Utilities.WaitTime(time_select)
            timeline = timeNow.ToString
            Utilities.WriteTextAdd(dirPath + "\PressureData_" + tbxFileName.Text + ".txt", timeline)
            timeline = "Count,Time[sec],Pressure ADValue[LSB]"
            Utilities.WriteTextAdd(dirPath + "\PressureData_" + tbxFileName.Text + ".txt", timeline)
            For Count_01 As Integer = 0 To Count - 1
                MainResult = MainForm.Commander.Result(TmCntAddres)
                Utilities.WaitTime(time_select2)
                timeStamp = (timeGetTime - NowTime) / 1000
                temp_step = CStr(Count_01 + 1) + "," + CStr(timeStamp) + "," + CStr(MainResult)
                tbxCount.Text = temp_step
                Utilities.WriteTextAdd(dirPath + "\PressureData_" + tbxFileName.Text + ".txt", temp_step)


            Next

            '----------------------------------- 

        ElseIf (cmbItem.Text = "Temperature") Then

            TmCntAddres = 1
            MainForm.Commander.Idle()
            Utilities.WaitTime(10)
            timeline = timeNow.ToString
            Utilities.WriteTextAdd(dirPath + "\PressureData_" + tbxFileName.Text + ".txt", timeline)
            timeline = "Count,Time[sec],Pressure ADValue[LSB]"
            tbxCount.Text = timeline
            Utilities.WriteTextAdd(dirPath + "\PressureData_" + tbxFileName.Text + ".txt", timeline)

            For Count_01 As Integer = 0 To Count - 1
                ' In Temperature mode each sample is a full cycle of Active, wait time_select,
                ' Result(1) and Shutdown, and each line goes to TemperatureData_<name>.txt.
                MainForm.Commander.Active(mode_Initial)
                Utilities.WaitTime(time_select)
                MainResult = MainForm.Commander.Result(TmCntAddres)
                MainForm.Commander.Shutdown()
                Utilities.WaitTime(10)
                timeStamp = (timeGetTime - NowTime) / 1000
                temp_step = CStr(Count_01 + 1) + "," + CStr(timeStamp) + "," + CStr(MainResult)

                tbxCount.Text = temp_step

                Utilities.WriteTextAdd(dirPath + "\TemperatureData_" + tbxFileName.Text + ".txt", temp_step)
            Next


        Else
            MsgBox("Please select measurment item.")
            Exit Sub

        End If

    End Sub
#End Region

#Region "All reset 3rd order set value &Trim Value "

    Private Sub CmbTrim_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbTrim.SelectedIndexChanged

        ' Only the "Custom" entry lets the user edit tbx71h, tbx73h and tbx74h; any other choice
        ' disables them.
        If (CmbTrim.Text = "Custom") Then
            tbx71h.Enabled = True
            tbx73h.Enabled = True
            tbx74h.Enabled = True
        Else
            tbx71h.Enabled = False
            tbx73h.Enabled = False
            tbx74h.Enabled = False
        End If
    End Sub
#End Region

#Region "Temperature get by spointdata ... original java "

    ''' <summary>
    ''' Parses the same CSV schedule as btnTempLog and keeps its timing loop and logging, but opens
    ''' no instruments and sets no chamber temperature.
    ''' </summary>
    Private Sub btnTDebug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim TimeTable() As String
        Dim sr As StreamReader
        Dim curtime As Date = System.DateTime.Now
        Dim LiineWrite As String
        Dim strText As String
        Dim sequenceVal() As String
        Dim LineVal() As String

        Dim ofdSFC As OpenFileDialog
        ofdSFC = New OpenFileDialog

        Dim intRet As Integer
        intRet = ofdSFC.ShowDialog()

        If intRet <> DialogResult.OK Then
            Exit Sub
        End If
        tbxFname.Text = System.IO.Path.GetFileName(ofdSFC.FileName) ' combo box open dialog
        sr = New StreamReader(ofdSFC.FileName, System.Text.Encoding.Default)
        strText = sr.ReadToEnd
        TimeTable = Split(strText, vbCrLf)
        Dim iTimeRows As Integer
        Dim iTimeColumns As Integer
        ' The trailing empty line is not removed here, so the file should not end with a line
        ' break, or Split yields an empty final row.
        iTimeRows = UBound(TimeTable)
        sequenceVal = Split(TimeTable(0), ",")
        iTimeColumns = UBound(sequenceVal)
        Dim TimeData(iTimeRows, iTimeColumns) As String
        Dim values(iTimeRows - 1, 1) As String

        For Index As Integer = 0 To iTimeRows
            LineVal = Split(TimeTable(Index), ",")

            For Index2 As Integer = 0 To iTimeColumns

                TimeData(Index, Index2) = LineVal(Index2)
            Next
            If (Index <> 0) Then
                values(Index - 1, 0) = CStr(CDbl(TimeData(Index, 0)))
                values(Index - 1, 1) = CStr(CDbl(TimeData(Index, 1)))
            End If
        Next
        '----------------------------

        Dim step_Temp As Integer = 1

        LiineWrite = curtime.ToString
        Dim dirPath As String
        dirPath = System.Windows.Forms.Application.StartupPath
        Utilities.WriteTextAdd(dirPath + "\EnvironmentDataNo" + tbxFileName.Text + ".txt", LiineWrite)
        LiineWrite = ("Time" + ", " + "Temperature AD Value[LSB]," + "RTD[degree]")

        Utilities.WriteTextAdd(dirPath + "\EnvironmentDataNo" + tbxFileName.Text + ".txt", LiineWrite)
        Dim timer_start As Long
        timer_start = timeGetTime
        Dim tempor As Double
        Dim timeVal As Long
        For j As Byte = 0 To iTimeRows - 1
            tempor = CDbl(CStr(values(j, 0)))
            timeVal = CLng(CStr(values(j, 1)))

            Dim LogSeqtime As Integer
            LogSeqtime = timeGetTime()

            '--------------------------------------------------

            For index3 As Integer = 0 To timeVal / step_Temp + 100
                ' Same exit rule as the logging loop: elapsed seconds since the row began against
                ' that row's hold time, capped at timeVal/step_Temp + 100 passes.
                If ((timeGetTime - LogSeqtime) / 1000 > timeVal) Then
                    Exit For
                End If
                Messuretemp(timer_start)
                Utilities.WaitTime(step_Temp)
                tbxCount.Text = CStr(index3)
            Next
            '----------------------------------
        Next
        MsgBox("Getting data was completed.")

    End Sub
#End Region

#Region "Logger event "
    Private Sub btnTsenStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim closeinteger As String

        closeinteger = CStr(True)
    End Sub
#End Region

#Region "Data Get & save "

    Private Sub btndataget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndataget.Click
        ' The button stays disabled until btnStop re-enables it; this handler never re-enables it.
        btndataget.Enabled = False

        '--------------------

        Dim commandreg As Byte
        Dim Repeatflag As Boolean
        Dim waitingCount As Integer
        Dim byte_data() As Byte
        Dim sensorTime() As Double
        Dim sensorValue() As Double
        Dim IntergratedTime() As Double
        Dim MeasureTime() As Double
        Dim IntegratedTimeMs() As Double
        Dim sensorCount As Integer

        ' Every buffer has 10,000,001 slots and sensorCount indexes them all in step, so one
        ' record sits at the same index in each array.
        Dim IntegratedTimeMsBuf(10000000) As Double
        ReDim sensorValue(10000000)
        ReDim sensorTime(10000000)
        ReDim IntergratedTime(10000000)
        ReDim IntegratedTimeMs(10000000)
        ReDim MeasureTime(10000000)

        sensorCount = 0
        loggerStopFlag = False
        Dim ireadLog As Long
        Dim Startstatus As Long
        Dim LoopStatus As Long


        commandreg = MainForm.Commander.Status()
        ' If Status returns &HE5 the device is left as it is; any other status sends Idle before
        ' the sequencer RAM is rewritten.
        If commandreg = &HE5 Then
        Else
                MainForm.Commander.Idle()
        End If
        Utilities.WaitTime(10)

        ' Sequence set       
        loadTabSequenceSetting()
        '-----------------------

        MainForm.Commander.WriteRegister(&H21, &H81)

        '----
        MainForm.Commander.StartMeasurement(0)
        '----------------------------
        ReDim Preserve IntegratedTimeMsBuf(10000000)
        ReDim Preserve sensorValue(10000000)
        ReDim Preserve sensorTime(10000000)
        '----------------------------
        Startstatus = timeGetTime()
        Repeatflag = True
        ireadLog = 1

        Dim Sen1 As Long

        Do
            Dim byte_count As Integer
            Dim byte_buffer() As Byte
            ' Each buffer from DataReceiver holds a length byte at index 1 followed by 6-byte
            ' packets starting at index 2.
            byte_buffer = MainForm.Commander.DataReceiver()

            ' A first byte of FFh ends the receive loop, so continuous mode is stopped and the
            ' records so far can be saved.
            If byte_buffer(0) = &HFF Then

                tbxTest.Text = CStr(ireadLog) + "," + CStr(IntegratedTimeMsBuf(ireadLog))
                Exit Do
            End If

            ' byte_buffer(1) / 6 gives the packet count; for example 12 gives 2 packets, in bytes
            ' 2..7 and 8..13.
            byte_count = CInt(byte_buffer(1) / 6)

            For packetIndex As Integer = 0 To byte_count - 1


                Dim PCStart As Long


                ' microsecond
                Dim PCFreq As Long
                '-----------------------------------------
                QueryPerformanceCounter(PCStart)
                ' The performance counter and its frequency are stored per record in
                ' IntergratedTime and MeasureTime; neither is written to the saved file.
                QueryPerformanceFrequency(PCFreq)

                LoopStatus = timeGetTime()
                '------------------------------------
                Dim IntegratedTimeReturn As Double = CDbl(PCStart)
                Dim MeasureCount As Double = CDbl(PCFreq)

                '--------------------------------------------

                Sen1 = byte_buffer(2 + packetIndex * 6) * 256 * 256 + byte_buffer(3 + packetIndex * 6) * 256 + byte_buffer(4 + packetIndex * 6)
                ' Each packet holds two big-endian 24-bit fields: Sen1 from bytes 0..2 and Sen2
                ' from bytes 3..5 of the packet.
                Dim Sen2 As Integer = byte_buffer(5 + packetIndex * 6) * 256 * 256 + byte_buffer(6 + packetIndex * 6) * 256 + byte_buffer(7 + packetIndex * 6)

                ' Sign-extends the 24-bit value; for example &HFFFFFF OR the literal &HFF000000,
                ' widened to a Long, gives -1.
                If (Sen1 >= &H800000) Then
                    Sen1 = Sen1 Or &HFF000000
                End If


                '------------------------------------------
                IntegratedTimeMs(sensorCount) = CStr(Format(packetIndex, "0.000"))
                MeasureTime(sensorCount) = CStr(Format(PCFreq, "0.000"))
                sensorValue(sensorCount) = CStr(Format(Sen1, "0.000"))
                sensorTime(sensorCount) = CStr(Format(Sen2 / 1000, "0.000"))
                IntergratedTime(sensorCount) = CStr(Format(IntegratedTimeReturn, "0.000"))
                If (sensorCount = 0) Then
                    ' Running time adds Sen2/1000/1000 per record; for example Sen2 = 5000 gives a
                    ' sensorTime of 5 and adds 0.005 to the total.
                    IntegratedTimeMsBuf(sensorCount) = sensorTime(sensorCount) / 1000
                Else
                    IntegratedTimeMsBuf(sensorCount) = IntegratedTimeMsBuf(sensorCount - 1) + sensorTime(sensorCount) / 1000
                End If
                '-------------------------
                sensorCount = sensorCount + 1

            Next

            TxbResult.Text = CStr(Sen1)

            ' The UI is pumped only on every 100th buffer, so a btnStop click is seen at most 100
            ' reads late; the loop also ends after 1,000,000 reads.
            If ireadLog Mod 100 = 0 Then
                Application.DoEvents()
                If loggerStopFlag = True Then
                    Exit Do
                End If
            End If
            ireadLog = ireadLog + 1

            If (ireadLog > 1000000) Then Exit Do
        Loop


        waitingCount = 90
        Dim Loop_i As Byte
        ReDim byte_data(2)


        ' StopMeasurement is sent up to 101 times until it returns two zero bytes; if the 91st
        ' attempt (Loop_i = 90) still is not zeroed, a message is shown.
        For Loop_i = 0 To 100
            byte_data = MainForm.Commander.StopMeasurement()
            If byte_data(0) = &H0 And byte_data(1) = &H0 Then
                Exit For
            End If
            If Loop_i = waitingCount Then
                MsgBox("Abnormal termination happened.")
            End If
        Next
        '-----------------------------
        'dialog
        '--------------------------------------
        Dim FileName As String = "C:\"
        Dim sfd As New SaveFileDialog

        'set default
        sfd.FileName = "newfile.txt"
        'initial directory
        sfd.InitialDirectory = strCurrentDir & "\UserData"

        ' This field can include a list of filters separated by the "|" character.
        sfd.Filter = "HTML file(*.html;*.htm)|*.html;*.htm|All file(*.*)|*.*"
        ' Filter index 2 preselects the "All file" entry, so the default name newfile.txt keeps
        ' its .txt extension.
        sfd.FilterIndex = 2
        sfd.Title = "Please select save file."
        sfd.RestoreDirectory = True
        sfd.OverwritePrompt = True
        sfd.CheckPathExists = True

        If sfd.ShowDialog() = DialogResult.OK Then

            FileName = sfd.FileName
            Dim sw As System.IO.StreamWriter
            sw = New System.IO.StreamWriter(FileName)
            sw.WriteLine(DateTime.Now.ToString)

            Dim integer_ie As Integer
            ' The last index is sensorCount - 1; when no records arrived it is -1 and the loop
            ' below writes only the timestamp and header.
            integer_ie = sensorCount - 1

            If (integer_ie > IntegratedTimeMsBuf.Length) Then integer_ie = IntegratedTimeMsBuf.Length
            If (integer_ie > sensorValue.Length) Then integer_ie = sensorValue.Length

            sw.WriteLine("numverOfdata,Count,Measured Time[s],Sensor Value[physical value],Integrated Time[ms]")

            For int As Integer = 0 To integer_ie
                ' Columns written are packet index, record index, running time, sign-extended
                ' sensor value and Sen2/1000, in that order.
                sw.WriteLine(CStr(IntegratedTimeMs(int)) + "," + CStr(int) + "," + CStr(IntegratedTimeMsBuf(int)) + "," + CStr(sensorValue(int)) + "," + CStr(sensorTime(int)))
            Next

            sw.Close()
            MessageBox.Show("To save logs was finished")

        End If

        '-------


    End Sub

#End Region

    Private Sub loadTabSequenceSetting()
        '-----------
        Dim arraycount As Byte
        Dim sequenceGlobalData() As String
        ' A non-empty MM3609.GlobalSequenceList is used as-is; only when it is Nothing is the file
        ' read from disk.
        sequenceGlobalData = MM3609.GlobalSequenceList

        Dim sequenceStrVal As String
        Dim vlength As Integer
        Dim readcount As Integer

        If sequenceGlobalData Is Nothing Then
            If strCurrentDir = "" Then
                strCurrentDir = System.IO.Directory.GetCurrentDirectory()
            End If
            sequenceStrVal = ""
            Dim sequenceLineList As New ArrayList
            vlength = 0    'count sequence value
            ReDim sequenceGlobalData(0)
            sequenceGlobalData(0) = ""
            readcount = 0

            ' Changes the process's current directory to <strCurrentDir>\UserData, so the relative
            ' name "sample_sequence.seq" resolves there.
            System.IO.Directory.SetCurrentDirectory(strCurrentDir & "\UserData")

            Try
                'sequence Read sample_sequence file name
                Using sr As StreamReader = New StreamReader("sample_sequence.seq", System.Text.Encoding.GetEncoding("Shift_JIS"))
                    'Control read value
                    sequenceStrVal = sr.ReadLine()
                    ' An empty first line is treated as a bad format, and the method returns
                    ' without writing any sequencer RAM.
                    If sequenceStrVal = "" Then
                        MessageBox.Show("The format of 'sample_sequence.seq' is wrong.")
                        Exit Sub
                    End If
                    'value read loop
                    While Not sequenceStrVal Is Nothing
                        If sequenceStrVal = "" Then
                            'no value
                        Else
                            ReDim Preserve sequenceGlobalData(readcount)
                            sequenceGlobalData(readcount) = sequenceStrVal
                            readcount = readcount + 1
                        End If

                        ' The method aborts without writing sequencer RAM once 63 non-empty lines
                        ' have been read.
                        If readcount >= 63 Then
                            MessageBox.Show("Sequence List is Range Over")
                            Exit Sub
                        End If

                        sequenceLineList.Add(sequenceStrVal)

                        sequenceStrVal = sr.ReadLine()
                        vlength += 1
                    End While

                End Using
                '----------------------
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        End If

        Dim countc As Integer
        Dim sequenceAry() As String

        '---------------------
        For countc = 0 To sequenceGlobalData.Length - 1
            Dim addr As Byte
            Dim regvalue As Byte

            sequenceAry = sequenceGlobalData(countc).Split(","c)
            ' Each line is comma-separated, with the field at index 1 parsed as hex and the field
            ' at index 2 as decimal; only the hex byte is written, at slot countc.
            addr = System.Convert.ToByte(sequenceAry(1), 16)
            regvalue = Convert.ToByte(sequenceAry(2), 10)
            MainForm.Commander.WriteSequencerRAM(countc, addr)
        Next
        'sequence end loop
        '------------------------------------------

        arraycount = sequenceGlobalData.Length

        ' The closing three words &H58, 19 and 0 start two slots before the end, overwriting the
        ' last two entries; for example 5 lines fill slots 0..4, then slots 3..5 get the closing
        ' words.
        arraycount = arraycount - 2

        MainForm.Commander.WriteSequencerRAM(arraycount, &H58)
        arraycount = arraycount + 1
        MainForm.Commander.WriteSequencerRAM(arraycount, 19)
        arraycount = arraycount + 1
        MainForm.Commander.WriteSequencerRAM(arraycount, 0)
        arraycount = arraycount + 1


        ' Every remaining slot up to 63 is zeroed; in the 5-line example these are slots 6..63.
        For imt As Byte = arraycount To 63
            MainForm.Commander.WriteSequencerRAM(imt, 0)
        Next

    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        ' Sets the flag that btndataget checks every 100 buffers and re-enables its button.
        loggerStopFlag = True
        btndataget.Enabled = True
    End Sub

#End Region

End Class
