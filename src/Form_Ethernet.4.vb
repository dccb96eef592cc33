' Drives a measurement board over UDP from this form. Bind opens a local UdpClient, starts an
' asynchronous receive and reads the board version through executeVersion. Select passes a
' protocol and a sensor bit mask to executeSelect. Init calls operateBoot and starts
' BackgroundWorker1, after which Start, Stop, Reset, Status and the temperature button steer the
' measurement. While the worker is busy, handlers do not call the operate functions themselves:
' they post a code in stateOfMeasurement (1 when starting, 4 from Free, Init, Reset and closing, 5
' for status, 6 for temperature) or raise startReqFlag and endReqFlag. Button enabling enforces
' the order Bind, Select, Init, Start, and the logged samples feed both Calib and Save.
Imports System
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.IO
Imports System.Threading

Partial Public Class Form_Ethernet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' FormClosing runs before this, so any busy worker has already reported stopFlag before the
    ''' socket opened in btnBind_Click is closed here.
    ''' </summary>
    Private Sub Form1_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If udpClient IsNot Nothing Then
            udpClient.Close()
        End If

    End Sub

    ''' <summary>
    ''' Blocks the UI thread until the measurement has wound down, so the socket is not closed under
    ''' a running worker.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If BackgroundWorker1.IsBusy = True Then

            ' Posts the same code 4 used by Free and Reset, then waits; the loop itself never
            ' changes stopFlag, so another thread must set it to True or closing hangs here.
            stateOfMeasurement = 4
            Do
                System.Threading.Thread.Sleep(10)

            Loop While stopFlag = False

        End If

    End Sub

    ''' <summary>
    ''' Connects to the board and adapts the whole form to the hardware version it reports; nothing
    ''' else in the form is usable until this succeeds.
    ''' </summary>
    Private Sub btnBind_Click(sender As Object, e As System.EventArgs) Handles btnBind.Click

        ' The destination is copied into fields on every press, but the socket below is created
        ' only once and is reused by later binds until btnFree_Click sets it back to Nothing.
        distinationIP = tbxDistIP.Text
        distinationPort = tbxDistPort.Text

        If udpClient Is Nothing Then

            ' Integer.Parse throws FormatException for a non-numeric source port; nothing here
            ' catches it, so the handler ends before any state changes.
            Dim localEp As New IPEndPoint(IPAddress.Any, Integer.Parse(tbxSourcePort.Text))
            udpClient = New UdpClient(localEp)
            ' Passing the client as the async state lets ReceiveCallback reach the same socket;
            ' the receive is armed before executeVersion so a reply can be caught.
            udpClient.BeginReceive(New AsyncCallback(AddressOf ReceiveCallback), udpClient)
        End If

        ' Declared with two elements, yet indexes 2 to 7 are read below, so executeVersion must
        ' hand back a longer array through this parameter.
        Dim dataResult(1) As Byte
        Dim resultFlag As Byte = 0

        ' Result codes: 0 success, 1 send timeout, 2 receive timeout, 3 illegal format; any other
        ' value falls through to the status-byte check.
        resultFlag = executeVersion(dataResult)

        If (resultFlag = 1) Then
            MessageBox.Show("Data Send Timeout")
            Exit Sub
        ElseIf (resultFlag = 2) Then
            MessageBox.Show("Data Receive Timeout")
            Exit Sub
        ElseIf (resultFlag = 3) Then
            MessageBox.Show("Data Illegal Format")
            Exit Sub
        End If

        ' The first two reply bytes are a status pair, and both must be zero for the rest of the
        ' reply to be used.
        If (dataResult(0) <> 0 Or dataResult(1) <> 0) Then
            MessageBox.Show("Receive Data Error")
            Exit Sub
        End If

        ' Bytes 2 and 3 form the hardware version and bytes 4 to 7 the firmware version; for
        ' example bytes 1 and 0 give "Hardware Version : 1.0".
        TSSL_HWVersion.Text = "Hardware Version : " & dataResult(2) & "." & dataResult(3)
        TSSL_FWVersion.Text = "Firmware Version : " & dataResult(4) & "." & dataResult(5) & "." & dataResult(6) & "." & dataResult(7)

        hardwareVersion = dataResult(2)

        ' Version 1 allows five sensors, version 2 allows four, and any other value allows one.
        ' sensorDataSize is 10 plus 18 per sensor: 100, 82 or 28.
        If (hardwareVersion = 1) Then
            sensorNum = 5
            sensorDataSize = 10 + 18 * sensorNum
        ElseIf (hardwareVersion = 2) Then
            sensorNum = 4
            sensorDataSize = 10 + 18 * sensorNum
        Else
            sensorNum = 1
            sensorDataSize = 10 + 18 * sensorNum
        End If

        btnBind.Enabled = False
        btnFree.Enabled = True

        tbxSourcePort.Enabled = False
        tbxDistIP.Enabled = False
        tbxDistPort.Enabled = False

        gbxSensorSetting.Enabled = True
        btnSelect.Enabled = True
        btnRelease.Enabled = False
        ' Version 1 offers both protocols. With I2C checked, the sensor boxes stay locked because
        ' ckbI2C_CheckedChanged has already forced S1 alone.
        If (hardwareVersion = 1) Then
            ckbI2C.Enabled = True
            ckbSPI.Enabled = True
            If (ckbI2C.Checked = True) Then
                ckbS1.Enabled = False
                ckbS2.Enabled = False
                ckbS3.Enabled = False
                ckbS4.Enabled = False
                ckbS5.Enabled = False
            Else
                ckbS1.Enabled = True
                ckbS2.Enabled = True
                ckbS3.Enabled = True
                ckbS4.Enabled = True
                ckbS5.Enabled = True
            End If
        ElseIf (hardwareVersion = 2) Then
            ckbI2C.Enabled = False
            ckbSPI.Enabled = True
            ' Changing Checked raises the CheckedChanged handlers, so ckbSPI_CheckedChanged runs
            ' here and disables and clears S5 for version 2.
            ckbI2C.Checked = False
            ckbSPI.Checked = True
        Else
            ckbI2C.Enabled = False
            ckbSPI.Enabled = False
        End If

        ' Binding always drops any earlier sensor selection, so Init stays disabled until
        ' btnSelect_Click succeeds again.
        selectFlag = False
        gbxOperation.Enabled = True
        btnInit.Enabled = False
        btnStart.Enabled = False
        btnStop.Enabled = False
        btnReset.Enabled = True
        btnStatus.Enabled = True

        tbxTempInterval.Enabled = True
        btnTempImmediately.Enabled = False

        TSSL_message.Text = "OK"

    End Sub

    ''' <summary>
    ''' Only the local socket is closed; nothing is sent to the board. While the worker runs, it
    ''' is handed state 4 instead, which resets the board and stops it; a second press then frees.
    ''' </summary>
    Private Sub btnFree_Click(sender As System.Object, e As System.EventArgs) Handles btnFree.Click

        ' While the worker runs, this press only posts a request and leaves the UI unchanged.
        If (BackgroundWorker1.IsBusy) Then
            stateOfMeasurement = 4
            Exit Sub
        End If

        If udpClient IsNot Nothing Then

            udpClient.Close()
            udpClient = Nothing

        End If

        TSSL_HWVersion.Text = "Hardware Version : x.x"
        TSSL_FWVersion.Text = "Firmware Version : x.x.x.x"

        ' Clearing initFlag means the next Init press boots again instead of resetting.
        initFlag = False
        btnInit.BackColor = SystemColors.Control
        btnInit.UseVisualStyleBackColor = True

        btnBind.Enabled = True
        btnFree.Enabled = False

        tbxSourcePort.Enabled = True
        tbxDistIP.Enabled = True
        tbxDistPort.Enabled = True

        gbxSensorSetting.Enabled = False
        btnSelect.Enabled = False
        btnRelease.Enabled = False
        gbxOperation.Enabled = False
        btnInit.Enabled = False
        btnStart.Enabled = False
        btnStop.Enabled = False
        btnReset.Enabled = False
        btnStatus.Enabled = False

        tbxTempInterval.Enabled = True
        btnTempImmediately.Enabled = False

        TSSL_message.Text = "OK"

    End Sub

    ''' <summary>
    ''' Builds the protocol byte and sensor mask from the check boxes, validates them, sends them,
    ''' and on success locks the selection and enables Init.
    ''' </summary>
    Private Sub btnSelect_Click(sender As System.Object, e As System.EventArgs) Handles btnSelect.Click

        Dim protocol As Byte = 0
        ' Starts with the S1 bit already set, so the S1 branch below must clear it explicitly when
        ' S1 is unchecked.
        Dim sensor As Byte = &H1
        Dim redrawGraphNum As Byte = 0

        If ckbI2C.Checked = True Then
            protocol = &H0
        ElseIf ckbSPI.Checked = True Then
            protocol = &H1
        Else
            TSSL_message.Text = "Error: Protocol not selected."
            Exit Sub
        End If

        ' Bits &H1 to &H10 stand for S1 to S5. redrawGraphCheckNumber(k) receives the checked
        ' sensor's 1-based position, or 0 if unchecked; for example, S1 and S3 checked give mask
        ' &H05, positions 1 and 2, and a maximum of 2.
        If ckbS1.Checked = True Then
            sensor = sensor Or &H1
            redrawGraphNum = redrawGraphNum + 1
            redrawGraphCheckNumber(1) = redrawGraphNum
        Else
            sensor = sensor And (Not &H1)
            redrawGraphCheckNumber(1) = 0
        End If
        If ckbS2.Checked = True Then
            sensor = sensor Or &H2
            redrawGraphNum = redrawGraphNum + 1
            redrawGraphCheckNumber(2) = redrawGraphNum
        Else
            sensor = sensor And (Not &H2)
            redrawGraphCheckNumber(2) = 0
        End If
        If ckbS3.Checked = True Then
            sensor = sensor Or &H4
            redrawGraphNum = redrawGraphNum + 1
            redrawGraphCheckNumber(3) = redrawGraphNum
        Else
            sensor = sensor And (Not &H4)
            redrawGraphCheckNumber(3) = 0
        End If
        If ckbS4.Checked = True Then
            sensor = sensor Or &H8
            redrawGraphNum = redrawGraphNum + 1
            redrawGraphCheckNumber(4) = redrawGraphNum
        Else
            sensor = sensor And (Not &H8)
            redrawGraphCheckNumber(4) = 0
        End If
        If ckbS5.Checked = True Then
            sensor = sensor Or &H10
            redrawGraphNum = redrawGraphNum + 1
            redrawGraphCheckNumber(5) = redrawGraphNum
        Else
            sensor = sensor And (Not &H10)
            redrawGraphCheckNumber(5) = 0
        End If
        ' These graph slots are updated before validation, so they change even when the selection
        ' is later rejected.
        redrawGraphMaxNumber = redrawGraphNum

        ' With only these five bits the mask cannot exceed &H1F, so this effectively rejects an
        ' empty selection; I2C additionally accepts exactly S1 alone (&H1).
        If (sensor <= 0 Or sensor > &H1F) Then
            TSSL_message.Text = "Error: Sensor selection incorrect."
            Exit Sub
        ElseIf (protocol = 0) Then
            If sensor <> &H1 Then
                TSSL_message.Text = "Error: Sensor selection incorrect."
                Exit Sub
            End If
        End If

        Dim dataResult(1) As Byte
        Dim resultFlag As Byte = 0

        resultFlag = executeSelect(protocol, sensor, dataResult)

        If (resultFlag = 1) Then
            MessageBox.Show("Data Send Timeout")
            Exit Sub
        ElseIf (resultFlag = 2) Then
            MessageBox.Show("Data Receive Timeout")
            Exit Sub
        ElseIf (resultFlag = 3) Then
            MessageBox.Show("Data Illegal Format")
            Exit Sub
        End If

        ' Same status-pair rule as in btnBind_Click. executeSelect's reply is used only for these
        ' two bytes.
        If (dataResult(0) <> 0 Or dataResult(1) <> 0) Then
            MessageBox.Show("Receive Data Error")
            Exit Sub
        End If

        btnSelect.Enabled = False
        btnRelease.Enabled = True

        ckbI2C.Enabled = False
        ckbSPI.Enabled = False

        ckbS1.Enabled = False
        ckbS2.Enabled = False
        ckbS3.Enabled = False
        ckbS4.Enabled = False
        ckbS5.Enabled = False

        ' selectFlag also decides in btnReset_Click whether Init may be re-enabled.
        selectFlag = True
        btnInit.Enabled = True
        btnStart.Enabled = False
        btnStop.Enabled = False
        btnReset.Enabled = True
        btnStatus.Enabled = True

        tbxTempInterval.Enabled = True
        btnTempImmediately.Enabled = False

        TSSL_message.Text = "OK"

    End Sub

    ''' <summary>
    ''' Only unlocks the selection on the form; no call reaches the board, and the next Select press
    ''' sends the new choice.
    ''' </summary>
    Private Sub btnRelease_Click(sender As System.Object, e As System.EventArgs) Handles btnRelease.Click

        btnSelect.Enabled = True
        btnRelease.Enabled = False

        If (hardwareVersion = 1) Then
            ckbI2C.Enabled = True
            ckbSPI.Enabled = True
            If (ckbI2C.Checked = True) Then
                ckbS1.Enabled = False
                ckbS2.Enabled = False
                ckbS3.Enabled = False
                ckbS4.Enabled = False
                ckbS5.Enabled = False
            Else
                ckbS1.Enabled = True
                ckbS2.Enabled = True
                ckbS3.Enabled = True
                ckbS4.Enabled = True
                ckbS5.Enabled = True
            End If
        ElseIf (hardwareVersion = 2) Then
            ckbI2C.Enabled = False
            ckbSPI.Enabled = True
            ckbS1.Enabled = True
            ckbS2.Enabled = True
            ckbS3.Enabled = True
            ckbS4.Enabled = True
            ckbS5.Enabled = False
        Else
            ckbI2C.Enabled = False
            ckbSPI.Enabled = True
        End If

        ' Without a confirmed selection Init is disabled, and btnReset_Click keeps it that way.
        selectFlag = False
        btnInit.Enabled = False
        btnStart.Enabled = False
        btnStop.Enabled = False
        btnReset.Enabled = True
        btnStatus.Enabled = True

        tbxTempInterval.Enabled = True
        btnTempImmediately.Enabled = False

        TSSL_message.Text = "OK"

    End Sub

    ''' <summary>
    ''' Makes I2C and SPI mutually exclusive and restricts I2C to S1 alone, the only mask
    ''' btnSelect_Click accepts for protocol 0.
    ''' </summary>
    Private Sub ckbI2C_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckbI2C.CheckedChanged


        If (ckbI2C.Checked = True) Then

            ' Unchecking SPI raises its handler, which does nothing on an uncheck. Unchecking I2C
            ' here leaves both boxes clear, and Select then reports that no protocol is selected.
            ckbSPI.Checked = False

            ckbS1.Checked = True
            ckbS2.Checked = False
            ckbS3.Checked = False
            ckbS4.Checked = False
            ckbS5.Checked = False

            ckbS1.Enabled = False
            ckbS2.Enabled = False
            ckbS3.Enabled = False
            ckbS4.Enabled = False
            ckbS5.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Checking SPI frees S1 to S4; S5 depends on the version, and for other versions S5 keeps its
    ''' current state.
    ''' </summary>
    Private Sub ckbSPI_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckbSPI.CheckedChanged


        If (ckbSPI.Checked = True) Then
            ckbI2C.Checked = False

            ckbS1.Enabled = True
            ckbS2.Enabled = True
            ckbS3.Enabled = True
            ckbS4.Enabled = True

            If (hardwareVersion) = 1 Then
                ckbS5.Enabled = True
            ElseIf (hardwareVersion) = 2 Then
                ckbS5.Enabled = False
                ckbS5.Checked = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' btnSelect_Click and btnSave_Click read the S1 to S5 boxes directly when pressed, so these
    ''' handlers keep no state of their own.
    ''' </summary>
    Private Sub ckbS1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckbS1.CheckedChanged

    End Sub

    Private Sub ckbS2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckbS2.CheckedChanged

    End Sub

    Private Sub ckbS3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckbS3.CheckedChanged

    End Sub

    Private Sub ckbS4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckbS4.CheckedChanged

    End Sub

    Private Sub ckbS5_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckbS5.CheckedChanged

    End Sub

    ''' <summary>
    ''' When idle, operateStatus runs synchronously and its text goes to the status bar; when busy,
    ''' code 5 is posted and the status bar is left unchanged.
    ''' </summary>
    Private Sub btnStatus_Click(sender As System.Object, e As System.EventArgs) Handles btnStatus.Click

        Dim responseString As String = ""
        Dim retValue As Boolean = True

        If (BackgroundWorker1.IsBusy) Then
            stateOfMeasurement = 5
            Exit Sub
        Else
            retValue = operateStatus(responseString)

        End If

        TSSL_message.Text = responseString

    End Sub

    ''' <summary>
    ''' Toggles on initFlag: the first press boots the board and starts the worker, and the next
    ''' press resets the board and returns the form to the selected state.
    ''' </summary>
    Private Sub btnInit_Click(sender As System.Object, e As System.EventArgs) Handles btnInit.Click

        Dim responseString As String = ""
        Dim operateFlag As Boolean = True

        If (initFlag = False) Then

            ' A boot failure leaves initFlag False and shows the reply text, so the press can
            ' simply be repeated.
            operateFlag = operateBoot(responseString)
            If (operateFlag = False) Then
                TSSL_message.Text = responseString
                Exit Sub
            End If

            If (BackgroundWorker1.IsBusy) Then

            Else
                ' intervalTime is checked only after this call, so the check sees whatever value
                ' the call leaves. An out-of-range value exits after the boot has already
                ' succeeded, without marking the form initialized.
                initializeDataLogger()

                If (intervalTime > 1000 Or intervalTime < 1) Then
                    MessageBox.Show("Interval[ms] =1~1,000")
                    Exit Sub
                End If
                Dim bgwp As New bgwParam
                bgwp.interval = intervalTime
                ' The state is set before RunWorkerAsync so the worker sees code 1 from its first
                ' pass; the interval travels in the bgwParam argument.
                stateOfMeasurement = 1
                Me.BackgroundWorker1.WorkerReportsProgress = True
                Me.BackgroundWorker1.WorkerSupportsCancellation = True
                Me.BackgroundWorker1.RunWorkerAsync(bgwp)
            End If

            ' If a worker was already running, none is started, but the form is still marked
            ' initialized.
            TSSL_message.Text = "OK"

            gbxSensorSetting.Enabled = False
            btnStart.Enabled = True
            btnStop.Enabled = False
            btnReset.Enabled = True
            btnStatus.Enabled = True

            tbxIntervalTime.Enabled = False

            btnInit.BackColor = Color.GreenYellow

            initFlag = True

        Else
            ' Resetting from Init while measuring is handed to the worker as code 4, just like
            ' btnReset_Click.
            If (BackgroundWorker1.IsBusy) Then
                stateOfMeasurement = 4
                Exit Sub
            Else
                operateFlag = operateReset(responseString)

                If (operateFlag = True) Then

                    TSSL_message.Text = "OK"

                    gbxSensorSetting.Enabled = True
                    btnStart.Enabled = False
                    btnStop.Enabled = False
                    btnReset.Enabled = True
                    btnStatus.Enabled = True

                    tbxIntervalTime.Enabled = True
                    tbxMeasCount.Enabled = True
                    tbxTempInterval.Enabled = True
                    btnTempImmediately.Enabled = False

                    btnInit.BackColor = SystemColors.Control
                    btnInit.UseVisualStyleBackColor = True

                    initFlag = False

                Else
                    TSSL_message.Text = responseString
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Prepares the logger and graph width, reads the temperature period, makes sure the worker
    ''' runs, and raises startReqFlag.
    ''' </summary>
    Private Sub btnStart_Click(sender As System.Object, e As System.EventArgs) Handles btnStart.Click

        initializeDataLogger()

        If (intervalTime > 1000 Or intervalTime < 1) Then
            MessageBox.Show("Interval[ms] =1~1,000")
            Exit Sub
        End If

        Try
            ' Multiplying by 1000 and dividing by 1000 leaves the value unchanged; for example, an
            ' interval of 10 gives xWidthLimit 10 and the label "≦ 10 [sec]".
            xWidthLimit = intervalTime * 1000
            xWidthLimit = xWidthLimit / 1000
        Catch ex As Exception
            MessageBox.Show("IntervalTime Error")
            Exit Sub
        End Try
        Me.lblXUnit.Text = "≦ " & Math.Floor(xWidthLimit) & " [sec]"

        Try
            ' Empty, negative or non-numeric text fails the UInt32 conversion and falls back to
            ' 1000; writing it back shows the value actually used.
            tempTimer = CType(tbxTempInterval.Text, UInt32)
        Catch ex As Exception
            tempTimer = 1000
        End Try
        tbxTempInterval.Text = tempTimer.ToString()
        tempCounter = 0

        ' If the worker is already running, as it is after Init, no second one is started;
        ' startReqFlag below is set in both cases.
        If (BackgroundWorker1.IsBusy) Then

        Else
            Dim bgwp As New bgwParam
            bgwp.interval = intervalTime
            stateOfMeasurement = 1
            Me.BackgroundWorker1.WorkerReportsProgress = True
            Me.BackgroundWorker1.WorkerSupportsCancellation = True
            Me.BackgroundWorker1.RunWorkerAsync(bgwp)
        End If

        TSSL_message.Text = "OK"

        btnStart.Enabled = False
        btnStop.Enabled = True
        btnReset.Enabled = True
        tbxMeasCount.Enabled = False

        tbxTempInterval.Enabled = False
        btnTempImmediately.Enabled = True

        startReqFlag = True

    End Sub

    ''' <summary>
    ''' The IsBusy test has no effect; the stop request travels only through endReqFlag, and the
    ''' worker is not cancelled here.
    ''' </summary>
    Private Sub btnStop_Click(sender As System.Object, e As System.EventArgs) Handles btnStop.Click

        If (BackgroundWorker1.IsBusy) Then

        Else

        End If

        TSSL_message.Text = "OK"

        btnStart.Enabled = True
        btnStop.Enabled = False
        btnReset.Enabled = True
        tbxMeasCount.Enabled = True

        tbxTempInterval.Enabled = True
        btnTempImmediately.Enabled = False

        endReqFlag = True

    End Sub

    ''' <summary>
    ''' Idle: operateReset runs synchronously. Busy: code 4 is posted and the UI is left for later.
    ''' On failure only Reset stays enabled, so the user can retry.
    ''' </summary>
    Private Sub btnReset_Click(sender As System.Object, e As System.EventArgs) Handles btnReset.Click

        Dim responseString As String = ""
        Dim retValue As Boolean = True

        If (BackgroundWorker1.IsBusy) Then
            stateOfMeasurement = 4
            Exit Sub
        Else
            retValue = operateReset(responseString)

            If (retValue = True) Then
                TSSL_message.Text = "OK"

                gbxSensorSetting.Enabled = True

                ' Init is re-enabled only if the board still holds a confirmed sensor selection.
                If (selectFlag = True) Then
                    btnInit.Enabled = True
                Else
                    btnInit.Enabled = False
                End If

                btnStart.Enabled = False
                btnStop.Enabled = False
                btnReset.Enabled = True
                btnStatus.Enabled = True

                tbxIntervalTime.Enabled = True
                tbxMeasCount.Enabled = True
                tbxTempInterval.Enabled = True
                btnTempImmediately.Enabled = False

            Else
                TSSL_message.Text = responseString

                btnInit.Enabled = False
                btnStart.Enabled = False
                btnStop.Enabled = False
                btnReset.Enabled = True

                tbxTempInterval.Enabled = True
                btnTempImmediately.Enabled = False

            End If
        End If

    End Sub

    ''' <summary>
    ''' Toggles zero calibration. Turning it on adds the mean of the last up-to-10 logged samples of
    ''' every channel to offset; turning it off zeroes offset for all five sensors.
    ''' </summary>
    Private Sub btnCalib_Click(sender As System.Object, e As System.EventArgs) Handles btnCalib.Click

        If (calibFlag = True) Then
            calibFlag = False
            btnCalib.ForeColor = SystemColors.ControlText
            ' Xor removes and Or adds the bold bit, so the font follows the red or normal colour
            ' of the toggle.
            btnCalib.Font = New Font(btnCalib.Font, btnCalib.Font.Style Xor FontStyle.Bold)
            For i = 0 To 4
                offset(i).dataFx = 0
                offset(i).dataFy = 0
                offset(i).dataFz = 0
                offset(i).dataMx = 0
                offset(i).dataMy = 0
                offset(i).dataMz = 0
            Next
        Else
            calibFlag = True
            btnCalib.ForeColor = Color.Red
            btnCalib.Font = New Font(btnCalib.Font, btnCalib.Font.Style Or FontStyle.Bold)

            Dim sensorData2(4) As SensorData

            ' Averages the window [loggerCount-10, loggerCount-1], clamped at 0. For example, 25
            ' samples use indexes 15 to 24; 4 samples use 0 to 3.
            Dim strIndex As Integer = CInt(loggerCount - 10)
            If (strIndex < 0) Then
                strIndex = 0
            End If
            Dim endIndex As Integer = CInt(loggerCount - 1)

            ' All five sensors are summed, whether or not they are selected; sensorData2 index 0
            ' to 4 matches loggerData1 to loggerData5.
            For j = strIndex To endIndex
                sensorData2(0).dataFx = sensorData2(0).dataFx + loggerData1Fx(j)
                sensorData2(0).dataFy = sensorData2(0).dataFy + loggerData1Fy(j)
                sensorData2(0).dataFz = sensorData2(0).dataFz + loggerData1Fz(j)

                sensorData2(0).dataMx = sensorData2(0).dataMx + loggerData1Mx(j)
                sensorData2(0).dataMy = sensorData2(0).dataMy + loggerData1My(j)
                sensorData2(0).dataMz = sensorData2(0).dataMz + loggerData1Mz(j)

                sensorData2(1).dataFx = sensorData2(1).dataFx + loggerData2Fx(j)
                sensorData2(1).dataFy = sensorData2(1).dataFy + loggerData2Fy(j)
                sensorData2(1).dataFz = sensorData2(1).dataFz + loggerData2Fz(j)

                sensorData2(1).dataMx = sensorData2(1).dataMx + loggerData2Mx(j)
                sensorData2(1).dataMy = sensorData2(1).dataMy + loggerData2My(j)
                sensorData2(1).dataMz = sensorData2(1).dataMz + loggerData2Mz(j)

                sensorData2(2).dataFx = sensorData2(2).dataFx + loggerData3Fx(j)
                sensorData2(2).dataFy = sensorData2(2).dataFy + loggerData3Fy(j)
                sensorData2(2).dataFz = sensorData2(2).dataFz + loggerData3Fz(j)

                sensorData2(2).dataMx = sensorData2(2).dataMx + loggerData3Mx(j)
                sensorData2(2).dataMy = sensorData2(2).dataMy + loggerData3My(j)
                sensorData2(2).dataMz = sensorData2(2).dataMz + loggerData3Mz(j)

                sensorData2(3).dataFx = sensorData2(3).dataFx + loggerData4Fx(j)
                sensorData2(3).dataFy = sensorData2(3).dataFy + loggerData4Fy(j)
                sensorData2(3).dataFz = sensorData2(3).dataFz + loggerData4Fz(j)

                sensorData2(3).dataMx = sensorData2(3).dataMx + loggerData4Mx(j)
                sensorData2(3).dataMy = sensorData2(3).dataMy + loggerData4My(j)
                sensorData2(3).dataMz = sensorData2(3).dataMz + loggerData4Mz(j)

                sensorData2(4).dataFx = sensorData2(4).dataFx + loggerData5Fx(j)
                sensorData2(4).dataFy = sensorData2(4).dataFy + loggerData5Fy(j)
                sensorData2(4).dataFz = sensorData2(4).dataFz + loggerData5Fz(j)

                sensorData2(4).dataMx = sensorData2(4).dataMx + loggerData5Mx(j)
                sensorData2(4).dataMy = sensorData2(4).dataMy + loggerData5My(j)
                sensorData2(4).dataMz = sensorData2(4).dataMz + loggerData5Mz(j)

            Next


            ' With no samples endIndex is -1, so the loop does nothing and this guard skips a
            ' division by zero, leaving offset unchanged.
            If (endIndex >= strIndex) Then
                For i = 0 To 4
                    ' Forces are rounded to 3 decimals and moments to 5, the same precision
                    ' btnSave_Click writes.
                    offset(i).dataFx = offset(i).dataFx + Math.Round(sensorData2(i).dataFx / (endIndex - strIndex + 1), 3)
                    offset(i).dataFy = offset(i).dataFy + Math.Round(sensorData2(i).dataFy / (endIndex - strIndex + 1), 3)
                    offset(i).dataFz = offset(i).dataFz + Math.Round(sensorData2(i).dataFz / (endIndex - strIndex + 1), 3)

                    offset(i).dataMx = offset(i).dataMx + Math.Round(sensorData2(i).dataMx / (endIndex - strIndex + 1), 5)
                    offset(i).dataMy = offset(i).dataMy + Math.Round(sensorData2(i).dataMy / (endIndex - strIndex + 1), 5)
                    offset(i).dataMz = offset(i).dataMz + Math.Round(sensorData2(i).dataMz / (endIndex - strIndex + 1), 5)
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Pads to two digits for the file name: 7 becomes "07" and 12 stays "12". Only non-negative
    ''' date parts are passed in.
    ''' </summary>
    Private Function ConvertNumberToString(ByVal input As Integer) As String

        If (input < 10) Then
            ConvertNumberToString = "0" & input
        Else
            ConvertNumberToString = input
        End If

    End Function

    ''' <summary>
    ''' Writes every logged sample to a new delimited text file, with columns for the sensors
    ''' checked at save time rather than during measurement.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click

        Dim separator As String = ","

        ' Index 0, 1 and 2 select comma, semicolon and tab; any other index, such as no selection,
        ' keeps the comma default.
        If (cbxSeparator.SelectedIndex = 0) Then
            separator = ","
        ElseIf (cbxSeparator.SelectedIndex = 1) Then
            separator = ";"
        ElseIf (cbxSeparator.SelectedIndex = 2) Then
            separator = vbTab
        End If

        ' If the decimal separator in cultureBackup matches the column separator, a value like
        ' 1,234 would split into two columns, so saving is refused.
        If (cultureBackup.NumberFormat.NumberDecimalSeparator = separator) Then
            MessageBox.Show("The decimal sparator and the log separator are the same." + vbCrLf + "Please change the log separator.", _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim dtNow As DateTime = DateTime.Now
        Dim iYear As Integer = dtNow.Year
        Dim iMonth As Integer = dtNow.Month
        Dim iDay As Integer = dtNow.Day
        Dim iHour As Integer = dtNow.Hour
        Dim iMinute As Integer = dtNow.Minute
        Dim iSecond As Integer = dtNow.Second
        Dim sYear As String = iYear
        Dim sMonth As String = ConvertNumberToString(iMonth)
        Dim sDay As String = ConvertNumberToString(iDay)
        Dim sHour As String = ConvertNumberToString(iHour)
        Dim sMinute As String = ConvertNumberToString(iMinute)
        Dim sSecond As String = ConvertNumberToString(iSecond)
        ' Name pattern: log, a four-digit year, then two digits each for month, day, hour, minute
        ' and second. Two saves in the same second overwrite each other, since the writer below
        ' does not append.
        Dim fileName As String = strCurrentDir + "\UserData\log" + sYear + sMonth + sDay + sHour + sMinute + sSecond + ".txt"

        Dim encode As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

        ' StreamWriter throws if the UserData folder under strCurrentDir does not exist; nothing
        ' here catches it.
        Dim sw As New StreamWriter(fileName, False, encode)

        Dim str As String = ""

        ' Four fixed columns, then six per checked sensor in S1 to S5 order. For example, S1 and
        ' S2 checked give 16 columns, and each row below follows the same order.
        str = "count[times]" + separator _
            + "Measured Time[s]" + separator _
            + "Interval[usec]" + separator _
            + "DataUpdate[count]"

        If (ckbS1.Checked = True) Then
            str = str + separator + "S1Fx[N]" + separator + "S1Fy[N]" + separator + "S1Fz[N]" + separator + "S1Mx[Nm]" + separator + "S1My[Nm]" + separator + "S1Mz[Nm]"
        End If

        If (ckbS2.Checked = True) Then
            str = str + separator + "S2Fx[N]" + separator + "S2Fy[N]" + separator + "S2Fz[N]" + separator + "S2Mx[Nm]" + separator + "S2My[Nm]" + separator + "S2Mz[Nm]"
        End If

        If (ckbS3.Checked = True) Then
            str = str + separator + "S3Fx[N]" + separator + "S3Fy[N]" + separator + "S3Fz[N]" + separator + "S3Mx[Nm]" + separator + "S3My[Nm]" + separator + "S3Mz[Nm]"
        End If

        If (ckbS4.Checked = True) Then
            str = str + separator + "S4Fx[N]" + separator + "S4Fy[N]" + separator + "S4Fz[N]" + separator + "S4Mx[Nm]" + separator + "S4My[Nm]" + separator + "S4Mz[Nm]"
        End If

        If (ckbS5.Checked = True) Then
            str = str + separator + "S5Fx[N]" + separator + "S5Fy[N]" + separator + "S5Fz[N]" + separator + "S5Mx[Nm]" + separator + "S5My[Nm]" + separator + "S5Mz[Nm]"
        End If

        sw.WriteLine(str)

        ' loggerCount samples are written, indexed from 0; the first column is the row index, not
        ' a stored value.
        For i = 0 To CInt(loggerCount) - 1
            str = i.ToString()
            str = str + separator + loggerTime(i).ToString("0.000")
            str = str + separator + loggerInterval(i).ToString()
            str = str + separator + loggerIndex(i).ToString()

            If (ckbS1.Checked = True) Then
                ' Forces use three decimals and moments five, and each number is formatted with
                ' the current culture.
                str = str + separator + loggerData1Fx(i).ToString("0.000")
                str = str + separator + loggerData1Fy(i).ToString("0.000")
                str = str + separator + loggerData1Fz(i).ToString("0.000")
                str = str + separator + loggerData1Mx(i).ToString("0.00000")
                str = str + separator + loggerData1My(i).ToString("0.00000")
                str = str + separator + loggerData1Mz(i).ToString("0.00000")
            End If

            If (ckbS2.Checked = True) Then
                str = str + separator + loggerData2Fx(i).ToString("0.000")
                str = str + separator + loggerData2Fy(i).ToString("0.000")
                str = str + separator + loggerData2Fz(i).ToString("0.000")
                str = str + separator + loggerData2Mx(i).ToString("0.00000")
                str = str + separator + loggerData2My(i).ToString("0.00000")
                str = str + separator + loggerData2Mz(i).ToString("0.00000")
            End If

            If (ckbS3.Checked = True) Then
                str = str + separator + loggerData3Fx(i).ToString("0.000")
                str = str + separator + loggerData3Fy(i).ToString("0.000")
                str = str + separator + loggerData3Fz(i).ToString("0.000")
                str = str + separator + loggerData3Mx(i).ToString("0.00000")
                str = str + separator + loggerData3My(i).ToString("0.00000")
                str = str + separator + loggerData3Mz(i).ToString("0.00000")
            End If

            If (ckbS4.Checked = True) Then
                str = str + separator + loggerData4Fx(i).ToString("0.000")
                str = str + separator + loggerData4Fy(i).ToString("0.000")
                str = str + separator + loggerData4Fz(i).ToString("0.000")
                str = str + separator + loggerData4Mx(i).ToString("0.00000")
                str = str + separator + loggerData4My(i).ToString("0.00000")
                str = str + separator + loggerData4Mz(i).ToString("0.00000")
            End If

            If (ckbS5.Checked = True) Then
                str = str + separator + loggerData5Fx(i).ToString("0.000")
                str = str + separator + loggerData5Fy(i).ToString("0.000")
                str = str + separator + loggerData5Fz(i).ToString("0.000")
                str = str + separator + loggerData5Mx(i).ToString("0.00000")
                str = str + separator + loggerData5My(i).ToString("0.00000")
                str = str + separator + loggerData5Mz(i).ToString("0.00000")
            End If

            sw.WriteLine(str)
        Next

        sw.Close()

        MessageBox.Show("To save logs was finished")

    End Sub

    ''' <summary>
    ''' Code 6 is posted only while the worker runs; when idle the press has no effect.
    ''' </summary>
    Private Sub btnTempImmediately_Click(sender As System.Object, e As System.EventArgs) Handles btnTempImmediately.Click

        If (BackgroundWorker1.IsBusy) Then
            stateOfMeasurement = 6
        End If

    End Sub

End Class
