' Runs one temperature step of an evaluation and logs measurement rows. stabilityTemperature first
' waits for the chamber to hold the target. Only if that succeeds does it wait for the
' thermometer. It appends 200 and 300 records to the sample file of each filled port and returns 1
' only when both stages became stable, else -2. MeasureMatrixCycle optionally reads a temperature,
' runs MEASURE3 and passes each of the six axis results to dataSave2, which appends one
' comma-separated row to the file chosen by value. Both wait loops call DoEvents so window
' messages keep being processed between polls.
Imports System.Threading

Partial Public Class TabEval
    Inherits System.Windows.Forms.UserControl

    '--------------------------------
    ' コマンドで与えられた測定温度への設定
    ' 引数　設定値（セットする温度)
    '--------------------------------
    Public Function stabilityTemperature(ByVal value As Integer) As Integer

        Dim stabilityChamGo As Integer
        Dim stabilityTgo As Integer
        Dim JudgeTemperature As String
        Dim JudgeThermometer As String
        Dim stabilityTotalGo As Integer
        Dim start As Long   'タイマー用
        Dim result As Long
        ' 21600000 ms is 6 hours, and the same limit is reused for the thermometer stage after
        ' start is reset.
        Dim timeOut As Long = 21600000  'チャンバー安定待ちの制限時間 6時間

        JudgeTemperature = ""
        JudgeThermometer = ""

        '恒温槽を目標とする設定温度にし（但し連結槽から）、安定までタイムアウトまで待つ
        Chamber.SetMode(EspecSH241.ModeType.Constant)
        Chamber.Control("ON")

        ' 現在時刻の取得
        start = timeGetTime()

        ' 経過時間
        result = 0

        ' 目標値に達するか、１０秒以内にキャプチャーされた値と設定値との差が0.3度
        ' 以内でなければならない。
        Do
            ' The target is rewritten on every pass, and CheckStability tests the same
            ' inputTemp(value) with a 0.3 tolerance over inputChamberStabilityTime; a return of 1
            ' means stable.
            Chamber.TargetTemperature = inputTemp(value)                                      ' 目標値をセットする
            stabilityChamGo = Chamber.CheckStability(inputTemp(value), 0.3, inputChamberStabilityTime)
            System.Windows.Forms.Application.DoEvents()

            ' 現在時刻の取得
            result = timeGetTime() - start
        Loop Until stabilityChamGo = 1 Or result > timeOut Or StopBtnPushFlag = True


        Dim count As Integer

        ' 最高6時間待っても温度が上がらなかったら、測定せず（STABILITY=Timeoutを書き込み）
        If stabilityChamGo = 1 Then
            ' Branch order sets precedence: if the chamber became stable on the last pass it
            ' counts as OK even when the limit or the stop flag also holds, and timeout wins over
            ' stop.
            JudgeTemperature = "OK"

            ' Only slots 0 to 3 are written, and a slot whose cbxPortName text is empty gets no
            ' record.
            For count = 0 To 3
                If MainForm.cbxPortName(count).Text = "" Then
                Else
                    MainForm.Utilities.WriteTextAdd(saveSampleDir(count), "200," & "ChamberTemp:" & Chamber.stabilityChamberTemp & ", Time:" & result & ",Stability:" & JudgeTemperature)
                End If

            Next

        ElseIf result > timeOut Then
            JudgeTemperature = "Timeout"
            ' The thermometer stage will not run, so a placeholder 300 record with Multimeter:0
            ' and SKIP is written here instead.
            JudgeThermometer = "SKIP"

            For count = 0 To 3
                If MainForm.cbxPortName(count).Text = "" Then
                Else
                    MainForm.Utilities.WriteTextAdd(saveSampleDir(count), "200," & "ChamberTemp:" & Chamber.stabilityChamberTemp & ", Time:" & result & ",Stability:" & JudgeTemperature)
                    MainForm.Utilities.WriteTextAdd(saveSampleDir(count), "300," & "Multimeter:0" & ", Time:0 ,Stability:" & JudgeThermometer)
                End If
            Next

        ElseIf StopBtnPushFlag = True Then

            JudgeTemperature = "StopButtonEnable"
            JudgeThermometer = "SKIP"

            For count = 0 To 3
                If MainForm.cbxPortName(count).Text = "" Then
                Else
                    MainForm.Utilities.WriteTextAdd(saveSampleDir(count), "200," & "ChamberTemp:" & Chamber.stabilityChamberTemp & ", Time:" & result & ",Stability:" & JudgeTemperature)
                    MainForm.Utilities.WriteTextAdd(saveSampleDir(count), "300," & "Multimeter:0" & ", Time:0 ,Stability:" & JudgeThermometer)
                End If
            Next

        End If

        '-----------------現在時刻の取得（温度5分安定待ちを設定）-------------------
        start = timeGetTime()

        ' 経過時間
        result = 0

        'チャンバー安定判定が1(安定)だった場合、サーモメータの計測を開始する
        If stabilityChamGo = 1 Then
            '-----------------以下 温度（サーモメータ）判定開始------------------
            Do
                stabilityTgo = Thermometer.CheckStability(inputTemp(value), inputJudeRange, inputThermometerStabilityTime)
                System.Windows.Forms.Application.DoEvents()

                ' 現在時刻の取得
                result = timeGetTime() - start
            Loop Until stabilityTgo = 1 Or result > timeOut Or StopBtnPushFlag = True

            ' Same precedence as the chamber stage. result now counts only from the restarted
            ' start, so the 300 record reports the thermometer wait alone.
            If stabilityTgo = 1 Then
                JudgeThermometer = "OK"

            ElseIf result > timeOut Then
                JudgeThermometer = "Timeout"

            ElseIf StopBtnPushFlag = True Then

                JudgeThermometer = "StopButtonEnable"

            End If

            For count = 0 To 3
                If MainForm.cbxPortName(count).Text = "" Then
                Else
                    MainForm.Utilities.WriteTextAdd(saveSampleDir(count), "300," & "Multimeter:" & Thermometer.stabilityThermometerTemp & ", Time:" & result & ",Stability:" & JudgeThermometer)
                End If
            Next

        End If

        ' 恒温槽安定と、温度が安定した場合は、+1を返す。
        If stabilityChamGo = 1 And stabilityTgo = 1 Then
            ' stabilityTgo is never assigned when the chamber stage failed and keeps its default
            ' 0, so any chamber failure yields -2.
            stabilityTotalGo = 1
        Else
            stabilityTotalGo = -2
        End If
        ' 戻り値としてstazbilityTotalGo変数を返す
        Return stabilityTotalGo

    End Function

    Private Sub MeasureMatrixCycle(ByVal testNo As Integer, value As Integer)
        Dim data(5, 15) As Integer
        Dim pointMes(5) As Integer
        Dim GTA_judge(5) As String
        Dim testName As String = "test"
        Dim force As String = "0"
        Dim temperature As String

        If RemoteControl = True Then

            Dim t_value As Double
            Dim t_str As String
            ' Initiate runs before Fetch, and the fetched string is converted and rounded to 3
            ' decimals; without remote control the temperature column holds "-".
            Thermometer.Initiate()
            t_str = Thermometer.Fetch()
            t_value = Thermometer.CalcurateTemperature(t_str)

            temperature = CStr(Math.Round(t_value, 3))

        Else

            temperature = "-"

        End If


        ' A nonzero return from MEASURE3 leaves before any row is written, so no partial set of
        ' axes is saved.
        If MEASURE3(16, 0, data, pointMes, GTA_judge) <> 0 Then Exit Sub

        ' value becomes the counter argument of dataSave2 and selects the saveSampleDir file; each
        ' axis 0 to 5 gets its own row.
        dataSave2(testNo, testName & "_Eval", temperature, force, 0, pointMes(0), GTA_judge(0), value)
        dataSave2(testNo, testName & "_Eval", temperature, force, 1, pointMes(1), GTA_judge(1), value)
        dataSave2(testNo, testName & "_Eval", temperature, force, 2, pointMes(2), GTA_judge(2), value)
        dataSave2(testNo, testName & "_Eval", temperature, force, 3, pointMes(3), GTA_judge(3), value)
        dataSave2(testNo, testName & "_Eval", temperature, force, 4, pointMes(4), GTA_judge(4), value)
        dataSave2(testNo, testName & "_Eval", temperature, force, 5, pointMes(5), GTA_judge(5), value)

    End Sub

    Private Sub dataSave2(ByVal testNo As Integer, ByVal testName As String, ByVal temperature As String, ByVal force As String, ByVal axisNo As Byte, ByVal data As Integer, ByVal logData As String, ByVal counter As Integer)
        Dim writeData As String
        Dim time As Long
        time = timeGetTime()

        ' With testNo 3, axis 2, data 120 and logData OK, the row is
        ' 3,test_Eval,tick,25.123,0,2,120,OK, where tick is the raw timeGetTime value.
        writeData = CStr(testNo) + "," + testName + "," + CStr(time) + "," + temperature + "," + force + "," + CStr(axisNo) + "," + CStr(data) + "," + logData

        MainForm.Utilities.WriteTextAdd(saveSampleDir(counter), writeData)
    End Sub

End Class
