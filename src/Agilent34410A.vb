' Adapts a generic Multimeter base class to one GPIB meter by passing each interface member's SCPI
' command strings to the matching base overload. The functionMode field holds the SCPI function
' name that the NPLC, resolution and aperture queries are built on, so SetMeasureFunction must run
' before those calls for them to address the active function. CheckStability arms a measurement,
' polls OPC until it reports done, fetches the reading and converts it to temperature. It then
' tracks a stability window across repeated calls through StabilityFlag (0 = no window, 1 =
' timing, 2 = stable).
Imports LangInt.Gpib

Partial Public Class Agilent34410A
    Inherits Multimeter
    Implements IAgilent34410A

    ''' <summary>
    ''' Starts with address 22 and functionMode "VOLT", so SENSE queries begin as "SENSE:VOLT:..."
    ''' until a function is set, and with StabilityFlag 0 so the first CheckStability call opens a
    ''' new window.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.defaultAddress = 22
        Me.functionMode = "VOLT"
        Me.StabilityFlag = 0
        Me.Address() = Me.defaultAddress
    End Sub

#Region " Interface "

    '2006/12/01
    ' GPIBボードが見つからなかった場合にエラーを発生するようにErrorFlag，ErrorContentsを追加
    Public Shadows ReadOnly Property ErrorFlag() As Boolean Implements IAgilent34410A.ErrorFlag
        Get
            Return MyBase.ErrorFlag
        End Get
    End Property
    Public Shadows ReadOnly Property ErrorContents() As String Implements IAgilent34410A.ErrorContents
        Get
            Return MyBase.ErrorContents
        End Get
    End Property

    Public Overrides Property BoardNumber() As Integer Implements IAgilent34410A.BoardNumber
        Get
            Return MyBase.BoardNumber
        End Get
        Set(ByVal Value As Integer)
            MyBase.BoardNumber = Value
        End Set
    End Property

    Public Overrides Property Address() As Integer Implements IAgilent34410A.Address
        Get
            Return MyBase.Address
        End Get
        Set(ByVal Value As Integer)
            MyBase.Address = Value
        End Set
    End Property

    Public Overrides Property Timeout() As TimeoutType Implements IAgilent34410A.Timeout
        Get
            Return MyBase.Timeout
        End Get
        Set(ByVal Value As TimeoutType)
            MyBase.Timeout = Value
        End Set
    End Property

    'mod start 2010/03/02
    Public Overrides Function OPC() As Boolean Implements IAgilent34410A.OPC
        Return MyBase.OPC()
    End Function
    'mod end 2010/03/02

    Public Overloads Sub Open() Implements IAgilent34410A.Open
        Open(MAKER_NAME, DEVICE_NAME)
    End Sub

    Public Overrides Property MeasureFunction() As Multimeter.FunctionType Implements IAgilent34410A.MeasureFunction
        Get
            Return GetMeasureFunction()
        End Get
        Set(ByVal Value As Multimeter.FunctionType)
            SetMeasureFunction(Value)
        End Set
    End Property

    Public Overloads Function GetMeasureFunction() As FunctionType
        Return MyBase.GetMeasureFunction()
    End Function

    Public Overloads Sub SetMeasureFunction(ByVal mode As Multimeter.FunctionType)
        Dim function_Renamed() As String = {"VOLT:DC", "VOLT:AC", "CURR:DC", "CURR:AC", "RES", "FRES", "FREQ"}
        SetMeasureFunction("CONF:" & function_Renamed(0), "CONF:" & function_Renamed(1), "CONF:" & function_Renamed(2), "CONF:" & function_Renamed(3), "CONF:" & function_Renamed(4), "CONF:" & function_Renamed(5), "CONF:" & function_Renamed(6), mode)
        'mod start 2009/03/02(functionModeを代入していなかった)
        functionMode = function_Renamed(CType(mode, Integer))
        'mod end 2009/03/02
    End Sub

    'mod start 2010/0602
    Public Overrides Property MeasureRangeFix() As String Implements IAgilent34410A.MeasureRangeFix
        Get
            Return GetMeasureRangeFix()
        End Get
        Set(ByVal Value As String)
            'add start 2010/02/16
            If CStr(CDbl(GetMeasureRangeFix())) <> Value Then
                ' Reached only when the instrument's range, normalised through CDbl then CStr,
                ' differs as text from Value. A reply of "+1.00000000E+01" becomes "10", so
                ' setting "10" sends nothing, while "10.0" is still sent.
                SetMeasureRangeFix(Value)
            End If
            'add end 2010/02/16
        End Set
    End Property
    'mod end 2010/0602

    '2006/10/26 nplc計算値をintegerでキャストしていたのでdoubleから文字列ダイレクトキャストに変更
    Public Overrides Property Nplc() As String Implements IAgilent34410A.Nplc
        Get
            Return GetNplc()
        End Get
        Set(ByVal Value As String)
            ' Same text comparison as the range setter: a reply of "+1.00000000E+01" normalises to
            ' "10", so an unchanged NPLC is not written again.
            If CStr(CDbl(GetNplc())) <> Value Then
                SetNplc(Value)
            End If
        End Set
    End Property

    '2006/10/26 nplc計算値をintegerでキャストしていたのでdoubleから文字列ダイレクトキャストに変更
    Public Overloads Function GetNplc() As String
        ' With functionMode "VOLT:DC" this sends "SENSE:VOLT:DC:NPLC?".
        Return CStr(GetNplc("SENSE:" & functionMode & ":NPLC?"))
    End Function

    Public Overrides Property Resolution() As String Implements IAgilent34410A.Resolution
        Get
            Return GetResolution()
        End Get
        Set(ByVal Value As String)
            ' Unlike Nplc, this setter writes without reading the current value first.
            SetResolution(Value)
        End Set
    End Property

    Public Overloads Function GetResolution() As String
        Return CStr(GetResolution("SENSE:" & functionMode & ":RES?"))
    End Function

    Public Overloads Sub SetResolution(ByVal value As String)
        ' The command prefix ends in a space that separates it from the value; the private count,
        ' zero and sample setters below follow the same pattern.
        SetResolution("SENSE:" & functionMode & ":RES ", value)
    End Sub

    Public Overrides Property TriggerSource() As Multimeter.TriggerSourceType Implements IAgilent34410A.TriggerSource
        Get
            Return GetTrigerSource()
        End Get
        Set(ByVal Value As Multimeter.TriggerSourceType)
            ' Costs a query on every set, but writes only when the source actually changes.
            If GetTrigerSource() <> Value Then
                SetTrigerSource(Value)
            End If
        End Set
    End Property

    Public Overloads Function GetTrigerSource() As Multimeter.TriggerSourceType
        ' The three reply strings are given in the order that maps them to the TriggerSourceType
        ' values, with the query last.
        Return GetTrigerSource("IMM", "BUS", "EXT", "TRIG:SOUR?")
    End Function

    Public Overloads Sub SetTrigerSource(ByVal mode As TriggerSourceType)
        SetTrigerSource("TRIG:SOUR IMM", "TRIG:SOUR BUS", "TRIG:SOUR EXT", mode)
    End Sub


    Public Overloads Sub Initiate() Implements IAgilent34410A.Initiate
        ' INIT arms the trigger system; with bus triggering, Trigger must follow before Fetch
        ' returns readings.
        Initiate("INIT")
    End Sub

    Public Overloads Sub Trigger() Implements IAgilent34410A.Trigger
        Trigger("*TRG")
    End Sub

    ''' <summary>
    ''' FETC? returns the readings taken since the last INIT as text; CheckStability converts that
    ''' text to Double.
    ''' </summary>
    Public Overloads Function Fetch() As String Implements IAgilent34410A.Fetch
        Return Fetch("FETC?")
    End Function


    Public Overrides Property Aperture() As String Implements IAgilent34410A.Aperture
        Get
            Return GetAperture()
        End Get
        Set(ByVal Value As String)
            SetAperture(Value)
        End Set
    End Property

    Public Overloads Function GetAperture() As String
        Return CStr(GetAperture("SENSE:" & functionMode & ":APER?"))
    End Function

    Public Overrides Property TriggerCount() As String Implements IAgilent34410A.TriggerCount
        Get
            Return GetTriggerCount()
        End Get
        Set(ByVal Value As String)
            SetTriggerCount(Value)
        End Set
    End Property

    Public Overrides Property SampleCount() As String Implements IAgilent34410A.SampleCount
        Get
            Return GetSampleCount()
        End Get
        Set(ByVal Value As String)
            SetSampleCount(Value)
        End Set
    End Property

    Public Overrides Property AutoZero() As String Implements IAgilent34410A.AutoZero
        Get
            Return GetAutoZero()
        End Get
        Set(ByVal Value As String)
            SetAutoZero(Value)
        End Set
    End Property

    Public Overrides Property SampleInterval() As String Implements IAgilent34410A.SampleInterval
        Get
            Return GetSampleInterval()
        End Get
        Set(ByVal Value As String)
            SetSampleInterval(Value)
        End Set
    End Property

    Public Overrides Property SampleSource() As String Implements IAgilent34410A.SampleSource
        Get
            Return GetSampleSource()
        End Get
        Set(ByVal Value As String)
            SetSampleSource(Value)
        End Set
    End Property


