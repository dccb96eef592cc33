' Drives a temperature chamber over a serial port with an ASCII command and reply exchange. Open
' sets 9600 baud and a CR+LF delimiter and detaches Serial's receive handler. Each command method
' then sends its text plus that delimiter through Tx and pulls the reply one byte at a time
' through Rx until the delimiter's last byte (LF) arrives. SetMode and SetPower check the reply
' against "OK:" plus the echoed command through CheckError, which raises the inherited error flag,
' while the query methods parse fields out of the reply. Every command depends on Open having run
' first, since it sets the delimiter they append and wait for. CheckStability builds on the
' measured-temperature query and keeps its timing state in instance fields between calls.
Imports System.Text

#Region "Description"
' ***仕様***
' ①恒温槽から送られる応答は以下の通りである。
' "OK:"+応答文の仕様
#End Region

Public Class EspecSH241RS232
    Inherits Serial
    Implements IEspecSH241RS232

#Region "Declarations"

    ''' <summary>
    ''' GetMode returns Other for any reply it does not recognise, and SetMode sends STANDBY when
    ''' given Other.
    ''' </summary>
    Public Enum ModeType
        Off
        Standby
        Constant
        Other
    End Enum

    Public Enum Sw
        PowerOff
        PowerOn
    End Enum

    ''' <summary>
    ''' Port number applied by the constructor, so a new instance targets COM1 until Port is set.
    ''' </summary>
    Private defaultPort As Integer = 1                          '通信ポートの初期値(COM1)
    ''' <summary>
    ''' State of CheckStability: 0 means the temperature is outside the band, 1 means it is inside
    ''' and being timed, and 2 means stability has already been reported; any out-of-band reading
    ''' returns it to 0.
    ''' </summary>
    Private StabilityFlag As Integer = 0                        '安定条件フラグ
    ''' <summary>
    ''' timeGetTime value in milliseconds taken when the current in-band run began; it only matters
    ''' while StabilityFlag is 1.
    ''' </summary>
    Private startTimeofStabilityCheck As Long                   '安定時間開始時刻

    ''' <summary>
    ''' Set by CheckStability to the measured temperature, as text, on each call that reports
    ''' stability; it keeps that value until the next such call.
    ''' </summary>
    Public stabilityChamberTemp As String                       '安定時の恒温槽温度


#End Region

#Region "Constractor, Finalizer and Public Functions"

    Public Sub New()
        MyBase.New()

        ' Goes through the Port setter, which writes PortName as "COM1".
        Me.Port = Me.defaultPort

    End Sub

    Public ReadOnly Property ErrorFlag() As Boolean Implements IEspecSH241RS232.ErrorFlag
        Get
            Return MyBase.ErrorFlag
        End Get
    End Property

    Public ReadOnly Property ErrorContents() As String Implements IEspecSH241RS232.ErrorContents
        Get
            Return MyBase.ErrorContents
        End Get
    End Property

    Public Property Port() As Integer Implements IEspecSH241RS232.Port
        Get
            ' Strips the first three characters, so PortName "COM12" yields 12; a name not in COMn
            ' form makes CInt throw.
            Return CInt(Me.PortName.Remove(0, 3))
        End Get
        Set(ByVal value As Integer)
            Me.PortName = "COM" & value
        End Set
    End Property

    Public Property Timeout() As String Implements IEspecSH241RS232.Timeout
        Get
            Return MyBase.Timeout
        End Get
        Set(ByVal value As String)
            MyBase.Timeout = value
        End Set
    End Property

    Public Overloads Sub Open() Implements IEspecSH241RS232.Open

        ' Set on every Open, before MyBase.Open. The reply loops below stop on the last byte of
        ' this delimiter. They read the port themselves, so Serial's receive handler must not
        ' take the bytes first.
        Me.Baudrate = "9600"
        Me.Delimiter = vbNewLine
        RemoveHandler SerialPort.DataReceived, AddressOf receiveHandler
        MyBase.Open()

    End Sub

#End Region

