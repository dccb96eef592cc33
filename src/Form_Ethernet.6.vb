' Converts space-separated hexadecimal sample lines from up to five six-axis sensors into scaled
' force and moment values, stores them in per-channel logger arrays, and limits how often the
' plots and numeric labels are redrawn. initializeGraphic loads the default interval, count and
' axis ranges into the text boxes and the ten plot surfaces, and zeroes the value labels.
' initializeDataLogger parses the interval and count boxes, reallocates every logger array and
' captures the starting timer counts. dataLogger depends on that setup, because it writes into
' those arrays at loggerCount and measures elapsed time from the counts captured there. All three
' methods share the form's logger arrays, loggerCount, loggerPastTime and timer fields.
Partial Public Class Form_Ethernet
    Inherits Form

#Region "Variables"
    '------------------------------------------------------------
    '   Initialize graphic
    '------------------------------------------------------------
    Private Sub initializeGraphic()
        ' width1 is the visible time span used on every X axis. width2 is the full Y span, set
        ' first for the force row and then again for the moment row.
        Dim width1 As Double
        Dim width2 As Double
        Dim initialValueZero As Double

        '------------------------------------------------------------
        '   Common setting
        '------------------------------------------------------------
        tbxIntervalTime.Text = INTERVAL_TIME.ToString           '   Set the initial value of interval time
        tbxMeasCount.Text = MEASURE_COUNT.ToString              '   Set the initial value of measure count
        ' The fields are set directly as well as through the text boxes, so they hold the defaults
        ' even before initializeDataLogger parses the boxes.
        intervalTime = INTERVAL_TIME
        limitCount = MEASURE_COUNT

        ' The Y range boxes get their defaults here and are parsed back below, so the defaults go
        ' through the same CDbl path as values the user types.
        tbxYFwidth.Text = CStr(fyRangeDefault)                  '   Set initial value of graph range for Fx Fy and Fz
        tbxYMwidth.Text = CStr(myRangeDefault)                  '   Set initial value of graph range for Mx My and Mz

        '------------------------------------------------------------
        '   Draw for Fx Fy and Fz
        '------------------------------------------------------------
        '   Initialize parameters
        cbkGraph.Checked = True

        '   Name the plot area
        ps2dFxFyFz1.Title = "Sensor1 FxFyFz"
        ps2dFxFyFz2.Title = "Sensor2 FxFyFz"
        ps2dFxFyFz3.Title = "Sensor3 FxFyFz"
        ps2dFxFyFz4.Title = "Sensor4 FxFyFz"
        ps2dFxFyFz5.Title = "Sensor5 FxFyFz"

        ps2dMxMyMz1.Title = "Sensor1 MxMyMz"
        ps2dMxMyMz2.Title = "Sensor2 MxMyMz"
        ps2dMxMyMz3.Title = "Sensor3 MxMyMz"
        ps2dMxMyMz4.Title = "Sensor4 MxMyMz"
        ps2dMxMyMz5.Title = "Sensor5 MxMyMz"

        '   Set visible range for x axis
        Try
            ' Multiplying and then dividing by 1000 leaves INTERVAL_TIME's value, for example 60
            ' stays 60.0. This value caps the X span. If the step fails, a message is shown and
            ' the method returns before any axis or label is set.
            xWidthLimit = INTERVAL_TIME * 1000.0
            xWidthLimit /= 1000
        Catch ex As Exception
            MessageBox.Show("IntervalTime Error")
            Exit Sub
        End Try

        '   Display available length
        lblXUnit.Text = "≦ " & Math.Floor(xWidthLimit) & " [sec]"

        '   Set visible range
        Try
            ' CDbl throws on empty or non-numeric text. The fallback uses the cap and writes it
            ' back, so the box shows the span actually in use.
            width1 = CDbl(tbxXwidth.Text)
        Catch ex As Exception
            width1 = xWidthLimit
            tbxXwidth.Text = width1
        End Try

        ' Spans outside the range above zero and up to the cap are clamped to the cap. With a cap
        ' of 60, the inputs "90", "0" and "-5" all become 60, while "30" is kept.
        If (width1 > xWidthLimit Or width1 <= 0) Then
            width1 = xWidthLimit
            tbxXwidth.Text = width1
        End If

        Try
            ' If parsing fails, the default force range is used. Whatever value results is applied
            ' to the axes as it is.
            width2 = CDbl(tbxYFwidth.Text)
        Catch ex As Exception
            width2 = fyRangeDefault
        End Try
        ' Writing the parsed Double back normalizes the box text, so an entry of "20.0" is shown
        ' as "20".
        tbxYFwidth.Text = width2        '   current number

        ' Each Y axis is centred on zero with a total height of width2, so width2 = 20 gives -10
        ' to 10. Each X axis runs from 0 to width1.
        ps2dFxFyFz1.YAxis1.WorldMin = 0 - width2 / 2
        ps2dFxFyFz1.YAxis1.WorldMax = 0 + width2 / 2
        ps2dFxFyFz1.XAxis1.WorldMin = 0
        ps2dFxFyFz1.XAxis1.WorldMax = width1
        ps2dFxFyFz2.YAxis1.WorldMin = 0 - width2 / 2
        ps2dFxFyFz2.YAxis1.WorldMax = 0 + width2 / 2
        ' Only plot 1 in each row keeps its Y tick labels. Plots 2 to 5 hide theirs but use the
        ' same range.
        ps2dFxFyFz2.YAxis1.HideTickText = True
        ps2dFxFyFz2.XAxis1.WorldMin = 0
        ps2dFxFyFz2.XAxis1.WorldMax = width1
        ps2dFxFyFz3.YAxis1.WorldMin = 0 - width2 / 2
        ps2dFxFyFz3.YAxis1.WorldMax = 0 + width2 / 2
        ps2dFxFyFz3.YAxis1.HideTickText = True
        ps2dFxFyFz3.XAxis1.WorldMin = 0
        ps2dFxFyFz3.XAxis1.WorldMax = width1
        ps2dFxFyFz4.YAxis1.WorldMin = 0 - width2 / 2
        ps2dFxFyFz4.YAxis1.WorldMax = 0 + width2 / 2
        ps2dFxFyFz4.YAxis1.HideTickText = True
        ps2dFxFyFz4.XAxis1.WorldMin = 0
        ps2dFxFyFz4.XAxis1.WorldMax = width1
        ps2dFxFyFz5.YAxis1.WorldMin = 0 - width2 / 2
        ps2dFxFyFz5.YAxis1.WorldMax = 0 + width2 / 2
        ps2dFxFyFz5.YAxis1.HideTickText = True
        ps2dFxFyFz5.XAxis1.WorldMin = 0
        ps2dFxFyFz5.XAxis1.WorldMax = width1

        '------------------------------------------------------------
        '   Draw for Mx My and Mz
        '------------------------------------------------------------
        '   Set visible range
        Try
            ' The moment row parses its own range box but reuses width1, so both rows show the
            ' same time window.
            width2 = CDbl(tbxYMwidth.Text)
        Catch ex As Exception
            width2 = myRangeDefault
        End Try
        tbxYMwidth.Text = width2        '   current number

        ps2dMxMyMz1.YAxis1.WorldMin = 0 - width2 / 2
        ps2dMxMyMz1.YAxis1.WorldMax = 0 + width2 / 2
        ps2dMxMyMz1.XAxis1.WorldMin = 0
        ps2dMxMyMz1.XAxis1.WorldMax = width1
        ps2dMxMyMz2.YAxis1.WorldMin = 0 - width2 / 2
        ps2dMxMyMz2.YAxis1.WorldMax = 0 + width2 / 2
        ps2dMxMyMz2.YAxis1.HideTickText = True
        ps2dMxMyMz2.XAxis1.WorldMin = 0
        ps2dMxMyMz2.XAxis1.WorldMax = width1
        ps2dMxMyMz3.YAxis1.WorldMin = 0 - width2 / 2
        ps2dMxMyMz3.YAxis1.WorldMax = 0 + width2 / 2
        ps2dMxMyMz3.YAxis1.HideTickText = True
        ps2dMxMyMz3.XAxis1.WorldMin = 0
        ps2dMxMyMz3.XAxis1.WorldMax = width1
        ps2dMxMyMz4.YAxis1.WorldMin = 0 - width2 / 2
        ps2dMxMyMz4.YAxis1.WorldMax = 0 + width2 / 2
        ps2dMxMyMz4.YAxis1.HideTickText = True
        ps2dMxMyMz4.XAxis1.WorldMin = 0
        ps2dMxMyMz4.XAxis1.WorldMax = width1
        ps2dMxMyMz5.YAxis1.WorldMin = 0 - width2 / 2
        ps2dMxMyMz5.YAxis1.WorldMax = 0 + width2 / 2
        ps2dMxMyMz5.YAxis1.HideTickText = True
        ps2dMxMyMz5.XAxis1.WorldMin = 0
        ps2dMxMyMz5.XAxis1.WorldMax = width1

        '------------------------------------------------------------
        '   Initialize displayed values
        '------------------------------------------------------------
        initialValueZero = 0

        ' These formats match the rounding dataLogger applies: three decimals for forces and five
        ' for moments.
        lblFxValue1.Text = initialValueZero.ToString("0.000")
        lblFyValue1.Text = initialValueZero.ToString("0.000")
        lblFzValue1.Text = initialValueZero.ToString("0.000")

        lblMxValue1.Text = initialValueZero.ToString("0.00000")
        lblMyValue1.Text = initialValueZero.ToString("0.00000")
        lblMzValue1.Text = initialValueZero.ToString("0.00000")

        lblFxValue2.Text = initialValueZero.ToString("0.000")
        lblFyValue2.Text = initialValueZero.ToString("0.000")
        lblFzValue2.Text = initialValueZero.ToString("0.000")

        lblMxValue2.Text = initialValueZero.ToString("0.00000")
        lblMyValue2.Text = initialValueZero.ToString("0.00000")
        lblMzValue2.Text = initialValueZero.ToString("0.00000")

        lblFxValue3.Text = initialValueZero.ToString("0.000")
        lblFyValue3.Text = initialValueZero.ToString("0.000")
        lblFzValue3.Text = initialValueZero.ToString("0.000")

        lblMxValue3.Text = initialValueZero.ToString("0.00000")
        lblMyValue3.Text = initialValueZero.ToString("0.00000")
        lblMzValue3.Text = initialValueZero.ToString("0.00000")

        lblFxValue4.Text = initialValueZero.ToString("0.000")
        lblFyValue4.Text = initialValueZero.ToString("0.000")
        lblFzValue4.Text = initialValueZero.ToString("0.000")

        lblMxValue4.Text = initialValueZero.ToString("0.00000")
        lblMyValue4.Text = initialValueZero.ToString("0.00000")
        lblMzValue4.Text = initialValueZero.ToString("0.00000")

        lblFxValue5.Text = initialValueZero.ToString("0.000")
        lblFyValue5.Text = initialValueZero.ToString("0.000")
        lblFzValue5.Text = initialValueZero.ToString("0.000")

        lblMxValue5.Text = initialValueZero.ToString("0.00000")
        lblMyValue5.Text = initialValueZero.ToString("0.00000")
        lblMzValue5.Text = initialValueZero.ToString("0.00000")

    End Sub

    '------------------------------------------------------------
    '   Initialize logger
    '------------------------------------------------------------
    Private Sub initializeDataLogger()
        '------------------------------------------------------------
        '   Parameter initialization
        '------------------------------------------------------------
        '   Interval time between measurements
        Try
            ' Convert.ToUInt32 throws on empty, non-numeric, negative or too-large text. In that
            ' case the default is restored and written back to the box.
            intervalTime = Convert.ToUInt32(tbxIntervalTime.Text)
        Catch ex As Exception
            intervalTime = INTERVAL_TIME
            tbxIntervalTime.Text = intervalTime.ToString
        End Try

        '------------------------------------------------------------
        '   Measure limit
        '------------------------------------------------------------
        '   Measure counts
        Try
            ' The measure count is parsed the same way, with the same fallback. It sets the size
            ' of every logger array allocated below.
            limitCount = Convert.ToUInt32(tbxMeasCount.Text)
        Catch ex As Exception
            limitCount = MEASURE_COUNT
            tbxMeasCount.Text = limitCount.ToString
        End Try


        '------------------------------------------------------------
        '   Parameters
        '------------------------------------------------------------
        '   Logging data
        loggerCount = 0
        ' Resetting the count and the accumulated time starts a new run. The next accepted line is
        ' stored in slot 0, and its time is counted from zero.
        loggerPastTime = 0.0
        ' ReDim without Preserve discards earlier samples and allocates indexes 0 to limitCount,
        ' which is limitCount + 1 zeroed slots. For example, limitCount 1000 gives 1001 entries
        ' per channel. All 33 arrays are sized alike because dataLogger writes each of them at the
        ' same loggerCount.
        ReDim loggerIndex(limitCount)
        ReDim loggerInterval(limitCount)
        ReDim loggerTime(limitCount)
        ReDim loggerData1Fx(limitCount)
        ReDim loggerData1Fy(limitCount)
        ReDim loggerData1Fz(limitCount)
        ReDim loggerData1Mx(limitCount)
        ReDim loggerData1My(limitCount)
        ReDim loggerData1Mz(limitCount)
        ReDim loggerData2Fx(limitCount)
        ReDim loggerData2Fy(limitCount)
        ReDim loggerData2Fz(limitCount)
        ReDim loggerData2Mx(limitCount)
        ReDim loggerData2My(limitCount)
        ReDim loggerData2Mz(limitCount)
        ReDim loggerData3Fx(limitCount)
        ReDim loggerData3Fy(limitCount)
        ReDim loggerData3Fz(limitCount)
        ReDim loggerData3Mx(limitCount)
        ReDim loggerData3My(limitCount)
        ReDim loggerData3Mz(limitCount)
        ReDim loggerData4Fx(limitCount)
        ReDim loggerData4Fy(limitCount)
        ReDim loggerData4Fz(limitCount)
        ReDim loggerData4Mx(limitCount)
        ReDim loggerData4My(limitCount)
        ReDim loggerData4Mz(limitCount)
        ReDim loggerData5Fx(limitCount)
        ReDim loggerData5Fy(limitCount)
        ReDim loggerData5Fz(limitCount)
        ReDim loggerData5Mx(limitCount)
        ReDim loggerData5My(limitCount)
        ReDim loggerData5Mz(limitCount)

        '------------------------------------------------------------
        '   timer initialization
        '------------------------------------------------------------
        '   Draw start timer initialization
        drawStartTimerCount = readTimerCounter()
        ' The graph throttle and the text throttle both start from this same count, and dataLogger
        ' then advances each one separately.
        drawStartTimerCountForText = drawStartTimerCount

        '------------------------------------------------------------
        '   Draw initialization
        '------------------------------------------------------------
        drawFxFyFz_reset()
        drawMxMyMz_reset()

        ' Slot 0 was just zeroed by ReDim, so these labels show zero in the same formats used
        ' while logging.
        lblFxValue1.Text = loggerData1Fx(loggerCount).ToString("0.000")
        lblFyValue1.Text = loggerData1Fy(loggerCount).ToString("0.000")
        lblFzValue1.Text = loggerData1Fz(loggerCount).ToString("0.000")

        lblMxValue1.Text = loggerData1Mx(loggerCount).ToString("0.00000")
        lblMyValue1.Text = loggerData1My(loggerCount).ToString("0.00000")
        lblMzValue1.Text = loggerData1Mz(loggerCount).ToString("0.00000")

        lblFxValue2.Text = loggerData2Fx(loggerCount).ToString("0.000")
        lblFyValue2.Text = loggerData2Fy(loggerCount).ToString("0.000")
        lblFzValue2.Text = loggerData2Fz(loggerCount).ToString("0.000")

        lblMxValue2.Text = loggerData2Mx(loggerCount).ToString("0.00000")
        lblMyValue2.Text = loggerData2My(loggerCount).ToString("0.00000")
        lblMzValue2.Text = loggerData2Mz(loggerCount).ToString("0.00000")

        lblFxValue3.Text = loggerData3Fx(loggerCount).ToString("0.000")
        lblFyValue3.Text = loggerData3Fy(loggerCount).ToString("0.000")
        lblFzValue3.Text = loggerData3Fz(loggerCount).ToString("0.000")

        lblMxValue3.Text = loggerData3Mx(loggerCount).ToString("0.00000")
        lblMyValue3.Text = loggerData3My(loggerCount).ToString("0.00000")
        lblMzValue3.Text = loggerData3Mz(loggerCount).ToString("0.00000")

        lblFxValue4.Text = loggerData4Fx(loggerCount).ToString("0.000")
        lblFyValue4.Text = loggerData4Fy(loggerCount).ToString("0.000")
        lblFzValue4.Text = loggerData4Fz(loggerCount).ToString("0.000")

        lblMxValue4.Text = loggerData4Mx(loggerCount).ToString("0.00000")
        lblMyValue4.Text = loggerData4My(loggerCount).ToString("0.00000")
        lblMzValue4.Text = loggerData4Mz(loggerCount).ToString("0.00000")

        lblFxValue5.Text = loggerData5Fx(loggerCount).ToString("0.000")
        lblFyValue5.Text = loggerData5Fy(loggerCount).ToString("0.000")
        lblFzValue5.Text = loggerData5Fz(loggerCount).ToString("0.000")

        lblMxValue5.Text = loggerData5Mx(loggerCount).ToString("0.00000")
        lblMyValue5.Text = loggerData5My(loggerCount).ToString("0.00000")
        lblMzValue5.Text = loggerData5Mz(loggerCount).ToString("0.00000")

        '------------------------------------------------------------
        '   Refresh
        '------------------------------------------------------------
        Me.Refresh()

    End Sub

    '------------------------------------------------------------
    '   Data logger(Add data in loggers)
    '------------------------------------------------------------
    Private Sub dataLogger(ByVal input As String)

        ' Parses one received line and stores one sample at loggerCount when the line's token
        ' count equals sensorDataSize. Lines of any other length are dropped and no state changes.
        ' loggerCount advances only for accepted lines, and this method does not compare it with
        ' limitCount.
        Dim data As String()
        Dim headerValue As UShort
        ' Each array has five elements, indexes 0 to 4, one per sensor slot regardless of
        ' sensorNum.
        Dim loggerDataRaw(4) As SensorDataRaw
        Dim loggerDataCal(4) As SensorData

        ' Tokens are hexadecimal byte strings read big-endian: 2-3 form the header, 4-5 the index,
        ' 6-9 the interval, and the sensor blocks start at 10. Splitting on single spaces means a
        ' doubled or trailing space adds an empty token, which changes the count and fails the
        ' size check.
        data = input.Split(" "c)

        '   Save measured data
        If (data.Length = sensorDataSize) Then      '   OK when the received data has the expected size
            '------------------------------------------------------------
            '   Base data
            '------------------------------------------------------------
            headerValue = Convert.ToUInt16(data(2), 16) * 256 + Convert.ToUInt16(data(3), 16)

            '   Index
            loggerIndex(loggerCount) = Convert.ToUInt16(data(4), 16) * 256 + Convert.ToUInt16(data(5), 16)

            '   Interval
            loggerInterval(loggerCount) = Convert.ToUInt32(data(6), 16) * 256 * 256 * 256 + Convert.ToUInt32(data(7), 16) * 256 * 256 + Convert.ToUInt32(data(8), 16) * 256 + Convert.ToUInt32(data(9), 16)

            '   Lapped time from beginning of logging
            loggerPastTime += (loggerInterval(loggerCount) / 1000000.0)

            '------------------------------------------------------------
            '   Raw data
            '------------------------------------------------------------
            '   Get Fx, Fy, Fz, Mx, My and Mz from the 1st sensor to the 5th sensor
            For sensorCount As Integer = 0 To 4 Step 1

                '   Fx Fy and Fz
                If (sensorCount < sensorNum) Then

                    ' Sensor k's block starts at token 10 + 18k and holds six 24-bit values of
                    ' three tokens each, in the order Fx, Fy, Fz, Mx, My, Mz. Sensor k = 1
                    ' therefore uses tokens 28 to 45. For example, the tokens "01" "E2" "40" give
                    ' 1*65536 + 226*256 + 64 = 123456.
                    loggerDataRaw(sensorCount).dataFx = Convert.ToInt32(data(10 + sensorCount * 18), 16) * 256 * 256 + Convert.ToInt32(data(11 + sensorCount * 18), 16) * 256 + Convert.ToInt32(data(12 + sensorCount * 18), 16)
                    loggerDataRaw(sensorCount).dataFy = Convert.ToInt32(data(13 + sensorCount * 18), 16) * 256 * 256 + Convert.ToInt32(data(14 + sensorCount * 18), 16) * 256 + Convert.ToInt32(data(15 + sensorCount * 18), 16)
                    loggerDataRaw(sensorCount).dataFz = Convert.ToInt32(data(16 + sensorCount * 18), 16) * 256 * 256 + Convert.ToInt32(data(17 + sensorCount * 18), 16) * 256 + Convert.ToInt32(data(18 + sensorCount * 18), 16)

                    loggerDataRaw(sensorCount).dataMx = Convert.ToInt32(data(19 + sensorCount * 18), 16) * 256 * 256 + Convert.ToInt32(data(20 + sensorCount * 18), 16) * 256 + Convert.ToInt32(data(21 + sensorCount * 18), 16)
                    loggerDataRaw(sensorCount).dataMy = Convert.ToInt32(data(22 + sensorCount * 18), 16) * 256 * 256 + Convert.ToInt32(data(23 + sensorCount * 18), 16) * 256 + Convert.ToInt32(data(24 + sensorCount * 18), 16)
                    loggerDataRaw(sensorCount).dataMz = Convert.ToInt32(data(25 + sensorCount * 18), 16) * 256 * 256 + Convert.ToInt32(data(26 + sensorCount * 18), 16) * 256 + Convert.ToInt32(data(27 + sensorCount * 18), 16)

                Else
                    ' Slots with an index of sensorNum or higher read no tokens and get raw zeros.
                    loggerDataRaw(sensorCount).dataFx = 0
                    loggerDataRaw(sensorCount).dataFy = 0
                    loggerDataRaw(sensorCount).dataFz = 0

                    loggerDataRaw(sensorCount).dataMx = 0
                    loggerDataRaw(sensorCount).dataMy = 0
                    loggerDataRaw(sensorCount).dataMz = 0

                End If

                '------------------------------------------------------------
                '   Calculate 2's complement
                '------------------------------------------------------------
                If (loggerDataRaw(sensorCount).dataFx >= &H800000) Then
                    ' Each value is a 24-bit two's-complement number, so anything at or above
                    ' 0x800000 is negative and is shifted down by 0x1000000. For example, FFFFFF
                    ' (16777215) becomes -1 and 800000 becomes -8388608, while 7FFFFF stays
                    ' 8388607.
                    loggerDataRaw(sensorCount).dataFx -= &H1000000
                End If
                If (loggerDataRaw(sensorCount).dataFy >= &H800000) Then
                    loggerDataRaw(sensorCount).dataFy -= &H1000000
                End If
                If (loggerDataRaw(sensorCount).dataFz >= &H800000) Then
                    loggerDataRaw(sensorCount).dataFz -= &H1000000
                End If

                If (loggerDataRaw(sensorCount).dataMx >= &H800000) Then
                    loggerDataRaw(sensorCount).dataMx -= &H1000000
                End If
                If (loggerDataRaw(sensorCount).dataMy >= &H800000) Then
                    loggerDataRaw(sensorCount).dataMy -= &H1000000
                End If
                If (loggerDataRaw(sensorCount).dataMz >= &H800000) Then
                    loggerDataRaw(sensorCount).dataMz -= &H1000000
                End If

            Next

            '------------------------------------------------------------
            '   Calibration
            '------------------------------------------------------------
            For sensorCount As Integer = 0 To 4 Step 1
                '   Calibration run
                loggerDataCal(sensorCount).dataFx = (loggerDataRaw(sensorCount).dataFx / 1000) - offset(sensorCount).dataFx
                ' Forces are the raw value divided by 1000, minus that sensor's offset. VB's /
                ' operator returns a Double, so raw 123456 gives 123.456 minus the offset. The
                ' offset is subtracted for all five slots, so a zeroed slot stores the negated
                ' offset.
                loggerDataCal(sensorCount).dataFy = (loggerDataRaw(sensorCount).dataFy / 1000) - offset(sensorCount).dataFy
                loggerDataCal(sensorCount).dataFz = (loggerDataRaw(sensorCount).dataFz / 1000) - offset(sensorCount).dataFz

                ' Moments use a divisor of 100000 instead, so raw 123456 gives 1.23456 minus the
                ' moment offset.
                loggerDataCal(sensorCount).dataMx = (loggerDataRaw(sensorCount).dataMx / 100000) - offset(sensorCount).dataMx
                loggerDataCal(sensorCount).dataMy = (loggerDataRaw(sensorCount).dataMy / 100000) - offset(sensorCount).dataMy
                loggerDataCal(sensorCount).dataMz = (loggerDataRaw(sensorCount).dataMz / 100000) - offset(sensorCount).dataMz
            Next

            ' loggerPastTime has gained this line's interval divided by 1,000,000; interval tokens
            ' 00 00 03 E8 give 1000, which adds 0.001. The stored time is truncated at three
            ' decimals, so 1.2349 becomes 1.234, not 1.235.
            loggerTime(loggerCount) = Math.Truncate(loggerPastTime * 1000.0) / 1000.0

            '   Fx Fy and Fz
            loggerData1Fx(loggerCount) = Math.Round(loggerDataCal(0).dataFx, 3)
            ' Calibrated slot 0 feeds the loggerData1 arrays, slot 1 feeds loggerData2, and so on.
            ' Math.Round defaults to sending midpoints to the even digit, and it keeps three
            ' decimals for forces and five for moments, matching the label formats.
            loggerData1Fy(loggerCount) = Math.Round(loggerDataCal(0).dataFy, 3)
            loggerData1Fz(loggerCount) = Math.Round(loggerDataCal(0).dataFz, 3)
            loggerData2Fx(loggerCount) = Math.Round(loggerDataCal(1).dataFx, 3)
            loggerData2Fy(loggerCount) = Math.Round(loggerDataCal(1).dataFy, 3)
            loggerData2Fz(loggerCount) = Math.Round(loggerDataCal(1).dataFz, 3)
            loggerData3Fx(loggerCount) = Math.Round(loggerDataCal(2).dataFx, 3)
            loggerData3Fy(loggerCount) = Math.Round(loggerDataCal(2).dataFy, 3)
            loggerData3Fz(loggerCount) = Math.Round(loggerDataCal(2).dataFz, 3)
            loggerData4Fx(loggerCount) = Math.Round(loggerDataCal(3).dataFx, 3)
            loggerData4Fy(loggerCount) = Math.Round(loggerDataCal(3).dataFy, 3)
            loggerData4Fz(loggerCount) = Math.Round(loggerDataCal(3).dataFz, 3)
            loggerData5Fx(loggerCount) = Math.Round(loggerDataCal(4).dataFx, 3)
            loggerData5Fy(loggerCount) = Math.Round(loggerDataCal(4).dataFy, 3)
            loggerData5Fz(loggerCount) = Math.Round(loggerDataCal(4).dataFz, 3)

            '   Mx My and Mz
            loggerData1Mx(loggerCount) = Math.Round(loggerDataCal(0).dataMx, 5)
            loggerData1My(loggerCount) = Math.Round(loggerDataCal(0).dataMy, 5)
            loggerData1Mz(loggerCount) = Math.Round(loggerDataCal(0).dataMz, 5)
            loggerData2Mx(loggerCount) = Math.Round(loggerDataCal(1).dataMx, 5)
            loggerData2My(loggerCount) = Math.Round(loggerDataCal(1).dataMy, 5)
            loggerData2Mz(loggerCount) = Math.Round(loggerDataCal(1).dataMz, 5)
            loggerData3Mx(loggerCount) = Math.Round(loggerDataCal(2).dataMx, 5)
            loggerData3My(loggerCount) = Math.Round(loggerDataCal(2).dataMy, 5)
            loggerData3Mz(loggerCount) = Math.Round(loggerDataCal(2).dataMz, 5)
            loggerData4Mx(loggerCount) = Math.Round(loggerDataCal(3).dataMx, 5)
            loggerData4My(loggerCount) = Math.Round(loggerDataCal(3).dataMy, 5)
            loggerData4Mz(loggerCount) = Math.Round(loggerDataCal(3).dataMz, 5)
            loggerData5Mx(loggerCount) = Math.Round(loggerDataCal(4).dataMx, 5)
            loggerData5My(loggerCount) = Math.Round(loggerDataCal(4).dataMy, 5)
            loggerData5Mz(loggerCount) = Math.Round(loggerDataCal(4).dataMz, 5)

            '------------------------------------------------------------
            '   Graph draw timing judge
            '------------------------------------------------------------
            drawNowTimerCount = readTimerCounter()
            ' drawNowTimerCount is read whether or not the graph box is checked, because the text
            ' throttle below also uses it.
            If (cbkGraph.Checked = True) Then   '   When the draw graphic function is active

                ' Elapsed seconds are the count difference divided by timerFrequency. At 1,000,000
                ' counts per second, a difference of 150000 is 0.15 s, which is compared with
                ' redrawGraphTiming(redrawGraphMaxNumber). drawStartTimerCount moves only when a
                ' redraw happens, so checking the graph box again after a pause redraws on the
                ' next accepted line.
                If ((drawNowTimerCount - drawStartTimerCount) / timerFrequency) > redrawGraphTiming(redrawGraphMaxNumber) Then

                    drawFxFyFz()
                    drawMxMyMz()
                    ' redrawGraphSwitch counts redraw passes. A plot pair is refreshed only on the
                    ' pass whose count equals its redrawGraphCheckNumber entry, so each pair is
                    ' refreshed at most once per cycle.
                    redrawGraphSwitch += 1

                    '   Refresh the display unit by unit not to intterupt complete logging
                    If (redrawGraphSwitch = redrawGraphCheckNumber(1)) Then
                        ps2dFxFyFz1.Refresh()
                        ps2dMxMyMz1.Refresh()
                    End If

                    If (redrawGraphSwitch = redrawGraphCheckNumber(2)) Then
                        ps2dFxFyFz2.Refresh()
                        ps2dMxMyMz2.Refresh()
                    End If

                    If (redrawGraphSwitch = redrawGraphCheckNumber(3)) Then
                        ps2dFxFyFz3.Refresh()
                        ps2dMxMyMz3.Refresh()
                    End If

                    If (redrawGraphSwitch = redrawGraphCheckNumber(4)) Then
                        ps2dFxFyFz4.Refresh()
                        ps2dMxMyMz4.Refresh()
                    End If

                    If (redrawGraphSwitch = redrawGraphCheckNumber(5)) Then
                        ps2dFxFyFz5.Refresh()
                        ps2dMxMyMz5.Refresh()
                    End If

                    ' Resetting at or above the maximum keeps the counter between 0 and
                    ' redrawGraphMaxNumber - 1 between passes.
                    If (redrawGraphSwitch >= redrawGraphMaxNumber) Then
                        redrawGraphSwitch = 0
                    End If

                    ' The timer restarts from the current count rather than adding one period. The
                    ' next redraw therefore waits a full period after this one, even if this line
                    ' arrived late.
                    drawStartTimerCount = drawNowTimerCount

                End If

            End If

            '   Display numerical data every 0.25[s]
            If ((drawNowTimerCount - drawStartTimerCountForText) / timerFrequency) > 0.25 Then

                ' Only the newest sample, at loggerCount, is shown. Samples that arrive between
                ' text updates are stored but never shown as text. Labels of an unchecked sensor
                ' keep their last text.
                If (ckbS1.Checked = True) Then
                    '   Fx Fy and Fz
                    lblFxValue1.Text = loggerData1Fx(loggerCount).ToString("0.000")
                    lblFyValue1.Text = loggerData1Fy(loggerCount).ToString("0.000")
                    lblFzValue1.Text = loggerData1Fz(loggerCount).ToString("0.000")

                    '   Mx My and Mz
                    lblMxValue1.Text = loggerData1Mx(loggerCount).ToString("0.00000")
                    lblMyValue1.Text = loggerData1My(loggerCount).ToString("0.00000")
                    lblMzValue1.Text = loggerData1Mz(loggerCount).ToString("0.00000")
                End If

                If (ckbS2.Checked = True) Then
                    '   Fx Fy and Fz
                    lblFxValue2.Text = loggerData2Fx(loggerCount).ToString("0.000")
                    lblFyValue2.Text = loggerData2Fy(loggerCount).ToString("0.000")
                    lblFzValue2.Text = loggerData2Fz(loggerCount).ToString("0.000")

                    '   Mx My and Mz
                    lblMxValue2.Text = loggerData2Mx(loggerCount).ToString("0.00000")
                    lblMyValue2.Text = loggerData2My(loggerCount).ToString("0.00000")
                    lblMzValue2.Text = loggerData2Mz(loggerCount).ToString("0.00000")
                End If

                If (ckbS3.Checked = True) Then
                    '   Fx Fy and Fz
                    lblFxValue3.Text = loggerData3Fx(loggerCount).ToString("0.000")
                    lblFyValue3.Text = loggerData3Fy(loggerCount).ToString("0.000")
                    lblFzValue3.Text = loggerData3Fz(loggerCount).ToString("0.000")

                    '   Mx My and Mz
                    lblMxValue3.Text = loggerData3Mx(loggerCount).ToString("0.00000")
                    lblMyValue3.Text = loggerData3My(loggerCount).ToString("0.00000")
                    lblMzValue3.Text = loggerData3Mz(loggerCount).ToString("0.00000")
                End If

                If (ckbS4.Checked = True) Then
                    '   Fx Fy and Fz
                    lblFxValue4.Text = loggerData4Fx(loggerCount).ToString("0.000")
                    lblFyValue4.Text = loggerData4Fy(loggerCount).ToString("0.000")
                    lblFzValue4.Text = loggerData4Fz(loggerCount).ToString("0.000")

                    '   Mx My and Mz
                    lblMxValue4.Text = loggerData4Mx(loggerCount).ToString("0.00000")
                    lblMyValue4.Text = loggerData4My(loggerCount).ToString("0.00000")
                    lblMzValue4.Text = loggerData4Mz(loggerCount).ToString("0.00000")
                End If

                If (ckbS5.Checked = True) Then
                    '   Fx Fy and Fz
                    lblFxValue5.Text = loggerData5Fx(loggerCount).ToString("0.000")
                    lblFyValue5.Text = loggerData5Fy(loggerCount).ToString("0.000")
                    lblFzValue5.Text = loggerData5Fz(loggerCount).ToString("0.000")

                    '   Mx My and Mz
                    lblMxValue5.Text = loggerData5Mx(loggerCount).ToString("0.00000")
                    lblMyValue5.Text = loggerData5My(loggerCount).ToString("0.00000")
                    lblMzValue5.Text = loggerData5Mz(loggerCount).ToString("0.00000")
                End If

                ' Control.Refresh repaints each label at once instead of waiting for the message
                ' loop, so the values appear while lines are still being processed.
                If (ckbS1.Checked = True) Then
                    '   Refresh display
                    lblFxValue1.Refresh()
                    lblFyValue1.Refresh()
                    lblFzValue1.Refresh()
                    lblMxValue1.Refresh()
                    lblMyValue1.Refresh()
                    lblMzValue1.Refresh()
                End If

                If (ckbS2.Checked = True) Then
                    '   Refresh display
                    lblFxValue2.Refresh()
                    lblFyValue2.Refresh()
                    lblFzValue2.Refresh()
                    lblMxValue2.Refresh()
                    lblMyValue2.Refresh()
                    lblMzValue2.Refresh()
                End If

                If (ckbS3.Checked = True) Then
                    '   Refresh display
                    lblFxValue3.Refresh()
                    lblFyValue3.Refresh()
                    lblFzValue3.Refresh()
                    lblMxValue3.Refresh()
                    lblMyValue3.Refresh()
                    lblMzValue3.Refresh()
                End If

                If (ckbS4.Checked = True) Then
                    '   Refresh display
                    lblFxValue4.Refresh()
                    lblFyValue4.Refresh()
                    lblFzValue4.Refresh()
                    lblMxValue4.Refresh()
                    lblMyValue4.Refresh()
                    lblMzValue4.Refresh()
                End If

                If (ckbS5.Checked = True) Then
                    '   Refresh display
                    lblFxValue5.Refresh()
                    lblFyValue5.Refresh()
                    lblFzValue5.Refresh()
                    lblMxValue5.Refresh()
                    lblMyValue5.Refresh()
                    lblMzValue5.Refresh()
                End If

                ' lblCounter is repainted here, but this method does not set its text.
                lblCounter.Refresh()

                ' Like the graph timer, the text timer restarts from the current count, so the
                ' labels update at most once per quarter second.
                drawStartTimerCountForText = drawNowTimerCount

            End If

            '------------------------------------------------------------
            '   logger count up
            '------------------------------------------------------------
            loggerCount += 1
        End If

    End Sub

#End Region

End Class