#End Region


    Private Overloads Function GetTriggerCount() As String
        Return GetTriggerCount("TRIG:COUNT?")
    End Function


    Private Overloads Sub SetTriggerCount(ByVal value As String)
        SetTriggerCount("TRIG:COUNT ", value)
    End Sub

    Private Overloads Function GetSampleCount() As String
        Return GetSampleCount("SAMP:COUNT?")
    End Function

    Private Overloads Sub SetSampleCount(ByVal value As String)
        SetSampleCount("SAMP:COUNT ", value)
    End Sub

    Private Overloads Function GetAutoZero() As String
        Return GetAutoZero("ZERO:AUTO?")
    End Function

    Private Overloads Sub SetAutoZero(ByVal value As String)
        SetAutoZero("ZERO:AUTO ", value)
    End Sub

    Private Overloads Function GetSampleInterval() As String
        Return GetSampleInterval("SAMP:TIM?")
    End Function

    Private Overloads Sub SetSampleInterval(ByVal value As String)
        SetSampleInterval("SAMP:TIM ", value)
    End Sub

    Private Overloads Function GetSampleSource() As String
        Return GetSampleSource("SAMP:SOUR?")
    End Function

    Private Overloads Sub SetSampleSource(ByVal value As String)
        SetSampleSource("SAMP:SOUR ", value)
    End Sub

