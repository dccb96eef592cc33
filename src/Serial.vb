' Wraps a System.IO.Ports.SerialPort for text-line and byte exchange, set up by the constructor as
' COM1, 9600 baud, 8 data bits, no parity, one stop bit and no handshake. Incoming data reaches
' the caller in one of two ways. Rx and RxSize read the port directly. Alternatively, the
' DataReceived handler copies bytes into a locked queue, which ReadData drains one byte at a time.
' Errors go into a shared flag and message: a failure while opening, closing, writing or renaming
' the port shows a message box, appends to a Shift_JIS log and ends the process, while a read
' failure only sets the flag. While the flag is set, Tx and Rx do nothing until ClearError resets
' it.
Option Explicit On 
Option Strict On

Imports System.Text

Public Class Serial
    'SerialPort設定
    Protected WithEvents SerialPort As New IO.Ports.SerialPort

    '受信バッファ（リングバッファ）サイズ
    Private Const FIFO_RCV_BUF As Integer = 8192
    '受信バッファ（リングバッファ）定義
    Private rcvBuf As Queue = New Queue(FIFO_RCV_BUF)
    'オブジェクトロック
    Private syncObj As New Object

    'エラーハンドリング(メッセージ)用変数
    Private errorSign As Boolean = False
    ''' <summary>
    ''' ClearError writes this same text back, so together with errorSign it marks the no-error
    ''' state.
    ''' </summary>
    Private errorContent As String = "No errors were encountered"

    'ファイル出力の際の最大行数
    Private Const LOG_LINE_MAX As Integer = 10000

    '##########################################################################################
    Public Sub New()
        With SerialPort
            .PortName = "COM1"
            .BaudRate = 9600
            .DataBits = 8
            .Parity = System.IO.Ports.Parity.None
            .StopBits = System.IO.Ports.StopBits.One
            .Handshake = System.IO.Ports.Handshake.None
            .RtsEnable = False
            'Write時に付加する改行コード
            .NewLine = vbCr
            'タイムアウト設定
            .WriteTimeout = 1000
            ' Both values are in milliseconds; ReadLine, Read and WriteLine wait at most this long
            ' before raising a TimeoutException.
            .ReadTimeout = 1000
        End With
    End Sub

    '====================================================================================================
    Public Overridable Property PortName() As String
        Get
            Return SerialPort.PortName
        End Get
        Set(value As String)
            Try
                ' Renaming the port while it is open raises an exception, which goes through
                ' ErrorHandling and ends the process.
                SerialPort.PortName = value
            Catch ex As Exception
                ErrorHandling(ex.Message)
            End Try
        End Set
    End Property

    '====================================================================================================
    Public Property Timeout() As Integer
        Get
            ' Only WriteTimeout is returned, but the setter keeps both timeouts equal, so it
            ' stands for both.
            Return SerialPort.WriteTimeout
        End Get
        Set(value As Integer)
            SerialPort.WriteTimeout = value
            SerialPort.ReadTimeout = value
        End Set
    End Property

    '====================================================================================================
    Public Property Baudrate() As Integer
        Get
            Return SerialPort.BaudRate
        End Get
        Set(value As Integer)
            SerialPort.BaudRate = value
        End Set
    End Property

    '====================================================================================================
    '通信の状態(開いているか？)をチェック
    Public ReadOnly Property IsOpen() As Boolean
        Get
            Return SerialPort.IsOpen
        End Get
    End Property

    '====================================================================================================
    Public Sub Open()
        '既定のポートに存在するか否かの判定条件
        Dim Port As String() = IO.Ports.SerialPort.GetPortNames
        ' UBound gives the last index; for example, three available ports give 2.
        Dim maxlimit As Integer = UBound(Port)

        For counter As Integer = 0 To maxlimit
            ' The comparison is an exact binary string match, so "com1" does not match "COM1".
            If Port(counter) = PortName Then
                'OK
                Errorflag = False
                Exit For
            Else
                'Last Time?
                If counter = maxlimit Then
                    ' Reached only when the last name also failed to match, meaning the port is
                    ' absent from the system list.
                    MsgBox("The selected port cannot be opened." & vbCr & vbCr & "Selected Port=" & PortName & vbCr & vbCr, , "COM Port Error")
                    Errorflag = True
                    ErrorContents = "The selected port cannot be opened. /Selected Port=" & PortName
                End If
            End If
        Next counter


        ' If the port was missing, nothing is opened, and the flag stays set until ClearError is
        ' called.
        If ErrorFlag = False Then
            '通信が未だ行われていない状態で通信を開こうとした場合
            If SerialPort.IsOpen = False Then
                Try
                    '受信バッファクリア
                    SyncLock syncObj
                        ' Drops bytes queued in an earlier session, so ReadData returns only data
                        ' received after this open. The lock is needed because the DataReceived
                        ' handler writes the queue from another thread.
                        rcvBuf.Clear()
                    End SyncLock
                    '受信開始
                    SerialPort.Open()
                    'エラーフラグOFF
                    ErrorFlag = False
                Catch ex As Exception
                    ' Covers, for example, a port that exists but is already held by another
                    ' process; the process then exits.
                    ErrorHandling(ex.Message)
                End Try
            End If
        End If
    End Sub

    '====================================================================================================
    Public Sub Close()
        'すでに通信が開かれている状態であれば
        If SerialPort.IsOpen = True Then
            Try
                SerialPort.Close()
            Catch ex As Exception
                ErrorHandling(ex.Message)
            End Try
        End If
    End Sub

    '====================================================================================================
    Public Sub Tx(ByVal [word] As String)
        '送信(String型)
        If ErrorFlag = False Then
            Try
                ' WriteLine appends Delimiter (vbCr by default) and waits at most WriteTimeout; a
                ' closed port also ends up in ErrorHandling.
                SerialPort.WriteLine([word])
            Catch ex As Exception
                ErrorHandling(ex.Message)
            End Try
        End If
    End Sub

    '====================================================================================================
    Public Sub Tx(ByVal buffer() As Byte, ByVal length As Integer)
        If ErrorFlag = False Then
            Try
                ' If length is larger than the buffer, the call throws and the process exits
                ' through ErrorHandling.
                SerialPort.Write(buffer, 0, length)
            Catch ex As Exception
                ErrorHandling(ex.Message)
            End Try
        End If
    End Sub

    '====================================================================================================
    Public Function Rx() As String
        '受信(String型)
        Dim [word] As String = ""
        If ErrorFlag = False Then
            Try
                ' Blocks until Delimiter arrives and strips it from the result. On a timeout the
                ' result stays "" and the flag is set.
                word = SerialPort.ReadLine()
            Catch ex As Exception
                ' Unlike write errors, read errors do not end the process, so the caller has to
                ' check ErrorFlag itself.
                Errorflag = True
                ErrorContents = ex.Message & " /PortName=" & PortName
            End Try
        End If
        Return [word]
    End Function


    '====================================================================================================
    Public Function Rx(ByVal count As Integer) As Byte()
        '受信(Byte型)
        Dim buffer(count - 1) As Byte
        If ErrorFlag = False Then
            Try
                ' Read may return after fewer than count bytes; any slots it doesn't reach stay 0.
                SerialPort.Read(buffer, 0, count)
            Catch ex As Exception
                Errorflag = True
                ErrorContents = ex.Message & " /PortName=" & PortName
            End Try
        End If
        Return buffer
    End Function

    '====================================================================================================
    Public Function RxSize() As Integer
        '受信バッファに溜まっているデータの個数
        Return SerialPort.BytesToRead
    End Function

    '====================================================================================================
    Public Sub receiveHandler(ByVal sender As Object, ByVal e As IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort.DataReceived
        '受信イベント
        If me.IsOpen = True Then
            ' This is a snapshot of BytesToRead; bytes arriving later wait for the next event or
            ' the next ReadData call.
            Dim readSize As Integer = RxSize()
            Dim buffer(0 To readSize - 1) As Byte
            '受信バイト配列
            Dim got As Integer = 0
            If ErrorFlag = False Then
                Try
                    ' got can be smaller than readSize, and only the first got bytes are queued.
                    got = SerialPort.Read(buffer, 0, readSize)
                Catch ex As Exception
                    Errorflag = True
                    ErrorContents = ex.Message & " /PortName=" & PortName
                End Try
            End If
            ' After a read failure nothing is queued, and later events skip the read until
            ' ClearError is called.
            If ErrorFlag = False Then
                '受信データは直ちに受信バッファ（リングバッファ）に格納する
                SyncLock syncObj
                    For i As Integer = 0 To got - 1
                        ' Queue grows beyond its initial 8192 capacity, so old bytes are never
                        ' overwritten.
                        rcvBuf.Enqueue(buffer(i))
                    Next i
                End SyncLock
            End If
        End If
    End Sub

    '====================================================================================================
    Public Function ReadData() As Byte()
        ' Monitor locks are reentrant on the same thread, so calling receiveHandler while holding
        ' syncObj does not deadlock.
        SyncLock syncObj
            ' Mono's SerialPort never raises DataReceived, so bytes waiting in the port are taken here.
            If rcvBuf.Count = 0 AndAlso IsOpen AndAlso RxSize() > 0 Then receiveHandler(Nothing, Nothing)
            If rcvBuf.Count > 0 Then
                ' Returns one byte per call as a one-element array; a queue holding 3 bytes needs
                ' three calls.
                Return New Byte() {CByte(rcvBuf.Dequeue)}
            End If
            ' When no data is waiting, the result is Nothing rather than an empty array.
            Return Nothing
        End SyncLock
    End Function

    '====================================================================================================
    Private Sub ErrorHandling(ByVal msg As String)
        MsgBox(msg & vbCr & vbCr & "PortName=" & PortName & vbCr & vbCr, , "COM Port Error")
        Errorflag = True
        ErrorContents = msg & " /PortName=" & PortName
        ' The relative path is resolved against the current working directory.
        OutputErrorLog(".\ErrorLog_Serial.txt")
        ' Ends the process with exit code 0, so code after the failing call never runs.
        System.Environment.Exit(0)
    End Sub
    '====================================================================================================
    Public Sub ClearError()
        ErrorFlag = False
        ErrorContents = "No errors were encountered"
    End Sub
    '====================================================================================================
    Public Property [Delimiter]() As String
        Get
            Return SerialPort.NewLine
        End Get
        Set(ByVal value As String)
            SerialPort.NewLine = value
        End Set
    End Property
    '----------------------------------------------------------------------------------------------------
    Public Property ErrorFlag() As Boolean
        '----------------------------------------------------------------------------------------------------
        Get
            ' When errorSign is False, the getter falls through and returns the Boolean default,
            ' False.
            If errorSign = True Then
                Return True
            End If
        End Get
        '----------------------------------------------------------------------------------------------------
        Set(value As Boolean)
            errorSign = value
        End Set
    End Property
    '----------------------------------------------------------------------------------------------------
    Public Overridable Property ErrorContents() As String
        '----------------------------------------------------------------------------------------------------
        Get
            Return errorContent
        End Get
        '----------------------------------------------------------------------------------------------------
        Set(value As String)
            errorContent = value
        End Set
    End Property
    '----------------------------------------------------------------------------------------------------
    Public Sub OutputErrorLog(ByVal filePath As String)
        '----------------------------------------------------------------------------------------------------
        Dim addMsg As String = CStr(Date.Now) & "," & ErrorContents & vbCrLf
        ' Reading and writing both use Shift_JIS, so existing Japanese text keeps its line count.
        Dim enc As Encoding = Encoding.GetEncoding("shift_jis")
        If System.IO.File.Exists(filePath) Then
            Dim lines As String() = IO.File.ReadAllLines(filePath, enc)
            Dim count As Integer = lines.Length
            If count >= CInt(LOG_LINE_MAX) Then
                Dim newLines(CInt(LOG_LINE_MAX - 1)) As String
                Dim skip As Integer = count - LOG_LINE_MAX
                For i As Integer = 0 To count
                    If i > skip And i < count Then
                        newLines(i - skip - 1) = lines(i)
                    ElseIf i = count Then
                        ' The loop runs one step past the last line to place the new entry in the
                        ' final slot.
                        newLines(i - skip - 1) = addMsg
                    End If
                Next i
                IO.File.WriteAllLines(filePath, newLines, enc)
            Else
                ' addMsg already ends in CRLF, so each appended entry is followed by an empty
                ' line, and these empty lines count toward LOG_LINE_MAX.
                IO.File.AppendAllText(filePath, addMsg + vbCrLf, enc)
            End If
        Else
            IO.File.AppendAllText(filePath, addMsg + vbCrLf, enc)
        End If
    End Sub

End Class
