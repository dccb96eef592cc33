''' <summary>
''' Declares the multimeter contract: connection settings, measurement configuration, the Initiate,
''' OPC and Fetch cycle, sampling and trigger settings, and the temperature stability check with its
''' conversion. It lists the same twenty-four members as IAdvantestR6581 and IAgilent34401A, in a
''' different order.
''' </summary>
Public Interface IAgilent34410A
    ReadOnly Property ErrorFlag() As Boolean
    ReadOnly Property ErrorContents() As String
    Property BoardNumber() As Integer
    Property Address() As Integer
    Property Timeout() As Gpib.TimeoutType
    Sub Open()
    Function OPC() As Boolean
    Property MeasureFunction() As Multimeter.FunctionType
    Sub SetMeasureRangeAuto()
    Property MeasureRangeFix() As String
    Property Nplc() As String
    Property Resolution() As String
    Property TriggerSource() As Multimeter.TriggerSourceType
    Sub Initiate()
    Sub Trigger()
    Function Fetch() As String

    Property Aperture() As String
    Property TriggerCount() As String
    Property SampleCount() As String
    Property AutoZero() As String
    Property SampleInterval() As String    
    Property SampleSource() As String

    Overloads Function CheckStability(ByVal target As Double, ByVal accuracy As Double, ByVal StabilityTime As Integer) As Integer
    Function CalcurateTemperature(ByVal value As Double) As Double
End Interface