#Region "Mode and Source Temp"

    Property Mode() As ModeType Implements IEspecSH241RS232.Mode
        Get
            ' Each read is a MODE? round-trip to the chamber, not a cached value.
            Return GetMode()
        End Get
        Set(ByVal value As ModeType)
            SetMode(value)
        End Set
    End Property

    ''' <summary>
    ''' 恒温槽の動作モードを設定する
    ''' </summary>
    Sub SetMode(ByVal value As ModeType)

        ' Sends MODE,<name>, reads the reply to its line end and checks it; the error flag stays
        ' untouched only if the reply is exactly "OK:" plus the sent command.
        Dim mode As String
        Dim strCommandTail As String
        Dim tx_data As Byte()
        Dim txcommandLength As Integer

        Dim index = 0
        Dim tempBuffer(0) As Byte
        Dim rx_data() As Byte
        Dim rx_dataTail As Byte
        Dim strData As String

        Select Case value
            Case ModeType.Off
                mode = "MODE,OFF"
            Case ModeType.Standby
                mode = "MODE,STANDBY"
            Case ModeType.Constant
                mode = "MODE,CONSTANT"
            ' Other, or any value cast outside the enum, falls back to standby.
            Case Else
                mode = "MODE,STANDBY"
        End Select

        '①"mode"部分を送信し、送信データの結合を行なう
        strCommandTail = mode & Me.Delimiter
        txcommandLength = strCommandTail.Length
        ReDim tx_data(txcommandLength)
        tx_data = System.Text.Encoding.ASCII.GetBytes(strCommandTail)
        ' The character count equals the byte count because ASCII encodes one byte per character.
        Me.Tx(tx_data, txcommandLength)

        ' The command's last byte is the delimiter's final character, so the loop below stops on
        ' the reply's line end.
        rx_dataTail = tx_data(txcommandLength - 1)

        '②受信データがある場合の結合を行なう
        ReDim rx_data(txcommandLength + 2)
        ' rx_data holds txcommandLength + 3 bytes, exactly the length of "OK:" plus the echoed
        ' command; for "MODE,OFF" with CR+LF (10 bytes) that is 13. A longer reply makes the
        ' indexing throw, and a shorter one leaves zero bytes in strData so the comparison in
        ' CheckError no longer matches.
        Do
            tempBuffer = Me.Rx(1)
            rx_data(index) = tempBuffer(0)
            index += 1
        Loop Until tempBuffer(0) = rx_dataTail

        '受信完了したので、byte配列を文字列に変換する
        strData = System.Text.Encoding.ASCII.GetString(rx_data)

        '送信と受信結果が一致していることのチェック
        Call CheckError(strData, strCommandTail)

    End Sub


    ''' <summary>
    ''' 恒温槽の動作モードを取得する
    ''' </summary>
    Function GetMode() As ModeType

        ' Queries MODE? and classifies the reply by its first three characters; the 16-byte buffer
        ' leaves trailing zero bytes in strData, which this comparison ignores.
        Dim mode As String = "MODE?"
        Dim strCommandTail As String
        Dim tx_data As Byte()
        Dim txcommandLength As Integer

        Dim index = 0
        Dim tempBuffer(0) As Byte
        Dim rx_data() As Byte
        Dim rx_dataTail As Byte
        Dim strData As String
        Dim strModeFinds As String

        '送信データの結合を行なう
        strCommandTail = mode & Me.Delimiter
        txcommandLength = strCommandTail.Length
        ReDim tx_data(txcommandLength)
        tx_data = System.Text.Encoding.ASCII.GetBytes(strCommandTail)
        Me.Tx(tx_data, txcommandLength)

        rx_dataTail = tx_data(txcommandLength - 1)

        '受信データがある場合の結合を行なう
        ReDim rx_data(15)
        Do
            tempBuffer = Me.Rx(1)
            rx_data(index) = tempBuffer(0)
            index += 1
        Loop Until tempBuffer(0) = rx_dataTail

        '受信完了したので、byte配列を文字列に変換する
        strData = System.Text.Encoding.ASCII.GetString(rx_data)

        ' Mid is 1-based, so this takes characters 1 to 3; a reply starting "STANDBY" gives "STA".
        strModeFinds = Mid(strData, 1, 3)

        Select Case strModeFinds
            Case "OFF"
                Return ModeType.Off
            Case "STA"
                Return ModeType.Standby
            Case "CON"
                Return ModeType.Constant
        End Select

        ' Any other prefix, including an error reply, maps to Other.
        Return ModeType.Other

    End Function


    ''' <summary>
    '''恒温槽の電源のON/OFFを操作する（これは取得は出来ない）
    ''' </summary>
    Sub SetPower(ByVal sw As Sw) Implements IEspecSH241RS232.SetPower

        ' Sends POWER,ON or POWER,OFF and checks the echo in the same way as SetMode.
        Dim ctlCommand As String = ""
        Dim strCommandTail As String
        Dim tx_data As Byte()
        Dim txcommandLength As Integer

        Dim index = 0
        Dim tempBuffer(0) As Byte
        Dim rx_data() As Byte
        Dim rx_dataTail As Byte
        Dim strData As String

        ' A value cast outside the two members leaves ctlCommand empty, so only the delimiter is
        ' sent and the expected reply becomes "OK:" plus CR+LF.
        Select Case sw
            Case Sw.PowerOff
                ctlCommand = "POWER,OFF"
            Case Sw.PowerOn
                ctlCommand = "POWER,ON"
        End Select

        '送信データの結合を行なう
        strCommandTail = ctlCommand & Me.Delimiter
        txcommandLength = strCommandTail.Length
        ReDim tx_data(txcommandLength)
        tx_data = System.Text.Encoding.ASCII.GetBytes(strCommandTail)
        Me.Tx(tx_data, txcommandLength)

        rx_dataTail = tx_data(txcommandLength - 1)

        '受信データがある場合の結合を行なう
        ReDim rx_data(txcommandLength + 2)
        Do
            tempBuffer = Me.Rx(1)
            rx_data(index) = tempBuffer(0)
            index += 1
        Loop Until tempBuffer(0) = rx_dataTail

        '受信完了したので、byte配列を文字列に変換する
        strData = System.Text.Encoding.ASCII.GetString(rx_data)

        '送信と受信結果が一致していることのチェック
        Call CheckError(strData, strCommandTail)

    End Sub


    ''' <summary>
    '''恒温槽の状態を確認する（モード）
    ''' </summary>
    Function CheckStatement() As String Implements IEspecSH241RS232.CheckStatement

        ' Sends the same MODE? query as GetMode but returns the raw reply text, including the line
        ' end and zero-byte padding up to 16 characters, instead of classifying it.
        Dim mode As String = "MODE?"
        Dim strOperationData As String
        Dim strCommandTail As String
        Dim tx_data As Byte()
        Dim txcommandLength As Integer

        Dim index = 0
        Dim tempBuffer(0) As Byte
        Dim rx_data As Byte()
        Dim rx_dataTail As Byte
        Dim strData As String

        '送信データの結合を行なう
        strCommandTail = mode & Me.Delimiter
        txcommandLength = strCommandTail.Length
        ReDim tx_data(txcommandLength)
        tx_data = System.Text.Encoding.ASCII.GetBytes(strCommandTail)
        Me.Tx(tx_data, txcommandLength)

        rx_dataTail = tx_data(txcommandLength - 1)

        '受信データがある場合の結合を行なう
        ReDim rx_data(15)
        Do
            tempBuffer = Me.Rx(1)
            rx_data(index) = tempBuffer(0)
            index += 1
        Loop Until tempBuffer(0) = rx_dataTail

        '受信完了したので、byte配列を文字列に変換する
        strData = System.Text.Encoding.ASCII.GetString(rx_data)

        strOperationData = strData
        Return strOperationData

    End Function

    ''' <summary>
    '''恒温槽制御（バーンイン制御）
    ''' </summary>
    Sub Control(ByVal controlCommand As String) Implements IEspecSH241RS232.Control

        ' Reads Mode first, one MODE? round-trip, so that a command is sent only on a change. "ON"
        ' selects Constant unless the chamber is already there, and "OFF" drops to Standby only
        ' from Constant, leaving Off or Standby alone. Matching is case-sensitive, and any other
        ' string only performs the query.
        Dim nCurrentMode As ModeType

        nCurrentMode = Mode
        Select Case controlCommand
            Case "ON"
                If nCurrentMode <> ModeType.Constant Then
                    Mode = ModeType.Constant
                End If
            Case "OFF"
                If nCurrentMode = ModeType.Constant Then
                    Mode = ModeType.Standby
                End If
        End Select

    End Sub


    ''' <summary>
    ''' 恒温槽のソース温度を設定・取得する
    ''' </summary>
    Property TargetTemperature() As Double Implements IEspecSH241RS232.TargetTemperature
        Get
            ' Parses the second comma-separated field of the TEMP? reply with CDbl, which follows
            ' the current culture's number format.
            Return CDbl(GetTargetTemperature())
        End Get
        Set(ByVal value As Double)

            Dim ctlcommand As String = ""
            Dim strCommandTail As String
            Dim tx_data As Byte()
            Dim txcommandLength As Integer

            Dim index = 0
            Dim tempBuffer(0) As Byte
            Dim rx_data() As Byte
            Dim rx_dataTail As Byte
            Dim strData As String
            Dim currentTarget As Double

            ' The setpoint is queried first and the command is skipped when the value already
            ' matches, so a repeated set costs one query.
            currentTarget = CDbl(GetTargetTemperature())
            If value <> currentTarget Then

                ' The Double becomes text through concatenation: 85 gives "TEMP, S85" and 25.5
                ' gives "TEMP, S25.5".
                ctlcommand = "TEMP, S" & value

                '送信データの結合を行なう
                strCommandTail = ctlcommand & Me.Delimiter
                txcommandLength = strCommandTail.Length
                ReDim tx_data(txcommandLength)
                tx_data = System.Text.Encoding.ASCII.GetBytes(strCommandTail)
                Me.Tx(tx_data, txcommandLength)

                rx_dataTail = tx_data(txcommandLength - 1)

                '受信データがある場合の結合を行なう
                ReDim rx_data(31)
                ' The reply is read up to its line end into 32 bytes so that it does not remain
                ' queued for the next command's read loop.
                Do
                    tempBuffer = Me.Rx(1)
                    rx_data(index) = tempBuffer(0)
                    index += 1
                Loop Until tempBuffer(0) = rx_dataTail

                '受信完了したので、byte配列を文字列に変換する
                strData = System.Text.Encoding.ASCII.GetString(rx_data)
            End If

        End Set
    End Property

    ''' <summary>
    '''恒温槽の設定温度を取得する
    ''' </summary>
    Function GetTargetTemperature() As String Implements IEspecSH241RS232.GetTargetTemperature

        ' Sends TEMP? and returns the second comma-separated field as text; with first fields
        ' "23.5" and "85.0" the result is "85.0". A reply without a comma makes the index 1 lookup
        ' throw.
        Dim ctlcommand As String = ""
        Dim strCommandTail As String
        Dim tx_data As Byte()
        Dim txcommandLength As Integer

        Dim index = 0
        Dim tempBuffer(0) As Byte
        Dim rx_data() As Byte
        Dim rx_dataTail As Byte
        Dim strData As String
        Dim strDataSplit() As String

        ctlcommand = "TEMP?"

        '送信データの結合を行なう
        strCommandTail = ctlcommand & Me.Delimiter
        txcommandLength = strCommandTail.Length
        ReDim tx_data(txcommandLength)
        tx_data = System.Text.Encoding.ASCII.GetBytes(strCommandTail)
        Me.Tx(tx_data, txcommandLength)

        rx_dataTail = tx_data(txcommandLength - 1)

        '受信データがある場合の結合を行なう
        ReDim rx_data(31)
        Do
            tempBuffer = Me.Rx(1)
            rx_data(index) = tempBuffer(0)
            index += 1
        Loop Until tempBuffer(0) = rx_dataTail

        '受信完了したので、byte配列を文字列に変換する
        strData = System.Text.Encoding.ASCII.GetString(rx_data)

        strDataSplit = Split(strData, ",")
        Return strDataSplit(1)

    End Function


    ''' <summary>
    '''恒温槽の測定温度を取得する(数値のみ）
    ''' </summary>
    ReadOnly Property MeasuredTemperature() As Double Implements IEspecSH241RS232.MeasuredTemperature
        Get
            ' Each read issues its own TEMP? query.
            Return CDbl(GetMeasuredTemperature())
        End Get
    End Property

    ''' <summary>
    '''恒温槽の測定温度を取得する
    ''' </summary>
    Function GetMeasuredTemperature() As String Implements IEspecSH241RS232.GetMeasuredTemperature


        ' Same TEMP? exchange as GetTargetTemperature but returns field 0, so the measured and set
        ' values are read from the same reply layout.
        Dim ctlcommand As String = ""
        Dim strCommandTail As String
        Dim tx_data As Byte()
        Dim txcommandLength As Integer

        Dim index = 0
        Dim tempBuffer(0) As Byte
        Dim rx_data() As Byte
        Dim rx_dataTail As Byte
        Dim strData As String
        Dim strDataSplit() As String

        ctlcommand = "TEMP?"

        '送信データの結合を行なう
        strCommandTail = ctlcommand & Me.Delimiter
        txcommandLength = strCommandTail.Length
        ReDim tx_data(txcommandLength)
        tx_data = System.Text.Encoding.ASCII.GetBytes(strCommandTail)
        Me.Tx(tx_data, txcommandLength)

        rx_dataTail = tx_data(txcommandLength - 1)

        '受信データがある場合の結合を行なう
        ReDim rx_data(31)
        Do
            tempBuffer = Me.Rx(1)
            rx_data(index) = tempBuffer(0)
            index += 1
        Loop Until tempBuffer(0) = rx_dataTail

        '受信完了したので、byte配列を文字列に変換する
        strData = System.Text.Encoding.ASCII.GetString(rx_data)

        strDataSplit = Split(strData, ",")
        Return strDataSplit(0)

    End Function

#End Region

#Region "Stability Temperature Check"
    ''' <summary>
    ''' 温度の安定を確認する
    ''' </summary>
    Function CheckStability(ByVal target As Double, _
                            ByVal accuracy As Double, _
                            ByVal StabilityTime As Integer) As Integer Implements IEspecSH241RS232.CheckStability

        ' Meant to be called repeatedly. It returns 1 when the measured temperature has stayed
        ' within target ± accuracy (inclusive) for StabilityTime seconds, and 0 otherwise; with
        ' target 85 and accuracy 0.5 the band is 84.5 to 85.5.
        Dim doubleTemperatureDataSplit As Double                '電文から抽出した温度データ(Double)
        Dim elapsedTimeofStabilityCheck As Integer              '安定時の経過時間
        Dim CheckStabilityResult As Integer                     '安定条件確認結果
        Dim targetTemp As Double                                '現在設定値(Double)
        Dim sourceTemp As Double                                '現在のソース温度(Double)

        targetTemp = target             '現在の設定温度を一致させる
        ' One TEMP? query per call.
        doubleTemperatureDataSplit = MeasuredTemperature
        sourceTemp = doubleTemperatureDataSplit

        If sourceTemp <= targetTemp + accuracy And sourceTemp >= targetTemp - accuracy Then
            ' Flag 2 also restarts timing, so after a 1 is returned the next in-band call returns
            ' 0, and a fresh StabilityTime period must pass before 1 comes back.
            If (StabilityFlag = 0) Or (StabilityFlag = 2) Then
                startTimeofStabilityCheck = timeGetTime                     '安定開始時刻を格納する
                StabilityFlag = 1
                CheckStabilityResult = 0

            ElseIf StabilityFlag = 1 Then
                ' Milliseconds are turned into seconds by CInt, which rounds half to even: 59500
                ' ms gives 60, so a 60 s requirement is met half a second early.
                elapsedTimeofStabilityCheck = CInt((timeGetTime - startTimeofStabilityCheck) / 1000)     '安定経過時間(秒単位)を計算する
                If elapsedTimeofStabilityCheck >= StabilityTime Then
                    CheckStabilityResult = 1                                            '安定確認時間に達したことを示すフラグを立てる
                    StabilityFlag = 2
                    stabilityChamberTemp = CStr(sourceTemp)                             '安定時のソース値を格納する
                Else
                    CheckStabilityResult = 0                                            '安定時間に達していない場合は何もしない
                End If
            End If

        Else
            ' Leaving the band discards the timer, and CheckStabilityResult keeps its default of
            ' 0.
            StabilityFlag = 0
        End If

        Return CheckStabilityResult                         '安定条件確認結果を返す
    End Function

#End Region

#Region "Utility"

    ''' <summary>
    ''' Requires the reply to equal "OK:" plus the sent command character for character, including
    ''' CR+LF and any zero padding. On a mismatch it sets the inherited error flag and message, and
    ''' nothing in this class clears them, so an earlier failure stays recorded.
    ''' </summary>
    Private Sub CheckError(ByVal response As String, ByVal command As String)

        '送信と受信結果が一致していることのチェック
        If response = "OK:" & command Then
            'Do Nothing
        Else
            MyBase.ErrorFlag = True
            MyBase.ErrorContents = "恒温槽が不正なコマンドを受信しました。"
        End If
    End Sub

#End Region

End Class
