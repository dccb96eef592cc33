' Stand-in instruments for the LangInt stand-in (no real instrument is behind them): a temperature
' chamber answering like an ESPEC SH-241 and a 34401A-like multimeter reading a Pt100 that sits in
' that chamber. Written from what src/EspecSH241.vb, Multimeter.vb, Agilent34401A.vb and Gpib.vb
' send and parse. LangInt puts them on the bus from the GPIB_INSTRUMENTS setting (see LangInt.vb).
Imports System.Diagnostics
Imports System.Globalization

Namespace NationalInstruments.NI4882

    ''' <summary>
    ''' Chamber stand-in. Its temperature starts at ambient (25 C) and moves in a straight line at
    ''' RatePerSecond toward the set point while the mode is CONSTANT, toward ambient otherwise.
    ''' Commands: TEMP? -> "measured,target,upper,lower"; TEMP, S[v] -> "OK:TEMP, S[v]"; MODE? ->
    ''' OFF / STANDBY / CONSTANT; MODE,[m] -> "OK:MODE,[m]"; POWER, ON|OFF -> "OK:POWER, ON|OFF".
    ''' Anything else -> "NA:COMMAND ERR".
    ''' </summary>
    Public Class ChamberStandIn
        Public Const AMBIENT_C As Double = 25.0
        Private Const UPPER_C As Double = 155.0
        Private Const LOWER_C As Double = -45.0

        Private ReadOnly rate As Double
        Private ReadOnly clock As Stopwatch = Stopwatch.StartNew()
        Private lastSeconds As Double
        Private measured As Double = AMBIENT_C
        Private target As Double = AMBIENT_C
        Private mode As String = "STANDBY"

        ''' <param name="ratePerSecond">How fast the temperature moves, in C per second.</param>
        Public Sub New(ratePerSecond As Double)
            rate = ratePerSecond
        End Sub

        ''' <summary>The temperature inside the chamber now (C).</summary>
        Public ReadOnly Property Temperature As Double
            Get
                SyncLock clock
                    Dim now As Double = clock.Elapsed.TotalSeconds
                    Dim goal As Double = If(mode = "CONSTANT", target, AMBIENT_C)
                    Dim stepC As Double = rate * (now - lastSeconds)
                    lastSeconds = now
                    If Math.Abs(goal - measured) <= stepC Then
                        measured = goal
                    Else
                        measured += Math.Sign(goal - measured) * stepC
                    End If
                    Return measured
                End SyncLock
            End Get
        End Property

        Public Function Command(cmd As String) As String
            Dim c As String = cmd.Trim()
            Dim t As Double = Temperature   ' brings the temperature up to now before any change
            If c = "TEMP?" Then
                Return String.Join(",", Num(t), Num(target), Num(UPPER_C), Num(LOWER_C))
            ElseIf c.StartsWith("TEMP, S") Then
                Dim v As Double
                If Not Double.TryParse(c.Substring(7), NumberStyles.Float, CultureInfo.InvariantCulture, v) OrElse
                   v > UPPER_C OrElse v < LOWER_C Then Return "NA:DATA OUT OF RANGE"
                target = v
                Return "OK:" & c
            ElseIf c = "MODE?" Then
                Return mode
            ElseIf c = "MODE,OFF" OrElse c = "MODE,STANDBY" OrElse c = "MODE,CONSTANT" Then
                mode = c.Substring(5)
                Return "OK:" & c
            ElseIf c = "POWER, ON" OrElse c = "POWER, OFF" Then
                mode = If(c.EndsWith("ON"), "STANDBY", "OFF")
                Return "OK:" & c
            End If
            Return "NA:COMMAND ERR"
        End Function

        Private Shared Function Num(v As Double) As String
            Return v.ToString("0.0", CultureInfo.InvariantCulture)
        End Function
    End Class

    ''' <summary>
    ''' 34401A-like multimeter stand-in with a Pt100 on its input, placed in a chamber stand-in (or in
    ''' ambient air when there is none). INIT takes a reading, FETC? returns it: in RES / FRES the
    ''' Pt100's resistance at the chamber's temperature, in any other function 0. Also *IDN?, *RST,
    ''' *CLS, *OPC?, CONF:[f], SENSE:[f]:NPLC[?], TRIG:SOUR[?]. Unknown commands give no reply.
    ''' </summary>
    Public Class MeterStandIn
        Private ReadOnly chamber As ChamberStandIn
        Private func As String
        Private nplc As Double
        Private trigSource As String
        Private reading As String

        Public Sub New(chamber As ChamberStandIn)
            Me.chamber = chamber
            Reset()
        End Sub

        Private Sub Reset()
            func = "VOLT:DC"
            nplc = 10
            trigSource = "IMM"
            reading = Nothing
        End Sub

        Public Function Command(cmd As String) As String
            Dim c As String = cmd.Trim().ToUpperInvariant()
            If c = "*IDN?" Then Return "Agilent Technologies,34401A,0,11-5-2"
            If c = "*RST" Then Reset() : Return Nothing
            If c = "*CLS" Then Return Nothing
            If c = "*OPC?" Then Return "1"
            If c.StartsWith("CONF:") Then func = c.Substring(5) : Return Nothing
            If c.StartsWith("SENSE:") AndAlso c.Contains(":NPLC") Then
                If c.EndsWith("?") Then Return Sci(nplc)
                Double.TryParse(c.Substring(c.IndexOf(":NPLC") + 5), NumberStyles.Float, CultureInfo.InvariantCulture, nplc)
                Return Nothing
            End If
            If c = "TRIG:SOUR?" Then Return trigSource
            If c.StartsWith("TRIG:SOUR ") Then trigSource = c.Substring(10) : Return Nothing
            If c = "INIT" Then
                Dim t As Double = If(chamber Is Nothing, ChamberStandIn.AMBIENT_C, chamber.Temperature)
                reading = Sci(If(func = "RES" OrElse func = "FRES", Pt100(t), 0.0))
                Return Nothing
            End If
            If c = "FETC?" Then Return reading
            Return Nothing
        End Function

        ''' <summary>
        ''' Pt100 resistance (ohm) at t (C): the inverse of Agilent34401A.CalcurateTemperature, i.e.
        ''' Callendar-Van Dusen 100(1 + a t + b t^2) at or above 0 C, its linear bands below.
        ''' </summary>
        Public Shared Function Pt100(t As Double) As Double
            If t >= 0 Then Return 100 * (1 + 0.0039083 * t - 0.0000005775 * t * t)
            Dim bands(,) As Double = {{96.09, 0.391}, {92.16, 0.393}, {88.22, 0.394}}
            For i As Integer = 0 To 2
                If 100 + bands(i, 1) * t >= bands(i, 0) Then Return 100 + bands(i, 1) * t
            Next
            Return 100 + 0.395 * t
        End Function

        Private Shared Function Sci(v As Double) As String
            Return v.ToString("+0.00000000E+00;-0.00000000E+00", CultureInfo.InvariantCulture)
        End Function
    End Class

End Namespace
