''' <summary>
''' Counterpart of IEspecSH241 that is reached through a Port number and a String timeout instead of
''' board, address and Gpib timeout. Its temperature, control, status, stability, mode and power
''' members otherwise match, with ModeType and Sw taken from EspecSH241RS232.
''' </summary>
Public Interface IEspecSH241RS232
    ReadOnly Property ErrorFlag() As Boolean
    ReadOnly Property ErrorContents() As String
    Property Port() As Integer
    Property Timeout() As String
    Property TargetTemperature() As Double
    ReadOnly Property MeasuredTemperature() As Double
    Sub Open()
    Sub Control(ByVal controlValue As String)
    Function GetTargetTemperature() As String
    Function GetMeasuredTemperature() As String
    Function CheckStatement() As String
    Function CheckStability(ByVal target As Double, ByVal accuracy As Double, ByVal StabilityTime As Integer) As Integer
    Property Mode() As EspecSH241RS232.ModeType
    Sub SetPower(ByVal sw As EspecSH241RS232.Sw)
End Interface
