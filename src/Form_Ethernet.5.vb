' Drives a measurement board over UDP from a BackgroundWorker. The worker loop steps through a
' state machine held in stateOfMeasurement, issuing start, data, restart, reset and status
' commands, and hands each outcome to the UI thread as a bgwParam through ReportProgress. Every
' command is sent by an execute* function, which passes hex text to execute for an asynchronous
' UDP send. It then busy-waits on dataSndEndFlag and dataRcvEndFlag, which SendCallback and
' ReceiveCallback set, before parsing the shared responseMessage back into bytes. The operate*
' functions wrap those exchanges and poll the status command until byte 4 of the reply shows the
' expected state or a timeout expires. ProgressChanged logs data rows or shows messages, and
' RunWorkerCompleted restores the controls when the loop ends.
Imports System.Threading
Imports Microsoft.Win32
Imports System.ComponentModel
Imports System.Net
Imports System.Net.Sockets

Partial Public Class Form_Ethernet
    Inherits System.Windows.Forms.Form

#Region "Variable"

#End Region

#Region "Method"

    ''' <summary>
    ''' BackgroundWorkerスレッドの内部から渡すデータ用
    ''' 計測回数、メッセージ、計測開始終了フラグ、計測データ
    ''' </summary>
    ''' <remarks></remarks>
    Private Structure bgwParam
        ''' <summary>
        ''' 計測回数
        ''' </summary>
        Dim count As UInteger

        ''' <summary>
        ''' 通信内容のメッセージ
        ''' </summary>
        Dim message As String

        ''' <summary>
        ''' 終了フラグ
        ''' </summary>
        Dim judge As Boolean

        ''' <summary>
        ''' データ情報
        ''' </summary>
        Dim data As String

        ''' <summary>
        ''' 計測間隔[msec]
        ''' </summary>
        ''' <remarks></remarks>
        Dim interval As UInteger
    End Structure

    ''' <summary>
    ''' BackGroundWorkerコンポーネントのdoWork
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        ' The worker runs on a pool thread, so it talks to the board synchronously and reaches the
        ' form only through ReportProgress. stateOfMeasurement, stopFlag, endFlag and the request
        ' flags are form fields, which is how the UI thread steers this loop.
        Dim bw As System.ComponentModel.BackgroundWorker =
            CType(sender, System.ComponentModel.BackgroundWorker)
        ' One bgwParam is reused for every report and finally becomes e.Result, so its count at
        ' exit is what RunWorkerCompleted shows.
        Dim bgwParam1 As New bgwParam
        ' The argument is read late-bound, so whatever RunWorkerAsync was given must expose an
        ' interval member convertible to UInteger. It becomes the spacing in milliseconds between
        ' logged rows.
        bgwParam1.interval = CUInt(e.Argument.interval)
        ' Number of rows logged since the last start request; it is the value reported as progress
        ' and compared with limitCount.
        Dim count As UInt32 = 0
        ' Placeholder only; each execute* function ReDims its ByRef buffer to the length of the
        ' reply it parsed.
        Dim data(1) As Byte
        Dim msg As String = ""

        ' Cleared here so that a stop left over from a previous run does not end this loop after
        ' one pass.
        stopFlag = False
        Dim result As Byte
        ' Counts failed reset attempts in state 4; it is never cleared inside the loop, so the
        ' retry budget covers the whole run.
        Dim rcvCnt As UInt16 = 0

        'インターバルのために直近の取得時間を保存
        Dim preCnt As Long
        ' preCnt and nowCnt are raw readTimerCounter ticks; dividing their difference by
        ' timerFrequency and multiplying by 1000 gives milliseconds.
        Dim nowCnt As Long
        ' Minimum milliseconds between data commands. It starts at 10 so the board is polled
        ' quickly until the first row is logged, then switches to the configured interval.
        Dim intervalTime As Double = 10
        ' True only between a start request and an end request; while it is False, rows are still
        ' read to keep the board polled, but they are not logged or counted.
        Dim intervalTimerFlag As Boolean = False

        ' Each pass performs at most one board exchange for the current state and then re-tests
        ' stopFlag; the loop ends only when a branch sets stopFlag or cancellation is requested.
        Do
            'スレッドの実行が、CancelAsyncによってキャンセルされているか調べる
            If bw.CancellationPending Then
                'キャンセルされていればtrueが返る
                'Cancel プロパティでキャンセルされたことを知らせる
                e.Cancel = True
                ' Leaving here skips the assignment of e.Result, which is why RunWorkerCompleted
                ' checks e.Cancelled before it touches e.Result.
                Exit Sub
            End If

            ' States: 1 start, 2 data polling, 3 end notice, 4 reset, 5 one status query, 6
            ' restart; any other value is treated as fatal and stops the loop. This method itself
            ' never sets states 1, 4 or 5.
            Select Case stateOfMeasurement
                '*** Start連打禁止処理 ***
                Case 1
                    ' On success the machine moves straight to data polling; operateStart already
                    ' falls back to status polling for up to its own timeout.
                    If operateStart(msg) Then

                        ' Resets the row spacing to 10 ms so the first rows after a start are
                        ' fetched quickly.
                        intervalTime = 10
                        stateOfMeasurement = 2
                        ' Seeds the interval clock, so the first data command waits about 10 ms
                        ' after the start completes.
                        preCnt = readTimerCounter()
                    Else
                        'エラー終了処理
                        'ユーザへのお知らせ↓
                        stopFlag = True
                        ' A failed start ends the worker; the error text from operateStart in msg
                        ' reaches the status bar because judge is False.
                        bgwParam1.count = count
                        bgwParam1.judge = False
                        bgwParam1.message = msg
                        bgwParam1.data = ""
                        bw.ReportProgress(count, bgwParam1)
                    End If

                    'データ受信中
                Case 2

                    ' The checks below run in a fixed priority: a due restart first, then the
                    ' interval gate, and only then a data command. Example with timerFrequency
                    ' 1,000,000 and a tick difference of 4,000: 4,000 / 1,000,000 * 1000 = 4 ms,
                    ' which is under the initial 10 ms, so this pass sends nothing.
                    nowCnt = readTimerCounter()
                    '取得回数Nの場合≠0（0を含む)
                    '取得回数Nの場合≠0（0以外)

                    '温度取得中であり、温度取得回数になった測定終了処理
                    If (tempTimer <> 0 And intervalTimerFlag = True) AndAlso tempCounter >= tempTimer Then
                        ' With tempTimer at 0 the restart never fires. Otherwise, once tempTimer
                        ' rows have been logged since the last restart, the next pass goes to
                        ' state 6 to send the restart command, and tempCounter is zeroed so the
                        ' count starts again.
                        stateOfMeasurement = 6
                        tempCounter = 0

                        'インターバルのため、直近の取得時間より、インターバル時間経っていない場合
                    ElseIf (nowCnt - preCnt) / CDbl(timerFrequency) * 1000.0 < intervalTime Then
                        'データ取得
                        '以降は温度取得中
                    Else

                        ' A result of 0 guarantees that data now holds sensorDataSize bytes.
                        result = executeData(data)

                        ' Bytes 4 and 5 form a 16-bit count, high byte first: 0x01 and 0x2C give
                        ' 1*256 + 44 = 300. A count of 0 means the board had no row, so nothing is
                        ' logged and preCnt is left alone, which lets the next pass ask again at
                        ' once.
                        If result = 0 Then

                            '受診RAWデータ確認
                            Dim rcvByteCnt As UInt16 = CUShort(data(4) * 256 + data(5))

                            '受診RAWデータ確認　※この単位2ビグトで取得する必要があり
                            If rcvByteCnt <> 0 Then
                                '測定データが1行取得できた場合、前の行取得時間を更新

                                preCnt = nowCnt

                                '温度取得中ならば
                                If intervalTimerFlag = True Then

                                    'テキスト変換　RAW　⇛　10新聞数　空白区切り　2ケタ 0詰め
                                    Dim txtVal(data.Length - 1) As String

                                    ' Builds the row as space-separated dec2hex text of every
                                    ' reply byte, starting with byte 0 so that no separator leads
                                    ' the string; txtVal(0) is never filled.
                                    Dim rawText As String = dec2hex(data(0))
                                    For loopCnt As Integer = 1 To txtVal.Length - 1
                                        txtVal(loopCnt) = dec2hex(data(loopCnt))
                                        rawText = rawText & " " & txtVal(loopCnt)
                                    Next

                                    ' After the first logged row, the configured interval takes
                                    ' over from the 10 ms start value.
                                    intervalTime = bgwParam1.interval
                                    ''取得データを設定
                                    'データ作成
                                    bgwParam1.count = count
                                    ' judge True marks this report as a data row, which
                                    ' ProgressChanged passes to dataLogger instead of the status
                                    ' bar.
                                    bgwParam1.judge = True
                                    bgwParam1.message = "OK"
                                    bgwParam1.data = rawText
                                    bw.ReportProgress(count, bgwParam1)

                                    'データ取得処理
                                    'リミットカウントに等しければ、取得終了

                                    Try
                                        ' count is UInt32, so under VB's default overflow checking
                                        ' it throws at its maximum, and the Catch wraps it to 0
                                        ' instead of ending the worker.
                                        count = count + 1

                                    Catch ex As Exception
                                        count = 0

                                    End Try

                                    ' The same wrap-to-zero guard for the rows-since-restart
                                    ' counter that the state 6 check compares with tempTimer.
                                    Try
                                        tempCounter += 1
                                    Catch ex As Exception
                                        tempCounter = 0
                                    End Try

                                    ' Reaching limitCount only raises endReqFlag; the end is
                                    ' handled further down in the same pass, after this row has
                                    ' been logged.
                                    If count >= limitCount Then
                                        '取得データをもとにINTERVAL時間経過後、
                                        '色々処理に進めて終了時のスタータスへ
                                        endReqFlag = True
                                    End If
                                End If

                                ' A start request is honoured only on a pass that received a row.
                                ' It zeroes count and sets tempCounter to tempTimer, so a non-zero
                                ' tempTimer triggers a restart on the very next pass. Example:
                                ' tempTimer 5 gives tempCounter 5, and 5 >= 5 selects state 6.
                                If startReqFlag Then
                                    startReqFlag = False
                                    count = 0
                                    tempCounter = tempTimer
                                    ' This is set after the logging block, so when logging was
                                    ' off, the row read on this pass is not itself logged.
                                    intervalTimerFlag = True
                                End If

                                If endReqFlag Then
                                    '終了指定
                                    endReqFlag = False
                                    'データ取得終了
                                    intervalTimerFlag = False
                                    ' Handling the end in state 3 rather than here keeps the user
                                    ' notification to a single report, after which polling goes on
                                    ' with logging off.
                                    stateOfMeasurement = 3
                                End If
                            End If
                        ElseIf result = 1 Then
                            ' A send timeout is reported, but the state stays 2, so the next pass
                            ' retries; preCnt was not advanced, so that retry is not held back by
                            ' the interval.
                            bgwParam1.count = count
                            bgwParam1.judge = False
                            bgwParam1.message = "Command Send Timeout Error"
                            bgwParam1.data = ""
                            bw.ReportProgress(count, bgwParam1)

                        ElseIf result = 2 Then
                            bgwParam1.count = count
                            bgwParam1.judge = False
                            bgwParam1.message = "Data Receive Timeout Error"
                            bgwParam1.data = ""
                            bw.ReportProgress(count, bgwParam1)

                        ElseIf result = 3 Then
                            bgwParam1.count = count
                            bgwParam1.judge = False
                            bgwParam1.message = "Response Data Illegal Format Error"
                            bgwParam1.data = ""
                            bw.ReportProgress(count, bgwParam1)
                        Else
                            ' Only a result outside 0 to 3 stops the worker here; executeData as
                            ' written returns only 0 to 3.
                            stopFlag = True

                            bgwParam1.count = count
                            bgwParam1.judge = False
                            bgwParam1.message = "Bug"
                            bgwParam1.data = ""
                            bw.ReportProgress(count, bgwParam1)

                        End If

                    End If


                    '*** Reset連打禁止処理 ***
                Case 3

                    'ユーザへのお知らせ↓
                    bgwParam1.count = count
                    ' judge False with endFlag set tells ProgressChanged to show the message and
                    ' re-enable the start controls. endFlag is raised before ReportProgress so
                    ' that the UI thread sees it with this report, and the state then returns to
                    ' 2, so polling continues without logging.
                    bgwParam1.judge = False
                    bgwParam1.message = ("OK")
                    bgwParam1.data = ""
                    endFlag = True
                    bw.ReportProgress(count, bgwParam1)

                    '次の状態を設定（この状況は１回データを取得中なので、setState)
                    stateOfMeasurement = 2

                ' Reset: success ends the worker, and failure pauses and retries, up to a fixed
                ' number of attempts.
                Case 4
                    '状態を確認
                    If operateReset(msg) Then
                        '正常終了時
                        '正常に終了したときはここで終わり

                        'ユーザへのお知らせ↓
                        stopFlag = True
                        ' judge True means ProgressChanged passes the empty data field to
                        ' dataLogger and does not display msg.
                        bgwParam1.count = count
                        bgwParam1.judge = True
                        bgwParam1.message = (msg)
                        bgwParam1.data = ""
                        bw.ReportProgress(count, bgwParam1)

                    Else
                        ' rcvCnt runs from 0 to 10, so a reset is attempted up to 11 times: ten
                        ' failures are retried after Sleep(10), and the eleventh reports the
                        ' retry-over error and stops the worker. Each attempt may itself poll
                        ' status for up to its own timeout.
                        If rcvCnt < 10 Then
                            '失敗（Command送信 Result = 1） Command Receive Timeout Error
                            '失敗（Command Receive (Result = 2)）Data Receive Timeout Error
                            '失敗（Response Message illegal length Result = 3） Response Data Error

                            'カウント＋１とリセット要求コマンド再送
                            rcvCnt = rcvCnt + 1
                            Sleep(10)
                            'ここでポーリング
                        Else
                            'エラー終了処理
                            'ユーザへのお知らせ↓
                            stopFlag = True
                            bgwParam1.count = count
                            bgwParam1.judge = False
                            bgwParam1.message = ("Reset Request Retry Over")
                            bgwParam1.data = ""
                            bw.ReportProgress(count, bgwParam1)
                        End If
                    End If


                ' A one-shot status query: its reply is always reported, even on failure, because
                ' operateStatus describes every outcome in msg.
                Case 5
                    '状態確認中
                    'コマンド送信＞受信＞ステータス確認　エラーは抜ける

                    operateStatus(msg)

                    bgwParam1.count = count
                    bgwParam1.judge = False
                    bgwParam1.message = (msg)
                    bgwParam1.data = ""

                    bw.ReportProgress(count, bgwParam1)

                    ' Returns to data polling; whether rows are logged still depends on
                    ' intervalTimerFlag, which this state leaves untouched.
                    stateOfMeasurement = 2

                ' Entered from state 2 once tempTimer rows have been logged since the last
                ' restart.
                Case 6
                    result = executeRestart(data)

                    If result = 0 Then
                        stateOfMeasurement = 2
                        ' Continue Do jumps to the Loop While test, so a successful restart is
                        ' followed by an ordinary state 2 pass.
                        Continue Do

                    ElseIf result = 1 Then
                        ' Communication errors leave the state at 6, so the restart command is
                        ' sent again on the next pass until it succeeds.
                        bgwParam1.count = count
                        bgwParam1.judge = False
                        bgwParam1.message = "Command Send Timeout Error"
                        bgwParam1.data = ""
                        bw.ReportProgress(count, bgwParam1)

                    ElseIf result = 2 Then
                        bgwParam1.count = count
                        bgwParam1.judge = False
                        bgwParam1.message = "Data Receive Timeout Error"
                        bgwParam1.data = ""
                        bw.ReportProgress(count, bgwParam1)

                    ElseIf result = 3 Then
                        bgwParam1.count = count
                        bgwParam1.judge = False
                        bgwParam1.message = "Response Data Illegal Format Error"
                        bgwParam1.data = ""
                        bw.ReportProgress(count, bgwParam1)
                    Else
                        ' As in state 2, only an unexpected result code ends the worker.
                        stopFlag = True
                        bgwParam1.count = count
                        bgwParam1.judge = False
                        bgwParam1.message = "Bug"
                        bgwParam1.data = ""
                        bw.ReportProgress(count, bgwParam1)

                    End If

                ' An unknown state stops the worker; the report carries judge True, so
                ' ProgressChanged routes it to dataLogger rather than the status bar.
                Case Else

                    stopFlag = True
                    bgwParam1.count = count
                    bgwParam1.judge = True
                    bgwParam1.message = "Fatal Error(Bug)"
                    bgwParam1.data = ""
                    bw.ReportProgress(count, bgwParam1)


            End Select
        Loop While Not stopFlag

        ' Reached only after stopFlag ends the loop; RunWorkerCompleted reads count from this
        ' value late-bound.
        e.Result = bgwParam1
    End Sub

    ''' <summary>
    ''' BACKGROUND Worker 進捗状況
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged


        ' Runs on the UI thread. UserState is the boxed bgwParam and is read late-bound field by
        ' field, which requires Option Strict Off. The progress value shown next is count, not a
        ' percentage.
        Dim telegram As New bgwParam
        telegram.count = e.UserState.count
        telegram.message = e.UserState.message
        telegram.judge = e.UserState.judge
        telegram.data = e.UserState.data

        'I/O機器設定ドキュメントのカウントの初期化もしくは
        lblCounter.Text = e.ProgressPercentage.ToString()

        'データ取得中
        If telegram.judge Then
            '記録開始終了コマンド終了準備
            dataLogger(telegram.data)

        Else
            '記録開始終了コマンド終了準備
            TSSL_message.Text = telegram.message

            ' endFlag is raised by state 3 of the worker; clearing it here makes the control reset
            ' happen once for each end of measurement.
            If endFlag Then
                endFlag = False
                ' Start becomes available again while the worker keeps polling; tbxIntervalTime is
                ' not re-enabled here, unlike in RunWorkerCompleted.
                btnStart.Enabled = True
                btnStop.Enabled = False
                btnReset.Enabled = True
                tbxMeasCount.Enabled = True
                tbxTempInterval.Enabled = True
                btnTempImmediately.Enabled = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' BACKGROUND Worker 処理終了日
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        ' Runs on the UI thread once DoWork returns. Error and Cancelled are tested first because
        ' reading e.Result throws in either case.
        If e.Error IsNot Nothing Then
            lblCounter.Text = "エラー:" + e.Error.Message
        ElseIf e.Cancelled Then
            lblCounter.Text = "キャンセルされました。"
        Else
            ' e.Result is the final bgwParam from DoWork, read late-bound.
            Dim result As Integer = e.Result.count
            lblCounter.Text = result.ToString()

        End If

        '設定を直接参照するため追加 2010/01/19
        If stateOfMeasurement = 4 Then

            ' State 4 means the worker last ran the reset branch, so the board and sensor settings
            ' are unlocked and initialisation must be done again: btnInit follows selectFlag, its
            ' highlight is cleared and initFlag is dropped.
            gbxBoardSetting.Enabled = True
            gbxSensorSetting.Enabled = True


            If selectFlag Then
                btnInit.Enabled = True


            Else
                btnInit.Enabled = False

            End If

            btnStart.Enabled = False
            btnStop.Enabled = False
            btnReset.Enabled = True
            btnStatus.Enabled = True
            tbxIntervalTime.Enabled = True
            tbxMeasCount.Enabled = True
            tbxTempInterval.Enabled = True
            btnTempImmediately.Enabled = False

            btnInit.BackColor = SystemColors.Control
            btnInit.UseVisualStyleBackColor = True

            initFlag = False

        Else
            ' Any other ending, such as a failed start or a cancellation, unlocks only the board
            ' settings and leaves the sensor settings and btnInit as they were.
            gbxBoardSetting.Enabled = True

            btnStart.Enabled = False
            btnStop.Enabled = False
            btnReset.Enabled = True
            btnStatus.Enabled = True
            tbxIntervalTime.Enabled = True
            tbxMeasCount.Enabled = True
            tbxTempInterval.Enabled = True
            btnTempImmediately.Enabled = False

        End If


    End Sub

#End Region

#Region "Note:Command Response Method"

    ''' <summary>
    ''' BOOT情報の通信処理
    ''' </summary>
    ''' <param name="msg">情報書き込み中に発生した不具合メッセージ</param>
    ''' <returns>エラーフラグ -1 なら　エラー発生、それ以外　エラーなし</returns>
    ''' <remarks></remarks>
    Private Function operateBoot(ByRef msg As String) As Boolean
        ' Sends BOOT, then polls status every 10 ms until byte 4 reads 3. The BOOT result itself
        ' is overwritten unread, so only the status replies decide the outcome.
        Dim result As Byte = 0
        ' Holds OK or an NG code for the current pass; the NG codes only steer the loop and are
        ' never returned, since failures return False with their text in msg.
        Dim result2 As String = ""

        'ステータス一覧　　Boot　⇛　SELECT　⇛　INIT ⇛　START　⇛　STOP　⇛　RESET　⇛　ERROR

        Dim StartCnt As Long = readTimerCounter()

        ' Replaced by executeStatus with the 6-byte status reply; byte 4 is read only after a
        ' result of 0, which guarantees that length.
        Dim response(1) As Byte

        'BOOT送信
        result = executeBoot(response)
        Do
            'CPUを10 m秒休ませる。
            Thread.Sleep(10)
            ' Cleared on each pass so that a previous NG code cannot skip this pass's checks.
            result2 = ""
            'ステータス確認
            result = executeStatus(response)
            ' A communication error on a status poll is not fatal; the pass fails and polling
            ' continues until the timeout.
            If result = 1 Then
                result2 = "NG1"
            ElseIf result = 2 Then
                result2 = "NG2"
            ElseIf result = 3 Then
                result2 = "NG3"
            End If

            ' Bytes 0 and 1 must both be zero; otherwise the pass counts as not ready and polling
            ' continues rather than failing.
            If result2 = "" AndAlso (response(0) <> &H0 Or response(1) <> &H0) Then
                result2 = "NG4"
            End If

            'ステータス確認：
            '応答電文：数字有（ xx xx xx ／ CC 00 00／ DD 00 00 ... ）
            If result2 = "" Then
                ' 3 completes the boot, 2 keeps polling, 1 fails at once, and any other value
                ' fails as an illegal state.
                If response(4) = 3 Then
                    'ステータスが既にboot中の場合
                    result2 = "OK"
                ElseIf response(4) = 2 Then

                ElseIf response(4) = 1 Then
                    result2 = "NG5"
                    msg = "Not Start Boot Error"
                    Return False

                Else
                    result2 = "NG6"
                    msg = "Illegal State Error"
                    Return False

                End If

            End If

            ' The timeout is checked on every pass, including passes that saw a communication
            ' error. With timerFrequency as ticks per second, as DoWork's millisecond conversion
            ' uses it, timerFrequency * 100 ticks is 100 seconds.
            If readTimerCounter() - StartCnt > timerFrequency * 100 Then

                'タイムアウト時間を超える。
                result2 = "NG7"
                msg = "BOOT Timeout Error"
                Return False
            End If

        Loop While result2 <> "OK"

        ' Reached only after a status reply whose byte 4 is 3.
        msg = "OK"
        Return True

    End Function


    ''' <summary>
    ''' 計測開始
    ''' </summary>
    ''' <param name="msg">情報書き込み中に発生した不具合メッセージ</param>
    ''' <returns>エラーフラグ -1 なら　エラー発生、それ以外　エラーなし</returns>
    ''' <remarks></remarks>
    Private Function operateStart(ByRef msg As String) As Boolean
        ' Sends START. If that exchange succeeds, the function returns at once; only on a send,
        ' receive or format error does it fall back to polling status until byte 4 reads 4.
        Dim result As Byte = 0
        Dim result2 As String = ""

        'ステータス一覧　　Boot　⇛　SELECT　⇛　INIT ⇛　START　⇛　STOP　⇛　RESET　⇛　ERROR

        Dim StartCnt As Long = readTimerCounter()

        Dim response(1) As Byte

        'START送信
        result = executeStart(response)
        ' Results 1 to 3 map to NG codes only to trigger the status fallback below; the codes
        ' themselves are never reported.
        If result = 1 Then
            result2 = "NG1"
        ElseIf result = 2 Then
            result2 = "NG2"
        ElseIf result = 3 Then
            result2 = "NG3"
        Else
            ' Result 0 lands here, so a successful START reply is accepted without its content
            ' being checked.
            result2 = "OK"
        End If

        If result2 <> "OK" Then
            ' There is no sleep between polls here, unlike in operateBoot, so status commands are
            ' sent again as fast as each exchange completes.
            Do
                result2 = ""
                'ステータス確認
                result = executeStatus(response)
                If result = 1 Then
                    result2 = "NG1"
                ElseIf result = 2 Then
                    result2 = "NG2"
                ElseIf result = 3 Then
                    result2 = "NG3"
                End If

                ' Non-zero bytes 0 or 1 only keep the loop polling.
                If result2 = "" AndAlso (response(0) <> &H0 Or response(1) <> &H0) Then
                    result2 = "NG4"
                End If

                'ステータス確認：
                '応答電文：数字有（ xx xx xx ／ CC 00 00／ DD 00 00 ... ）
                If result2 = "" Then
                    ' 4 confirms the start, 3 fails with Not Start Error, and anything else is an
                    ' illegal state; unlike operateBoot, no byte-4 value means keep waiting.
                    If response(4) = 4 Then
                        'ステータスが既にSTART中の場合
                        result2 = "OK"
                    ElseIf response(4) = 3 Then
                        'ステータスがSTOP中の場合
                        result2 = "NG5"
                        msg = "Not Start Error"
                        Return False
                    Else
                        result2 = "NG6"
                        msg = "Illegal State Error"
                        Return False

                    End If
                End If

                ' The same 100-second budget as operateBoot, counted from before the START command
                ' was sent.
                If readTimerCounter() - StartCnt > timerFrequency * 100 Then

                    'タイムアウト時間を超える。
                    result2 = "NG7"
                    msg = "START Timeout Error"
                    Return False
                End If

            Loop While result2 <> "OK"
        End If

        ' Reached either after a clean START reply or after status byte 4 read 4.
        msg = "OK"
        Return True

    End Function

    ''' <summary>
    ''' 　計測終了
    ''' </summary>
    ''' <param name="msg">情報書き込み中に発生した不具合メッセージ</param>
    ''' <returns>エラーフラグ -1 なら　エラー発生、それ以外　エラーなし</returns>
    ''' <remarks></remarks>
    Private Function operateStop(ByRef msg As String) As Boolean

        ' Mirrors operateStart for STOP: a clean STOP reply is accepted; otherwise status is
        ' polled until byte 4 reads 3.
        Dim result As Byte = 0
        Dim result2 As String = ""

        'ステータス一覧　　Boot　⇛　SELECT　⇛　INIT ⇛　START　⇛　STOP　⇛　RESET　⇛　ERROR
        Dim StartCnt As Long = readTimerCounter()

        Dim response(1) As Byte

        'STOP送信
        result = executeStop(response)
        If result = 1 Then
            result2 = "NG1"
        ElseIf result = 2 Then
            result2 = "NG2"
        ElseIf result = 3 Then
            result2 = "NG3"
        Else
            result2 = "OK"
        End If

        If result2 <> "OK" Then
            Do
                result2 = ""
                'ステータス確認
                result = executeStatus(response)
                If result = 1 Then
                    result2 = "NG1"
                ElseIf result = 2 Then
                    result2 = "NG2"
                ElseIf result = 3 Then
                    result2 = "NG3"
                End If

                If result2 = "" AndAlso (response(0) <> &H0 Or response(1) <> &H0) Then
                    result2 = "NG4"
                End If

                'ステータス確認：
                '応答電文：数字有（ xx xx xx ／ CC 00 00／ DD 00 00 ... ）
                If result2 = "" Then
                    ' The expected and rejected codes are the reverse of operateStart's: 3
                    ' succeeds and 4 fails.
                    If response(4) = 3 Then

                        'ステータスがSTOP中の場合
                        result2 = "OK"
                    ElseIf response(4) = 4 Then
                        'ステータスが既にSTART中の場合

                        result2 = "NG5"
                        msg = "Not Stop Error"
                        Return False
                    Else
                        result2 = "NG6"
                        msg = "Illegal State Error"
                        Return False
                    End If

                End If

                ' The same timeout budget, counted from before STOP was sent.
                If readTimerCounter() - StartCnt > timerFrequency * 100 Then

                    'タイムアウト時間を超える。
                    result2 = "NG7"
                    msg = "STOP Timeout Error"
                    Return False
                End If

            Loop While result2 <> "OK"
        End If

        msg = "OK"
        Return True

    End Function

    ''' <summary>
    ''' リセット
    ''' </summary>
    ''' <param name="msg">情報書き込み中に発生した不具合メッセージ</param>
    ''' <returns>エラーフラグ -1 なら　エラー発生、それ以外　エラーなし</returns>
    ''' <remarks></remarks>
    Private Function operateReset(ByRef msg As String) As Boolean

        ' The same pattern for RESET, but with two acceptable status codes.
        Dim result As Byte = 0
        Dim result2 As String = ""

        'ステータス一覧　　Boot　⇛　SELECT　⇛　INIT ⇛　START　⇛　STOP　⇛　RESET　⇛　ERROR
        Dim StartCnt As Long = readTimerCounter()

        Dim response(1) As Byte

        'RESET送信
        result = executeReset(response)
        ' The same mapping: any RESET failure is checked against the board status rather than
        ' failing at once.
        If result = 1 Then
            result2 = "NG1"
        ElseIf result = 2 Then
            result2 = "NG2"
        ElseIf result = 3 Then
            result2 = "NG3"
        Else
            result2 = "OK"
        End If

        If result2 <> "OK" Then
            Do
                result2 = ""
                'ステータス確認
                result = executeStatus(response)
                If result = 1 Then
                    result2 = "NG1"
                ElseIf result = 2 Then
                    result2 = "NG2"
                ElseIf result = 3 Then
                    result2 = "NG3"
                End If

                If result2 = "" AndAlso (response(0) <> &H0 Or response(1) <> &H0) Then
                    result2 = "NG4"
                End If

                '応答電文：　数字無（終了）（ DD 00:終了、正常／ select)
                If result2 = "" Then
                    ' Either 5 or 1 counts as a completed reset; 255 fails as Reset Error, and
                    ' anything else fails as an illegal state.
                    If response(4) = 5 Then
                        result2 = "OK"
                    ElseIf response(4) = 1 Then
                        result2 = "OK"
                    ElseIf response(4) = 255 Then
                        result2 = "NG5"
                        msg = "Reset Error"
                        Return False

                    Else
                        result2 = "NG6"
                        msg = "Illegal State Error"
                        Return False
                    End If

                End If

                ' In the worker's state 4, a timeout here counts as one failed attempt, which is
                ' retried.
                If readTimerCounter() - StartCnt > timerFrequency * 100 Then

                    'タイムアウト時間を超える。
                    result2 = "NG7"
                    msg = "RESET Timeout Error"
                    Return False
                End If

            Loop While result2 <> "OK"
        End If

        msg = "OK"
        Return True

    End Function


    ''' <summary>
    ''' ステータス確認操作
    ''' </summary>
    ''' <param name="msg">情報ビットを分解して表示する処理</param>
    ''' <returns>エラーフラグ -1 なら　エラー発生、それ以外　エラーなし</returns>
    ''' <remarks></remarks>
    Private Function operateStatus(ByRef msg As String) As Boolean

        ' Never fails: every outcome is turned into text in msg, and the caller reports it.
        Dim result As Byte = 0
        ' When the exchange fails before a reply arrives, this buffer is not resized, but those
        ' branches do not print it.
        Dim response(1) As Byte

        'STATUS送信
        result = executeStatus(response)

        If result = 1 Then
            msg = "Command Send Timeout Error"
        ElseIf result = 2 Then
            msg = "Data Receive Timeout Error"
        ElseIf result = 3 Then
            ' executeStatus converts the reply before it checks the length, so this lists the
            ' bytes actually received, however many there are.
            msg = "Illegal Data Format:"
            For i As Integer = 0 To response.Length - 1 Step 1
                msg = msg & " " & dec2hex(response(i))
            Next

        Else
            ' For a well-formed reply this lists all six status bytes.
            msg = "Response Data:"
            For i As Integer = 0 To response.Length - 1 Step 1
                msg = msg & " " & dec2hex(response(i))
            Next
        End If


        '取れない場合も進む
        Return True

    End Function

#End Region

#Region "Note:Communication with ADT4516"

    ''' <summary>
    ''' ハンドシェイク通信(VERSION)
    ''' </summary>
    ''' <param name="resp">受信電文（情報ビットを分解して表示する処理）</param>
    ''' <returns>通信エラーフラグ</returns>
    ''' <remarks>通信エラーは、 0 正常、1:送信エラー、2:受信エラー、3:電文異常を返す</remarks>
    Private Function executeVersion(ByRef resp As Byte()) As Byte
        ' Every execute* function follows this pattern: send through execute, wait up to
        ' timerFrequency ticks (one second) for SendCallback, then up to a tenth of that for
        ' ReceiveCallback, then parse responseMessage. Return codes: 0 ok, 1 send wait expired, 2
        ' reply wait expired, 3 wrong reply length. The version reply must be 8 bytes.
        Dim startCnt As Long

        '応答電文：数字有（ xx xx xx ／ 4D 01 31 30 30 31 32 34 34 00:正常）
        '通信ログに追加 数字[命令]
        execute(commandVersion)

        '命令を送信
        startCnt = readTimerCounter()

        'Sendコマンド完了処理待ち
        Do While Not dataSndEndFlag
            ' A busy-wait with no sleep: dataSndEndFlag is set on the callback thread by
            ' SendCallback, and execute cleared it just before sending.
            If readTimerCounter() - startCnt > timerFrequency Then
                'BOARDの応答なしエラー処理へ
                Return 1
            End If
        Loop

        'BOARDからの受信完了処理
        startCnt = readTimerCounter()
        '制限時間内に電文を受診できなければエラー
        Do While Not dataRcvEndFlag
            ' Math.Truncate keeps the limit whole: with timerFrequency 1,000,000, the reply must
            ' arrive within 100,000 ticks, or 100 ms.
            If readTimerCounter() - startCnt > Math.Truncate(timerFrequency / 10) Then

                'BOARDの応答にエラーがある場合。
                Return 2
            End If
        Loop

        '回答1:Version
        Dim words() As String = responseMessage.Split(" "c)
        ' Resizing the ByRef array replaces the caller's buffer, so callers see the reply's own
        ' length, even when 3 is returned below.
        ReDim resp(words.Length - 1)
        For i As Integer = 0 To words.Length - 1
            resp(i) = Convert.ToByte(words(i), 16)
        Next

        '応答電文のデータクリア
        responseMessage = ""

        ' The length check comes after conversion and after responseMessage is cleared, so a
        ' wrong-length reply is still consumed and not seen by the next command.
        If words.Length <> 8 Then
            Return 3
        End If

        Return 0

    End Function

    ''' <summary>
    ''' 状態ステータス確認(ステータス)
    ''' </summary>
    ''' <param name="resp">受信電文;resp(0) ステータスビット、resp(1) エラービット</param>
    ''' <returns>通信エラーフラグ</returns>
    ''' <remarks></remarks>
    Private Function executeStatus(ByRef resp As Byte()) As Byte
        ' The status reply must be 6 bytes; the operate* functions read bytes 0, 1 and 4 of it.
        Dim startCnt As Long

        '状態応答電文：数字有（ xx xx xx ／ CC 00 00／ DD 00 00 ... ）
        'コマンドの意味　3byte
        '実際に送信コマンドは Length ＋ Command の　組み合わせ


        '通信ログに追加 数字[命令]
        execute(commandStatus)

        '命令を送信
        startCnt = readTimerCounter()

        'Sendコマンド完了処理待ち
        Do While Not dataSndEndFlag
            ' The same one-second send wait as the other commands.
            If readTimerCounter() - startCnt > timerFrequency Then
                'BOARDの応答なしエラー処理へ
                Return 1
            End If
        Loop

        'BOARDからの受信完了処理
        startCnt = readTimerCounter()
        '制限時間内に電文を受診できなければエラー
        Do While Not dataRcvEndFlag
            ' The same reply wait of timerFrequency / 10 ticks.
            If readTimerCounter() - startCnt > Math.Truncate(timerFrequency / 10) Then

                'BOARDの応答にエラーがある場合。
                Return 2
            End If
        Loop

        '応答電文の変換
        Dim words() As String = responseMessage.Split(" "c)
        ' Each space-separated token is parsed as hex, matching the format that ReceiveCallback
        ' writes.
        ReDim resp(words.Length - 1)
        For i As Integer = 0 To words.Length - 1
            resp(i) = Convert.ToByte(words(i), 16)
        Next

        '応答電文のデータクリア
        responseMessage = ""

        ' Only a 6-byte reply lets callers index byte 4.
        If words.Length <> 6 Then
            Return 3
        End If
        Return 0

    End Function

    ''' <summary>
    ''' BOOT情報書き込み(SENSOR SELECTより先)
    ''' </summary>
    ''' <param name="resp">受信電文;resp(0) ステータスビット、resp(1) エラービット</param>
    ''' <returns>通信エラーフラグ</returns>
    ''' <remarks></remarks>
    Private Function executeBoot(ByRef resp As Byte()) As Byte
        ' The BOOT acknowledgement must be 2 bytes.
        Dim startCnt As Long

        '状態応答電文：数字有（ xx xx xx ／ CC 00 00／ DD 00 00 ... ）
        'コマンドの意味　3byte
        '実際に送信コマンドは Length ＋ Command の　組み合わせ


        '通信ログに追加 数字[命令]
        execute(commandBoot)

        '命令を送信
        startCnt = readTimerCounter()

        'Sendコマンド完了処理待ち
        Do While Not dataSndEndFlag
            If readTimerCounter() - startCnt > timerFrequency Then
                'BOARDの応答なしエラー処理へ
                Return 1
            End If
        Loop

        'BOARDからの受信完了処理
        startCnt = readTimerCounter()
        '制限時間内に電文を受診できなければエラー
        Do While Not dataRcvEndFlag
            If readTimerCounter() - startCnt > Math.Truncate(timerFrequency / 10) Then

                'BOARDの応答にエラーがある場合。
                Return 2
            End If
        Loop

        '応答電文の変換
        Dim words() As String = responseMessage.Split(" "c)
        ReDim resp(words.Length - 1)
        For i As Integer = 0 To words.Length - 1
            resp(i) = Convert.ToByte(words(i), 16)
        Next

        '応答電文のデータクリア
        responseMessage = ""

        If words.Length <> 2 Then
            Return 3
        End If

        Return 0

    End Function

    ''' <summary>
    ''' 計測開始(通信周期設定前まで)(計測開始)
    ''' </summary>
    ''' <param name="resp">受信電文;resp(0) ステータスビット、resp(1) エラービット</param>
    ''' <returns>通信エラーフラグ</returns>
    ''' <remarks></remarks>
    Private Function executeStart(ByRef resp As Byte()) As Byte
        ' The START acknowledgement must be 2 bytes; operateStart accepts any reply that passes
        ' this check.
        Dim startCnt As Long

        '状態応答電文：数字有（ xx xx xx ／ CC 00 00／ DD 00 00 ... ）
        'コマンドの意味　3byte
        '実際に送信コマンドは Length ＋ Command の　組み合わせ


        '通信ログに追加 数字[命令]
        execute(commandStart)

        '命令を送信
        startCnt = readTimerCounter()

        'Sendコマンド完了処理待ち
        Do While Not dataSndEndFlag
            If readTimerCounter() - startCnt > timerFrequency Then
                'BOARDの応答なしエラー処理へ
                Return 1
            End If
        Loop

        'BOARDからの受信完了処理
        startCnt = readTimerCounter()
        '制限時間内に電文を受診できなければエラー
        Do While Not dataRcvEndFlag
            If readTimerCounter() - startCnt > Math.Truncate(timerFrequency / 10) Then

                'BOARDの応答にエラーがある場合。
                Return 2
            End If
        Loop

        '応答電文の変換
        Dim words() As String = responseMessage.Split(" "c)
        ReDim resp(words.Length - 1)
        For i As Integer = 0 To words.Length - 1
            resp(i) = Convert.ToByte(words(i), 16)
        Next

        '応答電文のデータクリア
        responseMessage = ""

        ' Result 3 here sends operateStart into status polling.
        If words.Length <> 2 Then
            Return 3
        End If
        Return 0

    End Function

    ''' <summary>
    ''' データ情報取得
    ''' </summary>
    ''' <param name="resp">受信電文 転送ビットを分解して表示する処理</param>
    ''' <returns>通信エラーフラグ</returns>
    ''' <remarks></remarks>
    Private Function executeData(ByRef resp As Byte()) As Byte
        ' The data reply length is sensorDataSize; DoWork reads bytes 4 and 5 of it as the row
        ' count.
        Dim startCnt As Long


        '状態応答電文：数字有（ xx xx xx ／ CC 00 00／ DD 00 00 ... ）
        'コマンドの意味　3byte
        '実際に送信コマンドは Length ＋ Command の　組み合わせ


        '通信ログに追加 数字[命令]
        execute(commandData)

        '命令を送信
        startCnt = readTimerCounter()

        'Sendコマンド完了処理待ち
        Do While Not dataSndEndFlag
            If readTimerCounter() - startCnt > timerFrequency Then
                'BOARDの応答なしエラー処理へ
                Return 1
            End If
        Loop

        'BOARDからの受信完了処理
        startCnt = readTimerCounter()
        '制限時間内に電文を受診できなければエラー
        Do While Not dataRcvEndFlag
            If readTimerCounter() - startCnt > Math.Truncate(timerFrequency / 10) Then

                'BOARDの応答にエラーがある場合。
                Return 2
            End If
        Loop

        '応答電文の変換
        Dim words() As String = responseMessage.Split(" "c)
        ReDim resp(words.Length - 1)
        For i As Integer = 0 To words.Length - 1
            resp(i) = Convert.ToByte(words(i), 16)
        Next

        '応答電文のデータクリア
        responseMessage = ""

        ' Because DoWork indexes bytes 4 and 5, sensorDataSize must be at least 6 for a result of
        ' 0 to be usable.
        If words.Length <> sensorDataSize Then
            Return 3
        End If
        Return 0

    End Function

    ''' <summary>
    ''' 計測終了(通信周期設定前まで)(計測停止)
    ''' </summary>
    ''' <param name="resp">受信電文;resp(0) ステータスビット、resp(1) エラービット</param>
    ''' <returns>通信エラーフラグ</returns>
    ''' <remarks></remarks>
    Private Function executeStop(ByRef resp As Byte()) As Byte
        ' The STOP acknowledgement must be 2 bytes; any non-zero result makes operateStop fall
        ' back to status polling.
        Dim startCnt As Long

        '状態応答電文：数字有（ xx xx xx ／ CC 00 00／ DD 00 00 ... ）
        'コマンドの意味　3byte
        '実際に送信コマンドは Length ＋ Command の　組み合わせ


        '通信ログに追加 数字[命令]
        execute(commandStop)

        '命令を送信
        startCnt = readTimerCounter()

        'Sendコマンド完了処理待ち
        Do While Not dataSndEndFlag
            If readTimerCounter() - startCnt > timerFrequency Then
                'BOARDの応答なしエラー処理へ
                Return 1
            End If
        Loop

        'BOARDからの受信完了処理
        startCnt = readTimerCounter()
        '制限時間内に電文を受診できなければエラー
        Do While Not dataRcvEndFlag
            If readTimerCounter() - startCnt > Math.Truncate(timerFrequency / 10) Then

                'BOARDの応答にエラーがある場合。
                Return 2
            End If
        Loop

        '応答電文の変換
        Dim words() As String = responseMessage.Split(" "c)
        ReDim resp(words.Length - 1)
        For i As Integer = 0 To words.Length - 1
            resp(i) = Convert.ToByte(words(i), 16)
        Next

        '応答電文のデータクリア
        responseMessage = ""

        If words.Length <> 2 Then
            Return 3
        End If
        Return 0

    End Function

    ''' <summary>
    ''' ボードリセット(リセット)
    ''' </summary>
    ''' <param name="resp">受信電文;resp(0) ステータスビット、resp(1) エラービット</param>
    ''' <returns>通信エラーフラグ</returns>
    ''' <remarks></remarks>
    Private Function executeReset(ByRef resp As Byte()) As Byte
        ' The RESET acknowledgement must be 2 bytes; any non-zero result makes operateReset fall
        ' back to status polling.
        Dim startCnt As Long

        '状態応答電文：数字有（ xx xx xx ／ CC 00 00／ DD 00 00 ... ）
        'コマンドの意味　3byte
        '実際に送信コマンドは Length ＋ Command の　組み合わせ


        '通信ログに追加 数字[命令]
        execute(commandReset)

        '命令を送信
        startCnt = readTimerCounter()

        'Sendコマンド完了処理待ち
        Do While Not dataSndEndFlag
            If readTimerCounter() - startCnt > timerFrequency Then
                'BOARDの応答なしエラー処理へ
                Return 1
            End If
        Loop

        'BOARDからの受信完了処理
        startCnt = readTimerCounter()
        '制限時間内に電文を受診できなければエラー
        Do While Not dataRcvEndFlag
            If readTimerCounter() - startCnt > Math.Truncate(timerFrequency / 10) Then

                'BOARDの応答にエラーがある場合。
                Return 2
            End If
        Loop

        '応答電文の変換
        Dim words() As String = responseMessage.Split(" "c)
        ReDim resp(words.Length - 1)
        For i As Integer = 0 To words.Length - 1
            resp(i) = Convert.ToByte(words(i), 16)
        Next

        '応答電文のデータクリア
        responseMessage = ""

        If words.Length <> 2 Then
            Return 3
        End If
        Return 0

    End Function

    ''' <summary>
    ''' ボードリスタート(リスタート)
    ''' </summary>
    ''' <param name="resp">受信電文;resp(0) ステータスビット、resp(1) エラービット</param>
    ''' <returns>通信エラーフラグ</returns>
    ''' <remarks></remarks>
    Private Function executeRestart(ByRef resp As Byte()) As Byte
        ' The RESTART acknowledgement must be 2 bytes; DoWork's state 6 returns to data polling on
        ' result 0 and retries otherwise.
        Dim startCnt As Long

        '状態応答電文：数字有（ xx xx xx ／ CC 00 00／ DD 00 00 ... ）
        'コマンドの意味　3byte
        '保護フレーム内　：Command
        '通信ログに追加 数字[命令]
        execute(commandRestart)

        '命令を送信
        startCnt = readTimerCounter()

        'Sendコマンド完了処理待ち
        Do While Not dataSndEndFlag
            If readTimerCounter() - startCnt > timerFrequency Then
                'BOARDの応答なしエラー処理へ
                Return 1
            End If
        Loop

        'BOARDからの受信完了処理
        startCnt = readTimerCounter()
        '制限時間内に電文を受診できなければエラー
        Do While Not dataRcvEndFlag
            If readTimerCounter() - startCnt > Math.Truncate(timerFrequency / 10) Then

                'BOARDの応答にエラーがある場合。
                Return 2
            End If
        Loop

        '応答電文の変換
        Dim words() As String = responseMessage.Split(" "c)
        ReDim resp(words.Length - 1)
        For i As Integer = 0 To words.Length - 1
            resp(i) = Convert.ToByte(words(i), 16)
        Next

        '応答電文のデータクリア
        responseMessage = ""

        If words.Length <> 2 Then
            Return 3
        End If
        Return 0

    End Function


    ''' <summary>
    ''' プロトコルおよびセンサセレクト（ステータスがボード情報設定前のみかつSELECTされるデータ部がプロトコル種別、及びセンサ種別が連結されたもの)
    ''' </summary>
    ''' <param name="protocol">プロトコル種別 固定 00 クオーツ</param>
    ''' <param name="sensor">センサ種別 01:6軸 02:簡易 03:高剛性</param>
    ''' <param name="resp">受信電文;resp(0) ステータスビット、resp(1) エラービット</param>
    ''' <returns>通信エラーフラグ</returns>
    ''' <remarks></remarks>
    Private Function executeSelect(ByVal protocol As Byte, ByVal sensor As Byte, ByRef resp As Byte()) As Byte
        ' The protocol and sensor bytes are appended to commandSelect as dec2hex text; execute
        ' parses every token as base 16, so the datagram is commandSelect's bytes followed by
        ' these two.
        Dim startCnt As Long

        '応答電文：数字有（ xx xx xx ／ FFB proc sensor:正常）
        '通信ログに追加 数字[命令]
        execute(commandSelect & " " & dec2hex(protocol) & " " & dec2hex(sensor))

        '命令を送信
        startCnt = readTimerCounter()

        'Sendコマンド完了処理待ち
        Do While Not dataSndEndFlag
            If readTimerCounter() - startCnt > timerFrequency Then
                'BOARDの応答なしエラー処理へ
                Return 1
            End If
        Loop

        'BOARDからの受信完了処理
        startCnt = readTimerCounter()
        '制限時間内に電文を受診できなければエラー
        Do While Not dataRcvEndFlag
            If readTimerCounter() - startCnt > Math.Truncate(timerFrequency / 10) Then

                'BOARDの応答にエラーがある場合。
                Return 2
            End If
        Loop

        '応答電文の変換
        Dim words() As String = responseMessage.Split(" "c)
        ReDim resp(words.Length - 1)
        For i As Integer = 0 To words.Length - 1
            resp(i) = Convert.ToByte(words(i), 16)
        Next

        '応答電文のデータクリア
        responseMessage = ""

        ' Only a 2-byte acknowledgement is accepted.
        If words.Length <> 2 Then
            Return 3
        End If
        Return 0

    End Function

#End Region

#Region "Note:Send Command Data"

    ''' <summary>
    ''' 電文送信 プログラムチェック用：LOG: コマンド送信 宛先IPアドレス :　宛先Portアドレス 数字[コマンド]
    ''' </summary>
    ''' <param name="command">送信する電文(書式 nn n......, nn length byte型　nnn command)</param>
    ''' <remarks></remarks>
    Private Sub execute(ByVal command As String)

        ' The command is space-separated hex, and each token becomes one byte; for example, "03
        ' 0A" would send the two bytes 0x03 and 0x0A.
        Dim words() As String = command.Split(" "c)
        Dim sendData(words.Length - 1) As Byte
        For i As Integer = 0 To words.Length - 1
            sendData(i) = Convert.ToByte(words(i), 16)
        Next

        '不用意なサーバーの起動を防ぐために一度だけインスタンス化を許可
        If udpClient Is Nothing Then udpClient = New System.Net.Sockets.UdpClient

        ' Both flags are cleared before BeginSend; clearing them afterwards could lose a
        ' completion that arrives first and leave the caller waiting until its timeout.
        dataSndEndFlag = False
        dataRcvEndFlag = False

        ' The send is asynchronous, so this returns at once while the execute* caller busy-waits
        ' on the flags. distinationPort is held as text and parsed on each send.
        udpClient.BeginSend(sendData,
                            sendData.Length,
                            distinationIP,
                            Integer.Parse(distinationPort),
                            AddressOf SendCallback,
                            udpClient)

    End Sub

