' Stand-in for NationalInstruments.NI4882 (LangInt, GpibConstants), the NI-488.2 GPIB driver the
' program's Gpib class calls. No GPIB board exists here: a bus in memory. An instrument is
' whatever is put in LangInt.Instruments under its primary address: a Function that takes the
' command string written to it and returns its reply (without terminator), or Nothing for no
' reply. With no instrument at an address, ibln reports no listener, as a real bus does.
'
' Instruments on the bus come from settings, read at first use of LangInt:
'   GPIB_INSTRUMENTS   comma-separated kind@address, kind = chamber or meter, e.g.
'                      "chamber@1,meter@4" (the addresses TabEval uses). A meter sits in the first
'                      chamber listed (its Pt100 reads that chamber's temperature), else in 25 C air.
'   GPIB_CHAMBER_RATE  how fast a chamber's temperature moves, C per second (default 0.05).
' The instruments themselves are in Instruments.vb (ChamberStandIn, MeterStandIn).
Namespace NationalInstruments.NI4882

    Public Class LangInt

        ' ibsta bits and iberr codes used here
        Private Const ERR As Integer = &H8000
        Private Const TIMO As Integer = &H4000
        Private Const ENDBIT As Integer = &H2000
        Private Const CMPL As Integer = &H100
        Private Const EDVR As Integer = 0
        Private Const ENOL As Integer = 2
        Private Const EABO As Integer = 6

        ''' <summary>Instruments on the bus, by primary address. Register them before Open.</summary>
        Public Shared ReadOnly Instruments As New Dictionary(Of Integer, Func(Of String, String))

        ' device descriptor -> primary address, and the reply each device has waiting
        Private Shared ReadOnly devices As New Dictionary(Of Integer, Integer)
        Private Shared ReadOnly pending As New Dictionary(Of Integer, String)
        Private Shared ReadOnly busLock As New Object

        ' Puts the instruments named by GPIB_INSTRUMENTS on the bus (see the header).
        Shared Sub New()
            Dim spec As String = Environment.GetEnvironmentVariable("GPIB_INSTRUMENTS")
            If String.IsNullOrEmpty(spec) Then Return
            Dim rate As Double
            If Not Double.TryParse(Environment.GetEnvironmentVariable("GPIB_CHAMBER_RATE"), Globalization.NumberStyles.Float,
                                   Globalization.CultureInfo.InvariantCulture, rate) Then rate = 0.05
            Dim entries = spec.Split(","c).Select(Function(e) e.Trim().ToLowerInvariant().Split("@"c)).ToList()
            Dim chamber As ChamberStandIn = Nothing
            For Each e In entries.Where(Function(x) x(0) = "chamber")
                Dim c As New ChamberStandIn(rate)
                If chamber Is Nothing Then chamber = c
                Instruments(CInt(e(1))) = AddressOf c.Command
            Next
            For Each e In entries.Where(Function(x) x(0) = "meter")
                Dim m As New MeterStandIn(chamber)
                Instruments(CInt(e(1))) = AddressOf m.Command
            Next
        End Sub

        Private _ibsta As Integer
        Private _iberr As Integer
        Private _ibcntl As Integer

        Public ReadOnly Property ibsta() As Integer
            Get
                Return _ibsta
            End Get
        End Property
        Public ReadOnly Property iberr() As Integer
            Get
                Return _iberr
            End Get
        End Property
        Public ReadOnly Property ibcntl() As Integer
            Get
                Return _ibcntl
            End Get
        End Property

        Public Function ibdev(ByVal boardID As Integer, ByVal pad As Integer, ByVal sad As Integer, ByVal tmo As Integer, ByVal eot As Integer, ByVal eos As Integer) As Integer
            SyncLock busLock
                If boardID <> 0 Then
                    Fail(EDVR)
                    Return -1
                End If
                Dim ud As Integer = devices.Count + 1
                devices(ud) = pad
                _ibsta = CMPL
                Return ud
            End SyncLock
        End Function

        Public Sub ibln(ByVal ud As Integer, ByVal pad As Integer, ByVal sad As Integer, ByRef listen As Boolean)
            SyncLock busLock
                listen = Instruments.ContainsKey(pad)
                _ibsta = CMPL
            End SyncLock
        End Sub

        Public Sub ibclr(ByVal ud As Integer)
            SyncLock busLock
                If Instrument(ud) Is Nothing Then
                    Fail(ENOL)
                    Return
                End If
                pending.Remove(ud)
                _ibsta = CMPL
            End SyncLock
        End Sub

        Public Sub ibwrt(ByVal ud As Integer, ByVal wrt As String)
            Dim device As Func(Of String, String)
            SyncLock busLock
                device = Instrument(ud)
                If device Is Nothing Then
                    Fail(ENOL)
                    _ibcntl = 0
                    Return
                End If
            End SyncLock
            Dim reply As String = device(wrt)
            SyncLock busLock
                If reply IsNot Nothing Then
                    pending(ud) = reply & vbLf
                End If
                _ibcntl = Len(wrt)
                _ibsta = CMPL
            End SyncLock
        End Sub

        Public Sub ibrd(ByVal ud As Integer, ByRef rd As String, ByVal count As Integer)
            SyncLock busLock
                If Instrument(ud) Is Nothing Then
                    Fail(ENOL)
                    _ibcntl = 0
                    Return
                End If
                Dim waiting As String = Nothing
                If Not pending.TryGetValue(ud, waiting) Then
                    ' nothing to read: the read times out
                    rd = ""
                    _ibcntl = 0
                    _ibsta = ERR Or TIMO Or CMPL
                    _iberr = EABO
                    Return
                End If
                If waiting.Length > count Then
                    rd = waiting.Substring(0, count)
                    pending(ud) = waiting.Substring(count)
                    _ibsta = CMPL
                Else
                    rd = waiting
                    pending.Remove(ud)
                    _ibsta = CMPL Or ENDBIT
                End If
                _ibcntl = rd.Length
            End SyncLock
        End Sub

        Private Function Instrument(ByVal ud As Integer) As Func(Of String, String)
            Dim pad As Integer
            If Not devices.TryGetValue(ud, pad) Then Return Nothing
            Dim device As Func(Of String, String) = Nothing
            Instruments.TryGetValue(pad, device)
            Return device
        End Function

        Private Sub Fail(ByVal code As Integer)
            _ibsta = ERR Or CMPL
            _iberr = code
        End Sub

    End Class

    ''' <summary>Only created by the program; no member is used.</summary>
    Public Class GpibConstants
    End Class

End Namespace
