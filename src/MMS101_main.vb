' Drives a six-axis force and moment sensor through an McuController. Initialize must run before
' DataLogging: it sets up the timer, selects and idles each axis on the single board, boots, and
' waits for boot mode on the synchronized board, then sets the measure and restart intervals.
' DataLogging reads frames, scales them, averages them, subtracts offsets and raises updateData
' until a caller clears DataLoggingFlag. It then stops measurement and drains the port. Callers
' change the offsets only through request flags, which the loop reads and resets.
Imports System.Threading

Public Class MMS101_main
	Public mcuController As McuController
	Private Const MMS101_AXIS_NUM As Byte = 6
	Private MMS101_AXIS_NAME As String() = New String() {"Fx", "Fy", "Fz", "Mx", "My", "Mz"}

	Public IntervalMeasureTime As UInteger
	Public IntervalRestartTime As UInteger
	Public EvaluationBoardIndex As Byte = 0
	Private mms101ActiveMode As Byte = 0

	Private sensorAdc(MMS101_AXIS_NUM - 1) As Integer
	Private sensorInterval As UInteger
	Public SensorData(MMS101_AXIS_NUM - 1) As Double
	Public SensorTime As Double
	Public DataLoggingFlag As Boolean = False
	Public DataOutputFlag As Boolean = False
	Public DataLoggingFinishFlag As Boolean = True
	Private sensorOffset(MMS101_AXIS_NUM - 1) As Double

	Public Event updateData()

	Private Const MMS101_AVE_NUM As UShort = 10
	Private sensorDataAve(MMS101_AXIS_NUM - 1) As Double
	''' <summary>
	''' Ring buffer of the last 10 scaled samples per axis; ringCount is the next slot, and
	''' dataFullFlag is set once the buffer has wrapped.
	''' </summary>
	Private sensorDataBackup(MMS101_AXIS_NUM - 1, MMS101_AVE_NUM - 1) As Double
	Private ringCount As UShort = 0
	Private dataFullFlag As Boolean = False
	Public RequestSensorOffsetCancel As Boolean = False
	Public RequestSensorRawData As Boolean = False

	Private timerFrequency As Long
	Private timerCounterFlag As Boolean = True

	Public Enum ColNum
		ColMoveX = 0
		ColMoveY = 1
		ColMoveZ = 2
		ColRotateX = 3
		ColRotateY = 4
		ColRotateZ = 5
	End Enum

	' Evaluation board index: 0 "Evakit1", 1 "Evakit5".
	Public Enum cnstEvaluationBoard
		[Single] = 0
		Synchro = 1
	End Enum

	' MODE byte of the status reply (ReadStatus, byte 4).
	Public Enum cnst_MMS101_ModeConst
		Not_Start = 1
		STARTUP = 2
		BOOT = 3
	End Enum

	Public Sub New()
		mcuController = New McuController
	End Sub

	Public Sub Open()
		mcuController.Open()
	End Sub

	Public Sub Close()
		mcuController.Close()
	End Sub

	Public Property PortName() As String
		Get
			Return mcuController.PortName
		End Get
		Set(ByVal value As String)
			mcuController.PortName = value
		End Set
	End Property

	Public Function Initialize() As Boolean
		' Must come first, because the boot timeout below depends on timerFrequency.
		checkTimerCounter()

		If EvaluationBoardIndex = cnstEvaluationBoard.Single Then
			For i As Byte = 0 To MMS101_AXIS_NUM - 1
				mcuController.SelectAxis(i)
				If mcuController.CommandError Then
					MessageBox.Show("Select Axis =" & MMS101_AXIS_NAME(i) & " Error")
					Return False
				End If
				mcuController.Idle()
				If mcuController.CommandError Then
					MessageBox.Show("Idle =" & MMS101_AXIS_NAME(i) & " Error")
					Return False
				End If
			Next
		End If

		mcuController.Bootload()
		If mcuController.CommandError Then
			MessageBox.Show("Bootload Error")
			Return False
		End If

		If EvaluationBoardIndex = cnstEvaluationBoard.Synchro Then
			Dim checkBootComplete As Boolean = False
			' Polls every 10 ms; replies that are not a 6-byte frame starting 0, 4 are skipped and
			' polling goes on.
			Dim bootTimeoutCounter As Long = readTimerCounter()
			Dim rcvData As Byte()
			While checkBootComplete = False
				Thread.Sleep(10)
				rcvData = mcuController.ReadStatus()
				If rcvData(0) = 0 And rcvData(1) = 4 And rcvData.Length = 6 Then
					If rcvData(4) = cnst_MMS101_ModeConst.BOOT Then
						checkBootComplete = True
						Exit While
					ElseIf rcvData(4) = cnst_MMS101_ModeConst.STARTUP Then
					Else
						If rcvData(4) = cnst_MMS101_ModeConst.Not_Start Then
							MessageBox.Show("BOOT State Error(Not Start)")
						Else
							MessageBox.Show("BOOT Illegal State Error")
						End If
						Return False
					End If
				End If
				' timerFrequency is counts per second, so times 100 gives a 100-second limit with
				' either time source.
				If (readTimerCounter() - bootTimeoutCounter) > (timerFrequency * 100) Then
					MessageBox.Show("BOOT Timeout Error")
					Return False
				End If
			End While
		End If

		mcuController.SetIntervalMeasurement(IntervalMeasureTime)
		If mcuController.CommandError Then
			MessageBox.Show("Interval Time Setting Error")
			Return False
		End If

		mcuController.SetIntervalRestart(IntervalRestartTime)
		If mcuController.CommandError Then
			MessageBox.Show("Restart Time Setting Error")
			Return False
		End If

		Return True
	End Function

	Public Sub DataLogging()
		Dim rcvDataSize As Byte = 25
		Dim sequenceNumber As Byte = 23
		Dim rcvData As Byte()

		SensorTime = 0
		DataLoggingFinishFlag = False
		mcuController.StartMeasurement(mms101ActiveMode)
		If mcuController.CommandError Then
			MessageBox.Show("Start Error")
			Exit Sub
		End If

		Do
			rcvData = mcuController.DataReceiver()
			' A nonzero first byte marks a failed read; the frame is dropped and reading goes on.
			If rcvData(0) Then
				mcuController.ClearCommandError()
				Continue Do
			End If
			If rcvData(1) <> sequenceNumber Then
				mcuController.ClearCommandError()
				Continue Do
			End If
			If rcvData.Length <> rcvDataSize Then
				mcuController.ClearCommandError()
				Continue Do
			End If

			' While output is off, frames are still read but thrown away, and time and the
			' averaging history restart so output resumes from zero.
			If DataOutputFlag = False Then
				SensorTime = 0
				ReDim sensorDataBackup(MMS101_AXIS_NUM - 1, MMS101_AVE_NUM - 1)
				ringCount = 0
				dataFullFlag = False
				Continue Do
			End If

			' Bytes 4 to 21 hold three big-endian bytes per axis; shifting left then
			' arithmetically right by 8 sign-extends the 24-bit value, e.g. FF FF FE gives
			' 0xFFFFFE00, then -2.
			For i As Integer = 0 To MMS101_AXIS_NUM - 1
				sensorAdc(i) = rcvData(4 + (3 * i))
				sensorAdc(i) <<= 8
				sensorAdc(i) += rcvData(5 + (3 * i))
				sensorAdc(i) <<= 8
				sensorAdc(i) += rcvData(6 + (3 * i))
				sensorAdc(i) <<= 8
				sensorAdc(i) >>= 8
			Next

			' Bytes 22 to 24 form an unsigned big-endian count, e.g. 00 03 E8 = 1000, which adds
			' 0.001 to SensorTime.
			sensorInterval = rcvData(22)
			sensorInterval <<= 8
			sensorInterval += rcvData(23)
			sensorInterval <<= 8
			sensorInterval += rcvData(24)

			' Force axes are divided by 1000 and moment axes by 100000, e.g. a raw 2500 on Fx
			' becomes 2.5.
			SensorData(0) = sensorAdc(0) / 1000
			SensorData(1) = sensorAdc(1) / 1000
			SensorData(2) = sensorAdc(2) / 1000
			SensorData(3) = sensorAdc(3) / 100000
			SensorData(4) = sensorAdc(4) / 100000
			SensorData(5) = sensorAdc(5) / 100000

			' Averages the values before any offset is subtracted, so an offset taken from the
			' average zeroes the readings that follow, including this one.
			calculateMovingAverage(SensorData)
			If RequestSensorOffsetCancel Then
				RequestSensorOffsetCancel = False
				updateSensorOffset()
			End If
			If RequestSensorRawData Then
				RequestSensorRawData = False
				clearSensorOffset()
			End If

			SensorData(0) -= sensorOffset(0)
			SensorData(1) -= sensorOffset(1)
			SensorData(2) -= sensorOffset(2)
			SensorData(3) -= sensorOffset(3)
			SensorData(4) -= sensorOffset(4)
			SensorData(5) -= sensorOffset(5)

			SensorTime += (sensorInterval / 1000000)

			RaiseEvent updateData()
		Loop While DataLoggingFlag

		Dim stopCounter As Integer = 0
		Dim rcvStop As Byte()
		' Accepts a reply whose second byte is 0 and first byte is 0 or 1; otherwise it flushes
		' and retries, giving up after 21 tries.
		Do
			rcvStop = mcuController.StopMeasurement()
			If (rcvStop(0) = 0 And rcvStop(1) = 0) OrElse (rcvStop(0) = 1 And rcvStop(1) = 0) Then
				Exit Do
			End If
			mcuController.ClearRcvBuffer(10)
			mcuController.ClearCommandError()

			stopCounter += 1
			If stopCounter > 20 Then
				Exit Do
			End If
		Loop

		' Drains frames still arriving after the stop.
		For i As Integer = 0 To 9
			mcuController.ClearRcvBuffer(10)
		Next

		mcuController.ClearCommandError()
		DataLoggingFinishFlag = True
	End Sub

	''' <summary>
	''' Stores the sample at ringCount, then averages each axis over the filled slots.
	''' </summary>
	Private Sub calculateMovingAverage(sensorData As Double())
		For axisIndex As Byte = 0 To MMS101_AXIS_NUM - 1
			sensorDataBackup(axisIndex, ringCount) = sensorData(axisIndex)
		Next

		' Before the first wrap, only filled slots count, e.g. the third sample has ringCount 2,
		' so aveNum is 3.
		Dim aveNum As UShort
		If dataFullFlag Then
			aveNum = MMS101_AVE_NUM
		Else
			aveNum = ringCount + 1
		End If

		Dim tempAve As Double
		For axisIndex As Byte = 0 To MMS101_AXIS_NUM - 1
			tempAve = 0
			For sampleIndex As UShort = 0 To aveNum - 1
				tempAve += sensorDataBackup(axisIndex, sampleIndex)
			Next
			sensorDataAve(axisIndex) = tempAve / aveNum
		Next

		ringCount += 1
		If ringCount >= MMS101_AVE_NUM Then
			dataFullFlag = True
			ringCount = 0
		End If
	End Sub

	''' <summary>
	''' Each axis offset becomes its current moving average.
	''' </summary>
	Private Sub updateSensorOffset()
		For axisIndex As Byte = 0 To MMS101_AXIS_NUM - 1
			sensorOffset(axisIndex) = sensorDataAve(axisIndex)
		Next
	End Sub

	Private Sub clearSensorOffset()
		For axisIndex As Byte = 0 To MMS101_AXIS_NUM - 1
			sensorOffset(axisIndex) = 0
		Next
	End Sub

	''' <summary>
	''' Returns counts in units of timerFrequency, from the performance counter or from DateTime
	''' ticks.
	''' </summary>
	Private Function readTimerCounter() As Long
		Dim ret As Long
		If timerCounterFlag Then
			QueryPerformanceCounter(ret)
		Else
			ret = DateTime.Now.Ticks
		End If
		Return ret
	End Function

	''' <summary>
	''' If no performance counter frequency is available, it falls back to DateTime ticks at
	''' 10,000,000 per second.
	''' </summary>
	Private Sub checkTimerCounter()
		Dim ret As Boolean = QueryPerformanceFrequency(timerFrequency)
		If Not ret Then
			timerCounterFlag = False
			timerFrequency = 10000000
		Else
			timerCounterFlag = True
		End If
	End Sub

End Class
