''' <summary>
''' Declares the contract for a device reached through a board, an address and a Gpib timeout. It
''' has a settable target temperature and a readable measured one, plus raw control commands, a
''' status check, mode and power switching, and the same three-argument stability check as the
''' multimeters.
''' </summary>
Public Interface IEspecSH241
    ReadOnly Property ErrorFlag() As Boolean
    ReadOnly Property ErrorContents() As String
    Property BoardNumber() As Integer
    Property Address() As Integer
    Property Timeout() As Gpib.TimeoutType
    Property TargetTemperature() As Double
    ReadOnly Property MeasuredTemperature() As Double
    Sub Open()
    Sub Control(ByVal controlValue As String)
    Function GetTargetTemperature() As String
    Function GetMeasuredTemperature() As String
    Function CheckStatement() As String
    Function CheckStability(ByVal target As Double, ByVal accuracy As Double, ByVal StabilityTime As Integer) As Integer
    Property Mode() As EspecSH241.ModeType
    Sub SetPower(ByVal sw As EspecSH241.Sw)
End Interface