#Region " Check Stability "

    ''' <summary>
    ''' Returns 0 while the reading is inside the window but has not stayed there StabilityTime
    ''' seconds (including the call that opens the window), 1 once it has, and 2 when the reading
    ''' falls outside the window.
    ''' </summary>
    Public Function CheckStability(ByVal target As Double, ByVal accuracy As Double, ByVal StabilityTime As Integer) As Integer Implements IAgilent34410A.CheckStability
        Initiate()
        Dim TempStabilityFlag As Integer
        Dim CurrentStabilityTime As Integer
        Dim tmp As Boolean
        Do
            ' Blocks until the base OPC reports the triggered measurement complete, so Fetch does
            ' not read before the reading is ready.
            tmp = OPC()
        Loop Until tmp = ("True")
        Dim Temperature As Double
        Dim retTemp As Double
        Temperature = Fetch()
        retTemp = CalcurateTemperature(Temperature)

        '最初の1回目でstableRegionMax，stableRegionMinを設定
        If StabilityFlag = 0 Or StabilityFlag = 2 Then
            ' The window is centred on the current reading only when none is open (flag 0) or
            ' after a success (flag 2). For example, 25.0 with accuracy 0.1 gives 24.9 to 25.1,
            ' and that window stays fixed while flag is 1.
            stableRegionMax = retTemp + accuracy
            stableRegionMin = retTemp - accuracy
        End If


        If retTemp <= stableRegionMax And retTemp >= stableRegionMin Then
            'UPDATE 2009/09/21 安定状態だった場合にカウント0をセットする前に安定性判
            'starttimeの更新はFlagが0の時のみ行う ってしまうので、flag２の時（すでに安定）
            If StabilityFlag = 0 Or StabilityFlag = 2 Then
                ' timeGetTime gives milliseconds; this marks the start of the timed stretch.
                startTimeofStabilityCheck = timeGetTime()
                StabilityFlag = 1
                TempStabilityFlag = 0
            ElseIf StabilityFlag = 1 Then
                ' Dividing by 1000 with "/" gives a Double, which is rounded to the nearest
                ' integer on assignment. So 2600 ms counts as 3 s and can satisfy StabilityTime 3
                ' early, while 2500 ms rounds to 2.
                CurrentStabilityTime = (timeGetTime() - startTimeofStabilityCheck) / 1000
                '指定された時間を超えていた場合
                If CurrentStabilityTime >= StabilityTime Then
                    TempStabilityFlag = 1
                    StabilityFlag = 2
                    ' Setting flag 2 makes the next call re-centre the window and restart timing;
                    ' the stable reading is kept in stabilityThermometerTemp.
                    stabilityThermometerTemp = retTemp
                Else
                    TempStabilityFlag = 0
                End If
            End If
        Else
            ' Any reading outside the window drops the state to 0, so the next call opens a new
            ' window around its reading and timing starts over.
            StabilityFlag = 0
            TempStabilityFlag = 2
        End If

        Return TempStabilityFlag
    End Function

    'ADD 2009/08/21
    Public Function CalcurateTemperature(ByVal value As Double) As Double Implements IAgilent34410A.CalcurateTemperature
        ' Converts a resistance in ohms to degrees Celsius for a 100-ohm platinum sensor.
        Dim ret As Double
        '温度決定
        Dim c As Double = -0.000000000004183
        Dim b As Double = -0.0000005775
        Dim a As Double = 0.0039083
        Dim R0 As Double = 100
        If value >= 100 Then
            ' Solves R = R0(1 + a·t + b·t²) for t. For example, 110 ohms gives 1 - 1.1 = -0.1, the
            ' square root of 1.50438e-5 is 0.0038786, and (-0.0039083 + 0.0038786) / -1.155e-6
            ' gives about 25.7 °C.
            ret = (-1 * a + Math.Sqrt(a * a + (-4 * b * (1 - (value / R0))))) / (2 * b)
        ElseIf value < 100 Then
            ' Below 100 ohms, straight-line segments are used, each with its own ohms-per-degree
            ' slope. For example, 98 ohms gives (98 - 100) / 0.391 = -5.12 °C, and 90 ohms falls
            ' in the 0.394 band, giving -25.4 °C.
            If value >= 96.09 And value < 100 Then
                ret = (value - 100) / 0.391
            ElseIf value >= 92.16 And value < 96.09 Then
                ret = (value - 100) / 0.393
            ElseIf value >= 88.22 And value < 92.16 Then
                ret = (value - 100) / 0.394
            ElseIf value < 88.22 Then
                ret = (value - 100) / 0.395
            End If
        End If

        Return ret
    End Function

#End Region

End Class
