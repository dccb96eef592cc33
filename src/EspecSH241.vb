' Drives a temperature chamber over GPIB by sending text commands through the inherited TxRx and
' parsing its replies. The Shadows members forward to Gpib, so the IEspecSH241 interface exposes
' the base address, board, timeout, error state and Open. The constructor sets Address to 11. The
' mode and power setters check each reply with CheckError, which only ever sets the base error
' flag. CheckStability keeps state across calls in StabilityFlag and startTimeofStabilityCheck, so
' it must be polled repeatedly to report stability.
Option Strict On

Public Class EspecSH241
    Inherits Gpib
    Implements IEspecSH241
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

    ''定数
    Private defaultAddr As Integer = 11  'ソフトでのデフォルトアドレス
    ''' <summary>
    ''' 0 means not timing, 1 means inside the band with timing started, and 2 means stability has
    ''' been reported.
    ''' </summary>
    Private StabilityFlag As Integer = 0

    ''' <summary>
    ''' The millisecond tick count from timeGetTime, recorded on the first in-band poll.
    ''' </summary>
    Private startTimeofStabilityCheck As Long


    ''' <summary>
    ''' The last temperature that parsed; it is returned unchanged when a read fails.
    ''' </summary>
    Private _measuretemp As Double  ''測定温度


    Private Utilities As Utilities
    Public stabilityChamberTemp As String

    Public Sub New()
        MyBase.New()
        Me.Address = defaultAddr
    End Sub
    ''Gpibからの継承

    Public Shadows ReadOnly Property ErrorFlag() As Boolean Implements IEspecSH241.ErrorFlag
        Get
            Return MyBase.ErrorFlag
        End Get
    End Property

    Public Shadows ReadOnly Property ErrorContents() As String Implements IEspecSH241.ErrorContents
        Get
            Return MyBase.ErrorContents
        End Get
    End Property

    Public Shadows Property Address() As Integer Implements IEspecSH241.Address
        Get
            Return MyBase.Address
        End Get
        Set(ByVal value As Integer)
            MyBase.Address = value
        End Set
    End Property

    Public Shadows Property BoardNumber() As Integer Implements IEspecSH241.BoardNumber
        Get
            Return MyBase.BoardNumber
        End Get
        Set(ByVal value As Integer)
            MyBase.BoardNumber = value
        End Set
    End Property

    Public Shadows Property Timeout() As TimeoutType Implements IEspecSH241.Timeout
        Get
            Return MyBase.Timeout
        End Get
        Set(ByVal value As TimeoutType)
            MyBase.Timeout = value
        End Set
    End Property

    Public Shadows Sub Open() Implements IEspecSH241.Open
        MyBase.Open()
    End Sub


    ''動作モード
    Public Property Mode() As ModeType Implements IEspecSH241.Mode
        Get
            Return GetMode()
        End Get
        Set(ByVal value As ModeType)
            SetMode(value)
        End Set
    End Property

    Public Sub SetMode(ByVal value As ModeType)
        Dim cmd As String
        Select Case value
            Case ModeType.Off
                cmd = "OFF"
            Case ModeType.Standby
                cmd = "STANDBY"
            Case ModeType.Constant
                cmd = "CONSTANT"
            Case Else
                ' Other has no chamber command of its own and is sent as STANDBY.
                cmd = "STANDBY"
        End Select
        CheckError(MyBase.TxRx("MODE," & cmd), "MODE," & cmd)
    End Sub


    Public Function GetMode() As ModeType
        Dim modeString As String = MyBase.TxRx("MODE?")
        ' Only the first three characters of the reply decide the mode, so any reply starting with
        ' CON maps to Constant; unmatched or short replies give Other.
        Dim BaseMode As String = Mid(modeString, 1, 3)
        Select Case BaseMode
            Case "OFF"
                Return ModeType.Off
            Case "STA"
                Return ModeType.Standby
            Case "CON"
                Return ModeType.Constant
            Case Else
                Return ModeType.Other
        End Select
    End Function

    ''設定
    Public Sub SetPower(ByVal powerSwitch As Sw) Implements IEspecSH241.SetPower
        Select Case powerSwitch
            Case Sw.PowerOff
                Me.CheckError(MyBase.TxRx("POWER, OFF"), "POWER, OFF")
            Case Sw.PowerOn
                Me.CheckError(MyBase.TxRx("POWER, ON"), "POWER, ON")
        End Select

    End Sub

    Public Function CheckStatement() As String Implements IEspecSH241.CheckStatement
        Dim CheckStatementString As String = MyBase.TxRx("MODE?")
        Return CheckStatementString
    End Function


    Public Sub Control(ByVal controlCommand As String) Implements IEspecSH241.Control
        ' The mode is queried once. ON switches to Constant and OFF switches to Standby only when
        ' needed, and any other command string does nothing.
        Dim ModeofESPEC As ModeType = Mode()

        If controlCommand = "ON" Then
            If ModeofESPEC <> ModeType.Constant Then
                Mode = ModeType.Constant
            End If
        ElseIf controlCommand = "OFF" Then
            If ModeofESPEC = ModeType.Constant Then
                Mode = ModeType.Standby
            End If
        End If
    End Sub

    ''設定温度
    Public Property TargetTemperature() As Double Implements IEspecSH241.TargetTemperature
        Get
            Return CDbl(GetTargetTemperature())
        End Get
        Set(ByVal value As Double)
            Dim currentTargetTemperature As Double
            ' The current target is read first, so an unchanged value sends no command; the reply
            ' to the write is not passed to CheckError.
            currentTargetTemperature = CDbl(GetTargetTemperature())
            If value <> currentTargetTemperature Then
                MyBase.TxRx("TEMP, S" & value)
            End If
        End Set
    End Property

    Public Function GetTargetTemperature() As String Implements IEspecSH241.GetTargetTemperature
        Dim t(), Targetvalue As String
        ' The TEMP? reply is split on commas: field 0 is taken as the measured temperature and
        ' field 1 as the target. A reply without a comma throws IndexOutOfRangeException here.
        t = Split(MyBase.TxRx("TEMP?"), ",")
        Targetvalue = t(1)
        Return Targetvalue
    End Function

    '測定温度の読出
    Public ReadOnly Property MeasuredTemperature() As Double Implements IEspecSH241.MeasuredTemperature
        Get
            Try
                ' Any failure, whether from the GPIB read or from the conversion, is swallowed, so
                ' the previous value is returned (0 before the first success).
                _measuretemp = CDbl(GetMeasuredTemperature())
            Catch ex As Exception
            End Try
            Return _measuretemp
        End Get
    End Property

    Public Function GetMeasuredTemperature() As String Implements IEspecSH241.GetMeasuredTemperature
        Dim t() As String
        Dim MeasuredTemp As String
        t = Split(MyBase.TxRx("TEMP?"), ",")
        MeasuredTemp = t(0)
        Return MeasuredTemp
    End Function

    '目標温度±確度（Accuracy）の間にいる時に、目標時間（StabilityTime）が連続で安定していれば1を返す
    Public Function CheckStability(ByVal target As Double, ByVal accuracy As Double, ByVal StabilityTime As Integer) As Integer Implements IEspecSH241.CheckStability
        Dim tempTarget As Double
        Dim tempMeasure As Double
        Dim tempAccuracyUP As Double  '目標温度+確度
        Dim tempAccuracyDown As Double '目標温度ー確度
        Dim stabilityTimeCurrent As Integer  ''現在の安定時間

        tempTarget = target
        tempAccuracyUP = tempTarget + accuracy
        tempAccuracyDown = tempTarget - accuracy
        tempMeasure = CDbl(MeasuredTemperature) '測定温度の計測

        ' The band is inclusive: a target of 25 with accuracy 0.5 accepts 24.5 through 25.5.
        If tempMeasure <= tempAccuracyUP And tempMeasure >= tempAccuracyDown Then  '測定温度が目標温度の範囲内であるとき

            ' Flag 2 also lands in this branch, so the poll after a reported success restarts
            ' timing and returns 0.
            If StabilityFlag = 0 Or StabilityFlag = 2 Then  'StabilityFlag＝０　最初の一度のみ実行される、StabilityFlag=2、同様の処理は連続して実行されることは無い
                startTimeofStabilityCheck = timeGetTime()
                StabilityFlag = 1

            ElseIf StabilityFlag = 1 Then '範囲外で計測し始めて範囲内に入った場合などに入る
                ' Elapsed milliseconds are divided by 1000 and rounded by CInt. Example: start
                ' 1000 and now 61500 give 60.5, which rounds to 60, so a StabilityTime of 60 is
                ' met.
                stabilityTimeCurrent = CInt((timeGetTime() - startTimeofStabilityCheck) / 1000)  ''現在の安定時間
                ' Lets the UI process pending messages between polls.
                Application.DoEvents()
                If stabilityTimeCurrent >= StabilityTime Then  '現在の測定時間が目標安定時間を超えた場合
                    CheckStability = 1
                    StabilityFlag = 2
                    stabilityChamberTemp = CStr(tempMeasure)  ''測定温度の格納
                Else
                    CheckStability = 0
                End If

            ElseIf StabilityFlag = 2 Then
                CheckStability = 1
            End If
        Else   '現在の測定温度が目標温度の範囲内でない場合false　
            ' Leaving the band resets timing, and the function returns 0, its default.
            StabilityFlag = 0
        End If

    End Function

    Private Sub CheckError(ByVal response As String, ByVal command As String)
        ' Any reply other than OK: followed by the exact command text flags an error; a matching
        ' reply leaves an earlier error set.
        If (response <> "OK:" & command) Then
            MyBase.ErrorFlag = True
            MyBase.ErrorContents = "恒温槽が不正なコマンドを受信しました。"
        End If


    End Sub
End Class
