''' <summary>
''' Holds the shared logic for GPIB multimeters whose concrete subclasses supply the instrument's
''' command strings. Each Get or Set helper takes the command text as an argument and sends it
''' through the inherited Tx, or through TxRx when a reply is needed. SetMeasureFunction must
''' succeed before the range, NPLC, resolution and aperture setters will send anything, because they
''' check the flag it sets; without it they show a message box and set ErrorFlag. Function and
''' trigger-source choices are turned into command strings by their enum position, and the count,
''' auto-zero and sample setters send without any check.
''' </summary>
Public MustInherit Class Multimeter
    Inherits Gpib

    ' マルチメータデバイスクラス
    ' Multimeterによる計測を前提としたクラス。

#Region "Declarations"

    ''' <summary>
    ''' Values 0 to 6 in this order index the list built in SetMeasureFunction, so reordering or
    ''' inserting members changes which command is sent.
    ''' </summary>
    Public Enum FunctionType               ' 測定ファンクション種別
        VoltageDC
        VoltageAC
        CurrentDC
        CurrentAC
        Resistance
        Resistance4wire
        Frequency
    End Enum

    ''' <summary>
    ''' Imm = 0, Bus = 1 and Ext = 2 index the list in SetTrigerSource; Imm is also the value
    ''' GetTrigerSource returns for an unrecognised reply.
    ''' </summary>
    Public Enum TriggerSourceType          '　トリガーソース種別
        Imm
        Bus
        Ext
    End Enum

#End Region

#Region "変数定義"
    Private linkEnableFlag As Boolean = False                'リンク状態(=True:リンク中、=False:リンク停止）

    ''' <summary>
    ''' Last function sent successfully; GetMeasureFunction returns this stored value without asking
    ''' the instrument.
    ''' </summary>
    Private measureFunctionStatus As FunctionType                         '測定ファンクションステータス
    ''' <summary>
    ''' Gate for the range, NPLC, resolution and aperture setters; only a successful
    ''' SetMeasureFunction sets it, and nothing in this class resets it.
    ''' </summary>
    Private measureFunctionStatusFlag As Boolean = False                  '測定ファンクション設定済確認フラグ
    ''' <summary>
    ''' Becomes True after either range setter sends its command.
    ''' </summary>
    Private measureRangeStatusFlag As Boolean = False                     '測定レンジ設定済確認フラグ
    ''' <summary>
    ''' Recorded by SetTrigerSource, while GetTrigerSource queries the instrument rather than
    ''' returning it.
    ''' </summary>
    Private triggerSourceStatus As TriggerSourceType                      '　トリガーソースステータス
    Protected StabilityFlag As Integer = 0                               '安定条件フラグ

#End Region

#Region "初期化"

    Public Sub New()

        measureFunctionStatus = FunctionType.VoltageDC                    '測定ファンクションステータス
        measureFunctionStatusFlag = False                                 '測定ファンクション設定済確認フラグ
        measureRangeStatusFlag = False                                    '測定レンジ設定済確認フラグ
        triggerSourceStatus = TriggerSourceType.Imm                           '　トリガーソースステータス

    End Sub

#End Region

#Region "MeasureFunctionプロパティ"

    Public MustOverride Property MeasureFunction() As FunctionType

    Public Overloads Function GetMeasureFunction() As FunctionType
        Return measureFunctionStatus
    End Function

    Public Overloads Sub SetMeasureFunction(ByVal voltageDC As String, _
                                                ByVal voltageAC As String, _
                                                ByVal currentDC As String, _
                                                ByVal currentAC As String, _
                                                ByVal resistance As String, _
                                                ByVal resist4wire As String, _
                                                ByVal frequency As String, _
                                                ByVal mode As FunctionType)

        ' Array position matches FunctionType, so FunctionType.Resistance (4) selects the
        ' resistance argument.
        Dim functionList() As String = _
                New String() {voltageDC, voltageAC, currentDC, currentAC, _
                                resistance, resist4wire, frequency}

        ' Guards the array index; a FunctionType cast from any other integer reaches the error
        ' branch and nothing is sent.
        If mode >= 0 And mode <= 6 Then
            Me.Tx(functionList(mode))                       '設定コマンドの送信
            measureFunctionStatus = mode                    '設定ファンクションのセット
            measureFunctionStatusFlag = True                '測定ファンクション設定済確認フラグ
        Else                                                '指定ファンクションがない場合
            MsgBox("不正なファンクションが指定されました" & vbCr & vbCr & _
                                    "指定アドレス：" & Me.Address & vbCr & _
                                    "指定ファンクション：" & mode & vbCr & vbCr, _
                                        MsgBoxStyle.OkOnly, "測定ファンクション指定エラー")
            Me.ErrorFlag = True

        End If

    End Sub

