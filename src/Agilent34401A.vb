''' <summary>
''' Wraps a multimeter behind IAgilent34401A by mapping each member onto a fixed SCPI-style string
''' passed to an inherited Multimeter routine. SetMeasureFunction records the function keyword in
''' functionMode, and the range, NPLC and resolution members splice it into their SENSE headers, so
''' pick the function through this object first. CheckStability runs Initiate, an OPC poll and
''' Fetch, converts the result with CalcurateTemperature and steps the inherited StabilityFlag. When
''' a stability period completes, it also stores the temperature in the public
''' stabilityThermometerTemp.
''' </summary>
Public Interface IAgilent34401A
    ReadOnly Property ErrorFlag() As Boolean
    ReadOnly Property ErrorContents() As String
    Property BoardNumber() As Integer
    Property Address() As Integer
    Property Timeout() As Gpib.TimeoutType
    Property MeasureFunction() As Multimeter.FunctionType
    Property MeasureRangeFix() As String
    Property Nplc() As String
    Property Resolution() As String
    Property TriggerSource() As Multimeter.TriggerSourceType
    Property Aperture() As String
    Property TriggerCount() As String
    Property SampleCount() As String
    Property AutoZero() As String
    Property SampleInterval() As String
    Property SampleSource() As String
    Sub Open()
    Function OPC() As Boolean
    Sub SetMeasureRangeAuto()
    Sub Initiate()
    Sub Trigger()
    Function Fetch() As String
    Function CheckStability(ByVal target As Double, ByVal accuracy As Double, ByVal StabilityTime As Integer) As Integer
    Function CalcurateTemperature(ByVal value As Double) As Double
End Interface

Public Class Agilent34401A
    Inherits Multimeter
    Implements IAgilent34401A

    ''' <summary>
    ''' Maker and device names handed to the base Open; Shadows keeps them separate from the base
    ''' constants of the same name.
    ''' </summary>
    Private Shadows Const MAKER_NAME As String = "Agilent Technologies"
    Private Shadows Const DEVICE_NAME As String = "34401A"

    ''' <summary>
    ''' Bus address set by the constructor; assign Address later to change it.
    ''' </summary>
    Private defaultAddress As Integer = 22
    ''' <summary>
    ''' Timer reading saved when the temperature enters the band; elapsed time is measured from it.
    ''' </summary>
    Private startTimeofStabilityCheck As Long
    ''' <summary>
    ''' Temperature of the reading that completed the last stability period, held as text. Only
    ''' CheckStability assigns it, and it keeps its value until the next completion.
    ''' </summary>
    Public stabilityThermometerTemp As String
    ''' <summary>
    ''' Keyword spliced into every SENSE header. Only SetMeasureFunction here updates it, so a
    ''' function read from the instrument or changed on it otherwise is not reflected.
    ''' </summary>
    Private functionMode As String = "VOLT"    '初期状態が"VOLT"のため

    Public Sub New()
        StabilityFlag = 0
        Address = defaultAddress
    End Sub

    Public ReadOnly Property ErrorFlag() As Boolean Implements IAgilent34401A.ErrorFlag
        Get
            Return MyBase.ErrorFlag
        End Get
    End Property
    Public ReadOnly Property ErrorContents() As String Implements IAgilent34401A.ErrorContents
        Get
            Return MyBase.ErrorContents
        End Get
    End Property
    Public Overrides Property BoardNumber() As Integer Implements IAgilent34401A.BoardNumber
        Get
            Return MyBase.BoardNumber
        End Get
        Set(ByVal value As Integer)
            MyBase.BoardNumber = value
        End Set
    End Property
    Public Overrides Property Address() As Integer Implements IAgilent34401A.Address
        Get
            Return MyBase.Address
        End Get
        Set(ByVal value As Integer)
            MyBase.Address = value
        End Set
    End Property
    Public Overrides Property Timeout() As Gpib.TimeoutType Implements IAgilent34401A.Timeout
        Get
            Return MyBase.Timeout
        End Get
        Set(ByVal value As Gpib.TimeoutType)
            MyBase.Timeout = value
        End Set
    End Property '(2020/12/17)タイムアウトの設定を使用可能にする(09A0X)

    Public Overrides Function OPC() As Boolean Implements IAgilent34401A.OPC
        Return MyBase.OPC
    End Function

    Public Overloads Sub Open() Implements IAgilent34401A.Open
        Open(MAKER_NAME, DEVICE_NAME)
    End Sub

    Public Overrides Property MeasureFunction() As Multimeter.FunctionType Implements IAgilent34401A.MeasureFunction
        Get
            Return GetMeasureFunction()
        End Get
        Set(ByVal value As Multimeter.FunctionType)
            SetMeasureFunction(value)
        End Set
    End Property
    Public Shadows Function GetMeasureFunction() As Multimeter.FunctionType
        Return MyBase.GetMeasureFunction
    End Function
    ''' <summary>
    ''' Passes seven CONF commands built from one keyword table, plus mode, to the base overload.
    ''' Indexing by FunctionType means the table order must follow the enum.
    ''' </summary>
    Public Overloads Sub SetMeasureFunction(ByVal mode As FunctionType)
        Dim keyWord As String() = {"VOLT:DC", "VOLT:AC", "CURR:DC", "CURR:AC", "RES", "FRES", "FREQ"}
        Call SetMeasureFunction("CONF:" & keyWord(FunctionType.VoltageDC), "CONF:" & keyWord(FunctionType.VoltageAC), "CONF:" & keyWord(FunctionType.CurrentDC), "CONF:" & keyWord(FunctionType.CurrentAC), "CONF:" & keyWord(FunctionType.Resistance), "CONF:" & keyWord(FunctionType.Resistance4wire), "CONF:" & keyWord(FunctionType.Frequency), mode)
        ' Set after the base call, so an exception there keeps the old keyword, and a mode past
        ' the seven entries throws IndexOutOfRangeException. Example: Resistance4wire gives "FRES"
        ' and later "SENSE:FRES:RANG?".
        functionMode = keyWord(mode)
    End Sub

    Public Overloads Sub SetMeasureRangeAuto() Implements IAgilent34401A.SetMeasureRangeAuto
        ' Sends "SENSE:VOLT:RANG:AUTO ON" until a function is set, since functionMode defaults to
        ' VOLT.
        Call SetMeasureRangeAuto("SENSE:" & functionMode & ":RANG:AUTO ON")
    End Sub

    Public Overrides Property MeasureRangeFix() As String Implements IAgilent34401A.MeasureRangeFix
        Get
            Return GetMeasureRangeFix("SENSE:" & functionMode & ":RANG?")
        End Get
        Set(ByVal value As String)
            ' Writes only when the normalised read-back differs. CStr(CDbl("+1.00000000E+01")) is
            ' "10", so "10" sends nothing and "10.0" sends again; a non-numeric reply throws in
            ' CDbl.
            If CStr(CDbl(GetMeasureRangeFix("SENSE:" & functionMode & ":RANG?"))) <> value Then
                SetMeasureRangeFix("SENSE:" & functionMode & ":RANG ", value)
            End If
        End Set
    End Property

    Public Overrides Property Nplc() As String Implements IAgilent34401A.Nplc
        Get
            Return GetNplc()
        End Get
        Set(ByVal value As String)
            ' Same compare-then-write rule as MeasureRangeFix.
            If CStr(CDbl(GetNplc())) <> value Then
                SetNplc("SENSE:" & functionMode & ":NPLC ", value)
            End If
        End Set
    End Property

    Public Overloads Function GetNplc() As String
        ' Queries the function that functionMode names, for example "SENSE:VOLT:NPLC?" by default.
        Return GetNplc("SENSE:" & functionMode & ":NPLC?")
    End Function

    Public Overrides Property Resolution() As String Implements IAgilent34401A.Resolution
        Get
            Return GetResolution()
        End Get
        Set(ByVal value As String)
            SetResolution(value)
        End Set
    End Property
    
    Public Overloads Function GetResolution() As String
        Return GetResolution("SENSE:" & functionMode & ":RES?")
    End Function
    Public Overloads Sub SetResolution(ByVal value As String)
        ' Sent every time, with no read-back comparison as with range and NPLC.
        Call SetResolution("SENSE:" & functionMode & ":RES ", value)
    End Sub

    Public Overrides Property TriggerSource() As Multimeter.TriggerSourceType Implements IAgilent34401A.TriggerSource
        Get
            Return GetTrigerSource()
        End Get
        Set(ByVal value As Multimeter.TriggerSourceType)
            ' Writes only when the enum value changes.
            If GetTrigerSource() <> value Then
                SetTrigerSource(value)
            End If
        End Set
    End Property
    Public Overloads Function GetTrigerSource() As Multimeter.TriggerSourceType
        ' The keyword order here matches the command order in SetTrigerSource; change both
        ' together.
        Return GetTrigerSource("IMM", "BUS", "EXT", "TRIG:SOUR?")
    End Function
    Public Overloads Sub SetTrigerSource(ByVal mode As Multimeter.TriggerSourceType)
        Call SetTrigerSource("TRIG:SOUR IMM", "TRIG:SOUR BUS", "TRIG:SOUR EXT", mode)
    End Sub

    Public Overloads Sub Initiate() Implements IAgilent34401A.Initiate
        ' Arms a measurement; CheckStability waits on OPC before fetching.
        Call Initiate("INIT")
    End Sub

    Public Overloads Sub Trigger() Implements IAgilent34401A.Trigger
        Call Trigger("*TRG")
    End Sub

    Public Overloads Function Fetch() As String Implements IAgilent34401A.Fetch
        ' Returns the raw reply text for the caller to convert.
        Return Fetch("FETC?")
    End Function

    Public Overrides Property Aperture() As String Implements IAgilent34401A.Aperture
        Get
            Return GetAperture()
        End Get
        Set(ByVal value As String)
            If CStr(CDbl(GetAperture())) <> value Then
                SetAperture(value)
            End If
        End Set
    End Property
    Public Overloads Function GetAperture() As String
        Return 0
    End Function
    Public Overloads Sub SetAperture(ByVal value As String)
    End Sub

    Public Overrides Property TriggerCount() As String Implements IAgilent34401A.TriggerCount
        Get
            Return GetTriggerCount()
        End Get
        Set(ByVal value As String)
            SetTriggerCount(value)
        End Set
    End Property

    ''' <summary>
    ''' Private helpers: query headers end in "?", while set headers end in a space and the value
    ''' goes to the base separately.
    ''' </summary>
    Private Overloads Function GetTriggerCount() As String

        Return GetTriggerCount("TRIG:COUNT?")
    End Function
    Private Overloads Sub SetTriggerCount(ByVal value As String)
        Call SetTriggerCount("TRIG:COUNT ", value)
    End Sub

    Public Overrides Property SampleCount() As String Implements IAgilent34401A.SampleCount
        Get
            Return GetSampleCount()
        End Get
        Set(ByVal value As String)
            SetSampleCount(value)
        End Set
    End Property

    Private Overloads Function GetSampleCount() As String

        Return GetSampleCount("SAMP:COUNT?")
    End Function
    Private Overloads Sub SetSampleCount(ByVal value As String)
        Call SetSampleCount("SAMP:COUNT ", value)
    End Sub

    Public Overrides Property AutoZero() As String Implements IAgilent34401A.AutoZero
        Get
            Return GetAutoZero()
        End Get
        Set(ByVal value As String)
            SetAutoZero(value)
        End Set
    End Property

    Private Overloads Function GetAutoZero() As String
        Return GetAutoZero("ZERO:AUTO?")
    End Function
    Private Overloads Sub SetAutoZero(ByVal value As String)
        Call SetAutoZero("ZERO:AUTO ", value)
    End Sub

    Public Overrides Property SampleInterval() As String Implements IAgilent34401A.SampleInterval
        Get
            Return GetSampleInterval()
        End Get
        Set(ByVal value As String)
            SetSampleInterval(value)
        End Set
    End Property

    Private Overloads Function GetSampleInterval() As String
        Return GetSampleInterval("SAMP:TIM?")
    End Function
    Private Overloads Sub SetSampleInterval(ByVal value As String)
        Call SetSampleInterval("SAMP:TIM ", value)
    End Sub


    Public Overrides Property SampleSource() As String Implements IAgilent34401A.SampleSource
        Get
            Return GetSampleSource()
        End Get
        Set(ByVal value As String)
            SetSampleSource(value)
        End Set
    End Property

    Private Overloads Function GetSampleSource() As String
        Return GetSampleSource("SAMP:SOUR?")
    End Function
    Private Overloads Sub SetSampleSource(ByVal value As String)
        Call SetSampleSource("SAMP:SOUR ", value)
    End Sub


    ''' <summary>
    ''' Takes one measurement per call, and StabilityFlag tracks 0 idle, 1 timing in band, 2 period
    ''' complete. Returns 1 once the temperature stays within target ± accuracy for StabilityTime
    ''' seconds, 2 for an out-of-band reading and 0 otherwise, so callers keep polling.
    ''' </summary>
    Public Overloads Function CheckStability(ByVal target As Double, ByVal accuracy As Double, ByVal StabilityTime As Integer) As Integer Implements IAgilent34401A.CheckStability
        Dim flag As Integer
        Dim retValue As Boolean

        Dim outputString As String
        Dim measurementValue As Double
        Dim calurationValue As Double

        ' The band is inclusive: target 25 with accuracy 0.1 accepts 24.9 to 25.1.
        Dim uplimitval = target + accuracy
        Dim lolimitval = target - accuracy

        Call Initiate()

        ' Spins on OPC with no pause or retry cap until it returns True, so Fetch sees a finished
        ' measurement.
        While retValue <> "True"
            retValue = OPC()
        End While

        ' The reply is converted implicitly to Double; anything but a single number throws
        ' InvalidCastException.
        measurementValue = Fetch()
        calurationValue = CalcurateTemperature(measurementValue)

        If (calurationValue <= uplimitval And calurationValue >= lolimitval) Then           '目標値で入力された範囲内
            ' A new period starts here, and flag keeps its default 0 on this call.
            If StabilityFlag = 0 Or StabilityFlag = 2 Then      'フラグの初期化状態（未計測）あるいは計測終了
                startTimeofStabilityCheck = timeGetTime()
                StabilityFlag = 1
            ElseIf StabilityFlag = 1 Then
                Dim timeDiff As Integer
                ' Trace with StabilityTime 60: an in-band reading at 0 s starts timing and returns
                ' 0, at 30 s it returns 0, and at 61 s it returns 1 with state 2. The next in-band
                ' call restarts timing. The Integer store rounds, so 59.6 s already counts as 60.
                timeDiff = (timeGetTime() - startTimeofStabilityCheck) / 1000

                If timeDiff >= StabilityTime Then
                    flag = 1
                    StabilityFlag = 2
                    ' The Double is stored into the String field by implicit conversion.
                    stabilityThermometerTemp = calurationValue
                Else
                    flag = 0
                End If
            End If
        Else
            ' Leaving the band resets timing, so stability must then build up from zero.
            StabilityFlag = 0
            flag = 2
        End If

        ' Logs timer, target, temperature and StabilityFlag (not flag), for example
        ' "5230417,25,25.03,2".
        outputString = timeGetTime & ","
        outputString = outputString & target & ","
        outputString = outputString & calurationValue & ","
        outputString = outputString & StabilityFlag

        Dim stabilityFile As String = Application.StartupPath
        Dim outfile As Utilities
        outfile = New Utilities()
        ' Each call hands one line to Utilities.WriteTextAdd for a file in the startup folder.
        Call outfile.WriteTextAdd(stabilityFile & "\CheckStability34401A.txt", outputString)
        outfile = Nothing

        Return flag

    End Function
    ''' <summary>
    ''' Converts a reading to a temperature. At or above 100 it solves the quadratic value/R0 = 1 +
    ''' a·T + b·T² for T; below 100 it uses a band-dependent straight line through (100, 0).
    ''' </summary>
    Public Function CalcurateTemperature(ByVal value As Double) As Double Implements IAgilent34401A.CalcurateTemperature
        'Multimeterの値から定数から温度を計算　'(2020/09/05)

        Dim c As Double = -4.183 * (10 ^ (-12))
        Dim b As Double = -5.775 * (10 ^ (-7))
        Dim a As Double = 3.9083 * (10 ^ (-3))

        Dim R0 As Double = 100 '(2020/10/04)R0を100に修正
        Dim temperture As Double
        If value >= 100 Then
            ' 100 gives (−a + a)/(2b) = 0. 120 gives sqrt(1.5275e-5 − 4.62e-7) ≈ 3.8487e-3, then
            ' (−3.9083e-3 + 3.8487e-3)/(−1.155e-6) ≈ 51.6.
            temperture = (-1 * a + Math.Sqrt(a * a + (-4) * b * (1 - (value / R0)))) / (2 * b)
        ElseIf value < 100 Then
            ' The slope is 0.391 just below 100 and rises to 0.395 below 88.22. An edge value
            ' belongs to the band that starts at it, so 96.09 gives −3.91/0.391 = −10. A NaN input
            ' fails every test and returns 0.
            If value >= 96.09 And value < 100 Then
                temperture = (value - 100) / (0.391)
            ElseIf value >= 92.16 And value < 96.09 Then
                temperture = (value - 100) / (0.393)
            ElseIf value >= 88.22 And value < 92.16 Then
                temperture = (value - 100) / (0.394)
            ElseIf value < 88.22 Then
                temperture = (value - 100) / (0.395)
            End If
        End If
        Return temperture
    End Function

End Class
