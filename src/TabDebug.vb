' Runs a small script typed into the command box against a device and logs each step to the result
' box, with helpers that save and load that script or the log as Shift-JIS files. Send makes two
' passes over the lines: the first only counts how many lines will run, with loop repeats
' included, and the second runs them and moves the progress bar by that count. Each script line is
' chosen by its leading keyword: a leading apostrophe marks a comment, LOOPNUM/LOOPEND mark a
' repeated block, WAIT pauses, and SPI, I2C and TEST send hex bytes through MainForm.Commander.
' The Stop button works only because the run loop calls DoEvents after each line and then checks
' the shared stopFlag. Save and Load build the path from the directory box and the file name box,
' and the two file pickers fill those boxes.
Imports System.ComponentModel
Imports System.IO

Public Class TabDebug
    ''' <summary>
    ''' Shared by the Send loop and the Stop button; Send clears it before a run, and the loop reads
    ''' it after each script line.
    ''' </summary>
    Dim stopFlag As Boolean = False 'Stopするときに立てるフラグ


    ''' <summary>
    ''' Stop stays disabled until a run starts, and the directory box starts at the process's
    ''' current directory.
    ''' </summary>
    Private Sub TabDebug_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'TabDebugタブ表示
        'StopCommandボタン無効
        Me.btnStopCommand.Enabled = False
        'TimeStampチェックボックス無効
        Me.cbxTimeStamp.Enabled = False
        'カレントディレクトリの読み込み
        Dim currentDirectory As String = Directory.GetCurrentDirectory()
        Me.tbxFileDirectory.Text = currentDirectory
    End Sub

    'Send button
    Private Sub btnSendCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendCommand.Click

        'SendCommandボタン無効
        Me.btnSendCommand.Enabled = False
        'StopCommandボタン有効
        Me.btnStopCommand.Enabled = True
        'LoadCommandボタン無効
        Me.btnLoadCommand.Enabled = False
        'SaveCommandボタン無効
        Me.btnSaveCommand.Enabled = False
        'SaveResultボタン無効
        Me.btnSaveResult.Enabled = False
        'stopFlagの初期化
        stopFlag = False


        'number of lines -> totalLines
        Dim totalCount As Integer = 0

        ' Only one loop can be active at a time, because a second LOOPNUM overwrites the count and
        ' start. The count is stored as UInt32, so it must be zero or more.
        Dim loopCount As UInt32 = 0
        Dim loopStart As UInt32 = 0
        'Total Lines
        For i As Integer = 0 To Me.tbxCommand.Lines.Length - 1

            ' Each line visit is counted, including repeats, so the total matches the number of
            ' lines the second pass will step through.
            totalCount += 1
            'LOOP
            If InStr(Me.tbxCommand.Lines(i), "LOOPNUM") = 1 Then
                ' Mid from position 8 takes the text after the 7-letter keyword, and Val reads its
                ' leading number, so "LOOPNUM 3" gives 3. A missing number gives 0, and the block
                ' then runs once.
                loopCount = Val(Mid(Me.tbxCommand.Lines(i), 8))
                loopStart = i
            ElseIf InStr(Me.tbxCommand.Lines(i), "LOOPEND") = 1 Then
                If loopCount > 0 Then loopCount = loopCount - 1
                If loopCount > 0 Then
                    i = loopStart
                End If
            End If

        Next

        'なんかOKな HFL_api 命令だったら実行する
        loopCount = 0   'loadのやり方で実行する場合はここは0初期化でも問題なし
        ' Resets the loop state the counting pass left behind, so the running pass walks the same
        ' path.
        loopStart = 0

        ' Advances once per visited line, comments included, to match totalCount.
        Dim lineCounter As Integer = 0


        For i As Integer = 0 To Me.tbxCommand.Lines.Length - 1
            lineCounter += 1

            'コメントは飛ばす
            If InStr(Me.tbxCommand.Lines(i), "'") = 1 Then
                'この行の処理なし   Continue For は1つのコードブロックの終了でないと使えない
            Else 'LOOP
                If InStr(Me.tbxCommand.Lines(i), "LOOPNUM") = 1 Then
                    loopCount = Val(Mid(Me.tbxCommand.Lines(i), 8))
                    loopStart = i
                ElseIf InStr(Me.tbxCommand.Lines(i), "LOOPEND") = 1 Then
                    If loopCount > 0 Then loopCount = loopCount - 1
                    If loopCount > 0 Then
                        i = loopStart
                    End If
                ElseIf InStr(Me.tbxCommand.Lines(i), "WAIT") = 1 Then
                    ' Takes the number after "WAIT" and passes it to Sleep. The line is echoed
                    ' before the pause, without the << prefix.
                    Dim sleeptime As Integer = Val(Mid(Me.tbxCommand.Lines(i), 5))
                    Me.tbxResult.AppendText(Me.tbxCommand.Lines(i) & vbNewLine)
                    Sleep(sleeptime)
                ElseIf InStr(Me.tbxCommand.Lines(i), "SPI") = 1 Then
                    Dim params() As String = New String(16) {}
                    ' Splits on single spaces, so the format is "SPI R|W hh hh ...". The byte at
                    ' each position is read from the token at the same position, so tokens should
                    ' be separated by one space.
                    params = Me.tbxCommand.Lines(i).Split(" ")
                    Dim paramCount As Byte = 0
                    For spicount = 0 To params.Length - 1
                        If params(spicount) <> "" Then
                            paramCount += 1
                        Else
                        End If
                    Next
                    ' Holds the tokens after the keyword and the mode: "SPI W 01 02" gives 4
                    ' tokens and Param {&H01, &H02}.
                    Dim Param() As Byte = New Byte(paramCount - 3) {}
                    Dim badParam As Boolean = False
                    For spicount = 0 To Param.Length - 1
                        Try
                            ' A token that is not hex marks the whole line illegal, but the
                            ' remaining tokens are still converted.
                            Param(spicount) = Convert.ToByte(params(spicount + 2), 16)
                        Catch ex As Exception
                            badParam = True
                        End Try
                    Next
                    Dim readBuffer() As Byte = New Byte(16) {}
                    Dim returnValue As String = ""
                    If badParam Then
                        returnValue = "Illegal Parameter"
                    ElseIf params(1) = "R" Then
                        ' The last byte is passed separately, and the count covers only the bytes
                        ' before it. "SPI R 9F 03" calls SPIRead(1, {&H9F, &H03}, &H03).
                        readBuffer = MainForm.Commander.SPIRead(Param.Length - 1, Param, Param(Param.Length - 1))
                        returnValue = Utility.dec2hex(readBuffer(0))
                        For spicount2 = 1 To readBuffer.Length - 1
                            returnValue = returnValue & " " & Utility.dec2hex(readBuffer(spicount2))
                        Next
                    ElseIf params(1) = "W" Then
                        readBuffer = MainForm.Commander.SPIWrite(Param.Length, Param)
                        returnValue = Utility.dec2hex(readBuffer(0))
                        For spicount2 = 1 To readBuffer.Length - 1
                            returnValue = returnValue & " " & Utility.dec2hex(readBuffer(spicount2))
                        Next
                    Else
                        returnValue = "Illegal Parameter"
                    End If
                    ' Each device line is logged as the echoed command after << and the
                    ' hex-formatted reply after >>.
                    Me.tbxResult.AppendText("<< " & Me.tbxCommand.Lines(i) & vbNewLine)
                    Me.tbxResult.AppendText(">> " & returnValue & vbNewLine)
                ElseIf InStr(Me.tbxCommand.Lines(i), "I2C") = 1 Then
                    Dim params() As String = New String(16) {}
                    params = Me.tbxCommand.Lines(i).Split(" ")
                    Dim addrInt As Byte
                    ' Sized from the raw token count, so the data bytes are the tokens after the
                    ' keyword and the address.
                    Dim Param() As Byte = New Byte((params.Length - 3)) {}
                    Dim badParam As Boolean = False
                    ' A single Try covers all the conversions, so the first bad token stops the
                    ' rest and marks the line illegal.
                    Try
                        addrInt = Convert.ToByte(params(1), 16)
                        For i2ccount1 As Integer = 0 To Param.Length - 1
                            Param(i2ccount1) = Convert.ToByte(params(i2ccount1 + 2), 16)
                        Next
                    Catch ex As Exception
                        badParam = True
                    End Try
                    Dim readBuffer() As Byte = New Byte(16) {}
                    Dim returnValue As String = ""

                    ' The address token carries the direction in its low bit. "I2C A1 04" gives
                    ' 161, an odd value, so it reads with addr 80 and uses only Param(0). "I2C A0
                    ' 00 12" writes both bytes to addr 80.
                    Dim nBit As Byte = addrInt Mod 2
                    Dim addr As Byte = Math.Floor(addrInt / 2)
                    If badParam Then
                        returnValue = "Illegal Parameter"
                    ElseIf nBit = 1 Then 'READ
                        readBuffer = MainForm.Commander.I2CRead(addr, Param(0))
                        returnValue = Utility.dec2hex(readBuffer(0))
                        For i2ccount2 = 1 To readBuffer.Length - 1
                            returnValue = returnValue & " " & Utility.dec2hex(readBuffer(i2ccount2))
                        Next
                    Else 'WRITE
                        readBuffer = MainForm.Commander.I2CWrite(addr, Param.Length, Param)
                        returnValue = readBuffer(0).ToString
                        returnValue = Utility.dec2hex(readBuffer(0))
                        For i2ccount2 = 1 To readBuffer.Length - 1
                            returnValue = returnValue & " " & Utility.dec2hex(readBuffer(i2ccount2))
                        Next
                    End If

                    Me.tbxResult.AppendText("<< " & Me.tbxCommand.Lines(i) & vbNewLine)
                    Me.tbxResult.AppendText(">> " & returnValue & vbNewLine)
                ElseIf InStr(Me.tbxCommand.Lines(i), "TEST") = 1 Then
                    Dim params() As String = New String(16) {}
                    params = Me.tbxCommand.Lines(i).Split(" ")
                    Dim testInt As Byte
                    Dim Param() As Byte = New Byte((params.Length - 3)) {}
                    Dim badParam As Boolean = False
                    Try
                        ' Follows the I2C layout: the first token is the test number in hex, and
                        ' the remaining tokens are data bytes.
                        testInt = Convert.ToByte(params(1), 16)
                        For testcount1 As Integer = 0 To Param.Length - 1
                            Param(testcount1) = Convert.ToByte(params(testcount1 + 2), 16)
                        Next
                    Catch ex As Exception
                        badParam = True
                    End Try
                    Dim returnValue() As Byte = New Byte(16) {}
                    Dim returnText As String = ""

                    If badParam Then
                        returnText = "Illegal Parameter"
                    Else
                        returnValue = MainForm.Commander.TestCommander(testInt, Param)
                        For i2ccount1 As Integer = 0 To returnValue.Length - 1
                            ' Each byte is formatted with MainForm.Utilities.dec2hex and followed
                            ' by a space, so this reply ends with a trailing space.
                            returnText = returnText & MainForm.Utilities.dec2hex(returnValue(i2ccount1)) & " "
                        Next
                    End If

                    Me.tbxResult.AppendText("<< " & Me.tbxCommand.Lines(i) & vbNewLine)
                    Me.tbxResult.AppendText(">> " & returnText & vbNewLine)
                End If
            End If

            ' The / operator gives a Double, and CInt rounds it: after 3 of 7 lines, 42.86 becomes
            ' 43. The value reaches 100 only when the run completes.
            Me.pbrResult.Value = CInt(lineCounter * 100 / totalCount)
            ' Lets pending clicks and repaints run mid-script; this is the only point where a Stop
            ' click can reach stopFlag.
            Application.DoEvents()

            ' The stop is noticed only between lines, so a running WAIT or device call finishes
            ' first.
            If stopFlag = True Then
                Exit For
            End If
        Next

        'SendCommandボタン有効
        Me.btnSendCommand.Enabled = True
        Me.btnSendCommand.Focus()

        'StopCommandボタン無効
        Me.btnStopCommand.Enabled = False

        'LoadCommandボタン有効
        Me.btnLoadCommand.Enabled = True

        'SaveCommandボタン有効
        Me.btnSaveCommand.Enabled = True

        'SaveResultボタン有効
        Me.btnSaveResult.Enabled = True
        ' Left set after the run, which is harmless because the next Send clears the flag before
        ' it starts.
        stopFlag = True


    End Sub

    'Stop button
    Private Sub btnStopCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStopCommand.Click
        'SendCommandボタン有効
        Me.btnSendCommand.Enabled = True
        'StopCommandボタン無効
        Me.btnStopCommand.Enabled = False
        'stopFlagの変更
        stopFlag = True
    End Sub

    'Clear button (Result Window)
    Private Sub btnClearResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearResult.Click
        ' Also resets the progress bar, so the next run starts from an empty bar.
        Me.tbxResult.Text = ""
        Me.pbrResult.Value = 0
    End Sub

    'TextBoxにおけるCTRL+Aをオーバーライド
    Private Sub tbxCommand_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbxCommand.KeyDown, tbxResult.KeyDown
        ' Shared by both text boxes; sender tells which box gets Select All.
        If e.KeyCode = Keys.A AndAlso e.Control = True Then
            Dim t As TextBox = sender
            t.SelectAll()
        End If
    End Sub

    'Save button (Result Window)
    Private Sub btnSaveResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveResult.Click

        ' An empty file name stops the save before any path is built.
        If Me.tbxFileName.Text = "" Then
            MsgBox("Filename is not selected")
            Exit Sub
        End If

        Dim fso = CreateObject("WScript.Shell")

        Dim filePath1 As String = Me.tbxFileDirectory.Text
        fso = Nothing

        Dim filePath As String
        filePath = Me.tbxFileName.Text
        filePath = filePath1 & "\" & filePath

        ' Dir returns the file's name when the file exists and an empty string when it does not,
        ' so a non-empty result means an overwrite prompt is needed.
        If FileSystem.Dir(filePath) <> "" Then
            Dim result1 As String = "the file of same name exists. " & _
                                    "Would you like to replace the existing file with new file"
            Dim result98 = MsgBox(result1, MsgBoxStyle.YesNo)
            If result98 = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' Writes the whole log, replacing any existing file, in Shift-JIS to match Load.
        System.IO.File.WriteAllText(Me.tbxFileDirectory.Text & "\" & Me.tbxFileName.Text, _
                                    Me.tbxResult.Text, _
                                    System.Text.Encoding.GetEncoding("Shift-JIS"))
    End Sub


    'Save button (Command Window)
    Private Sub btnSaveCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveCommand.Click

        If Me.tbxFileName.Text = "" Then
            MsgBox("Filename is not selected")
            Exit Sub
        End If

        Dim fso = CreateObject("WScript.Shell")
        Dim filePath1 As String = Me.tbxFileDirectory.Text
        fso = Nothing

        Dim filePath As String
        filePath = Me.tbxFileName.Text
        filePath = filePath1 & "\" & filePath

        If FileSystem.Dir(filePath) <> "" Then
            Dim result1 As String = "The file of same name exists. " & _
                                     "Would you like to replace the existing file with new file"
            Dim result98 = MsgBox(result1, MsgBoxStyle.YesNo)
            If result98 = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' Saves the script text, so Load can read it back in the same Shift-JIS encoding.
        System.IO.File.WriteAllText(Me.tbxFileDirectory.Text & "\" & Me.tbxFileName.Text, _
                                    Me.tbxCommand.Text, _
                                    System.Text.Encoding.GetEncoding("Shift-JIS"))
    End Sub

    'Open Button (横）
    Private Sub btnOpenDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenDirectory.Click
        Dim dlg As New FolderBrowserDialog
        Dim filePath As String

        dlg.Description = "Please Select Save/Load Directory."
        dlg.RootFolder = Environment.SpecialFolder.Desktop

        filePath = Me.tbxFileDirectory.Text
        ' Opens at the folder already in the box; after Cancel, SelectedPath still holds that
        ' preset, so the box keeps its value.
        dlg.SelectedPath = filePath


        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
        End If

        dlg.Dispose()
        Me.tbxFileDirectory.Text = dlg.SelectedPath

    End Sub

    'Load button
    Private Sub btnLoadCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadCommand.Click

        If Me.tbxFileName.Text = "" Then
            MsgBox("Filename is not selected")
            Exit Sub
        End If

        Dim fso = CreateObject("WScript.Shell")
        Dim filePath1 As String = Me.tbxFileDirectory.Text

        fso = Nothing

        Dim filePath As String
        filePath = Me.tbxFileName.Text
        filePath = filePath1 & "\" & filePath

        ' Stops with a message before the command box is cleared, so a missing file leaves the
        ' current script intact.
        If FileSystem.Dir(filePath) = "" Then
            MsgBox("Selected file does not exist。")
            Exit Sub
        End If

        Me.tbxCommand.Clear()

        Dim sr As New System.IO.StreamReader(Me.tbxFileDirectory.Text & "\" & Me.tbxFileName.Text, _
                                             System.Text.Encoding.GetEncoding("Shift-JIS"))

        ' Records the loaded file name in its own box; the script itself replaces the command box
        ' contents.
        Me.tbxLoadCommand.Text = Me.tbxFileName.Text

        Me.tbxCommand.Text = sr.ReadToEnd()
        'そして、閉じる
        sr.Close()

    End Sub

    'Clear (Command Window)
    Private Sub btnClearCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearCommand.Click
        Me.tbxCommand.Text = ""
    End Sub

    'File Open button
    Private Sub btnOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenFile.Click
        ' Picking a file only fills the directory and name boxes; nothing is read until Load is
        ' pressed.
        Dim fileSelector As New OpenFileDialog()

        'はじめのファイル名を指定する
        'はじめに「ファイル名」で表示される文字列を指定する
        fileSelector.FileName = ""
        'はじめに表示されるフォルダを指定する
        '指定しない（空の文字列）の時は、現在のディレクトリが表示される
        fileSelector.InitialDirectory = Me.tbxFileDirectory.Text
        'デフォルトに指定されるフィルタのインデックスを指定する
        '初期では1
        fileSelector.FilterIndex = 2
        'タイトルを指定する
        fileSelector.Title = "Plesase select Save/Load file"
        'ダイアログボックスを閉じる前に現在のディレクトリを復元するようにする。default:False
        fileSelector.RestoreDirectory = True
        '存在しないファイルの名前が指定されたとき警告を表示する。default:True
        fileSelector.CheckFileExists = True
        '存在しないパスが指定されたとき警告を表示する。default:True
        fileSelector.CheckPathExists = True

        'ダイアログを表示する
        If fileSelector.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Dir keeps only the file name; loads and saves still join it with the directory box,
            ' so that box is set to the file's folder.
            Me.tbxFileDirectory.Text = System.IO.Path.GetDirectoryName(fileSelector.FileName)
            Me.tbxFileName.Text = FileSystem.Dir(fileSelector.FileName)
        End If
    End Sub
End Class
