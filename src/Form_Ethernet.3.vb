' Prepares the Ethernet form when it loads. It records a working directory, shows the assembly's
' file version in the status strip, and stores the current and invariant cultures in fields. It
' then selects the decimal separator entry in cbxSeparator that matches the current culture. Next
' it wires ten NPlot surfaces, five for forces and five for moments, each with three coloured line
' plots and the shared xAxis, and calls initializeGraphic. It ends by setting the default enabled
' state of buttons and group boxes and calling checkTimerCounter.
Imports NPlot
Imports System.IO
Imports System.Globalization

Partial Public Class Form_Ethernet
    Inherits System.Windows.Forms.Form


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The directory is only captured when the field is still empty, so a path stored earlier
        ' is kept and not replaced by the process working directory.
        If strCurrentDir = "" Then
            'store the current directory path
            strCurrentDir = Directory.GetCurrentDirectory()
        End If
        'get the application version and place it in the TSSL_AppVersion status string
        Dim oInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly().Location)
        TSSL_AppVersion.Text = "Application Version : " & oInfo.FileVersion.ToString


        'setup the number formatting variables for this device
        'backup current culture
        cultureBackup = CultureInfo.CurrentCulture
        'setup the invariant cultureinfo - use for string to double conversion with always a point "." as decimal separator
        cultureInvariant = CultureInfo.InvariantCulture
        'check the current culture and select the correct number format in the combobox
        If cultureBackup.NumberFormat.NumberDecimalSeparator = "," Then
            ' Index 1 is chosen only when the culture uses a comma as decimal separator (for
            ' example a German culture, where 1,5 means one and a half); every other separator,
            ' including ".", falls through to index 0.
            cbxSeparator.SelectedIndex = 1
        Else
            cbxSeparator.SelectedIndex = 0
        End If

        '---- setup the graph plots, plot colors and axis
        'graph 1 - force 1
        ps2dFxFyFz1.Add(nppFxData1)
        ' On every force graph Fx is drawn red, Fy blue and Fz green, each with a two-pixel pen,
        ' so the colour meaning stays the same across all five surfaces.
        ps2dFxFyFz1.Add(nppFyData1)
        ps2dFxFyFz1.Add(nppFzData1)
        nppFyData1.Pen.Color = Color.Blue
        nppFxData1.Pen.Color = Color.Red
        nppFzData1.Pen.Color = Color.Green
        nppFyData1.Pen.Width = 2
        nppFxData1.Pen.Width = 2
        nppFzData1.Pen.Width = 2
        ' The same xAxis instance is added to every one of the ten plot surfaces, so all graphs
        ' share one x axis object.
        ps2dFxFyFz1.Add(xAxis)
        ' graph 2 -force 2
        ps2dFxFyFz2.Add(nppFxData2)
        ps2dFxFyFz2.Add(nppFyData2)
        ps2dFxFyFz2.Add(nppFzData2)
        nppFyData2.Pen.Color = Color.Blue
        nppFxData2.Pen.Color = Color.Red
        nppFzData2.Pen.Color = Color.Green
        nppFyData2.Pen.Width = 2
        nppFxData2.Pen.Width = 2
        nppFzData2.Pen.Width = 2
        ps2dFxFyFz2.Add(xAxis)
        'graph 3 - force 3
        ps2dFxFyFz3.Add(nppFxData3)
        ps2dFxFyFz3.Add(nppFyData3)
        ps2dFxFyFz3.Add(nppFzData3)
        nppFyData3.Pen.Color = Color.Blue
        nppFxData3.Pen.Color = Color.Red
        nppFzData3.Pen.Color = Color.Green
        nppFyData3.Pen.Width = 2
        nppFxData3.Pen.Width = 2
        nppFzData3.Pen.Width = 2
        ps2dFxFyFz3.Add(xAxis)
        'graph 4 - force 4
        ps2dFxFyFz4.Add(nppFxData4)
        ps2dFxFyFz4.Add(nppFyData4)
        ps2dFxFyFz4.Add(nppFzData4)
        nppFyData4.Pen.Color = Color.Blue
        nppFxData4.Pen.Color = Color.Red
        nppFzData4.Pen.Color = Color.Green
        nppFyData4.Pen.Width = 2
        nppFxData4.Pen.Width = 2
        nppFzData4.Pen.Width = 2
        ps2dFxFyFz4.Add(xAxis)
        'graph 5 - force 5
        ps2dFxFyFz5.Add(nppFxData5)
        ps2dFxFyFz5.Add(nppFyData5)
        ps2dFxFyFz5.Add(nppFzData5)
        nppFyData5.Pen.Color = Color.Blue
        nppFxData5.Pen.Color = Color.Red
        nppFzData5.Pen.Color = Color.Green
        nppFyData5.Pen.Width = 2
        nppFxData5.Pen.Width = 2
        nppFzData5.Pen.Width = 2
        ps2dFxFyFz5.Add(xAxis)
        'graph 1 - moment 1
        ps2dMxMyMz1.Add(nppMxData1)
        ps2dMxMyMz1.Add(nppMyData1)
        ps2dMxMyMz1.Add(nppMzData1)
        nppMxData1.Pen.Color = Color.Red
        nppMyData1.Pen.Color = Color.Blue
        nppMzData1.Pen.Color = Color.Green
        nppMyData1.Pen.Width = 2
        nppMxData1.Pen.Width = 2
        nppMzData1.Pen.Width = 2
        ps2dMxMyMz1.Add(xAxis)
        'graph 2 - moment 2
        ps2dMxMyMz2.Add(nppMxData2)
        ps2dMxMyMz2.Add(nppMyData2)
        ps2dMxMyMz2.Add(nppMzData2)
        nppMxData2.Pen.Color = Color.Red
        nppMyData2.Pen.Color = Color.Blue
        nppMzData2.Pen.Color = Color.Green
        nppMyData2.Pen.Width = 2
        nppMxData2.Pen.Width = 2
        nppMzData2.Pen.Width = 2
        ps2dMxMyMz2.Add(xAxis)
        'graph 3 - moment 3
        ps2dMxMyMz3.Add(nppMxData3)
        ps2dMxMyMz3.Add(nppMyData3)
        ps2dMxMyMz3.Add(nppMzData3)
        nppMxData3.Pen.Color = Color.Red
        nppMyData3.Pen.Color = Color.Blue
        nppMzData3.Pen.Color = Color.Green
        nppMyData3.Pen.Width = 2
        nppMxData3.Pen.Width = 2
        nppMzData3.Pen.Width = 2
        ps2dMxMyMz3.Add(xAxis)
        'graph 4 - moment 4
        ps2dMxMyMz4.Add(nppMxData4)
        ps2dMxMyMz4.Add(nppMyData4)
        ps2dMxMyMz4.Add(nppMzData4)
        nppMxData4.Pen.Color = Color.Red
        nppMyData4.Pen.Color = Color.Blue
        nppMzData4.Pen.Color = Color.Green
        nppMyData4.Pen.Width = 2
        nppMxData4.Pen.Width = 2
        nppMzData4.Pen.Width = 2
        ps2dMxMyMz4.Add(xAxis)
        'graph 5 - moment 5
        ps2dMxMyMz5.Add(nppMxData5)
        ps2dMxMyMz5.Add(nppMyData5)
        ps2dMxMyMz5.Add(nppMzData5)
        nppMxData5.Pen.Color = Color.Red
        nppMyData5.Pen.Color = Color.Blue
        nppMzData5.Pen.Color = Color.Green
        nppMyData5.Pen.Width = 2
        nppMxData5.Pen.Width = 2
        nppMzData5.Pen.Width = 2
        ps2dMxMyMz5.Add(xAxis)

        ' initializeGraphic runs only after all ten surfaces have their plots and axis attached.
        initializeGraphic()


        'disable the buttons per default. bind button is enabled
        btnBind.Enabled = True
        ' At load only btnBind is usable; every other command button and both the sensor-setting
        ' and operation group boxes start disabled.
        btnFree.Enabled = False
        btnInit.Enabled = False
        btnStart.Enabled = False
        btnStop.Enabled = False
        btnReset.Enabled = False
        btnStatus.Enabled = False
        gbxSensorSetting.Enabled = False
        gbxOperation.Enabled = False


        'tab board temp sensor
        tbxTempInterval.Enabled = True
        ' On the board temperature tab the interval box can be edited, but the immediate-read
        ' button starts disabled.
        btnTempImmediately.Enabled = False


        ' checkTimerCounter is called last, after the default enabled states are set, so any
        ' control state it changes is not overwritten by the defaults above.
        checkTimerCounter()

    End Sub


End Class
