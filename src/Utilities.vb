' Offers general helpers: a millisecond wait that keeps the message loop running and can be cut
' short through StopWait, statistics over Double and Integer arrays, Shift_JIS text file reading
' and writing, and hex conversions. CheckVariance builds on GetVariance and reorders the caller's
' array in place. WaitTime and StopWait are the only members that share state, through stopFlag.
Imports System.Text

Public Class Utilities

    ' 汎用ユーティリティクラス

#Region "Declarations"

    ' timeGetTimeの最大数（この数のミリ秒の周期で最初の値に戻る）
    Private Const MAX_TIME_GET_TIME As Long = 4294967296
    ''' <summary>
    ''' Set through StopWait; WaitTime clears it when it exits early, so one request cancels one
    ''' wait.
    ''' </summary>
    Private stopFlag As Boolean = False

#End Region


#Region "Win32API宣言"


#End Region


#Region "シリアル送受信用プロパティ"

    Public Property StopWait() As Boolean
        Get
            Return stopFlag
        End Get
        Set(ByVal value As Boolean)
            stopFlag = value
        End Set
    End Property

#End Region

#Region "Waitメソッド"

    Public Sub WaitTime(ByVal waitTime As Long)

        ' 指定ミリ秒待機するメソッド
        ' waitTime:待機時間（ミリ秒）

        ' 待機している間もDoEventsによりメッセージ処理を行う。

        Dim startTime As Long = timeGetTime()

        ' The body runs at least once, so even a zero wait sleeps once and processes messages.
        Do
            ' A negative difference means the timer wrapped past 2^32 ms. The time waited before
            ' the wrap is taken off waitTime and counting restarts from 0: with startTime
            ' 4294967000 and waitTime 1000, 296 ms have passed and 704 remain.
            If timeGetTime() - startTime < 0 Then
                waitTime = waitTime - (MAX_TIME_GET_TIME - startTime)
                startTime = 0
            End If

            Sleep(1)    ' 処理は空ける
            ' Processing messages here is what lets a StopWait set from a UI handler arrive during
            ' the wait.
            Application.DoEvents()
            ' A flag already set before the call ends the wait after the first cycle.
            If stopFlag = True Then
                stopFlag = False
                Exit Sub
            End If

        Loop While timeGetTime() - startTime < waitTime


    End Sub

#End Region

#Region "ArrayProcessingメソッド(GetMax)"

    Public Function GetMax(ByVal array() As Double) As Double

        ' Seeding with array(0) rather than a fixed number keeps all-negative data correct, and
        ' makes an empty array throw.
        Dim maximum As Double = array(0)

        For Each data As Double In array
            maximum = Math.Max(data, maximum)
        Next

        Return maximum

    End Function

#End Region

#Region "ArrayProcessingメソッド(GetMin)"

    Public Function GetMin(ByVal array() As Double) As Double

        ' Same seeding as GetMax, so the array needs at least one element.
        Dim minimum As Double = array(0)

        For Each data As Double In array
            minimum = Math.Min(data, minimum)
        Next

        Return minimum

    End Function

#End Region

#Region "ArrayProcessingメソッド(GetAvg)"

    ''' <summary>
    ''' An empty array gives 0 / 0, which is NaN for Double division.
    ''' </summary>
    Public Function GetAvg(ByVal array() As Double) As Double
        Dim sum As Double = 0

        ' 配列の合計を計算する

        For index As Long = LBound(array) To UBound(array)
            sum += array(index)
        Next

        ' 平均値を返す
        Return sum / array.Length

    End Function

#End Region

#Region "ArrayProcessingメソッド(GetVariance)"

    ''' <summary>
    ''' Returns {sample variance, mean}, with the variance divided by n - 1: {1, 2, 3} has mean 2
    ''' and squared deviations summing to 2, so the variance is 1. A single element gives 0 / 0 =
    ''' NaN.
    ''' </summary>
    Public Function GetVariance(ByVal array() As Integer) As Double()

        Dim sum As Double = 0, avg As Double = 0
        Dim retArray(1) As Double

        For i As Integer = 0 To array.Length - 1
            sum += array(i)
        Next
        avg = sum / array.Length

        sum = 0
        For i As Integer = 0 To array.Length - 1

            sum += Math.Pow((array(i) - avg), 2)

        Next
        retArray(0) = sum / (array.Length - 1)
        retArray(1) = avg

        Return retArray

    End Function

#End Region

#Region "ArrayProcessingメソッド(VarianceCheck)"

    ''' <summary>
    ''' Returns 1 when the sample variance is below threshold; otherwise it returns 0 and, if the
    ''' smallest value lies farther from the mean than the largest, moves that value to the end. {1,
    ''' 9, 10, 11} has mean 7.75, and 6.75 &gt; 3.25, so it becomes {9, 10, 11, 1}; in every other
    ''' case the array is left sorted.
    ''' </summary>
    Public Function CheckVariance(ByRef data() As Integer, ByVal threshold As Double) As Integer
        ' 分散を計算する関数。
        ' data:標本データ（参照渡し）
        ' threshold:閾値
        ' Return値: 1=分散が閾値未満の場合、
        '           0=分散が閾値以上の場合

        Dim retval As Double, avg As Double, datahead As Double, datatail As Double

        'データのソートを行う
        Array.Sort(data)

        ' 分散計算
        Dim varianceResult() As Double = GetVariance(data)
        retval = varianceResult(0)           ' 分散値
        avg = varianceResult(1)         ' 平均値
        datatail = CDbl(data(data.Length - 1))
        datahead = CDbl(data(0))

        If retval < threshold Then
            Return 1
        Else
            ' 外れ値に近い場合はソート結果の最大・最小値と入れ替える
            If avg - datahead > datatail - avg Then
                Dim tmp As Integer = data(0)
                For i As Integer = 0 To data.Length - 2
                    data(i) = data(i + 1)
                Next
                data(data.Length - 1) = tmp
            End If
            Return 0
        End If

    End Function

