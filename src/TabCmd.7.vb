' Provides test-button handlers that drive the measurement device through MainForm.Commander and
' show raw results in tbxTest. Starting a measurement forces the device idle unless its status
' reads 229, reloads the sequence settings, then issues the DSP command and starts measuring.
' Stopping and receiving decode the returned byte arrays, where a first byte of 255 marks a
' command error. A separate handler reads temperature coefficients from NVM, solves for the AD
' value at 5, 25 and 45 degrees, and writes them to a text file.
Imports System.Threading
Imports System.IO

Partial Public Class TabCmd
    Inherits System.Windows.Forms.UserControl

    Private Sub btnStopC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStopC.Click
        Dim returnStr As String
        Dim array() As Byte = MainForm.Commander.StopMeasurement
        returnStr = array(0)
        ' The loop runs array(1)+1 times, so the output is array(0), then the count byte array(1)
        ' itself, then array(2) through array(array(1)+1); e.g. bytes {0,2,7,9} give "0,2,7,9".
        For index As Integer = 0 To array(1)
            returnStr += "," & array(index + 1)
        Next
        If array(0) = 255 Then
            MainForm.Commander.ClearCommandError()
        End If
        tbxTest.Text = returnStr
    End Sub

    Private Sub btnSt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSt.Click
        Dim st As Byte = MainForm.Commander.Status()
        ' Any status other than 229 forces Idle before the settings load; the 10 ms wait happens
        ' either way.
        If st <> 229 Then MainForm.Commander.Idle()
        Utilities.WaitTime(10)
        loadTabSequenceSetting()
        MainForm.Commander.WriteRegister(33, &H81) ' ExecuteDSP_CMD
        MainForm.Commander.StartMeasurement(0) ' commandCurrent
    End Sub

    Private Sub btnR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnR.Click
        MainForm.Commander.ClearCommandError()
        Dim array() As Byte = MainForm.Commander.DataReceiver
        ' Status 255 shows only the first two bytes and skips decoding.
        If array(0) = 255 Then
            tbxTest.Text = array(0) & "," & array(1)
        Else
            ' Bytes 2-4 and 5-7 are each big-endian 24-bit values; e.g. 1,2,3 gives 65536+512+3 =
            ' 66051.
            Dim distance As Long = array(2) * 256 * 256 + array(3) * 256 + array(4)
            Dim preVariable As Integer = array(5) * 256 * 256 + array(6) * 256 + array(7)
            tbxTest.Text = distance & "&" & preVariable
        End If
    End Sub

    Private Sub btnCreateTempData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateTempData.Click
        Dim array(11) As Byte
        Dim ta() As Integer = New Integer(3) {}
        Dim path As String
        Dim si As Byte = 0 'operationIf
        Dim conv() As Double
        Dim tem() As Double
        Dim d() As Integer
        Dim data() As String
        Dim sw As StreamWriter

        'write temperature data
        '測定値ad
        MainForm.Commander.Idle()
        Thread.Sleep(1)
        MainForm.Commander.WriteRegisterNVMMAN(0) ' EnableUnlockNVM
        MainForm.Commander.SelectNVMArea(2) ' AreaNo 2 is Temperature
        ' Reads 12 bytes from offsets 6 to 17 of area 2, three bytes per coefficient.
        For m As Integer = 0 To 11
            array(m) = MainForm.Commander.ReadNVM(6 + m)
        Next
        For i As Integer = 0 To 3
            ' Each coefficient is a big-endian 24-bit value, then shifted left 4 bits (times 16)
            ' to match the 16x scale of the temperature term.
            ta(i) = (CInt(array(i * 3)) * 256 + array(i * 3 + 1)) * 256 + array(i * 3 + 2)
            ta(i) <<= 4
        Next
        conv = New Double() {5, 25, 45}  '1degree/10000
        d = New Integer() {0, 0, 0}
        tem = New Double() {0, 0, 0}
        For j As Integer = 0 To 2
            tem(j) = conv(j) * 10000 * 16 'table 5-3
            tem(j) = (ta(3) + ta(0)) - tem(j)
            ' Takes the positive root of ta(2)*x^2 + ta(1)*x + c = 0, with c = ta(3)+ta(0) -
            ' T*160000; e.g. T=25 subtracts 4,000,000. The next line scales the root by 2^23 and
            ' rounds it to an integer.
            tem(j) = (-ta(1) + Math.Pow(Math.Pow(ta(1), 2) - 4 * ta(2) * tem(j), 0.5)) / (2 * ta(2))
            d(j) = CInt(tem(j) * (2 ^ 23))
        Next
        '測定値ad

        path = Application.StartupPath & "\Userdata\TemperatureDataFromManufactureTest.txt"
        ' Append is False, so any existing file is overwritten; three lines follow, each
        ' "degrees,AD value".
        sw = New System.IO.StreamWriter(path, False, System.Text.Encoding.Default)
        data = New String() {"", "", ""}
        For m As Integer = 0 To 2
            data(m) = conv(m) & "," & d(m)
            sw.WriteLine(data(m))
        Next
        sw.Close()

        MessageBox.Show("TemperarureData was created.")
    End Sub

    '構造体の定義
    Public Structure TemporaryData
        ''' <summary>
        ''' Each temperature and pressure AD reading is paired with a string field.
        ''' </summary>
        Public measureADValueTemperature As Long
        Public measureADValueTemperatureLog As String
        Public measureADValuePressure As Long
        Public measureADValuePressureLog As String
    End Structure

End Class
