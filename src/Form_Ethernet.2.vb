' Holds the state of an Ethernet force/moment sensor form for up to five sensors. It keeps the
' device address and port, two-character hex command codes, run-state flags, and redraw timing
' tables. It also holds one NPlot line plot per sensor and axis (Fx, Fy, Fz, Mx, My, Mz) and
' parallel logger arrays sized by MEASURE_COUNT. The constructor builds the designer controls, and
' Dispose releases them before the base form.
Imports System.Net.Sockets
Imports NPlot
Imports OpenTK
Imports OpenTK.Graphics.OpenGL
Imports OpenTK.GLControl

Partial Class Form_Ethernet
    Inherits System.Windows.Forms.Form

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '   メンバー定義
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++

    Private hardwareVersion As Integer = 1
    ''' <summary>
    ''' Five sensors match the five numbered groups of plots and logger arrays and the five slots of
    ''' offset.
    ''' </summary>
    Private sensorNum As Integer = 5
    Private sensorDataSize As Integer = 100
    ''' <summary>
    ''' The address and port are kept as strings, so they must be parsed before a socket can use
    ''' them.
    ''' </summary>
    Private distinationIP As String = "192.168.0.200"
    Private distinationPort As String = "1366"
    Private dataRcvEndFlag As Boolean = False
    Private dataSndEndFlag As Boolean = False
    ''' <summary>
    ''' Each device command is a two-character hex string, for example "F0" or "B2".
    ''' </summary>
    Private commandStart As String = "F0"
    Private commandData As String = "E0"
    Private commandRestart As String = "C0"
    Private commandBoot As String = "B0"
    Private commandStop As String = "B2"
    Private commandReset As String = "B4"
    Private commandSelect As String = "A0"
    Private commandVersion As String = "A2"
    Private commandStatus As String = "80"
    Private responseMessage As String = ""                                          ' デバック用にテキスト表示する
    ''' <summary>
    ''' INTERVAL_TIME and MEASURE_COUNT sit apart from intervalTime and limitCount, which start at
    ''' 100 and 200000, so limitCount begins equal to the logger capacity.
    ''' </summary>
    Private INTERVAL_TIME As UInt32 = 1
    Private MEASURE_COUNT As UInt32 = 200000
    Private intervalTime As UInt32 = 100
    Private limitCount As UInt32 = 200000
    Private tempTimer As UInt32 = 1000
    Private tempCounter As UInt32 = 0

    ''' <summary>
    ''' The switch value is meant to stay between 0 and redrawGraphMaxNumber (5), which fits both
    ''' six-element tables below.
    ''' </summary>
    Private redrawGraphSwitch As Byte = 0                                           ' スイッチ切り替え用(線の再描写)
    Private redrawGraphCheckNumber() As Byte = {&H0, &H1, &H2, &H3, &H4, 5}         ' スイッチ切り替え用(線の再描写)
    Private redrawGraphMaxNumber As Byte = 5                                        ' 最大カウント(線の再描写)
    ''' <summary>
    ''' Index 0 holds 0, and indices 1 to 5 fall from 0.25 to 0.1, so a higher switch value picks a
    ''' shorter redraw timing.
    ''' </summary>
    Private redrawGraphTiming() As Double = {0, 0.25, 0.2, 0.15, 0.125, 0.1}        ' 再描写のタイミング()

    Private stopFlag As Boolean = False
    Private calibFlag As Boolean = False
    Private selectFlag As Boolean = False
    Private initFlag As Boolean = False
    Private endFlag As Boolean = False
    Private startReqFlag As Boolean = False
    Private endReqFlag As Boolean = False

    ''' <summary>
    ''' One LinePlot for the x axis, separate from the thirty data series.
    ''' </summary>
    Private xAxis As NPlot.LinePlot = New NPlot.LinePlot()

    ''' <summary>
    ''' Thirty series, six channels for each of the five sensors, all created up front so they exist
    ''' before any data arrives.
    ''' </summary>
    Private nppFxData1 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppFyData1 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppFzData1 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppMxData1 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppMyData1 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppMzData1 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppFxData2 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppFyData2 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppFzData2 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppMxData2 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppMyData2 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppMzData2 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppFxData3 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppFyData3 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppFzData3 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppMxData3 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppMyData3 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppMzData3 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppFxData4 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppFyData4 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppFzData4 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppMxData4 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppMyData4 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppMzData4 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppFxData5 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppFyData5 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppFzData5 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppMxData5 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppMyData5 As NPlot.LinePlot = New NPlot.LinePlot()
    Private nppMzData5 As NPlot.LinePlot = New NPlot.LinePlot()

    ''' <summary>
    ''' Centres for the force and moment value ranges, both starting at zero.
    ''' </summary>
    Private FxFyFzValueRangeCenter As Double = 0
    Private MxMyMzValueRangeCenter As Double = 0

    Private loggerCount As UInt32 = 0
    ''' <summary>
    ''' An upper bound of MEASURE_COUNT - 1 gives exactly MEASURE_COUNT slots (0 to 199999).
    ''' Instance initializers run in declaration order, so MEASURE_COUNT must stay declared above
    ''' these arrays.
    ''' </summary>
    Private loggerIndex(MEASURE_COUNT - 1) As UInt16
    Private loggerInterval(MEASURE_COUNT - 1) As UInt32
    Private loggerTime(MEASURE_COUNT - 1) As Double

    ''' <summary>
    ''' Upper bound 4 gives five elements, one per sensor, indexed 0 to 4.
    ''' </summary>
    Private offset(4) As SensorData

    ''' <summary>
    ''' The thirty Double arrays take 30 × 200000 × 8 = 48,000,000 bytes together, allocated
    ''' whenever the form is constructed.
    ''' </summary>
    Private loggerData1Fx(MEASURE_COUNT - 1) As Double
    Private loggerData1Fy(MEASURE_COUNT - 1) As Double
    Private loggerData1Fz(MEASURE_COUNT - 1) As Double
    Private loggerData1Mx(MEASURE_COUNT - 1) As Double
    Private loggerData1My(MEASURE_COUNT - 1) As Double
    Private loggerData1Mz(MEASURE_COUNT - 1) As Double
    Private loggerData2Fx(MEASURE_COUNT - 1) As Double
    Private loggerData2Fy(MEASURE_COUNT - 1) As Double
    Private loggerData2Fz(MEASURE_COUNT - 1) As Double
    Private loggerData2Mx(MEASURE_COUNT - 1) As Double
    Private loggerData2My(MEASURE_COUNT - 1) As Double
    Private loggerData2Mz(MEASURE_COUNT - 1) As Double
    Private loggerData3Fx(MEASURE_COUNT - 1) As Double
    Private loggerData3Fy(MEASURE_COUNT - 1) As Double
    Private loggerData3Fz(MEASURE_COUNT - 1) As Double
    Private loggerData3Mx(MEASURE_COUNT - 1) As Double
    Private loggerData3My(MEASURE_COUNT - 1) As Double
    Private loggerData3Mz(MEASURE_COUNT - 1) As Double
    Private loggerData4Fx(MEASURE_COUNT - 1) As Double
    Private loggerData4Fy(MEASURE_COUNT - 1) As Double
    Private loggerData4Fz(MEASURE_COUNT - 1) As Double
    Private loggerData4Mx(MEASURE_COUNT - 1) As Double
    Private loggerData4My(MEASURE_COUNT - 1) As Double
    Private loggerData4Mz(MEASURE_COUNT - 1) As Double
    Private loggerData5Fx(MEASURE_COUNT - 1) As Double
    Private loggerData5Fy(MEASURE_COUNT - 1) As Double
    Private loggerData5Fz(MEASURE_COUNT - 1) As Double
    Private loggerData5Mx(MEASURE_COUNT - 1) As Double
    Private loggerData5My(MEASURE_COUNT - 1) As Double
    Private loggerData5Mz(MEASURE_COUNT - 1) As Double

    ' Graph
    Private xWidthLimit As Double = 10  ' 前回処理からの開始時間[sec]

    ''' <summary>
    ''' The time window drawn on the graph, in seconds, matching xRangeDefault.
    ''' </summary>
    Private LoggerTimeDrawRange As Double = 10   ' 10秒

    ''' <summary>
    ''' Allowed value widths of 1,000,000 in the units stated, mN for force and mNmm for moment.
    ''' </summary>
    Private LOGGER_INT_FxFyFz_Width As Long = 1000000   ' FxFyFzの許容値幅[mN]
    Private LOGGER_INT_MxMyMz_Width As Long = 1000000   ' MxMyMzの許容値幅[mNmm] ' #011_20191015

    ''' <summary>
    ''' Default ranges: 10 for the x axis, 40 for force and 0.2 for moment.
    ''' </summary>
    Private xRangeDefault As Double = 10
    Private fyRangeDefault As Double = 40
    Private myRangeDefault As Double = 0.2

    ''' <summary>
    ''' Starts True, with both draw-start counters at zero.
    ''' </summary>
    Private timerCounterFlag As Boolean = True
    Private drawStartTimerCount As Long = 0
    Private drawStartTimerCountForText As Long = 0

    ''' <summary>
    ''' Field initializers, including the large logger arrays, run before InitializeComponent in
    ''' this body.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the components throws.
        Try

            ' Components are disposed only on an explicit Dispose call (disposing True) and only
            ' if the container was created.
            If disposing AndAlso (components IsNot Nothing) Then

                components.Dispose()

            End If

        Finally

            ' The base form releases its own handle and controls after the components.
            MyBase.Dispose(disposing)

        End Try
    End Sub

End Class
