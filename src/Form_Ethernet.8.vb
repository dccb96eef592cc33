' Resets the five moment plots, reads a high-resolution or fallback clock, and formats bytes as
' hex. drawMxMyMz_reset reads the X and Y width text boxes, corrects bad values, and writes the
' corrected values back. It then sets the same axis window on all five plots and replaces each
' plot's three series with a single zero point. checkTimerCounter must run before
' readTimerCounter, because it sets timerCounterFlag and timerFrequency, which decide which clock
' readTimerCounter reads and how its counts convert to seconds.
Partial Public Class Form_Ethernet
    Inherits System.Windows.Forms.Form

    Private Sub drawMxMyMz_reset()
        Dim xw, xwMin, ywidth As Double
        Try
            ' Implicit String-to-Double conversion; text that cannot be converted throws, and the
            ' catch falls back to xWidthLimit and rewrites the box.
            xw = tbxXwidth.Text
        Catch ex As Exception
            xw = xWidthLimit
            tbxXwidth.Text = xw
        End Try

        ' Widths above xWidthLimit, and widths that are zero or negative, are also replaced by
        ' xWidthLimit and written back to the box.
        If (xw > xWidthLimit) Or (xw <= 0) Then
            xw = xWidthLimit
            tbxXwidth.Text = xw
        End If

        ' Once logged time exceeds the width, the window trails the newest time, e.g.
        ' loggerPastTime 30 and width 10 give 20 to 30; before that it is anchored at 0, e.g.
        ' loggerPastTime 5 and width 10 give 0 to 10.
        If loggerPastTime > xw Then
            xwMin = loggerPastTime - xw
            ps2dMxMyMz1.XAxis1.WorldMin = xwMin : ps2dMxMyMz1.XAxis1.WorldMax = loggerPastTime
            ps2dMxMyMz2.XAxis1.WorldMin = xwMin : ps2dMxMyMz2.XAxis1.WorldMax = loggerPastTime
            ps2dMxMyMz3.XAxis1.WorldMin = xwMin : ps2dMxMyMz3.XAxis1.WorldMax = loggerPastTime
            ps2dMxMyMz4.XAxis1.WorldMin = xwMin : ps2dMxMyMz4.XAxis1.WorldMax = loggerPastTime
            ps2dMxMyMz5.XAxis1.WorldMin = xwMin : ps2dMxMyMz5.XAxis1.WorldMax = loggerPastTime
        Else
            xwMin = 0
            ps2dMxMyMz1.XAxis1.WorldMin = xwMin : ps2dMxMyMz1.XAxis1.WorldMax = xw
            ps2dMxMyMz2.XAxis1.WorldMin = xwMin : ps2dMxMyMz2.XAxis1.WorldMax = xw
            ps2dMxMyMz3.XAxis1.WorldMin = xwMin : ps2dMxMyMz3.XAxis1.WorldMax = xw
            ps2dMxMyMz4.XAxis1.WorldMin = xwMin : ps2dMxMyMz4.XAxis1.WorldMax = xw
            ps2dMxMyMz5.XAxis1.WorldMin = xwMin : ps2dMxMyMz5.XAxis1.WorldMax = xw
        End If

        Try
            ' Unparseable text, zero or a negative Y width falls back to myRangeDefault.
            ywidth = tbxYMwidth.Text
        Catch ex As Exception
            ywidth = myRangeDefault
        End Try
        If ywidth <= 0 Then
            ywidth = myRangeDefault
        End If
        ' The possibly corrected width is written back so the box shows what the plots actually
        ' use.
        tbxYMwidth.Text = ywidth
        ' The Y window is centred on MxMyMzValueRangeCenter with total height ywidth, e.g. a
        ' centre of 0 and width 4 give -2 to 2, identical on all five plots.
        ps2dMxMyMz1.YAxis1.WorldMin = MxMyMzValueRangeCenter - ywidth / 2 : ps2dMxMyMz1.YAxis1.WorldMax = MxMyMzValueRangeCenter + ywidth / 2
        ps2dMxMyMz2.YAxis1.WorldMin = MxMyMzValueRangeCenter - ywidth / 2 : ps2dMxMyMz2.YAxis1.WorldMax = MxMyMzValueRangeCenter + ywidth / 2
        ps2dMxMyMz3.YAxis1.WorldMin = MxMyMzValueRangeCenter - ywidth / 2 : ps2dMxMyMz3.YAxis1.WorldMax = MxMyMzValueRangeCenter + ywidth / 2
        ps2dMxMyMz4.YAxis1.WorldMin = MxMyMzValueRangeCenter - ywidth / 2 : ps2dMxMyMz4.YAxis1.WorldMax = MxMyMzValueRangeCenter + ywidth / 2
        ps2dMxMyMz5.YAxis1.WorldMin = MxMyMzValueRangeCenter - ywidth / 2 : ps2dMxMyMz5.YAxis1.WorldMax = MxMyMzValueRangeCenter + ywidth / 2

        'Dummydata
        Dim t As Double()
        Dim x1, x2, x3, x4, x5 As Double()
        Dim y1, y2, y3, y4, y5 As Double()
        Dim z1, z2, z3, z4, z5 As Double()
        ' Every series gets a one-element array holding 0, which replaces any previously assigned
        ' sample arrays so each plot restarts from a single point at (0, 0).
        t = New Double() {0}
        x1 = New Double() {0}
        y1 = New Double() {0}
        z1 = New Double() {0}
        x2 = New Double() {0}
        y2 = New Double() {0}
        z2 = New Double() {0}
        x3 = New Double() {0}
        y3 = New Double() {0}
        z3 = New Double() {0}
        x4 = New Double() {0}
        y4 = New Double() {0}
        z4 = New Double() {0}
        x5 = New Double() {0}
        y5 = New Double() {0}
        z5 = New Double() {0}

        ' All three series of a plot share the same time array t as their abscissa.
        nppMxData1.OrdinateData = x1 : nppMyData1.OrdinateData = y1 : nppMzData1.OrdinateData = z1
        nppMxData1.AbscissaData = t : nppMyData1.AbscissaData = t : nppMzData1.AbscissaData = t
        nppMxData2.OrdinateData = x2 : nppMyData2.OrdinateData = y2 : nppMzData2.OrdinateData = z2
        nppMxData2.AbscissaData = t : nppMyData2.AbscissaData = t : nppMzData2.AbscissaData = t
        nppMxData3.OrdinateData = x3 : nppMyData3.OrdinateData = y3 : nppMzData3.OrdinateData = z3
        nppMxData3.AbscissaData = t : nppMyData3.AbscissaData = t : nppMzData3.AbscissaData = t
        nppMxData4.OrdinateData = x4 : nppMyData4.OrdinateData = y4 : nppMzData4.OrdinateData = z4
        nppMxData4.AbscissaData = t : nppMyData4.AbscissaData = t : nppMzData4.AbscissaData = t
        nppMxData5.OrdinateData = x5 : nppMyData5.OrdinateData = y5 : nppMzData5.OrdinateData = z5
        nppMxData5.AbscissaData = t : nppMyData5.AbscissaData = t : nppMzData5.AbscissaData = t

    End Sub


    Structure SensorData
        Public dataFx As Double
        Public dataFy As Double
        Public dataFz As Double
        Public dataMx As Double
        Public dataMy As Double
        Public dataMz As Double
    End Structure

    ''' <summary>
    ''' Same field names as SensorData, but stored as Integer instead of Double.
    ''' </summary>
    Structure SensorDataRaw
        Public dataFx As Integer
        Public dataFy As Integer
        Public dataFz As Integer
        Public dataMx As Integer
        Public dataMy As Integer
        Public dataMz As Integer
    End Structure

    ''' <summary>
    ''' Returns a raw count, not a time: performance-counter units when timerCounterFlag is set,
    ''' otherwise DateTime ticks; a difference of two counts divided by timerFrequency gives
    ''' seconds.
    ''' </summary>
    Private Function readTimerCounter() As Long
        Dim timeCount As Long
        If timerCounterFlag = True Then
            QueryPerformanceCounter(timeCount)
        Else
            timeCount = DateTime.Now.Ticks
        End If
        Return timeCount
    End Function

    ''' <summary>
    ''' If the performance counter is unavailable, timerFrequency is set to 10,000,000, the number
    ''' of DateTime ticks per second, so the same division works for both clocks.
    ''' </summary>
    Private Sub checkTimerCounter()
        If QueryPerformanceFrequency(timerFrequency) = False Then
            timerCounterFlag = False
            timerFrequency = 10000000
        Else
            timerCounterFlag = True
        End If
    End Sub

    ''' <summary>
    ''' Pads to two uppercase hex digits, e.g. 10 gives "0A" and 200 gives "C8".
    ''' </summary>
    Public Function dec2hex(ByVal dec As Byte) As String

        If dec < 16 Then
            dec2hex = "0" & Hex(dec)
        Else
            dec2hex = Hex(dec)
        End If

    End Function

End Class