#End Region

#Region "Note:UDP communication"

    ''' <summary>
    ''' SEND 通信で送信が完了した相手先から転送されてきたSEND完了フラグ Enable の場合は完了状態を保持
    ''' </summary>
    ''' <param name="ar"></param>
    ''' <remarks></remarks>
    Private Sub SendCallback(ByVal ar As IAsyncResult)
        '状態オブジェクトUdpClientを取得
        Dim udp As System.Net.Sockets.UdpClient =
            CType(ar.AsyncState, System.Net.Sockets.UdpClient)
        'SendBeginに依存する処理を記述 Sendを受信したものに流し込む
        Try
            'EndSendメソッドを呼び出す
            udp.EndSend(ar)

        Catch ex As System.Net.Sockets.SocketException
            ' Errors are only written to the console; the flag below is still set, so a failed
            ' send does not use up the caller's one-second send wait, and the reply wait decides
            ' the result instead.
            Console.WriteLine("送信エラー({0}/{1})", ex.Message, ex.ErrorCode)

        Catch ex As System.ObjectDisposedException
            '既に閉じているときは無視する
            Console.WriteLine("Socketは閉じられています。")
        End Try
        ' Set on every path, including after either exception.
        dataSndEndFlag = True

    End Sub

    ''' <summary>
    ''' RECEIEV 通信で受信が完了した相手先から転送されてきたSEND完了フラグ Enable の場合は完了状態を保持
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReceiveCallback(ByVal ar As IAsyncResult)
        '状態オブジェクトUdpClientを取得
        Dim udp As System.Net.Sockets.UdpClient =
            CType(ar.AsyncState, System.Net.Sockets.UdpClient)
        ' This converts each datagram into space-separated hex text in responseMessage and re-arms
        ' itself. A reset reported for an earlier send (the board's port unreachable) re-arms it
        ' too. After another socket error or disposal it returns without re-arming, so no further
        ' replies are received on this client.
        Dim remoteEP As System.Net.IPEndPoint = Nothing
        ' Assigned only when EndReceive succeeds; both catch branches return before data is used.
        Dim data() As Byte
        Try
            '受信開始
            ' EndReceiveメソッドの戻り値が受信したデータ
            data = udp.EndReceive(ar, remoteEP)

        Catch ex As System.Net.Sockets.SocketException
            Console.WriteLine("受信エラー({0}/{1})", ex.Message, ex.ErrorCode)
            If ex.SocketErrorCode = System.Net.Sockets.SocketError.ConnectionReset Then udp.BeginReceive(AddressOf ReceiveCallback, udp)
            Return

        Catch ex As System.ObjectDisposedException
            '閉じている時は終了
            Console.WriteLine("Socketは閉じられています。")
            Return
        End Try

        '受信データを表示
        If data.Length > 0 Then
            ' responseMessage is rebuilt from scratch for each datagram, so a newer reply replaces
            ' an unread one; an empty datagram leaves the previous text in place.
            responseMessage = dec2hex(data(0))
            For i As Integer = 1 To data.Length - 1
                responseMessage = responseMessage & " " & dec2hex(data(i))
            Next

        End If

        ' Raised even for an empty datagram, so a waiting execute* function then parses whatever
        ' responseMessage holds.
        dataRcvEndFlag = True
        '非同期受信を開始
        udp.BeginReceive(AddressOf ReceiveCallback, udp)
    End Sub

#End Region

#Region "Note:Display"

    ''' <summary>
    ''' 自作スレッドで値を受け取った時の処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShowReceivedString(ByVal str As String)
        ' Sets the console text box directly, so this must be called on the UI thread.
        tbxConsole.Text = str
    End Sub

#End Region

End Class