#End Region

#Region "MeasureRangeAutoメソッド"

    ''' <summary>
    ''' Sends the caller's auto-range command only after a measurement function has been set.
    ''' </summary>
    Public Sub SetMeasureRangeAuto(ByVal commandAuto As String)
        If measureFunctionStatusFlag = True Then
            Me.Tx(commandAuto)
            measureRangeStatusFlag = True
        Else
            MsgBox("測定ファンクションが未設定です。" & vbCr & vbCr & _
                                    "指定アドレス：" & Me.Address & vbCr & vbCr, _
                                        MsgBoxStyle.OkOnly, "測定レンジ設定エラー")
            Me.ErrorFlag = True

        End If

    End Sub

#End Region

#Region "MeasureRangeFixプロパティ"

    Public MustOverride Property MeasureRangeFix() As String

    ''' <summary>
    ''' No return type is declared, so this and the other Get helpers without one return the TxRx
    ''' reply as Object.
    ''' </summary>
    Public Function GetMeasureRangeFix(ByVal command As String)
        Return Me.TxRx(command)
    End Function

    Public Sub SetMeasureRangeFix(ByVal commandRange As String, ByVal value As String)
        If measureFunctionStatusFlag = True Then
            ' Command and value are joined with no separator, so the command text must carry any
            ' space the instrument needs: "RANGE " and "10" send "RANGE 10".
            Me.Tx(commandRange & value)
            measureRangeStatusFlag = True
        Else
            MsgBox("測定ファンクションが未設定です。" & vbCr & vbCr & _
                                    "指定アドレス：" & Me.Address & vbCr & vbCr, _
                                        MsgBoxStyle.OkOnly, "測定レンジ設定エラー")
            Me.ErrorFlag = True

        End If

    End Sub

#End Region

#Region "Nplcプロパティ"

    Public MustOverride Property Nplc() As String

    Public Function GetNplc(ByVal command As String)
        Return Me.TxRx(command)
    End Function

    Public Sub SetNplc(ByVal command As String, ByVal value As String)
        If measureFunctionStatusFlag = True Then
            Me.Tx(command & value)
        Else
            MsgBox("測定ファンクションが未設定です。" & vbCr & vbCr & _
                                    "指定アドレス：" & Me.Address & vbCr & vbCr, _
                                        MsgBoxStyle.OkOnly, "NPLC設定エラー")
            Me.ErrorFlag = True

        End If

    End Sub

#End Region

#Region "Resolutionプロパティ"

    Public MustOverride Property Resolution() As String

    Public Function GetResolution(ByVal command As String)
        Return Me.TxRx(command)
    End Function

    Public Sub SetResolution(ByVal command As String, ByVal value As String)
        If measureFunctionStatusFlag = True Then
            Me.Tx(command & value)
        Else
            MsgBox("測定ファンクションが未設定です。" & vbCr & vbCr & _
                                    "指定アドレス：" & Me.Address & vbCr & vbCr, _
                                        MsgBoxStyle.OkOnly, "分解能設定エラー")
            Me.ErrorFlag = True

        End If

    End Sub

#End Region

#Region "TrigerSourceプロパティ"

    Public MustOverride Property TriggerSource() As TriggerSourceType

    Public Overloads Function GetTrigerSource(ByVal immediate As String, _
                                  ByVal bus As String, _
                                  ByVal external As String, _
                                  ByVal command As String) As TriggerSourceType

        Dim mode As TriggerSourceType

        ' The reply must equal one of the three strings exactly, including case and any trailing
        ' characters TxRx leaves in it.
        Dim deviceData As String = Me.TxRx(command)                  ' 取得した値の一時格納 
        If deviceData = immediate Then Return TriggerSourceType.Imm
        If deviceData = bus Then Return TriggerSourceType.Bus
        If deviceData = external Then Return TriggerSourceType.Ext

        ' mode is never assigned, so an unrecognised reply returns its default, Imm, which looks
        ' the same as a real immediate reply.
        Return mode

    End Function


    Public Overloads Sub SetTrigerSource(ByVal immediate As String, _
                                    ByVal bus As String, _
                                    ByVal external As String, _
                                    ByVal mode As TriggerSourceType)

        Dim triggerSourceList() As String = _
               New String() {immediate, bus, external}

        ' Every declared member passes; only an integer cast outside 0 to 2 reaches the error
        ' branch.
        If mode = TriggerSourceType.Imm Or mode = TriggerSourceType.Bus Or mode = TriggerSourceType.Ext Then
            Me.Tx(triggerSourceList(mode))
            triggerSourceStatus = mode        '設定ソースのセット
        Else                          '指定ソースがない場合
            MsgBox("不正なトリガソースが指定されました" & vbCr & vbCr & _
                                    "指定アドレス：" & Me.Address & vbCr & _
                                    "指定トリガソース：" & mode & vbCr & vbCr, _
                                        MsgBoxStyle.OkOnly, "出力ファンクション指定エラー")
            Me.ErrorFlag = True

        End If

    End Sub

#End Region

#Region "Initiateメソッド"

    ''' <summary>
    ''' Sends without reading a reply; the caller orders Initiate, Trigger and Fetch as the
    ''' instrument needs.
    ''' </summary>
    Public Sub Initiate(ByVal command As String)
        Me.Tx(command)
    End Sub

#End Region

#Region "Triggerメソッド"

    Public Sub Trigger(ByVal command As String)
        Me.Tx(command)
    End Sub

#End Region

#Region "Fetchメソッド"

    ''' <summary>
    ''' Returns the raw reply to the caller's fetch command.
    ''' </summary>
    Public Function Fetch(ByVal command As String) As String
        Return Me.TxRx(command)
    End Function

