' Drives a verification panel for six devices reached through MainForm.Commander. The bootload
' button idles each device, sends command 176 and, on success, reads every device's 6×6
' coefficient matrix and enables Measure. Each measurement sets the devices active, reads a
' combined result frame several times and decodes five groups of six signed values from fixed byte
' offsets. It then shuts each device down and appends one CSV line per device to VerifyData.txt in
' UserData. The checkbox handlers let only one axis stay checked, and that axis picks the record
' number and the reference force text saved with each line.
Imports System.IO

Public Class TabVerify
    '-------------------------------------------------------------------
    ' 内部定数宣言
    '-------------------------------------------------------------------
    Private Const DEVICE_NUM As Integer = 6         '加速度ｾﾝｻｰのデバイス数

    'Reset Value
    Private adc(7) As Integer
    Private voltage(7) As Double
    Private result(7) As Double
    Private conpensation(7) As Double
    Private theoreticalData(7) As Double
    Private errorData(7) As Double
    Private coeffList(20) As String
    Private executeFlag As Boolean
    Private saveDirectry As String

    '外部定数宣言
    Private Const FORCE_OSR As Integer = 512
    Private Const TEMPERATURE_OSR As Integer = 512

    Private Const POWER_MODE As String = "HPM"

    Private Const INPUT_CHANNEL_TEMP As Byte = 2
    Private Const INPUT_CHANNEL_FORCE As Byte = 1

    Private Const ADJUST_AVE_NUM As Integer = 16

    Private measureMode As Byte
    ''' <summary>
    ''' Per-axis counters for the current form instance, indexed 0 to 5 as Fx, Fy, Fz, Mx, My, Mz;
    ''' btnMeasure_Click adds 10 to one of them before each measurement.
    ''' </summary>
    Private testNumber(6) As Integer
    Private testCount(6) As Integer

    ''' <summary>
    ''' Filled by readCoefficient with rows by device number 0 to 5 and columns by coefficient
    ''' number 0 to 5.
    ''' </summary>
    Private coefficientMatrix(5, 5) As Integer

    ''' <summary>
    ''' Setting cbxFx.Checked raises cbxFx_CheckedChanged when the box was unchecked, which puts the
    ''' panel into Fx mode. Measure stays disabled until a bootload succeeds, because coefficients
    ''' are read only there.
    ''' </summary>
    Private Sub TabVerify_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cbxFx.Checked = True
        btnMeasure.Enabled = False
        btnBootLoad.Enabled = True

        btnIdle.Visible = False
        btnTest.Visible = False

        executeFlag = False

        tbxFxTheory.Text = "0.0"
        tbxFyTheory.Text = "0.0"
        tbxFzTheory.Text = "0.0"
        tbxMxTheory.Text = "0.0"
        tbxMyTheory.Text = "0.0"
        tbxMzTheory.Text = "0.0"
        tbxTempTheory.Text = "25.0"

        ' Falls back to the process working directory when the shared directory has not been set
        ' yet, so the save path is never relative to an unset value.
        If Utility.strCurrentDir = "" Then
            Utility.strCurrentDir = Directory.GetCurrentDirectory
        End If

        ' Every dataSave overload and readCoefficient's header write go to this one file.
        saveDirectry = Utility.strCurrentDir & "\UserData\VerifyData.txt"

    End Sub

    ''' <summary>
    ''' The matrix is sized 6 by 16 to match the 16 reads requested below; MEASURE3 writes its
    ''' second index up to measNumber - 1, so the count passed must not exceed 16.
    ''' </summary>
    Private Sub btnMeasure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMeasure.Click
        Dim MeasurMatrix(5, 15) As Integer
        Dim averageLog(5) As Integer

        Dim recordLog(5) As String

        Dim recordNo As Integer
        Dim recordName As String

        Dim recordTemp As String
        Dim recordForce As String

        btnMeasure.Enabled = False

        ' The CheckedChanged handlers leave only one box checked, so only the first true branch
        ' matters. Each branch adds 10 to that axis counter and adds it to a base of 1000 times
        ' the axis position: the third Fy measurement gives testCount(1) = 30 and recordNo 2030.
        If cbxFx.Checked = True Then
            testCount(0) += 10
            recordNo = 1000 + testCount(0)
            recordName = "Fx"
            ' The temperature and force texts are stored exactly as typed; they are not parsed
            ' here.
            recordTemp = tbxTempTheory.Text
            recordForce = tbxFxTheory.Text
        ElseIf cbxFy.Checked = True Then
            testCount(1) += 10
            recordNo = 2000 + testCount(1)
            recordName = "Fy"
            recordTemp = tbxTempTheory.Text
            recordForce = tbxFyTheory.Text
        ElseIf cbxFz.Checked = True Then
            testCount(2) += 10
            recordNo = 3000 + testCount(2)
            recordName = "Fz"
            recordTemp = tbxTempTheory.Text
            recordForce = tbxFzTheory.Text
        ElseIf cbxMx.Checked = True Then
            testCount(3) += 10
            recordNo = 4000 + testCount(3)
            recordName = "Mx"
            recordTemp = tbxTempTheory.Text
            recordForce = tbxMxTheory.Text
        ElseIf cbxMy.Checked = True Then
            testCount(4) += 10
            recordNo = 5000 + testCount(4)
            recordName = "My"
            recordTemp = tbxTempTheory.Text
            recordForce = tbxMyTheory.Text
        ElseIf cbxMz.Checked = True Then
            testCount(5) += 10
            recordNo = 6000 + testCount(5)
            recordName = "Mz"
            recordTemp = tbxTempTheory.Text
            recordForce = tbxMzTheory.Text
        Else
            recordNo = 0
            recordName = "Error"
            recordTemp = "Error"
            recordForce = "Error"
        End If

        '測定
        If MEASURE3(16, 0, MeasurMatrix, averageLog, recordLog) <> 0 Then
            ' On failure MEASURE3 has already shown its message; the button is re-enabled so the
            ' user can retry.
            btnMeasure.Enabled = True
            Exit Sub
        End If

        '測定結果の保存
        dataSave(recordNo, recordName & "_Verify", recordTemp, recordForce, 0, averageLog(0), recordLog(0))
        ' One line per chip index 0 to 5. If MEASURE3 fails, nothing is written for this record.
        dataSave(recordNo, recordName & "_Verify", recordTemp, recordForce, 1, averageLog(1), recordLog(1))
        dataSave(recordNo, recordName & "_Verify", recordTemp, recordForce, 2, averageLog(2), recordLog(2))
        dataSave(recordNo, recordName & "_Verify", recordTemp, recordForce, 3, averageLog(3), recordLog(3))
        dataSave(recordNo, recordName & "_Verify", recordTemp, recordForce, 4, averageLog(4), recordLog(4))
        dataSave(recordNo, recordName & "_Verify", recordTemp, recordForce, 5, averageLog(5), recordLog(5))
        btnMeasure.Enabled = True
    End Sub

    ''' <summary>
    ''' The result parameter hides the class field of the same name, so everything written to result
    ''' here goes to the caller's 2-D array. The active parameter is not read. Returns 1 after the
    ''' first failed command and 0 after all reads and shutdowns succeed; ave and log are filled
    ''' only on success.
    ''' </summary>
    Private Function MEASURE3(ByVal measNumber As Integer, ByVal active As Integer, ByRef result(,) As Integer, ByRef ave() As Integer, ByRef log() As String) As Byte
        '----------------------------------------------------------------------------------
        ' 役割：複数データレジスタの読み出しを行う 
        ' 複数回測定の場合、平均値を返し、生データは保存しない
        '----------------------------------------------------------------------------------
        Dim i As Integer                                    '測定回数
        Dim axis As Integer                                 '軸番号
        Dim deviceNo As Byte                                '装置番号
        Dim opt() As Byte                                   'オプションバイト
        Dim recv() As Byte                                  '受信データ

        ' Each 2-D buffer holds six values per read, indexed by device or axis and read number;
        ' each Str array collects the same values as comma-terminated text for the log.
        Dim Data32(5, measNumber - 1) As Integer
        Dim StrData32() As String
        Dim fxMatrix(5, measNumber - 1) As Integer
        Dim StrFxMatrix() As String
        Dim fyMatrix(5, measNumber - 1) As Integer
        Dim StrFyMatrix() As String
        Dim fzMatrix(5, measNumber - 1) As Integer
        Dim StrFzMatrix() As String

        Dim value(5) As Integer
        Dim StrValue() As String

        ReDim StrValue(5)
        ReDim StrData32(5)
        ReDim StrFxMatrix(5)
        ReDim StrFyMatrix(5)
        ReDim StrFzMatrix(5)

        '全ＩＣに測定モードを設定
        ReDim opt(0)
        ' Command 66 goes once to the whole set, with a single zero option byte; recv(0) is the
        ' status byte, and 0 means success.
        opt(0) = 0
        recv = MainForm.Commander.TestCommander(66, opt)
        If recv(0) <> 0 Then
            MessageBox.Show("Set Active Command Error")          '異常終了
            Return 1
        End If
        ' Short pause after the mode change before the first read.
        MainForm.Utilities.WaitTime(5)

        'ＳＰＩ通信(Read Data)   測定結果取得
        For i = 0 To measNumber - 1
            ReDim opt(0)
            opt(0) = 0
            ' Command 34 returns one frame carrying every group; the decoders below read up to
            ' recv(119), so the reply must be at least 120 bytes long.
            recv = MainForm.Commander.TestCommander(34, opt)

            If recv(0) <> 0 Then
                MessageBox.Show("Read Result All Error")          '異常終了
                Return 1
            End If
            '結果保存

            'X軸
            For axis = 0 To 5
                ' Big-endian 32-bit value from recv(4 + 4*axis) to recv(7 + 4*axis). The mask
                ' keeps the low 28 bits, and the left then arithmetic right shift by 4 copies bit
                ' 27 into the top bits: bytes 0F FF FF FF give &H0FFFFFFF, then &HFFFFFFF0 (-16),
                ' then -1.
                Data32(axis, i) = CInt(recv(2 + axis * 4 + 2)) << 24
                Data32(axis, i) = Data32(axis, i) + (CInt(recv(2 + axis * 4 + 3)) << 16)
                Data32(axis, i) = Data32(axis, i) + (CInt(recv(2 + axis * 4 + 4)) << 8)
                Data32(axis, i) = Data32(axis, i) + recv(2 + axis * 4 + 5)

                '４ビットシフト（下４ビットが不定値となっているため）
                Data32(axis, i) = Data32(axis, i) And &HFFFFFFF
                Data32(axis, i) = Data32(axis, i) << 4
                Data32(axis, i) = Data32(axis, i) >> 4

                '読み込み値確認
                StrData32(axis) = StrData32(axis) & Data32(axis, i) & ","
            Next axis

            'Y軸
            For axis = 0 To 5
                ' Same 28-bit signed decoding, taken from recv(30 + 4*axis) to recv(33 + 4*axis).
                fyMatrix(axis, i) = CInt(recv(28 + axis * 4 + 2)) << 24
                fyMatrix(axis, i) = fyMatrix(axis, i) + (CInt(recv(28 + axis * 4 + 3)) << 16)
                fyMatrix(axis, i) = fyMatrix(axis, i) + (CInt(recv(28 + axis * 4 + 4)) << 8)
                fyMatrix(axis, i) = fyMatrix(axis, i) + recv(28 + axis * 4 + 5)

                '４ビットシフト（下４ビットが不定値となっているため）
                fyMatrix(axis, i) = fyMatrix(axis, i) And &HFFFFFFF
                fyMatrix(axis, i) = fyMatrix(axis, i) << 4
                fyMatrix(axis, i) = fyMatrix(axis, i) >> 4

                '読み込み値確認
                StrFyMatrix(axis) = StrFyMatrix(axis) & fyMatrix(axis, i) & ","
            Next axis

            'Z軸
            For axis = 0 To 5
                ' Same 28-bit signed decoding, taken from recv(56 + 4*axis) to recv(59 + 4*axis).
                fzMatrix(axis, i) = CInt(recv(54 + axis * 4 + 2)) << 24
                fzMatrix(axis, i) = fzMatrix(axis, i) + (CInt(recv(54 + axis * 4 + 3)) << 16)
                fzMatrix(axis, i) = fzMatrix(axis, i) + (CInt(recv(54 + axis * 4 + 4)) << 8)
                fzMatrix(axis, i) = fzMatrix(axis, i) + recv(54 + axis * 4 + 5)

                '４ビットシフト（下４ビットが不定値となっているため）
                fzMatrix(axis, i) = fzMatrix(axis, i) And &HFFFFFFF
                fzMatrix(axis, i) = fzMatrix(axis, i) << 4
                fzMatrix(axis, i) = fzMatrix(axis, i) >> 4

                '読み込み値確認
                StrFzMatrix(axis) = StrFzMatrix(axis) & fzMatrix(axis, i) & ","
            Next axis

            '温度
            For axis = 0 To 5
                ' Big-endian 24-bit value from recv(82 + 3*axis) to recv(84 + 3*axis),
                ' sign-extended from bit 23 by the shift pair: bytes FF FF FE give &HFFFFFE, then
                ' &HFFFFFE00, then -2.
                result(axis, i) = CInt(recv(80 + axis * 3 + 2)) << 16
                result(axis, i) = result(axis, i) + (CInt(recv(80 + axis * 3 + 3)) << 8)
                result(axis, i) = result(axis, i) + recv(80 + axis * 3 + 4)

                '８ビットシフト
                result(axis, i) = result(axis, i) And &HFFFFFF
                result(axis, i) = result(axis, i) << 8
                result(axis, i) = result(axis, i) >> 8
                ' Only this group is summed, so the average returned in ave comes from these
                ' 24-bit values alone; the other groups reach the caller only as log text.
                value(axis) = value(axis) + result(axis, i)

                '読み込み値確認
                StrValue(axis) = StrValue(axis) & result(axis, i) & ","
            Next axis

            'Fx
            For axis = 0 To 5
                ' Same 24-bit signed decoding, taken from recv(102 + 3*axis) to recv(104 +
                ' 3*axis).
                fxMatrix(axis, i) = CInt(recv(100 + axis * 3 + 2)) << 16
                fxMatrix(axis, i) = fxMatrix(axis, i) + (CInt(recv(100 + axis * 3 + 3)) << 8)
                fxMatrix(axis, i) = fxMatrix(axis, i) + recv(100 + axis * 3 + 4)

                '８ビットシフト
                fxMatrix(axis, i) = fxMatrix(axis, i) And &HFFFFFF
                fxMatrix(axis, i) = fxMatrix(axis, i) << 8
                fxMatrix(axis, i) = fxMatrix(axis, i) >> 8

                '読み込み値確認
                StrFxMatrix(axis) = StrFxMatrix(axis) & fxMatrix(axis, i) & ","
            Next axis
        Next i

        'シャットダウン
        For deviceNo = 0 To 5
            'ターゲットの選択
            If MainForm.Commander.TargetPSEL = 0 Then
                ' Device selection: when TargetPSEL is 0, the per-device slave address is set on
                ' the commander; otherwise command 28 carries the device number. The later
                ' commands go to whichever device was selected.
                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(deviceNo)    ' MultiSlaveAddressに対応
            Else
                Dim strArray(0) As Byte                     ' コマンドのオプション用配列
                strArray(0) = deviceNo                      ' オプションにMultiスレーブアドレスをセット
                MainForm.Commander.TestCommander(28, strArray)      ' ターゲットを選択用
            End If

            ' A shutdown failure ends the function before log and ave are filled, even though
            ' every read has succeeded.
            MainForm.Commander.Shutdown()
            If MainForm.Commander.CommandError <> 0 Then
                MessageBox.Show("Shutdown Error:" & deviceNo)
                Return 1
            End If
        Next deviceNo

        '結果出力
        For axis = 0 To 5
            ' Each Str part already ends with a comma, so the joins leave an empty field between
            ' groups: temperature values, then the 28-bit groups at offsets 2, 28 and 54, then the
            ' group at offset 100.
            log(axis) = StrValue(axis) & "," & StrData32(axis) & "," & StrFxMatrix(axis) & "," & StrFyMatrix(axis) & "," & StrFzMatrix(axis)
            ' Floating division followed by CInt rounds to the nearest integer, with halves going
            ' to the even one: a sum of 50 over 16 reads is 3.125 and gives 3.
            ave(axis) = CInt(value(axis) / measNumber)
        Next axis
        Return 0
    End Function

    ''' <summary>
    ''' Called only after a successful bootload. The header line is written through WriteText, while
    ''' every data line uses WriteTextAdd.
    ''' </summary>
    Private Sub readCoefficient()
        Dim i As Integer
        Dim j As Integer
        Dim coef(5) As String
        Dim coeffMatrix(5, 5) As Integer
        Dim data As String

        MainForm.Utilities.WriteText(saveDirectry, "TestNo,TestName,Temperature,Force,AxisNo,Data,Log")

        For i = 0 To 5
            data = ""
            For j = 0 To 5
                ' A failed read shows a message and stores 0, so the loop always completes all 36
                ' reads.
                coefficientMatrix(i, j) = readCoeff(i, j)
                ' Because & binds more loosely than +, j + 1 is computed first, giving names
                ' CoefficientMatrix1 to CoefficientMatrix6; the axis column holds the device
                ' number i, and the value is logged in hexadecimal.
                dataSave(100, "CoefficientMatrix" & j + 1, "---", "---", i, Hex(coefficientMatrix(i, j)))
                data = data & Hex(coefficientMatrix(i, j)) & ","
            Next j
            coef(i) = data
        Next i
        ' Row i of the matrix, one device's six coefficients in hex, goes to the textbox of the
        ' same position.
        tbxFxCoefficient.Text = coef(0)
        tbxFyCoefficient.Text = coef(1)
        tbxFzCoefficient.Text = coef(2)
        tbxMxCoefficient.Text = coef(3)
        tbxMyCoefficient.Text = coef(4)
        tbxMzCoefficient.Text = coef(5)

    End Sub
    ''' <summary>
    ''' Sends command 39 with the device and coefficient number as option bytes, and builds a
    ''' big-endian 32-bit value from recv(2) to recv(5). Bytes 00 01 02 03 give &amp;H00010203,
    ''' which is 66051. A nonzero status byte gives 0.
    ''' </summary>
    Private Function readCoeff(ByVal device As Integer, ByVal coeffNo As Integer) As Integer
        '----------------------------------------------------------------------------------
        ' 役割：1軸分の補正係数Matrixを読み出す
        '----------------------------------------------------------------------------------
        Dim opt(1) As Byte									'オプションバイト
        Dim recv() As Byte									'受信データ
        Dim coeff As Integer


        opt(0) = device
        opt(1) = coeffNo

        recv = MainForm.Commander.TestCommander(39, opt)
        If recv(0) = 0 Then
            coeff = CInt(recv(2)) << 24
            coeff = coeff + (CInt(recv(3)) << 16)
            coeff = coeff + (CInt(recv(4)) << 8)
            coeff = coeff + recv(5)
        Else
            MessageBox.Show("Read Coefficient Error:" & device & "-" & coeffNo)         ' エラーメッセージの表示
            Return 0
        End If
        Return coeff
    End Function

    ''' <summary>
    ''' The whole panel is disabled while the devices are idled and booted, so no other button can
    ''' send commands in between.
    ''' </summary>
    Private Sub btnBootLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBootLoad.Click
        Dim i As Byte
        Dim errFlag As Boolean = False
        Me.Enabled = False
        For i = 0 To 5
            If MainForm.Commander.TargetPSEL = 0 Then
                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(i)    ' MultiSlaveAddressに対応
            Else
                Dim strArray(0) As Byte                     ' コマンドのオプション用配列
                strArray(0) = i                             ' オプションにMultiスレーブアドレスをセット
                MainForm.Commander.TestCommander(28, strArray)      ' ターゲットを選択用
            End If

            ' The first Idle failure stops the loop, and the boot command is then skipped.
            MainForm.Commander.Idle()
            If MainForm.Commander.CommandError <> 0 Then
                MessageBox.Show("Idle Error")          '異常終了
                errFlag = True
                Exit For
            End If
        Next

        ' The expression evaluates as (errFlag = False) = True, which is true only when every
        ' device idled without error.
        If errFlag = False = True Then
            Dim opt(0) As Byte
            Dim recv() As Byte
            ' Command 176 is sent with one zero option byte; only a zero status byte leads to the
            ' coefficient read and enables Measure.
            recv = MainForm.Commander.TestCommander(176, opt)
            If recv(0) = 0 Then
                readCoefficient()
                btnMeasure.Enabled = True
            Else
                MessageBox.Show("Bootload Error")         ' エラーメッセージの表示
            End If
        End If
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Parses each reference textbox into theoreticalData indices 0 to 5 for Fx through Mz and 6
    ''' for temperature. An entry CDbl cannot convert becomes 0, and the force boxes are reset to
    ''' "0.0"; the temperature box keeps its text.
    ''' </summary>
    Private Sub loadTheoreticalData()
        Try
            theoreticalData(0) = CDbl(tbxFxTheory.Text)
        Catch ex As Exception
            theoreticalData(0) = 0
            tbxFxTheory.Text = "0.0"
        End Try
        Try
            theoreticalData(1) = CDbl(tbxFyTheory.Text)
        Catch ex As Exception
            theoreticalData(1) = 0
            tbxFyTheory.Text = "0.0"
        End Try
        Try
            theoreticalData(2) = CDbl(tbxFzTheory.Text)
        Catch ex As Exception
            theoreticalData(2) = 0
            tbxFzTheory.Text = "0.0"
        End Try
        Try
            theoreticalData(3) = CDbl(tbxMxTheory.Text)
        Catch ex As Exception
            theoreticalData(3) = 0
            tbxMxTheory.Text = "0.0"
        End Try
        Try
            theoreticalData(4) = CDbl(tbxMyTheory.Text)
        Catch ex As Exception
            theoreticalData(4) = 0
            tbxMyTheory.Text = "0.0"
        End Try
        Try
            theoreticalData(5) = CDbl(tbxMzTheory.Text)
        Catch ex As Exception
            theoreticalData(5) = 0
            tbxMzTheory.Text = "0.0"
        End Try
        Try
            theoreticalData(6) = CDbl(tbxTempTheory.Text)
        Catch ex As Exception
            theoreticalData(6) = 0
        End Try
    End Sub

    ''' <summary>
    ''' The six handlers share one pattern. Checking a box disables it so a click cannot clear it,
    ''' and unchecks the others; each unchecked box's own handler then re-enables it. Only the
    ''' matching reference textbox is enabled, and measureMode is set to the box's position, 1 for
    ''' Fx through 6 for Mz.
    ''' </summary>
    Private Sub cbxFx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxFx.CheckedChanged
        If cbxFx.Checked = True Then
            cbxFx.Enabled = False
            cbxFy.Checked = False
            cbxFz.Checked = False
            cbxMx.Checked = False
            cbxMy.Checked = False
            cbxMz.Checked = False

            tbxFxTheory.Enabled = True
            tbxFyTheory.Enabled = False
            tbxFzTheory.Enabled = False
            tbxMxTheory.Enabled = False
            tbxMyTheory.Enabled = False
            tbxMzTheory.Enabled = False

            measureMode = 1
        Else
            cbxFx.Enabled = True
        End If
    End Sub

    Private Sub cbxFy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxFy.CheckedChanged
        If cbxFy.Checked = True Then
            cbxFy.Enabled = False
            cbxFx.Checked = False
            cbxFz.Checked = False
            cbxMx.Checked = False
            cbxMy.Checked = False
            cbxMz.Checked = False

            tbxFxTheory.Enabled = False
            tbxFyTheory.Enabled = True
            tbxFzTheory.Enabled = False
            tbxMxTheory.Enabled = False
            tbxMyTheory.Enabled = False
            tbxMzTheory.Enabled = False

            measureMode = 2
        Else
            cbxFy.Enabled = True
        End If
    End Sub

    Private Sub cbxFz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxFz.CheckedChanged
        If cbxFz.Checked = True Then
            cbxFz.Enabled = False
            cbxFx.Checked = False
            cbxFy.Checked = False
            cbxMx.Checked = False
            cbxMy.Checked = False
            cbxMz.Checked = False

            tbxFxTheory.Enabled = False
            tbxFyTheory.Enabled = False
            tbxFzTheory.Enabled = True
            tbxMxTheory.Enabled = False
            tbxMyTheory.Enabled = False
            tbxMzTheory.Enabled = False

            measureMode = 3
        Else
            cbxFz.Enabled = True
        End If
    End Sub

    Private Sub cbxMx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxMx.CheckedChanged
        If cbxMx.Checked = True Then
            cbxMx.Enabled = False
            cbxFx.Checked = False
            cbxFy.Checked = False
            cbxFz.Checked = False
            cbxMy.Checked = False
            cbxMz.Checked = False

            tbxFxTheory.Enabled = False
            tbxFyTheory.Enabled = False
            tbxFzTheory.Enabled = False
            tbxMxTheory.Enabled = True
            tbxMyTheory.Enabled = False
            tbxMzTheory.Enabled = False

            measureMode = 4
        Else
            cbxMx.Enabled = True
        End If
    End Sub

    Private Sub cbxMy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxMy.CheckedChanged
        If cbxMy.Checked = True Then
            cbxMy.Enabled = False
            cbxFx.Checked = False
            cbxFy.Checked = False
            cbxFz.Checked = False
            cbxMx.Checked = False
            cbxMz.Checked = False

            tbxFxTheory.Enabled = False
            tbxFyTheory.Enabled = False
            tbxFzTheory.Enabled = False
            tbxMxTheory.Enabled = False
            tbxMyTheory.Enabled = True
            tbxMzTheory.Enabled = False

            measureMode = 5
        Else
            cbxMy.Enabled = True
        End If
    End Sub

    Private Sub cbxMz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxMz.CheckedChanged
        If cbxMz.Checked = True Then
            cbxMz.Enabled = False
            cbxFx.Checked = False
            cbxFy.Checked = False
            cbxFz.Checked = False
            cbxMx.Checked = False
            cbxMy.Checked = False

            tbxFxTheory.Enabled = False
            tbxFyTheory.Enabled = False
            tbxFzTheory.Enabled = False
            tbxMxTheory.Enabled = False
            tbxMyTheory.Enabled = False
            tbxMzTheory.Enabled = True

            measureMode = 6
        Else
            cbxMz.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Writes one line per row 0 to 5. The inner bound is the element count of adc divided by that
    ''' of ave: a 6 by 16 matrix with six averages gives 96 / 6 - 1 = 15, so 16 values follow the
    ''' average. The parameter adc hides the class field of that name.
    ''' </summary>
    Private Sub dataSave(ByVal testNo As Integer, ByVal testName As String, ByVal temperature As String, ByVal force As String, ByVal ave() As Integer, ByVal adc(,) As Integer)
        Dim i As Integer
        Dim j As Integer
        Dim loadLoad As String

        For i = 0 To 5
            loadLoad = testNo & "," & testName & "," & temperature & "," & force & "," & i & "," & ave(i) & ","
            For j = 0 To adc.Length / ave.Length - 1 '0 To 15
                loadLoad = loadLoad & adc(i, j) & ","
            Next
            MainForm.Utilities.WriteTextAdd(saveDirectry, loadLoad)
        Next i
    End Sub
    ''' <summary>
    ''' Used for coefficient lines, where logData is a single hex value.
    ''' </summary>
    Private Sub dataSave(ByVal testNo As Integer, ByVal testName As String, ByVal temperature As String, ByVal force As String, ByVal axisNo As Byte, ByVal logData As String)
        Dim loadLoad As String
        loadLoad = testNo & "," & testName & "," & temperature & "," & force & "," & axisNo & "," & logData
        MainForm.Utilities.WriteTextAdd(saveDirectry, loadLoad)
    End Sub
    ''' <summary>
    ''' Used by btnMeasure_Click: record fields, device number, average and MEASURE3's log text,
    ''' comma separated in that order.
    ''' </summary>
    Private Sub dataSave(ByVal testNo As Integer, ByVal testName As String, ByVal temperature As String, ByVal force As String, ByVal axisNo As Byte, ByVal data As Integer, ByVal logData As String)
        Dim loadLoad As String
        loadLoad = testNo & "," & testName & "," & temperature & "," & force & "," & axisNo & "," & data & "," & logData
        MainForm.Utilities.WriteTextAdd(saveDirectry, loadLoad)
    End Sub

    ''' <summary>
    ''' Writes &amp;H80 to register 42 (hex 2A) on each device in turn, then reads the register back
    ''' from each one. The first command error in either pass shows a message and stops.
    ''' </summary>
    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        Dim i As Byte
        Dim recv As Byte
        Dim sendData(0) As Byte

        'ＳＰＩ通信(設定)   測定回数設定
        For i = 0 To 5
            sendData(0) = &H80
            If MainForm.Commander.TargetPSEL = 0 Then
                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(i)    ' MultiSlaveAddressに対応
            Else
                Dim strArray(0) As Byte                     ' コマンドのオプション用配列
                strArray(0) = i                             ' オプションにMultiスレーブアドレスをセット
                MainForm.Commander.TestCommander(28, strArray)      ' ターゲットを選択用
            End If
            ' Device selection must come before the write, because WriteRegister acts on whichever
            ' device was selected last.
            MainForm.Commander.WriteRegister(42, sendData(0))
            If MainForm.Commander.CommandError <> 0 Then
                MessageBox.Show("REG2A Error")          '異常終了
                Exit Sub
            End If
        Next i

        For i = 0 To 5
            If MainForm.Commander.TargetPSEL = 0 Then
                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(i)    ' MultiSlaveAddressに対応
            Else
                Dim strArray(0) As Byte                     ' コマンドのオプション用配列
                strArray(0) = i                             ' オプションにMultiスレーブアドレスをセット
                MainForm.Commander.TestCommander(28, strArray)      ' ターゲットを選択用
            End If

            ' The value read back is held only in recv and is not compared with what was written;
            ' only the error status is checked.
            recv = MainForm.Commander.ReadRegister(42)
            If MainForm.Commander.CommandError <> 0 Then
                MessageBox.Show("REG2A Error")          '異常終了
                Exit Sub
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Puts each device into idle in turn, with the same selection logic as the bootload; it stops
    ''' at the first failed device.
    ''' </summary>
    Private Sub btnIdle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIdle.Click
        '----------------------------------------------------------------------
        ' IDLE
        '----------------------------------------------------------------------
        Dim value As Byte

        For value = 0 To 5
            'ターゲットの選択
            If MainForm.Commander.TargetPSEL = 0 Then
                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(value)    ' MultiSlaveAddressに対応
            Else
                Dim strArray(0) As Byte                     ' コマンドのオプション用配列
                strArray(0) = value                             ' オプションにMultiスレーブアドレスをセット
                MainForm.Commander.TestCommander(28, strArray)      ' ターゲットを選択用
            End If

            MainForm.Commander.Idle()
            If MainForm.Commander.CommandError <> 0 Then
                MessageBox.Show("Idle Error")          '異常終了
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Lists one status byte per device in order 0 to 5 as comma-separated text. A failed read
    ''' shows "NG" in its place, and the loop goes on to the next device.
    ''' </summary>
    Private Sub btnStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStatus.Click
        Dim value As Byte
        Dim statusValue As Byte

        tbxDisplay.Text = ""
        For value = 0 To 5
            'ターゲットの選択
            If MainForm.Commander.TargetPSEL = 0 Then
                MainForm.Commander.TargetSlaveAddress = MainForm.Commander.GetTargetMultiSlaveAddress(value)    ' MultiSlaveAddressに対応
            Else
                Dim strArray(0) As Byte                     ' コマンドのオプション用配列
                strArray(0) = value                             ' オプションにMultiスレーブアドレスをセット
                MainForm.Commander.TestCommander(28, strArray)      ' ターゲットを選択用
            End If
            statusValue = MainForm.Commander.Status()
            If MainForm.Commander.CommandError = 0 Then
                tbxDisplay.Text = tbxDisplay.Text & statusValue & ", "
            Else
                tbxDisplay.Text = tbxDisplay.Text & "NG, "
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears the error state that the other handlers read through CommandError after each command.
    ''' </summary>
    Private Sub btnResetComm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetComm.Click
        MainForm.Commander.ClearError()
    End Sub
End Class