#End Region

#Region "TextProcessingメソッド(ReadTextメソッド)"

    ''' <summary>
    ''' Returns the lines as a String array decoded as Shift_JIS; on any exception it shows the
    ''' message and returns an empty string, so callers receive an Object holding either type.
    ''' </summary>
    Public Function ReadAllText(ByVal fullPath As String)

        Try
            Return System.IO.File.ReadAllLines(fullPath, Encoding.GetEncoding("Shift_JIS"))

        Catch ex As Exception

            MsgBox(ex.Message & vbCr & vbCr, MsgBoxStyle.OkOnly, "ファイル読み込みエラー")
            Return ""

        End Try

    End Function

#End Region

#Region "TextProcessingメソッド(WriteTextOverwriteメソッド)"

    Public Sub WriteTextOverwrite(ByVal fullPath As String, ByVal value() As String)

        ' WriteAllLines replaces any existing content.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")

        ' テキストファイルの書き込み
        System.IO.File.WriteAllLines(fullPath, value, enc)

    End Sub

#End Region

#Region "TextProcessingメソッド(WriteTextメソッド)"

    Public Sub WriteText(ByVal fullPath As String, ByVal value As String)

        ' Replaces the file with the single value followed by CR+LF.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")

        ' テキストファイルの書き込み
        System.IO.File.WriteAllText(fullPath, value & vbCrLf, enc)

    End Sub

#End Region

#Region "TextProcessingメソッド(WriteText（追加書き込み）メソッド)"

    Public Sub WriteTextAdd(ByVal fullPath As String, ByVal value As String)

        ' AppendAllText creates the file if it is missing, then adds the value and CR+LF.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")

        ' テキストファイルの書き込み
        System.IO.File.AppendAllText(fullPath, value & vbCrLf, enc)

    End Sub

#End Region

#Region "Number Processingメソッド(str2decメソッド)"

    Public Function str2dec(ByVal word As String) As Byte
        ' 1文字の数値を0～15のBYTE値に変換する関数。
        ' word (string) : 変換したい文字（1文字）
        ' Return (byte) : 変換結果

        If word >= "0" And word <= "9" Then
            ' ASCII codes "0" = 48, "a" = 97 and "A" = 65 give the digit values, so "b" becomes 98
            ' - 97 + 10 = 11.
            Return CByte(Asc(word) - 48)
        ElseIf word >= "a" And word <= "f" Then
            Return CByte(Asc(word) - 97 + 10)
        ElseIf word >= "A" And word <= "F" Then
            Return CByte(Asc(word) - 65 + 10)
        Else
            ' 255 marks a character outside 0-9, a-f and A-F; no valid digit reaches it.
            Return &HFF
        End If


    End Function

#End Region

#Region "dec to hex　変換メソッド(dec2hexメソッド)"

    ' 16進数変換メソッド

    Public Function dec2hex(ByVal dec As Byte) As String
        ' Pads to two digits: 10 gives "0A" and 200 gives "C8".
        If dec < 16 Then
            Return "0" & Hex(dec)
        Else
            Return Hex(dec)
        End If
    End Function

    Public Function dec2hex(ByVal dec As Integer, ByVal digit As Integer) As String

        Dim retstr As String
        Dim tmp As String
        ' Hex of a negative Integer is already eight two's-complement digits, e.g. -1 gives
        ' "FFFFFFFF".
        If dec < 0 Then
            tmp = Hex(dec)
        ElseIf dec < 16 Then
            ' Each branch pads the result to eight hex digits.
            tmp = "0000000" & Hex(dec)
        ElseIf dec < 256 Then
            tmp = "000000" & Hex(dec)
        ElseIf dec < 4096 Then
            tmp = "00000" & Hex(dec)
        ElseIf dec < 65536 Then
            tmp = "0000" & Hex(dec)
        ElseIf dec < 1048576 Then
            tmp = "000" & Hex(dec)
        ElseIf dec < 16777216 Then
            tmp = "00" & Hex(dec)
        ElseIf dec < 268435456 Then
            tmp = "0" & Hex(dec)
        Else
            tmp = Hex(dec)
        End If

        ' Keeps the last digit characters: 300 with digit 4 pads to "0000012C" and yields "012C".
        ' digit must be 1 to 8, because above 8 the start falls below 1 and Mid throws, and 0
        ' returns an empty string.
        retstr = Mid(tmp, (9 - digit), digit)
        Return retstr
    End Function

#End Region

End Class