#End Region

#Region "Apertureプロパティ"

    Public MustOverride Property Aperture() As String

    Public Function GetAperture(ByVal command As String)
        Return Me.TxRx(command)
    End Function

    Public Sub SetAperture(ByVal command As String, ByVal value As String)
        If measureFunctionStatusFlag = True Then
            Me.Tx(command & value)
        Else
            MsgBox("測定ファンクションが未設定です。" & vbCr & vbCr & _
                                "指定アドレス：" & Me.Address & vbCr & vbCr, _
                                    MsgBoxStyle.OkOnly, "APERTURE設定エラー")
            Me.ErrorFlag = True

        End If

    End Sub

#End Region

#Region "TriggerCountプロパティ"

    Public MustOverride Property TriggerCount() As String

    Public Function GetTriggerCount(ByVal command As String) As String
        Return Me.TxRx(command)
    End Function

    Public Sub SetTriggerCount(ByVal command As String, ByVal value As String)
        ' This setter and the sample-count, auto-zero, interval and source setters send whether or
        ' not a function has been set.
        Me.Tx(command & value)
    End Sub

#End Region

#Region "SampleCountプロパティ"

    Public MustOverride Property SampleCount() As String

    Public Function GetSampleCount(ByVal command As String) As String
        Return Me.TxRx(command)
    End Function

    Public Sub SetSampleCount(ByVal command As String, ByVal value As String)
        Me.Tx(command & value)
    End Sub

#End Region


#Region "AutoZeroプロパティ"

    Public MustOverride Property AutoZero() As String

    Public Function GetAutoZero(ByVal command As String) As String
        Return Me.TxRx(command)
    End Function

    Public Sub SetAutoZero(ByVal command As String, ByVal value As String)
        Me.Tx(command & value)
    End Sub

#End Region


#Region "SampleIntervalプロパティ"

    Public MustOverride Property SampleInterval() As String

    Public Function GetSampleInterval(ByVal command As String) As String
        Return Me.TxRx(command)
    End Function

    Public Sub SetSampleInterval(ByVal command As String, ByVal value As String)
        Me.Tx(command & value)
    End Sub

#End Region


#Region "SampleSourceプロパティ"

    Public MustOverride Property SampleSource() As String

    Public Function GetSampleSource(ByVal command As String) As String
        Return Me.TxRx(command)
    End Function

    Public Sub SetSampleSource(ByVal command As String, ByVal value As String)
        Me.Tx(command & value)
    End Sub

#End Region

End Class
