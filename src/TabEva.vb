''' <summary>
''' A Windows Forms tab that opens two GPIB multimeters on load, both on board 0 at addresses 22 and
''' 17 and set to DC voltage. Each meter's button starts one reading, polls until the meter reports
''' completion, then shows the fetched value in that meter's text box. The click handlers use the
''' instruments opened by the load handler.
''' </summary>
Public Class TabEva

    Dim DigitalMultimeter As IAgilent34401A
    Dim DigitalMultimeter2 As IAdvantestR6581

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Public time() As Long

    Private Sub TabEva_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load
        btn34401Ameas.Enabled = True

        Dim directory As String
        directory = System.IO.Directory.GetCurrentDirectory()
        ' Only the text box is set here; the folder is not created.
        tbxFileDirectory.Text = directory & "\data"


        Me.DigitalMultimeter = New Agilent34401A()
        With Me.DigitalMultimeter
            .BoardNumber = 0
            .Address = 22
            .Timeout = Gpib.TimeoutType.VeryLongTime
        End With

        ' PC に機器を接続します
        With Me.DigitalMultimeter
            .Open()
            .MeasureFunction = Multimeter.FunctionType.VoltageDC
            .SetMeasureRangeAuto()
            ' One hundred power-line cycles per reading makes each measurement slow, which the
            ' very long timeout above allows for.
            .Nplc = 100
            .TriggerSource = Multimeter.TriggerSourceType.Imm
        End With
        '        MultiMeter2
        Me.DigitalMultimeter2 = New AdvantestR6581()
        With Me.DigitalMultimeter2
            .BoardNumber = 0
            .Address = 17
            .Timeout = Gpib.TimeoutType.VeryLongTime
        End With

        ' PC に機器を接続します
        With Me.DigitalMultimeter2
            .Open()
            .MeasureFunction = Multimeter.FunctionType.VoltageDC
            .Nplc = 10
        End With

    End Sub

    Private Sub btn34401Ameas_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btn34401Ameas.Click
        Dim stat As Boolean
        Dim ave As Double = 0

        DigitalMultimeter.Initiate()
        ' Repeats OPC with no delay or limit on the UI thread, so the form stays unresponsive
        ' until the meter finishes.
        Do
            stat = DigitalMultimeter.OPC
        Loop Until stat = "True"

        Dim temp As Double = DigitalMultimeter.Fetch

        ' The Double is converted to text implicitly.
        tbx34401Ares.Text = temp

    End Sub

    Private Sub btnR6581meas_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnR6581meas.Click
        Dim stat As Boolean
        Dim ave As Double = 0

        DigitalMultimeter2.Initiate()
        ' Same wait-then-fetch order as the other meter, at 10 power-line cycles.
        Do
            stat = DigitalMultimeter2.OPC
        Loop Until stat = "True"

        Dim temp As Double = DigitalMultimeter2.Fetch

        tbxR6581res.Text = temp
    End Sub
End Class
