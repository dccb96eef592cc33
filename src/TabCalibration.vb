''' <summary>
''' Calibration tab that works with six devices through MainForm.Commander and appends
''' comma-separated rows to a log file whose path is fixed when the tab loads. The Read Analog Trim
''' button runs NVMReadSetting to reset, idle, status-check and configure every device. It then
''' reads each device's debug area with readDebugArea, validates it with the CRC helpers, and sends
''' four trim bytes back with command &amp;H52. Measure is enabled only after that pass succeeds for
''' all six devices. Each Measure click averages 16 ADC samples per device on the temperature
''' channel and then the force channel through readAdcInMcu, and writes both sets through dataSave.
''' Before each per-device command, a device is selected either by slave address or by command
''' &amp;H1C, depending on TargetPSEL.
''' </summary>
Public Class TabCalibration
    ''' <summary>
    ''' Six devices; the arrays below sized DEVICE_NUM + 1 hold eight elements (indexes 0 to 7), and
    ''' theoreticalData uses index 6 for temperature.
    ''' </summary>
    Private Const DEVICE_NUM As Integer = 6
    'Adc Value
    Private adc(DEVICE_NUM + 1) As Integer
    'Voltage[V]
    Private voltage(DEVICE_NUM + 1) As Double
    'Result
    Private result(DEVICE_NUM + 1) As Double
    'AnalogTrimingに用いる校正係数
    Private conpensation(DEVICE_NUM + 1) As Double
    'Theoretical Data
    Private theoreticalData(DEVICE_NUM + 1) As Double
    'Error
    Private errorData(DEVICE_NUM + 1) As Double
    'CoeffList
    Private coeffList(20) As String
    Private executeFlag As Boolean
    'ADC生データ保存先
    Private saveDirectry As String
    'Force OSR
    Private Const FORCE_OSR As Integer = 512
    'Temperature OSR
    Private Const TEMPERATURE_OSR As Integer = 512
    '消費電流setting（HPM:高速モード　LPM:低消費電力モード)
    Private Const POWER_MODE As String = "HPM"
    'Temperature Input_Channel
    Private Const INPUT_CHANNEL_TEMP As Byte = 2
    'Force Input_Channel
    Private Const INPUT_CHANNEL_FORCE As Byte = 1
    '平均化回数
    Private Const ADJUST_AVE_NUM As Integer = 16
    '-------- Information of Object to be analized ------------- 
    '1:Fx;2:Fy;3:Fz;4:Mx;5:My;6:Mz
    Private measureMode As Byte
    'Analog Triming Data for using
    '解析用データのテスト番号
    Private testNumber(6) As Integer
    '解析用データのテスト回数(一度実行すると10増加）
    Private testCount(6) As Integer
    'Analog Triming Data Area Size
    Private Const ANALOG_TRIM_AREA_SIZE As Byte = 19
    'Analog Triming Data Area Number(bank10)
    Private Const NVM_DEBUG_AREA_BANK_10 As Byte = 16
    'Analog Triming Data Area Number(bank11)
    Private Const NVM_DEBUG_AREA_BANK_11 As Byte = 17
    'Analog Triming Data of (FX \ FY \ FZ \ MX \ MY \ MZ)
    Private analogTrimData(DEVICE_NUM - 1, 3) As Byte

    Private Sub TabCalibration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting Checked fires cbxFx_CheckedChanged, which disables the Fx box, clears the other
        ' five, enables only the Fx theory box and sets measureMode to 1.
        cbxFx.Checked = True

        ' Measure stays off until btnReadAnalogTrim_Click finishes all six devices without error.
        btnMeasure.Enabled = False
        btnReadAnalogTrim.Enabled = True

        '開発途中のため，非表示　12.09.26
        btnIdle.Visible = False
        btnTest.Visible = False

        executeFlag = False

        '理論値設定用テキストボックスの初期化
        tbxFxTheory.Text = "0.0"
        tbxFyTheory.Text = "0.0"
        tbxFzTheory.Text = "0.0"
        tbxMxTheory.Text = "0.0"
        tbxMyTheory.Text = "0.0"
        tbxMzTheory.Text = "0.0"
        tbxTempTheory.Text = "25.0"

        ' Falls back to the process working directory only when no directory has been set yet, so
        ' a value already set elsewhere is kept.
        If Utility.strCurrentDir = "" Then
            Utility.strCurrentDir = System.IO.Directory.GetCurrentDirectory
        End If
        ' Every dataSave row and the header written by btnReadAnalogTrim_Click go to this one
        ' path, <dir>\UserData\adcData.txt.
        saveDirectry = Utility.strCurrentDir & "\" & "UserData\" & "adcData.txt"


    End Sub


    ''' <summary>
    ''' Runs one temperature measurement and then one force measurement for the axis whose box is
    ''' checked, saving each before the next starts. The adcOneDevice array is 6 devices by 16
    ''' samples, which must match ADJUST_AVE_NUM or readAdcInMcu indexes past its end.
    ''' </summary>
    Private Sub btnMeasure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMeasure.Click

        '1機のデバイスが持つデータ
        Dim adcOneDevice(5, 15) As Integer
        '各デバイスの平均値（生データ）　：　ave[デバイス番号]
        Dim average(5) As Integer

        '測定中はボタンの無効化
        Me.Enabled = False

        Dim theoryForceType As String
        Dim testNo As Integer
        Dim theoryForce As String
        Dim theoryTemperature As String
        '機能選択（測定したいモードを一つ選択する。）
        If cbxFx.Checked = True Then
            '解析用のインデックスを10増やす
            testCount(0) += 10
            ' The count grows before measuring, so a failed run still uses up its number. Example:
            ' the first Fx run gives testNo 1010, with temperature rows under 1010 and force rows
            ' under 1011; the next run gives 1020 and 1021.
            testNo = 1000 + testCount(0)
            theoryForceType = "Fx"
            theoryTemperature = tbxTempTheory.Text
            theoryForce = tbxFxTheory.Text
        ElseIf cbxFy.Checked = True Then

            '解析用のインデックスを10増やす
            testCount(1) += 10
            testNo = 2000 + testCount(1)
            theoryForceType = "Fy"
            theoryTemperature = tbxTempTheory.Text
            theoryForce = tbxFyTheory.Text
        ElseIf cbxFz.Checked = True Then

            '解析用のインデックスを10増やす
            testCount(2) += 10
            testNo = 3000 + testCount(2)
            theoryForceType = "Fz"
            theoryTemperature = tbxTempTheory.Text
            theoryForce = tbxFzTheory.Text
        ElseIf cbxMx.Checked = True Then

            '解析用のインデックスを10増やす
            testCount(3) += 10
            testNo = 4000 + testCount(3)
            theoryForceType = "Mx"
            theoryTemperature = tbxTempTheory.Text
            theoryForce = tbxMxTheory.Text
        ElseIf cbxMy.Checked = True Then

            '解析用のインデックスを10増やす
            testCount(4) += 10
            testNo = 5000 + testCount(4)
            theoryForceType = "My"
            theoryTemperature = tbxTempTheory.Text
            theoryForce = tbxMyTheory.Text
        ElseIf cbxMz.Checked = True Then

            '解析用のインデックスを10増やす
            testCount(5) += 10
            testNo = 6000 + testCount(5)
            theoryForceType = "Mz"
            theoryTemperature = tbxTempTheory.Text
            theoryForce = tbxMzTheory.Text
        Else
            ' Reached only when no box is checked; the measurement still runs and its rows are
            ' saved with test number 0 and "Error" in the text columns.
            testNo = 0
            theoryForceType = "Error"
            theoryTemperature = "Error"
            theoryForce = "Error"
        End If

        '温度測定
        If readAdcInMcu(ADJUST_AVE_NUM, TEMPERATURE_OSR, POWER_MODE, _
                     INPUT_CHANNEL_TEMP, adcOneDevice, average) <> 0 Then
            ' Nothing has been saved for this run yet, so only the test count has changed.
            Me.Enabled = True
            Return
        End If

        'DataSave
        Call dataSave(testNo, theoryForceType & "_Temp", _
                      theoryTemperature, theoryForce, _
                      average, adcOneDevice)
        'Force測定
        If readAdcInMcu(ADJUST_AVE_NUM, FORCE_OSR, POWER_MODE, _
                     INPUT_CHANNEL_FORCE, adcOneDevice, average) <> 0 Then
            ' The temperature rows of this run are already in the file at this point.
            Me.Enabled = True
            Return
        End If

        'DataSave
        Call dataSave(testNo + 1, theoryForceType & "_Axis", _
                      theoryTemperature, theoryForce, _
                      average, adcOneDevice)

        '測定終了後ボタンの有効化
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Starts a conversion with command &amp;H50, then takes measNumber readings with command
    ''' &amp;H51, waiting between them. It fills adc(device, sample) and leaves each device's
    ''' rounded mean in ave. measNumber must be at least 1, and adc must have at least measNumber
    ''' columns.
    ''' </summary>
    Private Function readAdcInMcu(ByVal measNumber As Integer, ByVal osr As Integer, _
                              ByVal powerMode As String, ByVal channel As Byte, _
                              ByRef adc(,) As Integer, ByRef ave() As Integer) As Byte
        'Time[us]
        Dim calcTime As Long
        Dim calcTimeFirst As Long
        Dim adcStartAddress As Byte
        Dim adcDataSize As Byte

        Dim negativeFlag As Byte


        'oversamplingの値（osr=512の場合，oversampling=9）
        Dim oversampling As Byte = CByte(Math.Log(osr, 2))

        ' Example: osr 512 gives log2 9, so 3 is sent; any osr of 64 or less sends 0.
        If oversampling > 6 Then
            oversampling = CByte(oversampling - 6)
        Else
            oversampling = 0
        End If

        ' Both callers pass POWER_MODE, so in this class the flag is always 1, which also halves
        ' both wait times below.
        If powerMode = POWER_MODE Then
            negativeFlag = 1
        Else
            negativeFlag = 0
        End If

        If channel = 0 Or channel = 1 Then
            adcStartAddress = &H1
            adcDataSize = &H2
        ElseIf channel = 2 Then
            adcStartAddress = &H4
            adcDataSize = &H4
        Else
            adcStartAddress = &H0
            adcDataSize = &H0
        End If

        'ADC開始
        Dim arg(2) As Byte
        ' The start command carries channel, oversampling step and mode flag in that order.
        arg(0) = channel
        arg(1) = oversampling
        arg(2) = negativeFlag

        Dim ret As Byte()
        ret = MainForm.Commander.TestCommander(&H50, arg)

        '結果の判定
        If ret(0) <> 0 Then
            If ret(1) <> 0 Then
                MessageBox.Show("Read Adc Start Error:" & ret(0) & "-" & ret(2))
            End If
            MainForm.Commander.ClearError()
            Return 1
        End If

        'Adc start後(chnum * 4 + 128)/(327680 * osr)秒後に値が設定される。
        '一番初めは余分に時間を取ってやる必要がある。
        'Adc start後(num * 4 + 128)/(32768 * osr * 10) + 1 msec後に値が設定される。
        '一番初めは余分に時間を取ってやる必要がある。
        '1us未満を切り上げ
        calcTimeFirst = CLng((((osr * 4) + 128) * 1000) / (327680 * (1 + negativeFlag)))
        ' CLng rounds to nearest rather than truncating, so adding 1 keeps each wait at least 1
        ' before the 20% margin.
        calcTimeFirst = calcTimeFirst + 1
        calcTimeFirst = CLng(calcTimeFirst * 1.2)


        ' Later waits with osr 512: 512000 / 655360 = 0.78 rounds to 1, plus 1 gives 2, and × 1.2
        ' = 2.4 rounds to 2.
        calcTime = CLng((osr * 1000) / (327680 * (1 + negativeFlag)))
        calcTime = calcTime + 1
        calcTime = CLng(calcTime * 1.2)


        'averageをクリア
        For i As Integer = 0 To ave.Length - 1
            ' ave is used as a running sum below, so it must start from zero on every call.
            ave(i) = 0
        Next


        'Adc値を読み込む
        For num As Integer = 0 To measNumber - 1
            '変換時間待ち
            If num = 0 Then
                ' The first reading gets the longer wait computed above; every later reading uses
                ' calcTime.
                MainForm.Utilities.WaitTime(calcTimeFirst)
            Else
                MainForm.Utilities.WaitTime(calcTime)
            End If

            'read adc
            arg = New Byte(0) {}
            arg(0) = 0
            ' The read reply carries one 4-byte big-endian value per device, starting at ret(2),
            ' so it must hold at least 26 bytes for six devices.
            ret = MainForm.Commander.TestCommander(&H51, arg)
            If ret(0) <> 0 Then
                MessageBox.Show("Read Adc Error:" & ret(0))
                MainForm.Commander.ClearError()
                Return 1
            End If

            'ADC結果読み込み(20bit)
            For i As Integer = 0 To 5
                ' Device i uses ret(4i+2) to ret(4i+5), most significant first; for example,
                ' device 1 uses ret(6) to ret(9).
                adc(i, num) = (CInt(ret((i * 4) + 2)) << 24) + (CInt(ret((i * 4) + 3)) << 16) + (CInt(ret((i * 4) + 4)) << 8) + ret((i * 4) + 5)
                ' Keeps the low 28 bits; shifting left 4 and then arithmetic right 4 copies bit 27
                ' into the top bits. Example: &H0FFFFFFF becomes &HFFFFFFF0 and then -1.
                adc(i, num) = adc(i, num) And &HFFFFFFF
                adc(i, num) = adc(i, num) << 4
                adc(i, num) = adc(i, num) >> 4
                ave(i) += adc(i, num)
            Next

        Next

        '平均値
        For i As Integer = 0 To 5
            ' / gives a Double and CInt rounds to nearest (banker's rounding). For example, a sum
            ' of 25 over 16 samples is 1.5625, which becomes 2.
            ave(i) = CInt(ave(i) / measNumber)
        Next

        ' Returns 0 on success and 1 when the start or read command fails.
        Return 0

    End Function

    ''' <summary>
    ''' Prepares all devices, then for each device reads and checks its trim area, logs the raw
    ''' bytes and loads the four trim bytes back into the device. The pass stops at the first device
    ''' that fails.
    ''' </summary>
    Private Sub btnReadAnalogTrim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadAnalogTrim.Click
        ' Holds the 19-byte area selected for one device. The 38-byte arrays hold both raw copies
        ' and their per-byte check values.
        Dim debugAreaData(ANALOG_TRIM_AREA_SIZE - 1) As Byte
        Dim debugAreaAllData(2 * ANALOG_TRIM_AREA_SIZE - 1) As Byte
        Dim check(2 * ANALOG_TRIM_AREA_SIZE - 1) As Byte
        Dim log As String
        Dim isNg As Boolean = False
        Dim tempStr As String
        Dim analogTrimDataStrings(5) As String

        Me.Enabled = False

        'ResetALL & Idle & Sleep in
        Dim ret As Byte = NVMReadSetting()
        If ret <> 0 Then
            MessageBox.Show("NVM Read Setting Error:" & ret)
            isNg = True
        End If

        'Triming Data 読み込み(6dev)
        If isNg = False Then
            'ログファイルの出力ヘッダー
            MainForm.Utilities.WriteText(saveDirectry, "TestNo,TestName,Temperature,Force,AxisNo,Data,Log")
            ' The buffers are zeroed for each device, so when readDebugArea returns early the
            ' logged bytes are zeros rather than the previous device's data.
            For devNo As Integer = 0 To 5
                tempStr = ""
                analogTrimDataStrings(devNo) = ""
                For i As Integer = 0 To debugAreaData.Length - 1
                    debugAreaData(i) = 0
                Next
                For i As Integer = 0 To debugAreaAllData.Length - 1
                    debugAreaAllData(i) = 0
                Next
                For i As Integer = 0 To check.Length - 1
                    check(i) = 0
                Next

                'read test
                log = readDebugArea(devNo, debugAreaData, debugAreaAllData, check)

                ' Row layout: status text, then the 19 selected bytes, the 38 raw bytes and the 38
                ' check bytes, each followed by a comma.
                tempStr = log & ","
                For i As Integer = 0 To debugAreaData.Length - 1
                    tempStr &= debugAreaData(i) & ","
                    ''データを見やすくするために変数を追加　13.04.08
                    analogTrimDataStrings(devNo) &= debugAreaData(i) & ","
                Next
                For i As Integer = 0 To debugAreaAllData.Length - 1
                    tempStr &= debugAreaAllData(i) & ","
                Next
                For i As Integer = 0 To check.Length - 1
                    tempStr &= check(i) & ","
                Next
                ' The row is saved before the status is checked, so failed devices are logged too;
                ' axisNo carries the device index here.
                Call dataSave(100, "ReadAnalogTriming", "---", "---", CByte(devNo), tempStr)

                If log = "OK" Then

                    ' Byte 0 of the selected area is the bank marker and byte 18 is the CRC; bytes
                    ' 2 to 5 are the four values kept and sent to the device.
                    analogTrimData(devNo, 0) = debugAreaData(2)
                    analogTrimData(devNo, 1) = debugAreaData(3)
                    analogTrimData(devNo, 2) = debugAreaData(4)
                    analogTrimData(devNo, 3) = debugAreaData(5)


                    Dim setGXTRIM_ALL(4) As Byte
                    ' Payload for command &H52: device index first, then the four trim bytes.
                    setGXTRIM_ALL(0) = CByte(devNo)
                    setGXTRIM_ALL(1) = analogTrimData(devNo, 0)
                    setGXTRIM_ALL(2) = analogTrimData(devNo, 1)
                    setGXTRIM_ALL(3) = analogTrimData(devNo, 2)
                    setGXTRIM_ALL(4) = analogTrimData(devNo, 3)


                    'アナログトリムデータセット
                    Dim arg() As Byte = MainForm.Commander.TestCommander(&H52, setGXTRIM_ALL)
                    '結果の判定
                    If arg(0) <> 0 Then
                        MessageBox.Show("Set Analog Triming Error:" & devNo)
                        isNg = True
                        Exit For
                    End If


                Else
                    MessageBox.Show("Read Analog Triming Error:" & log)
                    isNg = True
                    Exit For
                End If

            Next

            ''データを見やすくするために追加（textにアナログトリムデータを表示）
            tbxFxTriming.Text = analogTrimDataStrings(0)
            tbxFyTriming.Text = analogTrimDataStrings(1)
            tbxFzTriming.Text = analogTrimDataStrings(2)
            tbxMxTriming.Text = analogTrimDataStrings(3)
            tbxMyTriming.Text = analogTrimDataStrings(4)
            tbxMzTriming.Text = analogTrimDataStrings(5)

        End If

        ' A failed pass leaves Measure in whatever state it already had, so a button enabled by an
        ' earlier success stays on.
        If isNg = False Then
            btnMeasure.Enabled = True
        End If

        Me.Enabled = True
    End Sub


    ''' <summary>
    ''' Reads 38 NVM bytes from one device into data, with a check register value for each into
    ''' check. It then picks the bank 11 copy (bytes 19 to 37) or else the bank 10 copy (bytes 0 to
    ''' 18) into debugAreaData. Returns "OK", "NG" for a CRC mismatch, or an "NGn-device[-address]"
    ''' code.
    ''' </summary>
    Private Function readDebugArea(ByVal deviceNo As Integer, _
                         ByRef debugAreaData() As Byte, _
                         ByRef data() As Byte, _
                         ByRef check() As Byte) As String
        Dim errString As String = ""
        Dim ret As Byte
        Dim cntWait As Integer

        Dim addr As Byte
        Dim arg(0) As Byte

        arg(0) = 2
        ' With TargetPSEL 0 the device is picked by slave address; otherwise command &H1C selects
        ' the channel by device index.
        If MainForm.Commander.TargetPSEL = 0 Then
            MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(CByte(deviceNo))
        Else
            'PSELでチャンネル選択
            Dim devNo(0) As Byte
            devNo(0) = CByte(deviceNo)
            MainForm.Commander.TestCommander(&H1C, devNo)
        End If

        'REG3Dでbank11選択
        MainForm.Commander.WriteRegister(&H3D, arg(0))

        If MainForm.Commander.CommandError <> 0 Then
            MessageBox.Show("REG3D Error")
            ' addr has not been assigned yet, so this code always ends in "-0", for example
            ' "NG1-3-0".
            Return "NG1" & "-" & deviceNo & "-" & addr
        End If

        ' Each address gets up to five tries; a try stops at the first failing step, and the error
        ' text from the last try is returned if all five fail.
        For addr = 0 To CByte(2 * ANALOG_TRIM_AREA_SIZE - 1)
            cntWait = 5
            'NG1:変なところに来てしまう
            Do While cntWait <> 0
                cntWait -= 1
                errString = ""
                '初期起動時に読み込みed.bank10&bank11


                'Bank11
                'Debug Area Read
                ret = MainForm.Commander.ReadNVM(addr)
                If MainForm.Commander.CommandError = 0 Then
                    data(addr) = ret
                Else
                    errString = "NG2" & "-" & deviceNo & "-" & addr
                End If
                'read check
                If errString = "" Then
                    ' Register &H54 is read right after each NVM read and stored as that byte's
                    ' check value.
                    ret = MainForm.Commander.ReadRegister(&H54)
                    If MainForm.Commander.CommandError = 0 Then
                        check(addr) = ret
                    Else
                        errString = "NG3" & "-" & deviceNo & "-" & addr
                    End If
                End If
                If errString = "" Then
                    Exit Do
                End If
            Loop
            If errString <> "" Then
                Return errString
            End If
        Next

        'bank11のアナログトリムデータを選択
        If data(19) = &H11 And check(19) <> 7 Then
            For addr = 0 To 18
                '既存のデータは上書き禁止
                If check(19 + addr) <> 7 Then
                    debugAreaData(addr) = data(19 + addr)
                Else
                    errString = "NG4" & "-" & deviceNo & "-" & CByte(19 + addr)
                    Exit For
                End If
            Next

            'bank10のアナログトリムデータを選択
        ElseIf data(0) = &H10 And check(0) <> 7 Then
            For addr = 0 To 18
                If check(addr) <> 7 Then
                    debugAreaData(addr) = data(addr)
                Else
                    errString = "NG5" & "-" & deviceNo & "-" & addr
                    Exit For
                End If
            Next
        Else
            ' Neither marker matched, so debugAreaData stays as the caller zeroed it and no CRC is
            ' tried.
            errString = "NG6" & "-" & deviceNo
        End If

        'CRC
        If errString = "" Then 'NG未発生
            ' The CRC of the first 18 bytes must equal byte 18.
            If crc8ccitt_check(debugAreaData, debugAreaData.Length) Then
                errString = "OK"
            Else
                errString = "NG"
            End If
        End If

        Return errString
    End Function

    ''' <summary>
    ''' Folds one byte into the CRC: XOR it in, then shift left eight times, XORing with &amp;H8D
    ''' whenever the top bit was set. Byte shifts drop the bit shifted out. Example: crc 0 with
    ''' input 1 shifts up to &amp;H80 after seven steps, and the eighth step gives &amp;H8D.
    ''' </summary>
    Private Function crc8ccitt_byte(ByVal crc8 As Byte, ByVal indata As Byte) As Byte
        Dim work As Byte
        work = crc8 Xor indata
        For i As Integer = 0 To 7
            If (work And &H80) <> 0 Then
                work <<= 1
                work = CByte(work Xor &H8D)
            Else
                work <<= 1
            End If
        Next
        Return work
    End Function

    ''' <summary>
    ''' Starts from 0 with no final XOR, so a length of 0 returns 0 and all-zero data also yields 0.
    ''' </summary>
    Private Function crc8ccitt_block(ByVal data() As Byte, ByVal length As Integer) As Byte
        Dim crc8 As Byte

        crc8 = 0
        For i As Integer = 0 To length - 1
            crc8 = crc8ccitt_byte(crc8, data(i))
        Next
        Return crc8
    End Function

    ''' <summary>
    ''' Treats the last byte as the stored CRC of the bytes before it; length must be at least 1.
    ''' </summary>
    Private Function crc8ccitt_check(ByVal data() As Byte, ByVal length As Integer) As Boolean
        Dim crc8 As Byte
        crc8 = crc8ccitt_block(data, length - 1)
        If crc8 = data(length - 1) Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Runs five steps across all six devices in this order: reset, idle, status check, register
    ''' &amp;H3C = &amp;H80, and register &amp;H3E = &amp;HF. Each step covers every device before
    ''' the next step starts. A command error returns 1, 2, 3 or 4 for the step that failed. A bad
    ''' status returns a bitmask of the devices concerned, and 0 means all steps passed.
    ''' </summary>
    Private Function NVMReadSetting() As Byte
        Dim devNo As Byte
        Dim state As Byte
        Dim ret As Byte
        Dim regSetByte(0) As Byte

        'ソフトウェアリセット
        '複数チップの場合同時にリセットされてしまうため、それを避けたい場合は、
        'ResetAllを個別に発行する必要がある。
        For devNo = 0 To 5
            If MainForm.Commander.TargetPSEL = 0 Then
                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(devNo)
            Else
                'PSELでチャンネル選択
                Dim devBuf(0) As Byte
                devBuf(0) = devNo
                MainForm.Commander.TestCommander(&H1C, devBuf)
            End If
            MainForm.Commander.ResetALL()
            If MainForm.Commander.CommandError <> 0 Then
                MessageBox.Show("ResetALL Error")
                Return &H1
            End If


        Next
        ' The wait comes once after all six resets, before any device is sent to Idle.
        MainForm.Utilities.WaitTime(100)

        'Idleモードへ遷移
        For devNo = 0 To 5
            If MainForm.Commander.TargetPSEL = 0 Then
                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(devNo)
            Else
                'PSELでチャンネル選択
                Dim devBuf(0) As Byte
                devBuf(0) = devNo
                MainForm.Commander.TestCommander(&H1C, devBuf)
            End If
            MainForm.Commander.Idle()
            If MainForm.Commander.CommandError <> 0 Then
                MessageBox.Show("Idle Error")
                Return &H2
            End If
        Next
        '初期起動時には約5ms待てばOK
        MainForm.Utilities.WaitTime(10)

        'NVM読み込み
        '初期起動時に読み込み ed.bank10&bank11
        state = 0
        For devNo = 0 To 5
            If MainForm.Commander.TargetPSEL = 0 Then
                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(devNo)
            Else
                'PSELでチャンネル選択
                Dim devBuf(0) As Byte
                devBuf(0) = devNo
                MainForm.Commander.TestCommander(&H1C, devBuf)
            End If
            ret = MainForm.Commander.Status()
            ' Any device whose status is not &HE5 sets its bit. Example: devices 0 and 3 give 1 +
            ' 8 = 9, and the register writes are then skipped.
            If ret <> &HE5 Then
                state = CByte(state Or (1 << devNo))
            End If
        Next
        If state <> 0 Then
            Return state
        End If

        For devNo = 0 To 5
            'Bank11(NVMB1[7]=1)
            regSetByte(0) = &H80
            If MainForm.Commander.TargetPSEL = 0 Then
                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(devNo)
            Else
                'PSELでチャンネル選択
                Dim devBuf(0) As Byte
                devBuf(0) = devNo
                MainForm.Commander.TestCommander(&H1C, devBuf)
            End If
            MainForm.Commander.WriteRegister(&H3C, regSetByte(0))
            If MainForm.Commander.CommandError <> 0 Then
                MessageBox.Show("REG3C Error")
                Return &H3
            End If
        Next

        For devNo = 0 To 5
            'NVM_INPUT_ENABLE
            regSetByte(0) = &HF
            If MainForm.Commander.TargetPSEL = 0 Then
                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(devNo)
            Else
                'PSELでチャンネル選択
                Dim devBuf(0) As Byte
                devBuf(0) = devNo
                MainForm.Commander.TestCommander(&H1C, devBuf)
            End If
            MainForm.Commander.WriteRegister(&H3E, regSetByte(0))
            If MainForm.Commander.CommandError <> 0 Then
                MessageBox.Show("REG3E Error")
                Return &H4
            End If
        Next

        Return 0
    End Function


    Private Sub loadTheoreticalData()

        'FX
        Try
            theoreticalData(0) = CDbl(tbxFxTheory.Text)
        Catch ex As Exception
            theoreticalData(0) = 0.0
            tbxFxTheory.Text = "0.0"
        End Try
        'Fy
        Try
            theoreticalData(1) = CDbl(tbxFyTheory.Text)
        Catch ex As Exception
            theoreticalData(1) = 0.0
            tbxFyTheory.Text = "0.0"
        End Try
        'Fz
        Try
            theoreticalData(2) = CDbl(tbxFzTheory.Text)
        Catch ex As Exception
            theoreticalData(2) = 0.0
            tbxFzTheory.Text = "0.0"
        End Try


        'Mx
        Try
            theoreticalData(3) = CDbl(tbxMxTheory.Text)
        Catch ex As Exception
            theoreticalData(3) = 0.0
            tbxMxTheory.Text = "0.0"
        End Try
        'My
        Try
            theoreticalData(4) = CDbl(tbxMyTheory.Text)
        Catch ex As Exception
            theoreticalData(4) = 0.0
            tbxMyTheory.Text = "0.0"
        End Try
        'Mz
        Try
            theoreticalData(5) = CDbl(tbxMzTheory.Text)
        Catch ex As Exception
            theoreticalData(5) = 0.0
            tbxMzTheory.Text = "0.0"
        End Try

        'Temperature
        Try
            theoreticalData(6) = CDbl(tbxTempTheory.Text)
        Catch ex As Exception
            theoreticalData(6) = 0.0
        End Try


    End Sub

    Private Sub cbxFx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxFx.CheckedChanged
        ' The checked box is disabled so it cannot be unchecked by hand. Checking another box
        ' clears this one through that box's handler, and this handler's Else branch then
        ' re-enables it. So after Load exactly one box is checked.
        If cbxFx.Checked = True Then
            cbxFx.Enabled = False
            cbxFy.Checked = False
            cbxFz.Checked = False
            cbxMx.Checked = False
            cbxMy.Checked = False
            cbxMz.Checked = False
            '入力コントロールの有効化
            tbxFxTheory.Enabled = True
            tbxFyTheory.Enabled = False
            tbxFzTheory.Enabled = False
            tbxMxTheory.Enabled = False
            tbxMyTheory.Enabled = False
            tbxMzTheory.Enabled = False

            'モードの設定（ADC測定）
            measureMode = 1

        Else
            cbxFx.Enabled = True
        End If
    End Sub

    Private Sub cbxFy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxFy.CheckedChanged
        ' Same exclusive pattern as cbxFx; this one enables only the Fy theory box and sets mode
        ' 2.
        If cbxFy.Checked = True Then
            cbxFy.Enabled = False
            cbxFx.Checked = False
            cbxFz.Checked = False
            cbxMx.Checked = False
            cbxMy.Checked = False
            cbxMz.Checked = False
            '入力コントロールの有効化
            tbxFxTheory.Enabled = False
            tbxFyTheory.Enabled = True
            tbxFzTheory.Enabled = False
            tbxMxTheory.Enabled = False
            tbxMyTheory.Enabled = False
            tbxMzTheory.Enabled = False

            'モードの設定（ADC測定）
            measureMode = 2

        Else
            cbxFy.Enabled = True
        End If
    End Sub

    Private Sub cbxFz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxFz.CheckedChanged
        ' Same exclusive pattern; only the Fz theory box is enabled, mode 3.
        If cbxFz.Checked = True Then
            cbxFz.Enabled = False
            cbxFx.Checked = False
            cbxFy.Checked = False
            cbxMx.Checked = False
            cbxMy.Checked = False
            cbxMz.Checked = False
            '入力コントロールの有効化
            tbxFxTheory.Enabled = False
            tbxFyTheory.Enabled = False
            tbxFzTheory.Enabled = True
            tbxMxTheory.Enabled = False
            tbxMyTheory.Enabled = False
            tbxMzTheory.Enabled = False

            'モードの設定（ADC測定）
            measureMode = 3

        Else
            cbxFz.Enabled = True
        End If
    End Sub

    Private Sub cbxMx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxMx.CheckedChanged
        ' Same exclusive pattern; only the Mx theory box is enabled, mode 4.
        If cbxMx.Checked = True Then
            cbxMx.Enabled = False
            cbxFx.Checked = False
            cbxFy.Checked = False
            cbxFz.Checked = False
            cbxMy.Checked = False
            cbxMz.Checked = False
            '入力コントロールの有効化
            tbxFxTheory.Enabled = False
            tbxFyTheory.Enabled = False
            tbxFzTheory.Enabled = False
            tbxMxTheory.Enabled = True
            tbxMyTheory.Enabled = False
            tbxMzTheory.Enabled = False

            'モードの設定（ADC測定）
            measureMode = 4

        Else
            cbxMx.Enabled = True
        End If
    End Sub

    Private Sub cbxMy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxMy.CheckedChanged
        ' Same exclusive pattern; only the My theory box is enabled, mode 5.
        If cbxMy.Checked = True Then
            cbxMy.Enabled = False
            cbxFx.Checked = False
            cbxFy.Checked = False
            cbxFz.Checked = False
            cbxMx.Checked = False
            cbxMz.Checked = False
            '入力コントロールの有効化
            tbxFxTheory.Enabled = False
            tbxFyTheory.Enabled = False
            tbxFzTheory.Enabled = False
            tbxMxTheory.Enabled = False
            tbxMyTheory.Enabled = True
            tbxMzTheory.Enabled = False

            'モードの設定（ADC測定）
            measureMode = 5

        Else
            cbxMy.Enabled = True
        End If
    End Sub

    Private Sub cbxMz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxMz.CheckedChanged
        ' Same exclusive pattern; only the Mz theory box is enabled, mode 6.
        If cbxMz.Checked = True Then
            cbxMz.Enabled = False
            cbxFx.Checked = False
            cbxFy.Checked = False
            cbxFz.Checked = False
            cbxMx.Checked = False
            cbxMy.Checked = False
            '入力コントロールの有効化
            tbxFxTheory.Enabled = False
            tbxFyTheory.Enabled = False
            tbxFzTheory.Enabled = False
            tbxMxTheory.Enabled = False
            tbxMyTheory.Enabled = False
            tbxMzTheory.Enabled = True

            'モードの設定（ADC測定）
            measureMode = 6

        Else
            cbxMz.Enabled = True
        End If
    End Sub

    '6deviceのADC測定データを保存する
    Private Sub dataSave(ByVal testNo As Integer, ByVal testName As String, ByVal temperature As String, ByVal force As String, _
                         ByVal ave() As Integer, ByVal adc(,) As Integer)

        ' One row per device: test number, name, the two theory texts, device index, mean and then
        ' every sample, each followed by a comma.
        Dim totalLine As String
        'Device1～6
        For i As Integer = 0 To 5
            'データ生成
            totalLine = CStr(testNo) & "," & testName & "," & temperature & "," & force & "," & CStr(i) & "," & CStr(ave(i)) & ","
            ' The sample count comes from the array sizes: 96 / 6 = 16 for a 6 × 16 array and six
            ' means.
            For j As Integer = 0 To (adc.Length / ave.Length) - 1
                totalLine = totalLine & CStr(adc(i, j)) & ","
            Next
            'データ保存
            MainForm.Utilities.WriteTextAdd(saveDirectry, totalLine)
        Next

    End Sub

    ''' <summary>
    ''' Writes a single row with no trailing comma of its own; any comma at the end comes from
    ''' logData.
    ''' </summary>
    Private Sub dataSave(ByVal testNo As Integer, ByVal testName As String, ByVal temperature As String, ByVal force As String, _
                         ByVal axisNo As Byte, ByVal logData As String)

        Dim totalLine As String
        'データ生成
        totalLine = CStr(testNo) & "," & testName & "," & temperature & "," & force & "," & CStr(axisNo) & "," & logData
        'データ保存
        MainForm.Utilities.WriteTextAdd(saveDirectry, totalLine)

    End Sub

    ''' <summary>
    ''' Writes &amp;H80 to register &amp;H2A on every device, then reads it from every device. Each
    ''' loop stops at the first command error.
    ''' </summary>
    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        Dim devNo As Byte
        Dim ret As Byte
        Dim reg(0) As Byte
        For devNo = 0 To 5
            reg(0) = &H80
            If MainForm.Commander.TargetPSEL = 0 Then
                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(devNo)
            Else
                'PSELでチャンネル選択
                Dim devBuf(0) As Byte
                devBuf(0) = devNo
                MainForm.Commander.TestCommander(&H1C, devBuf)
            End If
            MainForm.Commander.WriteRegister(&H2A, reg(0))
            If MainForm.Commander.CommandError <> 0 Then
                MessageBox.Show("REG2A Error")
                Return
            End If
        Next
        For devNo = 0 To 5
            If MainForm.Commander.TargetPSEL = 0 Then
                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(devNo)
            Else
                'PSELでチャンネル選択
                Dim devBuf(0) As Byte
                devBuf(0) = devNo
                MainForm.Commander.TestCommander(&H1C, devBuf)
            End If
            ret = MainForm.Commander.ReadRegister(&H2A)
            If MainForm.Commander.CommandError <> 0 Then
                MessageBox.Show("REG2A Error")
                Return
            End If
        Next
    End Sub

    '--- Inspection after shipment
    Private Sub btnIdle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIdle.Click
        Dim devNo As Byte
        ' Sends Idle to each device in turn and stops at the first command error, leaving later
        ' devices untouched.
        For devNo = 0 To 5
            If MainForm.Commander.TargetPSEL = 0 Then
                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(devNo)
            Else
                'PSELでチャンネル選択
                Dim devBuf(0) As Byte
                devBuf(0) = devNo
                MainForm.Commander.TestCommander(&H1C, devBuf)
            End If
            MainForm.Commander.Idle()
            If MainForm.Commander.CommandError <> 0 Then
                MessageBox.Show("Idle Error")
                Return
            End If
        Next
    End Sub


    Private Sub btnStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStatus.Click
        Dim devNo As Byte
        Dim ret As Byte
        tbxDisplay.Text = ""
        ' Unlike the other loops, this one keeps going after an error, so the box always ends with
        ' six entries, either status values or "NG".
        For devNo = 0 To 5
            If MainForm.Commander.TargetPSEL = 0 Then
                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(devNo)
            Else
                'PSELでチャンネル選択
                Dim devBuf(0) As Byte
                devBuf(0) = devNo
                MainForm.Commander.TestCommander(&H1C, devBuf)
            End If
            ret = MainForm.Commander.Status()
            If MainForm.Commander.CommandError = 0 Then
                tbxDisplay.Text &= ret & ", "
            Else
                tbxDisplay.Text &= "NG, "
            End If
        Next
    End Sub

    Private Sub btnResetComm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetComm.Click
        ' In this class, the NVM and register paths report a CommandError without calling
        ' ClearError; this button calls it.
        MainForm.Commander.ClearError()
    End Sub

End Class
