' Startup menu that picks which logger window to open and can skip itself using a saved mode. On
' load it ensures Settings and UserData folders exist under strCurrentDir, then reads a menu mode
' from Settings\Startup.txt. Modes 1 to 4 open the matching window straight away and end the
' program when it closes, while any other value shows the menu. Buttons 1, 2 and 4 open LoggerForm
' with board index 0, 1 and 2, and Button 3 opens Form_Ethernet, the same mapping as modes 1, 2, 4
' and 3.
Imports System.Globalization
Imports System.IO

Public Class Form_Startup
    ''' <summary>
    ''' Stays 0, which shows the menu, unless a valid mode is read from the startup file.
    ''' </summary>
    Private menuMode As Byte = 0
    Private cultureInvariant As CultureInfo
    Private cultureBackup As CultureInfo
    Public strCurrentDir As String

    Private Sub Form_Startup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.StartPosition = FormStartPosition.CenterScreen

        ' In VB an unset (Nothing) string also equals "", so a caller that did not set
        ' strCurrentDir gets the process's current directory.
        If (strCurrentDir = "") Then
            strCurrentDir = Directory.GetCurrentDirectory()
        End If

        cultureBackup = CultureInfo.CurrentCulture
        cultureInvariant = CultureInfo.InvariantCulture
        Button1.BackgroundImage = My.Resources.Controller
        Button1.BackgroundImageLayout = ImageLayout.Zoom
        Button2.BackgroundImage = My.Resources.MultiFinger3
        Button2.BackgroundImageLayout = ImageLayout.Zoom
        Button3.BackgroundImage = My.Resources.MultiFinger3
        Button3.BackgroundImageLayout = ImageLayout.Zoom
        Button4.BackgroundImage = My.Resources.SPI1_Shield
        Button4.BackgroundImageLayout = ImageLayout.Zoom

        Dim settingsDir As String = strCurrentDir & "\Settings"

        ' フォルダが存在しない場合、作成
        If Directory.Exists(settingsDir) = False Then
            Directory.CreateDirectory(settingsDir)
        End If

        Dim userDataDir As String = strCurrentDir & "\UserData"
        ' フォルダが存在しない場合、作成
        If Directory.Exists(userDataDir) = False Then
            Directory.CreateDirectory(userDataDir)
        End If

        '設定の読み込み
        Dim strFilePath As String = strCurrentDir & "\Settings\Startup.txt"
        ' Only the first line is used: it is split on commas and the second field is parsed with
        ' the invariant culture, e.g. a first line "x,3" gives menuMode 3. A missing or empty file
        ' skips the read, while a line without a comma, non-numeric text or a value that does not
        ' fit in a Byte ends in the silent catch; in every such case menuMode stays 0.
        Try
            If File.Exists(strFilePath) Then
                Dim stReadArray As String()
                stReadArray = IO.File.ReadAllLines(strFilePath, System.Text.Encoding.GetEncoding("Shift_JIS"))

                If stReadArray.Length >= 1 Then
                    'ファイル読み込み
                    Dim splitLine As String()
                    splitLine = stReadArray(0).Split(","c)
                    menuMode = Int32.Parse(splitLine(1), NumberStyles.Any, cultureInvariant)
                End If

            End If
        Catch ex As Exception

        End Try

        ' Modes 1 to 4 bypass the menu: it is hidden, the chosen window runs modally, and
        ' Application.Exit ends the program when that window closes, so the menu is never shown.
        Select Case menuMode
            Case 1
                ' EvakitのUSB側の立ち上げ
                Me.Visible = False
                Dim optionForm = New LoggerForm
                optionForm.EvaluationBoardIndex = 0
                optionForm.ShowDialog()
                Application.Exit()
            Case 2
                ' EvakitのUSB側の立ち上げ
                Me.Visible = False
                Dim optionForm = New LoggerForm
                optionForm.EvaluationBoardIndex = 1
                optionForm.ShowDialog()
                Application.Exit()
            Case 3
                ' EvakitのEthernet側の立ち上げ
                Me.Visible = False
                Dim optionForm = New Form_Ethernet
                optionForm.ShowDialog()
                Application.Exit()
            Case 4
                ' SDK for Arduino (USB)
                Me.Visible = False
                Dim optionForm = New LoggerForm
                optionForm.EvaluationBoardIndex = 2
                optionForm.ShowDialog()
                Application.Exit()
            ' Any other mode, including the default 0, makes the menu visible.
            Case Else
                Me.Visible = True
        End Select

    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the logger window closes; only then is the hidden menu closed and
    ''' disposed. The other three buttons follow the same sequence.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Visible = False
        Dim optionForm As LoggerForm = New LoggerForm
        optionForm.EvaluationBoardIndex = 0
        optionForm.ShowDialog()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Visible = False
        Dim optionForm As LoggerForm = New LoggerForm
        optionForm.EvaluationBoardIndex = 1
        optionForm.ShowDialog()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Visible = False
        Dim optionForm As Form_Ethernet = New Form_Ethernet
        optionForm.ShowDialog()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Visible = False
        Dim optionForm = New LoggerForm
        optionForm.EvaluationBoardIndex = 2
        optionForm.ShowDialog()
        Me.Close()
        Me.Dispose()
    End Sub
End Class
