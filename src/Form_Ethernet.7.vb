' Refreshes NPlot plot surfaces for up to five sensors from shared logger arrays: force Fx/Fy/Fz
' traces, moment Mx/My/Mz traces, and a reset that clears the force traces. Each routine reads the
' time-window width from tbxXwidth, clamps it into (0, xWidthLimit] and sets each X axis to follow
' loggerPastTime. It then sets each Y axis around a fixed center using the height typed in a text
' box. The two drawing routines copy the tail of loggerTime and each checked sensor's arrays into
' new arrays and give them to the plot series. They read loggerCount, loggerTime and
' loggerPastTime, so these must already describe the logged samples when the routines are called.
Imports System.Net.Sockets
Imports NPlot
Imports System.IO.Ports


Partial Public Class Form_Ethernet
    Inherits Form


#Region "Global Variables and Objects"

    '        '@brief	This function is used to draw the graphs of physical quantities in the "Force and Torque" mode
    '        '@date	2019.03.15
    '        '@par Parameter:
    '        '@param[in]	(none)
    Private Sub drawFxFyFz()
        ' Without this guard, a loggerCount of 0 would make the backward search start at index -1,
        ' and loggerTime(-1) throws. At least one sample is therefore required before anything is
        ' plotted.
        If loggerCount < 1 Then Exit Sub
        Dim xWidth As Double
        Dim distributeWidth As Double
        Dim timeStampMin As Double
        Dim yWidth As Double

        ' CType on text that is not numeric throws, and so does an empty box. The width then falls
        ' back to xWidthLimit, and the box is rewritten so it shows the value actually in use.
        Try
            xWidth = CType(tbxXwidth.Text, Double)
        Catch ex As Exception
            xWidth = xWidthLimit
            tbxXwidth.Text = xWidth
        End Try

        ' The width is kept in (0, xWidthLimit]. A zero or negative value, or anything above the
        ' limit, is replaced by the limit and echoed back to tbxXwidth.
        If xWidth > xWidthLimit Or xWidth <= 0 Then
            xWidth = xWidthLimit
            tbxXwidth.Text = xWidth
        End If

        ' Once elapsed time exceeds the width, the window slides. For example, width 10 and
        ' loggerPastTime 25 give an axis from 15 to 25, so the newest sample stays at the right
        ' edge.
        If loggerPastTime > xWidth Then
            timeStampMin = loggerPastTime - xWidth
            ' Only checked sensors have their X axis moved. An unchecked sensor's plot keeps
            ' whatever range it had before.
            If ckbS1.Checked = True Then
                ps2dFxFyFz1.XAxis1.WorldMin = timeStampMin
                ps2dFxFyFz1.XAxis1.WorldMax = loggerPastTime
            End If
            If ckbS2.Checked = True Then
                ps2dFxFyFz2.XAxis1.WorldMin = timeStampMin
                ps2dFxFyFz2.XAxis1.WorldMax = loggerPastTime
            End If
            If ckbS3.Checked = True Then
                ps2dFxFyFz3.XAxis1.WorldMin = timeStampMin
                ps2dFxFyFz3.XAxis1.WorldMax = loggerPastTime
            End If
            If ckbS4.Checked = True Then
                ps2dFxFyFz4.XAxis1.WorldMin = timeStampMin
                ps2dFxFyFz4.XAxis1.WorldMax = loggerPastTime
            End If
            If ckbS5.Checked = True Then
                ps2dFxFyFz5.XAxis1.WorldMin = timeStampMin
                ps2dFxFyFz5.XAxis1.WorldMax = loggerPastTime
            End If


        Else
            ' Before elapsed time reaches the width, the axis is pinned from 0 to xWidth. With
            ' width 10 and loggerPastTime 4, traces start at the left edge and grow toward the
            ' right until the sliding case takes over.
            timeStampMin = 0
            If ckbS1.Checked = True Then
                ps2dFxFyFz1.XAxis1.WorldMin = timeStampMin
                ps2dFxFyFz1.XAxis1.WorldMax = xWidth
            End If
            If ckbS2.Checked = True Then
                ps2dFxFyFz2.XAxis1.WorldMin = timeStampMin
                ps2dFxFyFz2.XAxis1.WorldMax = xWidth
            End If
            If ckbS3.Checked = True Then
                ps2dFxFyFz3.XAxis1.WorldMin = timeStampMin
                ps2dFxFyFz3.XAxis1.WorldMax = xWidth
            End If
            If ckbS4.Checked = True Then
                ps2dFxFyFz4.XAxis1.WorldMin = timeStampMin
                ps2dFxFyFz4.XAxis1.WorldMax = xWidth
            End If
            If ckbS5.Checked = True Then
                ps2dFxFyFz5.XAxis1.WorldMin = timeStampMin
                ps2dFxFyFz5.XAxis1.WorldMax = xWidth
            End If
        End If


        ' An unparsable, zero or negative height falls back to fyRangeDefault.
        Try
            ' Height parsing mirrors the width parsing, except that there is no upper limit here.
            yWidth = CType(tbxYFwidth.Text, Double)
        Catch ex As Exception
            yWidth = fyRangeDefault
        End Try
        If yWidth <= 0 Then
            yWidth = fyRangeDefault
        End If
        ' The parsed or fallback height is always written back to tbxYFwidth, even when it was
        ' valid, so the box and the axes agree.
        tbxYFwidth.Text = yWidth

        ' Y ranges are set on all five force plots whether or not their sensor is checked. The
        ' axis is symmetric about FxFyFzValueRangeCenter: a height of 200 spans 100 below to 100
        ' above the center.
        ps2dFxFyFz1.YAxis1.WorldMin = FxFyFzValueRangeCenter - (yWidth / 2)
        ps2dFxFyFz1.YAxis1.WorldMax = FxFyFzValueRangeCenter + (yWidth / 2)
        ps2dFxFyFz2.YAxis1.WorldMin = FxFyFzValueRangeCenter - (yWidth / 2)
        ps2dFxFyFz2.YAxis1.WorldMax = FxFyFzValueRangeCenter + (yWidth / 2)
        ps2dFxFyFz3.YAxis1.WorldMin = FxFyFzValueRangeCenter - (yWidth / 2)
        ps2dFxFyFz3.YAxis1.WorldMax = FxFyFzValueRangeCenter + (yWidth / 2)
        ps2dFxFyFz4.YAxis1.WorldMin = FxFyFzValueRangeCenter - (yWidth / 2)
        ps2dFxFyFz4.YAxis1.WorldMax = FxFyFzValueRangeCenter + (yWidth / 2)
        ps2dFxFyFz5.YAxis1.WorldMin = FxFyFzValueRangeCenter - (yWidth / 2)
        ps2dFxFyFz5.YAxis1.WorldMax = FxFyFzValueRangeCenter + (yWidth / 2)

        ' The left edge of the visible window is the cutoff for the sample search below. In the
        ' pinned case it is 0.
        distributeWidth = timeStampMin

        Dim searchLoop As Integer
        searchLoop = loggerCount - 1
        ' Walks backward from the newest sample to the first sample older than the window's left
        ' edge. The loop expects loggerTime to rise with index. For example, times {0,1,2,3,4,5}
        ' with a cutoff of 2.5 stop at index 2, so the samples from time 2 onward are kept. One
        ' point lies just left of the window, so the line reaches the edge. With a cutoff of 0 no
        ' time is smaller, and the walk stops at index 0, taking every sample.
        Do Until loggerTime(searchLoop) < distributeWidth Or searchLoop = 0
            searchLoop = searchLoop - 1
        Loop

        ' A VB array declared with upper bound n has n+1 elements. This one therefore holds
        ' exactly loggerCount - searchLoop values, matching the Copy length. In the example above,
        ' 6 - 2 = 4 elements.
        Dim loggerTimeTemp((loggerCount - 1) - searchLoop) As Double
        ' One timestamp slice is built once and shared as the abscissa of every series for every
        ' checked sensor. All those series therefore have the same X values and the same length.
        System.Array.Copy(loggerTime, searchLoop, loggerTimeTemp, 0, loggerCount - searchLoop)

        ' Each checked sensor gets freshly allocated slices, so the plot series hold their own
        ' arrays rather than the logger arrays themselves. Unchecked sensors keep the series data
        ' from their last update.
        If ckbS1.Checked = True Then
            Dim loggerData1FxValue((loggerCount - 1) - searchLoop) As Double
            Dim loggerData1FyValue((loggerCount - 1) - searchLoop) As Double
            Dim loggerData1FzValue((loggerCount - 1) - searchLoop) As Double
            System.Array.Copy(loggerData1Fx, searchLoop, loggerData1FxValue, 0, loggerCount - searchLoop)
            System.Array.Copy(loggerData1Fy, searchLoop, loggerData1FyValue, 0, loggerCount - searchLoop)
            System.Array.Copy(loggerData1Fz, searchLoop, loggerData1FzValue, 0, loggerCount - searchLoop)
            ' Ordinate and abscissa arrays have equal length because both are sized from the same
            ' searchLoop and copied with the same count.
            nppFxData1.OrdinateData = loggerData1FxValue
            nppFyData1.OrdinateData = loggerData1FyValue
            nppFzData1.OrdinateData = loggerData1FzValue
            nppFxData1.AbscissaData = loggerTimeTemp
            nppFyData1.AbscissaData = loggerTimeTemp
            nppFzData1.AbscissaData = loggerTimeTemp
        End If
        If ckbS2.Checked = True Then
            Dim loggerData2FxValue((loggerCount - 1) - searchLoop) As Double
            Dim loggerData2FyValue((loggerCount - 1) - searchLoop) As Double
            Dim loggerData2FzValue((loggerCount - 1) - searchLoop) As Double
            System.Array.Copy(loggerData2Fx, searchLoop, loggerData2FxValue, 0, loggerCount - searchLoop)
            System.Array.Copy(loggerData2Fy, searchLoop, loggerData2FyValue, 0, loggerCount - searchLoop)
            System.Array.Copy(loggerData2Fz, searchLoop, loggerData2FzValue, 0, loggerCount - searchLoop)
            nppFxData2.OrdinateData = loggerData2FxValue
            nppFyData2.OrdinateData = loggerData2FyValue
            nppFzData2.OrdinateData = loggerData2FzValue
            nppFxData2.AbscissaData = loggerTimeTemp
            nppFyData2.AbscissaData = loggerTimeTemp
            nppFzData2.AbscissaData = loggerTimeTemp
        End If
        If ckbS3.Checked = True Then
            Dim loggerData3FxValue((loggerCount - 1) - searchLoop) As Double
            Dim loggerData3FyValue((loggerCount - 1) - searchLoop) As Double
            Dim loggerData3FzValue((loggerCount - 1) - searchLoop) As Double
            System.Array.Copy(loggerData3Fx, searchLoop, loggerData3FxValue, 0, loggerCount - searchLoop)
            System.Array.Copy(loggerData3Fy, searchLoop, loggerData3FyValue, 0, loggerCount - searchLoop)
            System.Array.Copy(loggerData3Fz, searchLoop, loggerData3FzValue, 0, loggerCount - searchLoop)
            nppFxData3.OrdinateData = loggerData3FxValue
            nppFyData3.OrdinateData = loggerData3FyValue
            nppFzData3.OrdinateData = loggerData3FzValue
            nppFxData3.AbscissaData = loggerTimeTemp
            nppFyData3.AbscissaData = loggerTimeTemp
            nppFzData3.AbscissaData = loggerTimeTemp
        End If
        If ckbS4.Checked = True Then
            Dim loggerData4FxValue((loggerCount - 1) - searchLoop) As Double
            Dim loggerData4FyValue((loggerCount - 1) - searchLoop) As Double
            Dim loggerData4FzValue((loggerCount - 1) - searchLoop) As Double
            System.Array.Copy(loggerData4Fx, searchLoop, loggerData4FxValue, 0, loggerCount - searchLoop)
            System.Array.Copy(loggerData4Fy, searchLoop, loggerData4FyValue, 0, loggerCount - searchLoop)
            System.Array.Copy(loggerData4Fz, searchLoop, loggerData4FzValue, 0, loggerCount - searchLoop)
            nppFxData4.OrdinateData = loggerData4FxValue
            nppFyData4.OrdinateData = loggerData4FyValue
            nppFzData4.OrdinateData = loggerData4FzValue
            nppFxData4.AbscissaData = loggerTimeTemp
            nppFyData4.AbscissaData = loggerTimeTemp
            nppFzData4.AbscissaData = loggerTimeTemp
        End If
        If ckbS5.Checked = True Then
            Dim loggerData5FxValue((loggerCount - 1) - searchLoop) As Double
            Dim loggerData5FyValue((loggerCount - 1) - searchLoop) As Double
            Dim loggerData5FzValue((loggerCount - 1) - searchLoop) As Double
            System.Array.Copy(loggerData5Fx, searchLoop, loggerData5FxValue, 0, loggerCount - searchLoop)
            System.Array.Copy(loggerData5Fy, searchLoop, loggerData5FyValue, 0, loggerCount - searchLoop)
            System.Array.Copy(loggerData5Fz, searchLoop, loggerData5FzValue, 0, loggerCount - searchLoop)
            nppFxData5.OrdinateData = loggerData5FxValue
            nppFyData5.OrdinateData = loggerData5FyValue
            nppFzData5.OrdinateData = loggerData5FzValue
            nppFxData5.AbscissaData = loggerTimeTemp
            nppFyData5.AbscissaData = loggerTimeTemp
            nppFzData5.AbscissaData = loggerTimeTemp
        End If
    End Sub

    '        '@brief	This function is used to draw the graphs of physical quantities in the "Moment Mx, My, Mz" mode
    '        '@date	2019.03.15
    '        '@par Parameter:
    '        '@param[in]	(none)
    Private Sub drawMxMyMz()
        ' Follows the same steps as drawFxFyFz, but draws the moment plots. It reads the height
        ' from tbxYMwidth with myRangeDefault as fallback and centers on MxMyMzValueRangeCenter.
        ' It uses the same tbxXwidth width and loggerPastTime, so the force and moment plots show
        ' the same time window. The loggerCount guard protects the backward search from index -1.
        If loggerCount < 1 Then Exit Sub
        Dim xWidth As Double
        Dim distributeWidth As Double
        Dim timeStampMin As Double
        Dim yMWwidth As Double

        Try
            ' A failed conversion falls back to xWidthLimit and rewrites tbxXwidth, just as in the
            ' force routine.
            xWidth = CType(tbxXwidth.Text, Double)
        Catch ex As Exception
            xWidth = xWidthLimit
            tbxXwidth.Text = xWidth
        End Try

        ' The same (0, xWidthLimit] rule applies here. Both routines write back to the same box,
        ' so they cannot disagree on the width.
        If xWidth > xWidthLimit Or xWidth <= 0 Then
            xWidth = xWidthLimit
            tbxXwidth.Text = xWidth
        End If

        ' Sliding window case: a width of 10 at loggerPastTime 25 shows 15 to 25 on every checked
        ' moment plot.
        If loggerPastTime > xWidth Then
            timeStampMin = loggerPastTime - xWidth
            If ckbS1.Checked = True Then
                ps2dMxMyMz1.XAxis1.WorldMin = timeStampMin
                ps2dMxMyMz1.XAxis1.WorldMax = loggerPastTime
            End If
            If ckbS2.Checked = True Then
                ps2dMxMyMz2.XAxis1.WorldMin = timeStampMin
                ps2dMxMyMz2.XAxis1.WorldMax = loggerPastTime
            End If
            If ckbS3.Checked = True Then
                ps2dMxMyMz3.XAxis1.WorldMin = timeStampMin
                ps2dMxMyMz3.XAxis1.WorldMax = loggerPastTime
            End If
            If ckbS4.Checked = True Then
                ps2dMxMyMz4.XAxis1.WorldMin = timeStampMin
                ps2dMxMyMz4.XAxis1.WorldMax = loggerPastTime
            End If
            If ckbS5.Checked = True Then
                ps2dMxMyMz5.XAxis1.WorldMin = timeStampMin
                ps2dMxMyMz5.XAxis1.WorldMax = loggerPastTime
            End If
        Else
            ' Pinned case: while elapsed time is within the width, the moment axes run from 0 to
            ' xWidth.
            timeStampMin = 0
            If ckbS1.Checked = True Then
                ps2dMxMyMz1.XAxis1.WorldMin = timeStampMin
                ps2dMxMyMz1.XAxis1.WorldMax = xWidth
            End If
            If ckbS2.Checked = True Then
                ps2dMxMyMz2.XAxis1.WorldMin = timeStampMin
                ps2dMxMyMz2.XAxis1.WorldMax = xWidth
            End If
            If ckbS3.Checked = True Then
                ps2dMxMyMz3.XAxis1.WorldMin = timeStampMin
                ps2dMxMyMz3.XAxis1.WorldMax = xWidth
            End If
            If ckbS4.Checked = True Then
                ps2dMxMyMz4.XAxis1.WorldMin = timeStampMin
                ps2dMxMyMz4.XAxis1.WorldMax = xWidth
            End If
            If ckbS5.Checked = True Then
                ps2dMxMyMz5.XAxis1.WorldMin = timeStampMin
                ps2dMxMyMz5.XAxis1.WorldMax = xWidth
            End If

        End If
        ' An unparsable, zero or negative height falls back to myRangeDefault. It is written back
        ' to the box.
        Try
            yMWwidth = CType(tbxYMwidth.Text, Double)
        Catch ex As Exception
            yMWwidth = myRangeDefault
        End Try
        ' A zero or negative moment height also falls back, because the Y range must have a
        ' positive span.
        If yMWwidth <= 0 Then
            yMWwidth = myRangeDefault
        End If
        tbxYMwidth.Text = yMWwidth

        ' All five moment plots get the symmetric Y range, checked or not. For example, a height
        ' of 50 spans 25 either side of MxMyMzValueRangeCenter.
        ps2dMxMyMz1.YAxis1.WorldMin = MxMyMzValueRangeCenter - (yMWwidth / 2)
        ps2dMxMyMz1.YAxis1.WorldMax = MxMyMzValueRangeCenter + (yMWwidth / 2)
        ps2dMxMyMz2.YAxis1.WorldMin = MxMyMzValueRangeCenter - (yMWwidth / 2)
        ps2dMxMyMz2.YAxis1.WorldMax = MxMyMzValueRangeCenter + (yMWwidth / 2)
        ps2dMxMyMz3.YAxis1.WorldMin = MxMyMzValueRangeCenter - (yMWwidth / 2)
        ps2dMxMyMz3.YAxis1.WorldMax = MxMyMzValueRangeCenter + (yMWwidth / 2)
        ps2dMxMyMz4.YAxis1.WorldMin = MxMyMzValueRangeCenter - (yMWwidth / 2)
        ps2dMxMyMz4.YAxis1.WorldMax = MxMyMzValueRangeCenter + (yMWwidth / 2)
        ps2dMxMyMz5.YAxis1.WorldMin = MxMyMzValueRangeCenter - (yMWwidth / 2)
        ps2dMxMyMz5.YAxis1.WorldMax = MxMyMzValueRangeCenter + (yMWwidth / 2)

        distributeWidth = timeStampMin

        Dim searchLoop As Integer
        searchLoop = loggerCount - 1
        ' This is the same backward search as the force routine, and it gives the same index for
        ' the same cutoff and logger state. It stops at the first time below the cutoff or at
        ' index 0.
        Do Until loggerTime(searchLoop) < distributeWidth Or searchLoop = 0
            searchLoop = searchLoop - 1
        Loop

        ' Sized to loggerCount - searchLoop elements, so the Copy below fills it completely.
        Dim loggerTimeTemp((loggerCount - 1) - searchLoop) As Double
        System.Array.Copy(loggerTime, searchLoop, loggerTimeTemp, 0, loggerCount - searchLoop)

        ' Copies the moment arrays of each checked sensor from searchLoop to the newest sample.
        ' All three components of a sensor share loggerTimeTemp as X values.
        If ckbS1.Checked = True Then
            Dim loggerData1MxValue((loggerCount - 1) - searchLoop) As Double
            Dim loggerData1MyValue((loggerCount - 1) - searchLoop) As Double
            Dim loggerData1MzValue((loggerCount - 1) - searchLoop) As Double
            System.Array.Copy(loggerData1Mx, searchLoop, loggerData1MxValue, 0, loggerCount - searchLoop)
            System.Array.Copy(loggerData1My, searchLoop, loggerData1MyValue, 0, loggerCount - searchLoop)
            System.Array.Copy(loggerData1Mz, searchLoop, loggerData1MzValue, 0, loggerCount - searchLoop)
            ' Each component series receives its own new array. Later writes to loggerData1Mx and
            ' its siblings do not change what was handed to the plot here.
            nppMxData1.OrdinateData = loggerData1MxValue
            nppMyData1.OrdinateData = loggerData1MyValue
            nppMzData1.OrdinateData = loggerData1MzValue
            nppMxData1.AbscissaData = loggerTimeTemp
            nppMyData1.AbscissaData = loggerTimeTemp
            nppMzData1.AbscissaData = loggerTimeTemp
        End If
        If ckbS2.Checked = True Then
            Dim loggerData2MxValue((loggerCount - 1) - searchLoop) As Double
            Dim loggerData2MyValue((loggerCount - 1) - searchLoop) As Double
            Dim loggerData2MzValue((loggerCount - 1) - searchLoop) As Double
            System.Array.Copy(loggerData2Mx, searchLoop, loggerData2MxValue, 0, loggerCount - searchLoop)
            System.Array.Copy(loggerData2My, searchLoop, loggerData2MyValue, 0, loggerCount - searchLoop)
            System.Array.Copy(loggerData2Mz, searchLoop, loggerData2MzValue, 0, loggerCount - searchLoop)
            nppMxData2.OrdinateData = loggerData2MxValue
            nppMyData2.OrdinateData = loggerData2MyValue
            nppMzData2.OrdinateData = loggerData2MzValue
            nppMxData2.AbscissaData = loggerTimeTemp
            nppMyData2.AbscissaData = loggerTimeTemp
            nppMzData2.AbscissaData = loggerTimeTemp
        End If
        If ckbS3.Checked = True Then
            Dim loggerData3MxValue((loggerCount - 1) - searchLoop) As Double
            Dim loggerData3MyValue((loggerCount - 1) - searchLoop) As Double
            Dim loggerData3MzValue((loggerCount - 1) - searchLoop) As Double
            System.Array.Copy(loggerData3Mx, searchLoop, loggerData3MxValue, 0, loggerCount - searchLoop)
            System.Array.Copy(loggerData3My, searchLoop, loggerData3MyValue, 0, loggerCount - searchLoop)
            System.Array.Copy(loggerData3Mz, searchLoop, loggerData3MzValue, 0, loggerCount - searchLoop)
            nppMxData3.OrdinateData = loggerData3MxValue
            nppMyData3.OrdinateData = loggerData3MyValue
            nppMzData3.OrdinateData = loggerData3MzValue
            nppMxData3.AbscissaData = loggerTimeTemp
            nppMyData3.AbscissaData = loggerTimeTemp
            nppMzData3.AbscissaData = loggerTimeTemp
        End If
        If ckbS4.Checked = True Then
            Dim loggerData4MxValue((loggerCount - 1) - searchLoop) As Double
            Dim loggerData4MyValue((loggerCount - 1) - searchLoop) As Double
            Dim loggerData4MzValue((loggerCount - 1) - searchLoop) As Double
            System.Array.Copy(loggerData4Mx, searchLoop, loggerData4MxValue, 0, loggerCount - searchLoop)
            System.Array.Copy(loggerData4My, searchLoop, loggerData4MyValue, 0, loggerCount - searchLoop)
            System.Array.Copy(loggerData4Mz, searchLoop, loggerData4MzValue, 0, loggerCount - searchLoop)
            nppMxData4.OrdinateData = loggerData4MxValue
            nppMyData4.OrdinateData = loggerData4MyValue
            nppMzData4.OrdinateData = loggerData4MzValue
            nppMxData4.AbscissaData = loggerTimeTemp
            nppMyData4.AbscissaData = loggerTimeTemp
            nppMzData4.AbscissaData = loggerTimeTemp
        End If
        If ckbS5.Checked = True Then
            Dim loggerData5MxValue((loggerCount - 1) - searchLoop) As Double
            Dim loggerData5MyValue((loggerCount - 1) - searchLoop) As Double
            Dim loggerData5MzValue((loggerCount - 1) - searchLoop) As Double
            System.Array.Copy(loggerData5Mx, searchLoop, loggerData5MxValue, 0, loggerCount - searchLoop)
            System.Array.Copy(loggerData5My, searchLoop, loggerData5MyValue, 0, loggerCount - searchLoop)
            System.Array.Copy(loggerData5Mz, searchLoop, loggerData5MzValue, 0, loggerCount - searchLoop)
            nppMxData5.OrdinateData = loggerData5MxValue
            nppMyData5.OrdinateData = loggerData5MyValue
            nppMzData5.OrdinateData = loggerData5MzValue
            nppMxData5.AbscissaData = loggerTimeTemp
            nppMyData5.AbscissaData = loggerTimeTemp
            nppMzData5.AbscissaData = loggerTimeTemp
        End If

    End Sub
    ''' <summary>
    ''' Resets the force plots to an empty-looking state, using the current width, height and
    ''' loggerPastTime. It reads no logger arrays, so it needs no loggerCount guard. Unlike
    ''' drawFxFyFz, it updates all five plots without consulting the sensor check boxes.
    ''' </summary>
    Private Sub drawFxFyFz_reset()
        Dim xWidth As Double
        Dim timeStampMin As Double
        Dim yFwidth As Double

        Try
            ' Width parsing matches the drawing routines: unparsable text falls back to
            ' xWidthLimit and is written back.
            xWidth = CType(tbxXwidth.Text, Double)
        Catch ex As Exception
            xWidth = xWidthLimit
            tbxXwidth.Text = xWidth
        End Try

        If xWidth > xWidthLimit Or xWidth <= 0 Then
            xWidth = xWidthLimit
            tbxXwidth.Text = xWidth
        End If

        ' Whether the window slides or is pinned depends on the current loggerPastTime. If that is
        ' still large, the reset plots keep a late window, such as 15 to 25 for width 10 at time
        ' 25.
        If loggerPastTime > xWidth Then
            timeStampMin = loggerPastTime - xWidth
            ps2dFxFyFz1.XAxis1.WorldMin = timeStampMin
            ps2dFxFyFz1.XAxis1.WorldMax = loggerPastTime

            ps2dFxFyFz2.XAxis1.WorldMin = timeStampMin
            ps2dFxFyFz2.XAxis1.WorldMax = loggerPastTime

            ps2dFxFyFz3.XAxis1.WorldMin = timeStampMin
            ps2dFxFyFz3.XAxis1.WorldMax = loggerPastTime

            ps2dFxFyFz4.XAxis1.WorldMin = timeStampMin
            ps2dFxFyFz4.XAxis1.WorldMax = loggerPastTime

            ps2dFxFyFz5.XAxis1.WorldMin = timeStampMin
            ps2dFxFyFz5.XAxis1.WorldMax = loggerPastTime
        Else
            ' With elapsed time inside the width, every force plot returns to the 0 to xWidth
            ' range.
            timeStampMin = 0
            ps2dFxFyFz1.XAxis1.WorldMin = timeStampMin
            ps2dFxFyFz1.XAxis1.WorldMax = xWidth

            ps2dFxFyFz2.XAxis1.WorldMin = timeStampMin
            ps2dFxFyFz2.XAxis1.WorldMax = xWidth

            ps2dFxFyFz3.XAxis1.WorldMin = timeStampMin
            ps2dFxFyFz3.XAxis1.WorldMax = xWidth

            ps2dFxFyFz4.XAxis1.WorldMin = timeStampMin
            ps2dFxFyFz4.XAxis1.WorldMax = xWidth

            ps2dFxFyFz5.XAxis1.WorldMin = timeStampMin
            ps2dFxFyFz5.XAxis1.WorldMax = xWidth
        End If

        ' An unparsable, zero or negative height falls back to fyRangeDefault and is echoed back
        ' to the box, as in drawFxFyFz.
        Try
            yFwidth = CType(tbxYFwidth.Text, Double)
        Catch ex As Exception
            yFwidth = fyRangeDefault
        End Try
        If yFwidth <= 0 Then
            yFwidth = fyRangeDefault
        End If
        tbxYFwidth.Text = yFwidth

        ' The same symmetric Y range as the force drawing routine, applied unconditionally to the
        ' five plots.
        ps2dFxFyFz1.YAxis1.WorldMin = FxFyFzValueRangeCenter - (yFwidth / 2)
        ps2dFxFyFz1.YAxis1.WorldMax = FxFyFzValueRangeCenter + (yFwidth / 2)

        ps2dFxFyFz2.YAxis1.WorldMin = FxFyFzValueRangeCenter - (yFwidth / 2)
        ps2dFxFyFz2.YAxis1.WorldMax = FxFyFzValueRangeCenter + (yFwidth / 2)

        ps2dFxFyFz3.YAxis1.WorldMin = FxFyFzValueRangeCenter - (yFwidth / 2)
        ps2dFxFyFz3.YAxis1.WorldMax = FxFyFzValueRangeCenter + (yFwidth / 2)

        ps2dFxFyFz4.YAxis1.WorldMin = FxFyFzValueRangeCenter - (yFwidth / 2)
        ps2dFxFyFz4.YAxis1.WorldMax = FxFyFzValueRangeCenter + (yFwidth / 2)

        ps2dFxFyFz5.YAxis1.WorldMin = FxFyFzValueRangeCenter - (yFwidth / 2)
        ps2dFxFyFz5.YAxis1.WorldMax = FxFyFzValueRangeCenter + (yFwidth / 2)

        ' A one-element Double array holds 0.0 by default. Every force series is therefore
        ' replaced by a single point at time 0 with value 0, which clears the previous traces.
        Dim loggerTimeR(0) As Double
        Dim loggerDataR1Fx(0) As Double
        Dim loggerDataR1Fy(0) As Double
        Dim loggerDataR1Fz(0) As Double
        nppFxData1.OrdinateData = loggerDataR1Fx
        nppFyData1.OrdinateData = loggerDataR1Fy
        nppFzData1.OrdinateData = loggerDataR1Fz
        ' One shared one-element time array serves as the abscissa for all fifteen reset series,
        ' so each ordinate array has a matching length of one.
        nppFxData1.AbscissaData = loggerTimeR
        nppFyData1.AbscissaData = loggerTimeR
        nppFzData1.AbscissaData = loggerTimeR

        Dim loggerDataR2Fx(0) As Double
        Dim loggerDataR2Fy(0) As Double
        Dim loggerDataR2Fz(0) As Double
        nppFxData2.OrdinateData = loggerDataR2Fx
        nppFyData2.OrdinateData = loggerDataR2Fy
        nppFzData2.OrdinateData = loggerDataR2Fz
        nppFxData2.AbscissaData = loggerTimeR
        nppFyData2.AbscissaData = loggerTimeR
        nppFzData2.AbscissaData = loggerTimeR

        Dim loggerDataR3Fx(0) As Double
        Dim loggerDataR3Fy(0) As Double
        Dim loggerDataR3Fz(0) As Double
        nppFxData3.OrdinateData = loggerDataR3Fx
        nppFyData3.OrdinateData = loggerDataR3Fy
        nppFzData3.OrdinateData = loggerDataR3Fz
        nppFxData3.AbscissaData = loggerTimeR
        nppFyData3.AbscissaData = loggerTimeR
        nppFzData3.AbscissaData = loggerTimeR

        ' Sensor 4 is cleared in the same way, with its own zero-valued ordinate arrays.
        Dim loggerDataR4Fx(0) As Double
        Dim loggerDataR4Fy(0) As Double
        Dim loggerDataR4Fz(0) As Double
        nppFxData4.OrdinateData = loggerDataR4Fx
        nppFyData4.OrdinateData = loggerDataR4Fy
        nppFzData4.OrdinateData = loggerDataR4Fz
        nppFxData4.AbscissaData = loggerTimeR
        nppFyData4.AbscissaData = loggerTimeR
        nppFzData4.AbscissaData = loggerTimeR

        Dim loggerDataR5Fx(0) As Double
        Dim loggerDataR5Fy(0) As Double
        Dim loggerDataR5Fz(0) As Double
        ' Sensor 5 receives the same single zero point. After this, all five force plots show only
        ' the origin sample until drawFxFyFz assigns new slices.
        nppFxData5.OrdinateData = loggerDataR5Fx
        nppFyData5.OrdinateData = loggerDataR5Fy
        nppFzData5.OrdinateData = loggerDataR5Fz
        nppFxData5.AbscissaData = loggerTimeR
        nppFyData5.AbscissaData = loggerTimeR
        nppFzData5.AbscissaData = loggerTimeR
    End Sub

#End Region 'drawing function
End Class
