' Opens one instrument on a GPIB board and exchanges text with it through NI-488.2 LangInt calls,
' keeping the result of each call in ErrorFlag and ErrorContents. Open or the identity-checking
' Open overload must run first, because Tx, Rx, Rx2 and TxRx2 all use the handle that Open stores
' in gpibDeviceNo. After each library call, CheckStatus reads ibsta into statusContent, one text
' per status bit, and on the error bit converts iberr into ErrorContents. Tx, Rx and Rx2 each
' append a line to errorLog.txt under the startup path, whether or not the call failed.
Imports NationalInstruments.NI4882
Public Class Gpib
    Inherits Communication

    Private Li As New LangInt
    Private GpibConst As New GpibConstants
    ''' <summary>
    ''' Board 0 is used unless BoardNumber is set before Open.
    ''' </summary>
    Private gpibBoardNo As Integer = 0
    Private gpibAddress As Integer
    ''' <summary>
    ''' A nonzero value means the device is open, so Open returns early. Every failure path in Open
    ''' resets it to 0, so a later Open call starts over.
    ''' </summary>
    Private gpibDeviceNo As Integer
    ''' <summary>
    ''' Passed as the timeout argument of ibdev. The default 11 equals TimeoutType.MiddleTime.
    ''' </summary>
    Private timeoutIndex As Integer = 11
    ''' <summary>
    ''' Sixteen entries, indexes 0 to 15, one per ibsta bit. An entry holds a description when its
    ''' bit was set on the last check and an empty string otherwise.
    ''' </summary>
    Private statusContent(15) As String
    ''' <summary>
    ''' Set only after ibdev, ibln and ibclr all succeed in Open. SetRemote sends nothing unless it
    ''' is True.
    ''' </summary>
    Private linkEnableFlag As Boolean = False
    Private remoteEnableFlag As Boolean = False

    Private Utilities As ForceSensor_EvaluationProgram.Utilities

    'Sub =======================================================================
    Public Sub New()
        linkEnableFlag = False
        remoteEnableFlag = False
    End Sub

    'Property ==================================================================
    Public Overridable Property BoardNumber() As Integer
        Get
            Return gpibBoardNo
        End Get
        Set(ByVal Value As Integer)
            gpibBoardNo = Value
        End Set
    End Property
    Public Overridable Property Address() As Integer
        Get
            Return gpibAddress
        End Get
        Set(ByVal Value As Integer)
            ' Only 1 to 30 are stored. Any other value leaves the previous address in place, shows
            ' a dialog and flags the error. Because 0 can never be stored, Open reads an address
            ' of 0 as never set.
            If Value > 0 And Value < 31 Then
                gpibAddress = Value
            Else
                MsgBox("不正なアドレスが指定されました。" & vbCr & "正しいアドレスを指定してください。" & " " & vbCr & vbCr & "指定アドレス：" & Value & vbCr & vbCr, , "Gpibエラー")
                ErrorFlag = True
                ErrorContents = "不正なアドレスが指定されました。"
            End If
        End Set
    End Property
    Public Overridable Property Timeout() As TimeoutType
        Get
            Return timeoutIndex
        End Get
        Set(ByVal Value As TimeoutType)
            ' Stored unchecked, so an integer outside the enum reaches ibdev unchanged.
            timeoutIndex = Value
        End Set
    End Property

    'Method ====================================================================
    Public Overrides Sub Open()
        ' Cleared first so that ErrorFlag reflects only this call. An already open device
        ' therefore returns with ErrorFlag False.
        ErrorFlag = False
        If gpibDeviceNo <> 0 Then Exit Sub

        If gpibAddress = 0 Then
            MsgBox("アドレスが指定されていません。", , "Gpibエラー")
            ErrorFlag = True
            ErrorContents = "アドレスが指定されていません。"
            Exit Sub
        Else
            ' The arguments are board, primary address, secondary address 0, the timeout, 1 to
            ' assert EOI on the last written byte, and 0 for no EOS character.
            gpibDeviceNo = Li.ibdev(gpibBoardNo, gpibAddress, 0, timeoutIndex, 1, 0)
            CheckStatus()
            If ErrorFlag = True Then gpibDeviceNo = 0

            If ErrorFlag = True Then Exit Sub
            Dim listenerFound As Boolean
            ' Asks whether any listener answers at the address. A handle can be obtained even when
            ' nothing is attached, so this check is what catches an empty address.
            Li.ibln(gpibDeviceNo, gpibAddress, 0, listenerFound)
            If listenerFound = False Then
                MsgBox("指定されたアドレスにデバイスが存在しません。" & vbCr & vbCr & "指定アドレス：" & gpibAddress & vbCr & vbCr, , "Gpibエラー")
                ErrorFlag = True
                ErrorContents = "指定されたアドレスにデバイスが存在しません。"
                gpibDeviceNo = 0
                Exit Sub
            End If

            ' Sends a device clear. The link flags are set only if this succeeds as well.
            Li.ibclr(gpibDeviceNo)
            CheckStatus()
            If ErrorFlag = True Then gpibDeviceNo = 0
            If ErrorFlag = True Then Exit Sub

            linkEnableFlag = True
            remoteEnableFlag = True
        End If
    End Sub
    Public Overloads Sub Open(ByVal makerName As String, ByVal deviceName As String)
        ' If the device is already open, this overload skips the identity check and leaves
        ' ErrorFlag unchanged.
        If gpibDeviceNo <> 0 Then Exit Sub
        Open()
        If ErrorFlag = True Then Exit Sub
        ' IEEE 488.2 identification query. The reply is comma-separated with the maker first and
        ' the model second, for example "maker,model,serial,firmware".
        Tx("*IDN?")
        ' A reply with fewer than two comma-separated fields is a mismatch. Maker and model are
        ' compared exactly, with no trimming or case folding.
        Dim recieveStr() As String = Split(Rx(), ",")
        If UBound(recieveStr) > 0 AndAlso recieveStr(0) = makerName AndAlso recieveStr(1) = deviceName Then
            ' Reset and clear status are sent only after the identity matches.
            Tx("*RST")
            Tx("*CLS")
        Else
            MsgBox("指定されたアドレスに" & deviceName & "が存在しません。" & vbCr & vbCr & "指定アドレス：" & Address & vbCr & vbCr, , "アドレス指定エラー")
            linkEnableFlag = False
            remoteEnableFlag = False
            ErrorFlag = True
            ErrorContents = "指定されたアドレスに" & deviceName & "が存在しません。"
            ' Only the handle is dropped, so a later Open call runs ibdev again.
            gpibDeviceNo = 0
        End If

    End Sub
    Public Overrides Sub Close()
    End Sub
    Public Overrides Sub Tx(ByVal word As String)
        ' The status is checked before logging, and the log line is written even when the write
        ' failed. For example, writing "*RST" logs "time,Tx,handle,*RST,".
        Li.ibwrt(gpibDeviceNo, word)
        CheckStatus()

        'エラーログに記録
        Dim errPremiseStr As String
        Dim appDir As String
        Dim timeCount As Double = timeGetTime()

        errPremiseStr = timeCount & ",Tx," & gpibDeviceNo & "," & word & ","

        ' A new Utilities instance is created for each log line and released afterward.
        Utilities = New ForceSensor_EvaluationProgram.Utilities
        appDir = Application.StartupPath
        Utilities.WriteTextAdd(appDir & "\errorLog.txt", errPremiseStr)
        Utilities = Nothing
    End Sub
    Public Overrides Function Rx() As String
        Dim recieveStr As String = ""
        ' Reads up to 30000 bytes with the handle's timeout.
        Li.ibrd(gpibDeviceNo, recieveStr, 30000)
        If Len(recieveStr) > 1 Then
            ' ibcntl is the number of bytes actually read, so this drops the final character,
            ' normally the terminator. A reply "1.23" plus a line feed has an ibcntl of 5 and
            ' becomes "1.23". Replies of zero or one character are returned unchanged.
            recieveStr = Left(recieveStr, Li.ibcntl - 1)
        End If

        ' The value is copied before CheckStatus so that the returned and logged text is what was
        ' read.
        Dim returnStr As String = recieveStr
        CheckStatus()

        'エラーログに記録
        Dim errPremiseStr As String
        Dim appDir As String
        Dim timeCount As Double = timeGetTime()

        errPremiseStr = timeCount & ",Rx," & gpibDeviceNo & "," & returnStr & ","

        Utilities = New ForceSensor_EvaluationProgram.Utilities
        appDir = Application.StartupPath
        Utilities.WriteTextAdd(appDir & "\errorLog.txt", errPremiseStr)
        Utilities = Nothing
        Return returnStr
    End Function
    Public Function Rx2() As String
        Dim recieveStr As String = ""
        Li.ibrd(gpibDeviceNo, recieveStr, 30000)
        If Len(recieveStr) > 1 Then
            ' Same as Rx, except that all ibcntl characters are kept, including any terminator.
            recieveStr = Left(recieveStr, Li.ibcntl)
        End If

        Dim returnStr As String = recieveStr
        CheckStatus()

        'エラーログに記録
        Dim errPremiseStr As String
        Dim appDir As String
        Dim timeCount As Double = timeGetTime()

        errPremiseStr = timeCount & ",Rx," & gpibDeviceNo & "," & returnStr & ","

        Utilities = New ForceSensor_EvaluationProgram.Utilities
        appDir = Application.StartupPath
        Utilities.WriteTextAdd(appDir & "\errorLog.txt", errPremiseStr)
        Utilities = Nothing
        Return returnStr
    End Function
    ''' <summary>
    ''' Pairs a write with Rx2, so the reply keeps its final character.
    ''' </summary>
    Public Function TxRx2(ByVal word As String) As String
        Tx(word)
        Dim recieveStr As String = Rx2()

        Return recieveStr
    End Function
    Public Sub SetRemote(ByVal command As String, ByVal remoteFlag As Boolean)
        If linkEnableFlag = True Then
            Me.Tx(command)
            ' The flag records the caller's claim only. It is stored after Tx even if that write
            ' set ErrorFlag.
            remoteEnableFlag = remoteFlag
        Else
            MsgBox("Gpib通信が確立されていません" & vbCr & vbCr, , "Gpib通信エラー")
            ErrorFlag = True
            ErrorContents = "Gpib通信が確立されていません"
        End If
    End Sub
    Public Overridable Function OPC() As Boolean
        Try
            ' A reply "1" gives True and "0" gives False. Any reply CInt cannot convert throws,
            ' and the Catch turns that into False.
            Return CBool(CInt(Me.TxRx("*OPC?")))
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub CheckStatus()
        ' Must follow the library call directly, since ibsta and iberr describe only the most
        ' recent call.
        analysisStatus(Li.ibsta)
        Dim timeCount As Double

        ' Bit 15 sets ErrorFlag and ErrorContents from iberr and logs it. Bit 9 is checked only
        ' when bit 15 is clear, and it sets ErrorFlag and shows a dialog.
        If statusContent(15) <> "" Then
            ErrorFlag = True
            analysisError(Li.iberr)

            Dim errPremiseStr As String
            Dim appDir As String

            timeCount = timeGetTime()
            ' A log line looks like "time,GPIB通信エラー,text", with the text set by analysisError.
            errPremiseStr = timeCount & ",GPIB通信エラー," & ErrorContents

            Utilities = New ForceSensor_EvaluationProgram.Utilities
            appDir = Application.StartupPath
            Utilities.WriteTextAdd(appDir & "\errorLog.txt", errPremiseStr)
            Utilities = Nothing
        ElseIf statusContent(9) <> "" Then
            MsgBox("無効なGPIBボードNo.が指定されています。" & vbCr & "正しいPIBボードNo.を指定してください。" & vbCr & vbCr, , "Gpibエラー")
            ErrorFlag = True
            ErrorContents = "無効なGpibボードNo.が指定されています。"
        End If
    End Sub
    Private Sub analysisStatus(ByVal statusDecimal As Integer)
        ' The binary text is most significant bit first, padded to 16 digits, so i = 1 reads bit
        ' 0 and every bit is visited. For example, 8448 gives "0010000100000000", with bits 8 and
        ' 13 set.
        Dim statusStr As String = Convert.ToString(statusDecimal, 2).PadLeft(16, "0"c)
        Dim stringLength As Integer = Len(statusStr)
        For i = 1 To stringLength
            Dim status2 As Integer = CInt(Mid(statusStr, stringLength - (i - 1), 1))

            If status2 = 1 Then
                Select Case i - 1
                    Case 15
                        statusContent(i - 1) = "GPIBエラー"
                    Case 14
                        statusContent(i - 1) = "タイムリミット超過"
                    Case 13
                        statusContent(i - 1) = "ENDまたはEOS検出"
                    Case 12
                        statusContent(i - 1) = "SQR割り込み受信"
                    Case 11
                        statusContent(i - 1) = "デバイスがサービスを要求"
                    Case 10
                        statusContent(i - 1) = "ボードがコントローラによってシリアルポールされました"
                    Case 9
                        statusContent(i - 1) = "DCAS,DTAS,またはIFCイベント発生"
                    Case 8
                        statusContent(i - 1) = "入出力完了"
                    Case 7
                        statusContent(i - 1) = "ロックアウト状態"
                    Case 6
                        statusContent(i - 1) = "リモート状態"
                    Case 5
                        statusContent(i - 1) = "コントローラインチャージ"
                    Case 4
                        statusContent(i - 1) = "アテンションがアサートされています"
                    Case 3
                        statusContent(i - 1) = "トーカ"
                    Case 2
                        statusContent(i - 1) = "リスナ"
                    Case 1
                        statusContent(i - 1) = "デバイストリガ状態"
                    Case 0
                        statusContent(i - 1) = "デバイスクリア状態"
                End Select
            Else
                ' Clearing the entries for unset bits keeps descriptions from an earlier status
                ' from surviving this call.
                statusContent(i - 1) = ""
            End If
        Next
    End Sub
    Private Sub analysisError(ByVal err As Integer)
        ' Codes without a case here, such as 9 or 13, leave ErrorContents holding its previous
        ' text.
        Select Case err
            Case 0
                ErrorContents = "Windowsエラー"
            Case 1
                ErrorContents = "この関数では、GpibボードがCICである事が必要です"
            Case 2
                ErrorContents = "Gpib上にリスナが存在しません"
            Case 3
                ErrorContents = "Gpibボードへのアドレスが間違っています"
            Case 4
                ErrorContents = "関数呼び出しに無効な引数が使用されました"
            Case 5
                ErrorContents = "Gpibボードが要求されたシステムコントローラになっていません"
            Case 6
                ErrorContents = "入出力処理が打ち切られました（タイムアウト）"
            Case 7
                ErrorContents = "存在しないGpibボードです"
            Case 8
                ErrorContents = "DMAエラー"
            Case 10
                ErrorContents = "非同期入出力が進行中です"
            Case 11
                ErrorContents = "処理を行なう資格がありません"
            Case 12
                ErrorContents = "ファイルシステムエラー"
            Case 14
                ErrorContents = "Gpibにデバイスが接続されていません"
            Case 15
                ErrorContents = "シリアルポールステータスバイト待ち行列オーバーフロー"
            Case 16
                ErrorContents = "SQRアサートされた状態から動きません"
            Case 20
                ErrorContents = "テーブルの問題"
        End Select
    End Sub

    'Enum ======================================================================
    Public Enum TimeoutType
        VeryShortTime = 9
        ShortTime = 10
        MiddleTime = 11
        LongTime = 12
        VeryLongTime = 13
    End Enum

End Class
