' Lets the user pick a command and its four parameters, watch device registers, and read, write,
' load and save sixteen coefficients. Choosing a command reads its comma-separated definition from
' commandList, then fills and configures four parameter combo boxes from parameterList and
' labelList. The TextChanged handlers keep edited entries to characters that str2dec accepts.
' Register and coefficient values go through MainForm.Commander's ReadMACRAM and WriteMACRAM,
' shifted right by four bits for display and left by four before writing. storeCoefficientList
' copies the coefficient text boxes into coeffList before writes and saves, while a load replaces
' coeffList and also sets GlobalCoefficientList and, for 18-line files, GlobalBitshiftList.
Partial Public Class TabSequence
    Inherits System.Windows.Forms.UserControl

    Private Sub cbxCommand_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxCommand.SelectedIndexChanged
        Dim groupNo, cmdNo As Integer
        Dim noParamBuff1() As String

        ' The group and command indexes pick the definition string, so both combo boxes must have
        ' a selection when this runs.
        groupNo = cbxGroup.SelectedIndex
        cmdNo = cbxCommand.SelectedIndex

        ' The four lists are cleared first so that choices from the previously selected command
        ' never remain.
        cbxNoParam1.Items.Clear()
        cbxNoParam2.Items.Clear()
        cbxNoParam3.Items.Clear()
        cbxNoParam4.Items.Clear()


        Dim CommandBuff As String
        Dim SplitBuff() As String
        Dim ParamNo(3) As Integer

        ' Comma fields 2 to 5 of the command definition are indexes into parameterList and
        ' labelList, one for each parameter box. For example, "X,Y,3,0,0,7" gives ParamNo = {3, 0,
        ' 0, 7}.
        CommandBuff = commandList(groupNo)(cmdNo)
        SplitBuff = CommandBuff.Split(",")

        ParamNo(0) = CInt(SplitBuff(2))
        ParamNo(1) = CInt(SplitBuff(3))
        ParamNo(2) = CInt(SplitBuff(4))
        ParamNo(3) = CInt(SplitBuff(5))


        'パラメータ番号1の選択肢を登録
        Dim i As Integer
        ' Only the first comma field of each parameterList entry is shown as a choice; the other
        ' fields are not used here.
        For i = 0 To parameterList(ParamNo(0)).Length - 1
            noParamBuff1 = parameterList(ParamNo(0))(i).Split(",")
            cbxNoParam1.Items.Add(noParamBuff1(0))
        Next
        'パラメータ番号2の選択肢を登録
        For i = 0 To parameterList(ParamNo(1)).Length - 1
            noParamBuff1 = parameterList(ParamNo(1))(i).Split(",")
            cbxNoParam2.Items.Add(noParamBuff1(0))
        Next
        'パラメータ番号3の選択肢を登録
        For i = 0 To parameterList(ParamNo(2)).Length - 1
            noParamBuff1 = parameterList(ParamNo(2))(i).Split(",")
            cbxNoParam3.Items.Add(noParamBuff1(0))
        Next
        'パラメータ番号4の選択肢を登録
        For i = 0 To parameterList(ParamNo(3)).Length - 1
            noParamBuff1 = parameterList(ParamNo(3))(i).Split(",")
            cbxNoParam4.Items.Add(noParamBuff1(0))
        Next

        ' Each of the four parameter lists must have at least one entry, because setting
        ' SelectedIndex to 0 on an empty ComboBox throws.
        cbxNoParam1.SelectedIndex = 0
        cbxNoParam2.SelectedIndex = 0
        cbxNoParam3.SelectedIndex = 0
        cbxNoParam4.SelectedIndex = 0

        'パラメータのラベル書き換え
        lblParam1.Text = labelList(ParamNo(0)).Split(",")(0)
        ' Field 0 of the labelList entry is the caption, and field 2, read below, is a type code
        ' from "0" to "3".
        lblParam2.Text = labelList(ParamNo(1)).Split(",")(0)
        lblParam3.Text = labelList(ParamNo(2)).Split(",")(0)
        lblParam4.Text = labelList(ParamNo(3)).Split(",")(0)

        'パラメータ選択タイプの変更
        Dim noparamType(3) As String
        ' Two parameters that point to the same labelList entry get the same caption and the same
        ' type.
        noparamType(0) = labelList(ParamNo(0)).Split(",")(2)
        noparamType(1) = labelList(ParamNo(1)).Split(",")(2)
        noparamType(2) = labelList(ParamNo(2)).Split(",")(2)
        noparamType(3) = labelList(ParamNo(3)).Split(",")(2)

        ' Enabled and MaxLength are reset before the type codes are applied, so a box that was
        ' disabled or limited for the previous command does not stay that way. A MaxLength of 0
        ' means no limit.
        cbxNoParam1.Enabled = True
        cbxNoParam2.Enabled = True
        cbxNoParam3.Enabled = True
        cbxNoParam4.Enabled = True
        cbxNoParam1.MaxLength = 0
        cbxNoParam2.MaxLength = 0
        cbxNoParam3.MaxLength = 0
        cbxNoParam4.MaxLength = 0


        ' Code "0" gives a typed-in box, "1" an editable drop-down, "2" a pick-only list, and "3"
        ' a disabled box. Any other code leaves the box's previous DropDownStyle in place.
        If noparamType(0) = "0" Then
            cbxNoParam1.DropDownStyle = ComboBoxStyle.Simple
            cbxNoParam1.MaxLength = 2
        ElseIf noparamType(0) = "1" Then
            cbxNoParam1.DropDownStyle = ComboBoxStyle.DropDown
        ElseIf noparamType(0) = "2" Then
            cbxNoParam1.DropDownStyle = ComboBoxStyle.DropDownList
        ElseIf noparamType(0) = "3" Then
            cbxNoParam1.DropDownStyle = ComboBoxStyle.Simple
            cbxNoParam1.Enabled = False
        End If

        If noparamType(1) = "0" Then
            cbxNoParam2.DropDownStyle = ComboBoxStyle.Simple
            cbxNoParam2.MaxLength = 2
        ElseIf noparamType(1) = "1" Then
            cbxNoParam2.DropDownStyle = ComboBoxStyle.DropDown
        ElseIf noparamType(1) = "2" Then
            cbxNoParam2.DropDownStyle = ComboBoxStyle.DropDownList
        ElseIf noparamType(1) = "3" Then
            cbxNoParam2.DropDownStyle = ComboBoxStyle.Simple
            cbxNoParam2.Enabled = False
        End If

        ' For parameters 3 and 4, code "0" sets MaxLength to 0, which leaves the length unlimited.
        If noparamType(2) = "0" Then
            cbxNoParam3.DropDownStyle = ComboBoxStyle.Simple
            cbxNoParam3.MaxLength = 0
        ElseIf noparamType(2) = "1" Then
            cbxNoParam3.DropDownStyle = ComboBoxStyle.DropDown
        ElseIf noparamType(2) = "2" Then
            cbxNoParam3.DropDownStyle = ComboBoxStyle.DropDownList
        ElseIf noparamType(2) = "3" Then
            cbxNoParam3.DropDownStyle = ComboBoxStyle.Simple
            cbxNoParam3.Enabled = False
        End If

        If noparamType(3) = "0" Then
            cbxNoParam4.DropDownStyle = ComboBoxStyle.Simple
            cbxNoParam4.MaxLength = 0
        ElseIf noparamType(3) = "1" Then
            cbxNoParam4.DropDownStyle = ComboBoxStyle.DropDown
        ElseIf noparamType(3) = "2" Then
            cbxNoParam4.DropDownStyle = ComboBoxStyle.DropDownList
        ElseIf noparamType(3) = "3" Then
            cbxNoParam4.DropDownStyle = ComboBoxStyle.Simple
            cbxNoParam4.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Clears a one- or two-character entry as soon as any of its characters makes str2dec return
    ''' &amp;HFF. Longer text is left alone.
    ''' </summary>
    Private Sub checkComboBoxTextChange(ByRef comboBox As ComboBox)
        If comboBox.Enabled = False Then Exit Sub
        ' Only enabled boxes in Simple style are checked; drop-down styles take their values from
        ' the list.
        If comboBox.DropDownStyle <> ComboBoxStyle.Simple Then Exit Sub
        Dim convert As Byte
        Dim hex(1) As Byte
        ' The first character is the high digit, so "3A" would give 3 * 16 + 10 = 58.
        If comboBox.Text.Length = 2 Then
            hex(1) = str2dec(Mid(comboBox.Text, 1, 1))
            hex(0) = str2dec(Mid(comboBox.Text, 2, 1))
            ' Clearing the text raises TextChanged again, but with length 0 neither branch runs,
            ' so the handler does not loop.
            If hex(0) = &HFF Or hex(1) = &HFF Then
                comboBox.Text = ""
            Else
                convert = hex(1) * 16 + hex(0)
            End If
        ElseIf comboBox.Text.Length = 1 Then
            hex(1) = str2dec(Mid(comboBox.Text, 1, 1))
            If hex(1) = &HFF Then
                comboBox.Text = ""
            Else
                convert = hex(1)
            End If
        End If
    End Sub

#Region "ComboBox Manipulation"

    ''' <summary>
    ''' All four handlers pass their own box to the shared check.
    ''' </summary>
    Private Sub cbxNoParam1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxNoParam1.TextChanged
        checkComboBoxTextChange(cbxNoParam1)

    End Sub

    Private Sub cbxNoParam2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxNoParam2.TextChanged
        checkComboBoxTextChange(cbxNoParam2)
    End Sub

    Private Sub cbxNoParam3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxNoParam3.TextChanged
        checkComboBoxTextChange(cbxNoParam3)

    End Sub

    Private Sub cbxNoParam4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxNoParam4.TextChanged
        checkComboBoxTextChange(cbxNoParam4)
    End Sub


#End Region

    ''' <summary>
    ''' Reads the current value of every register listed in the watch grid and writes it as text
    ''' into the second column.
    ''' </summary>
    Private Sub btnReadMRF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadMRF.Click
        Dim macAdr As Byte
        Dim macAdrStr As String
        Dim dec As Integer
        Dim hex As String

        Dim mrfNo As Integer
        Dim i As Integer

        ' The loop stops one row short of RowCount, so the grid's last row is never read. In a
        ' grid that allows adding rows, that last row is the empty new row.
        For i = 0 To dgvMrfWatchList.RowCount - 2
            'レジスタアドレスの取得
            mrfNo = dgvMrfWatchList.Rows(i).Cells(0).Value
            ' Column 0 holds an index into macWatchList. The address is parsed from the first two
            ' characters of that entry's second comma field as hex, so "1F..." gives address 31.
            macAdrStr = macWatchList(mrfNo).Split(",")(1)
            macAdr = Convert.ToByte(Mid(macAdrStr, 1, 2), 16)

            'レジスタ値の読み込み
            dec = MainForm.Commander.ReadMACRAM(macAdr)

            ' On the first failed read, the loop stops. Rows already updated keep their new
            ' values, and later rows keep their old ones.
            If MainForm.Commander.CommandError Then
                MessageBox.Show("AFE Access Error.")
                Exit Sub
            End If
            ' The lowest four bits are dropped before formatting, so a read of &H12340 is shown
            ' from 4660 (&H1234).
            dec = dec >> 4
            hex = dec2hex(dec, 6)

            dgvMrfWatchList.Rows(i).Cells(1).Value = hex
        Next
    End Sub


    ''' <summary>
    ''' When a cell in the "Title" column is entered and that column is a combo box column, sending
    ''' F4 opens its drop-down list straight away.
    ''' </summary>
    Private Sub dgvMrfWatchList_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMrfWatchList.CellEnter
        Dim dgv As DataGridView
        dgv = CType(sender, DataGridView)

        'クリックされた列名を調べる
        If dgv.Columns(e.ColumnIndex).Name = "Title" Then
            'クリックされた列の型を調べる
            If TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
                'ドロップダウンコンボボックスの場合
                'ドロップダウンする
                SendKeys.Send("{F4}")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clearing all rows also removes the register indexes, so btnReadMRF then has nothing to read.
    ''' </summary>
    Private Sub btnResetWatchList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetWatchList.Click
        dgvMrfWatchList.Rows.Clear()
    End Sub

#Region "Coefficient"
    ''' <summary>
    ''' Reads the sixteen coefficients from consecutive addresses 96 to 111 into the text boxes.
    ''' Index i comes from address 96 + i, which matches the order that storeCoefficientList and
    ''' btnWriteCoeff use.
    ''' </summary>
    Private Sub btnReadCoeff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadCoeff.Click
        Dim coeffAdr As Byte
        Dim coeff(15) As Integer
        Dim coeffStr(15) As String
        Dim i As Byte

        'Idle
        MainForm.Commander.Idle()
        MainForm.Utilities.WaitTime(10)

        For i = 0 To 15
            coeffAdr = 96 + i
            coeff(i) = MainForm.Commander.ReadMACRAM(coeffAdr)
            ' As with the watch list, the value is shifted right by 4 before dec2hex formats it,
            ' which undoes the left shift applied when writing.
            coeffStr(i) = dec2hex(coeff(i) >> 4, 6)
        Next

        ' Setting each text box raises its TextChanged handler, which removes any character that
        ' str2dec rejects.
        tbxPhySensOffsOffset.Text = coeffStr(0)
        tbxPhySensOffs1stOrder.Text = coeffStr(1)
        tbxPhySensOffs2ndOrder.Text = coeffStr(2)

        tbxPhySens1stCoeffOffset.Text = coeffStr(3)
        tbxPhySens1stCoeff1stOrder.Text = coeffStr(4)
        tbxPhySens1stCoeff2ndOrder.Text = coeffStr(5)

        tbxPhySens2ndCoeffOffset.Text = coeffStr(6)
        tbxPhySens2ndCoeff1stOrder.Text = coeffStr(7)
        tbxPhySens2ndCoeff2ndOrder.Text = coeffStr(8)

        tbxTempSensCoeffOffset.Text = coeffStr(9)
        tbxTempSensCoeff1stOrder.Text = coeffStr(10)
        tbxTempSensCoeff2ndOrder.Text = coeffStr(11)

        tbxInitialVariable0.Text = coeffStr(12)
        tbxInitialVariable1.Text = coeffStr(13)
        tbxInitialVariable2.Text = coeffStr(14)
        tbxInitialVariable3.Text = coeffStr(15)
    End Sub

    ''' <summary>
    ''' Copies the text boxes into coeffList first, then writes all sixteen values to addresses 96
    ''' to 111.
    ''' </summary>
    Private Sub btnWriteCoeff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteCoeff.Click
        'Update coefficient list
        Call storeCoefficientList()

        Dim coeffStr As String
        Dim coeffInt As Integer
        Dim coeff(3) As Byte

        Dim coeffAdr As Byte

        Dim i As Byte
        ' All sixteen entries are checked before any write, so a single bad entry means nothing at
        ' all is written to the device.
        For i = 0 To 15
            If Not Integer.TryParse(coeffList(i).Split(",")(1), System.Globalization.NumberStyles.HexNumber, Nothing, coeffInt) Then
                MessageBox.Show("The format of " & coeffList(i).Split(",")(0) & " is wrong.")
                Exit Sub
            End If
        Next
        For i = 0 To 15
            coeffStr = coeffList(i).Split(",")(1)
            ' An empty box or any non-hex text is caught by the check above, before anything is
            ' written. The text-box checks only remove invalid characters.
            coeffInt = Convert.ToInt32(coeffStr, 16)
            ' Only the low 28 bits of the parsed value survive this shift. For example, &H1234
            ' becomes &H12340.
            coeffInt = coeffInt << 4

            ' The bytes are stored most significant first: &H12340 gives coeff = {&H00, &H01,
            ' &H23, &H40}.
            coeff(3) = coeffInt And &HFF
            coeffInt = coeffInt >> 8
            coeff(2) = coeffInt And &HFF
            coeffInt = coeffInt >> 8
            coeff(1) = coeffInt And &HFF
            coeffInt = coeffInt >> 8
            coeff(0) = coeffInt And &HFF

            ' The address is worked out the same way as in btnReadCoeff, so coefficient i is
            ' always written where it is read from.
            coeffAdr = 96 + i
            MainForm.Commander.WriteMACRAM(coeffAdr, coeff)
        Next
    End Sub

    ''' <summary>
    ''' Loads a .cff coefficient file of 16 to 18 non-blank "name,value" lines, read as Shift_JIS.
    ''' It then shows entries 0 to 15 and, when there are 18 lines, stores entries 16 and 17 as the
    ''' bit-shift values.
    ''' </summary>
    Private Sub btnLoadCoeff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadCoeff.Click
        Dim OpenFileDialog1 As New OpenFileDialog()
        Dim result As String
        Dim filename As String
        OpenFileDialog1.InitialDirectory = strCurrentDir & "\UserData"
        OpenFileDialog1.Filter = _
            "CoeffFile(*.cff)|*.cff"
        OpenFileDialog1.DefaultExt = "cff"
        result = OpenFileDialog1.ShowDialog()
        If result = vbOK Then
            Dim filefullname As String = OpenFileDialog1.FileName
            ' The bare file name, taken after the last backslash, is used only in error messages.
            Dim fileSplit() As String = filefullname.Split("\")
            filename = fileSplit(fileSplit.Length - 1)
            Dim str As String = ""

            Dim coeffBuff As New ArrayList
            Dim counter As Integer = 0
            Dim newList() As String = Nothing

            Dim lineBuff As String
            Dim ex As Exception

            ' This changes the working directory of the whole process to UserData, not just the
            ' directory used for this read.
            System.IO.Directory.SetCurrentDirectory(strCurrentDir & "\UserData")

            Try
                Using StreamReader1 As New System.IO.StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.GetEncoding("Shift_JIS"))

                    lineBuff = StreamReader1.ReadLine

                    ' In VB, comparing Nothing with "" gives True, so an empty file is rejected
                    ' here as well as a file whose first line is blank.
                    If lineBuff = "" Then
                        MessageBox.Show("The format of " & filename & " is wrong.")
                        Exit Sub
                    End If

                    While lineBuff IsNot Nothing
                        If lineBuff <> "" Then

                            ' The lines are gathered in newList, one non-blank line at a time,
                            ' and coeffList is replaced only after the whole file has been read.
                            ReDim Preserve newList(counter)
                            newList(counter) = lineBuff
                            counter = counter + 1
                        End If
                        ' The check runs after every line, so reading a 19th non-blank line ends
                        ' the load and leaves coeffList unchanged.
                        If counter > 18 Then
                            MessageBox.Show("The number of coefficient is over the upper limit")
                            Exit Sub
                        End If

                        coeffBuff.Add(lineBuff)
                        lineBuff = StreamReader1.ReadLine
                    End While
                End Using
            Catch ex
                ' After the message the load stops and coeffList keeps its previous entries.
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try

            ' With fewer than 16 non-blank lines the file is rejected, because the display below
            ' needs entries 0 to 15.
            If counter < 16 Then
                MessageBox.Show("The format of " & filename & " is wrong.")
                Exit Sub
            End If
            coeffList = newList

            'グローバル変数に係数リストを格納
            GlobalCoefficientList = coeffList

            'グラフィック部の係数を書き込み
            tbxPhySensOffsOffset.Text = coeffList(0).Split(",")(1)
            ' Entries 0 to 15 must exist and each must have a second comma field, or these lines
            ' throw. GlobalCoefficientList, set above, refers to the same array as coeffList, so
            ' later storeCoefficientList calls change it too until the next load replaces coeffList.
            tbxPhySensOffs1stOrder.Text = coeffList(1).Split(",")(1)
            tbxPhySensOffs2ndOrder.Text = coeffList(2).Split(",")(1)

            tbxPhySens1stCoeffOffset.Text = coeffList(3).Split(",")(1)
            tbxPhySens1stCoeff1stOrder.Text = coeffList(4).Split(",")(1)
            tbxPhySens1stCoeff2ndOrder.Text = coeffList(5).Split(",")(1)

            tbxPhySens2ndCoeffOffset.Text = coeffList(6).Split(",")(1)
            tbxPhySens2ndCoeff1stOrder.Text = coeffList(7).Split(",")(1)
            tbxPhySens2ndCoeff2ndOrder.Text = coeffList(8).Split(",")(1)

            tbxTempSensCoeffOffset.Text = coeffList(9).Split(",")(1)
            tbxTempSensCoeff1stOrder.Text = coeffList(10).Split(",")(1)
            tbxTempSensCoeff2ndOrder.Text = coeffList(11).Split(",")(1)

            tbxInitialVariable0.Text = coeffList(12).Split(",")(1)
            tbxInitialVariable1.Text = coeffList(13).Split(",")(1)
            tbxInitialVariable2.Text = coeffList(14).Split(",")(1)
            tbxInitialVariable3.Text = coeffList(15).Split(",")(1)


            'グローバル変数に係数リストを格納
            If counter > 17 Then
                ' counter counts only non-blank lines, the same ones coeffList holds.
                ' Entries 16 and 17 are taken as the two bit-shift values.
                Dim shiftList(1) As String

                ' This runs only when counter is exactly 18, the largest count the read loop
                ' accepts.
                shiftList(0) = ""
                shiftList(1) = ""
                shiftList(0) = coeffList(16).Split(",")(1)
                shiftList(1) = coeffList(17).Split(",")(1)
                GlobalBitshiftList = shiftList

            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the text boxes into coeffList, then writes every entry of coeffList as one line of
    ''' the chosen file, replacing any earlier contents.
    ''' </summary>
    Private Sub btnSaveCoeff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveCoeff.Click
        Dim filename As String
        Dim filenumber As Integer
        Dim i As Integer

        ' Only entries 0 to 15 are refreshed, so entries 16 and 17, if a load left them, are saved
        ' unchanged.
        Call storeCoefficientList()

        SaveFileDialog2.InitialDirectory = strCurrentDir & "\UserData"

        If SaveFileDialog2.ShowDialog() = DialogResult.OK Then
            filename = SaveFileDialog2.FileName
            filenumber = FreeFile()
            ' OpenMode.Output creates the file, or empties an existing one, before the lines are
            ' written.
            FileOpen(filenumber, filename, OpenMode.Output)

            'Save procedure
            For i = 0 To coeffList.Length - 1
                ' Each entry keeps its "name,value" form, which is the format that btnLoadCoeff
                ' reads back.
                PrintLine(filenumber, coeffList(i))
            Next
            ' FileClose with no arguments closes every file opened with FileOpen, which includes
            ' this one.
            FileClose()
        End If

    End Sub


#End Region

#Region "Command Manipulations"

    ''' <summary>
    ''' Removes every character for which str2dec returns &amp;HFF, then moves the caret back by the
    ''' number of characters removed.
    ''' </summary>
    Private Sub checkTextBoxTextChenged(ByRef textbox As TextBox)
        Dim len, SelectionStart As Integer
        Dim dec As Byte
        Dim str As String
        len = textbox.Text.Length
        Dim numOfChar As Integer = 0

        Dim newString As String = ""

        ' The caret position is saved before the text is replaced, because assigning Text resets
        ' it.
        SelectionStart = textbox.SelectionStart

        ' Mid is 1-based, so i runs from 1 to the length. For example, "1G2" with the caret at 2
        ' becomes "12" with the caret at 1.
        For i As Integer = 1 To len
            dec = str2dec(Mid(textbox.Text, i, 1))
            If dec = &HFF Then
                numOfChar = numOfChar + 1
            Else
                newString = newString & Mid(textbox.Text, i, 1)
            End If
        Next

        ' The text is reassigned only when something was removed. The TextChanged event this
        ' raises then finds nothing to remove, so the handler stops there.
        If numOfChar > 0 Then
            textbox.Text = newString
            ' Math.Max keeps the caret from going below 0 when more characters are removed than
            ' lay before it.
            textbox.SelectionStart = Math.Max(0, SelectionStart - numOfChar)
        End If

    End Sub

    ''' <summary>
    ''' Each of the sixteen coefficient boxes runs the same character filter on every change.
    ''' </summary>
    Private Sub tbxPhySensOffsOffset_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxPhySensOffsOffset.TextChanged
        checkTextBoxTextChenged(tbxPhySensOffsOffset)
    End Sub

    Private Sub tbxPhySensOffs1stOrder_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxPhySensOffs1stOrder.TextChanged
        checkTextBoxTextChenged(tbxPhySensOffs1stOrder)
    End Sub

    Private Sub tbxPhySensOffs2ndOrder_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxPhySensOffs2ndOrder.TextChanged
        checkTextBoxTextChenged(tbxPhySensOffs2ndOrder)
    End Sub

    Private Sub tbxPhySens1stCoeffOffset_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxPhySens1stCoeffOffset.TextChanged
        checkTextBoxTextChenged(tbxPhySens1stCoeffOffset)
    End Sub

    Private Sub tbxPhySens1stCoeff1stOrder_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxPhySens1stCoeff1stOrder.TextChanged
        checkTextBoxTextChenged(tbxPhySens1stCoeff1stOrder)
    End Sub

    Private Sub tbxPhySens1stCoeff2ndOrder_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxPhySens1stCoeff2ndOrder.TextChanged
        checkTextBoxTextChenged(tbxPhySens1stCoeff2ndOrder)
    End Sub

    Private Sub tbxPhySens2ndCoeffOffset_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxPhySens2ndCoeffOffset.TextChanged
        checkTextBoxTextChenged(tbxPhySens2ndCoeffOffset)
    End Sub

    Private Sub tbxPhySens2ndCoeff1stOrder_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxPhySens2ndCoeff1stOrder.TextChanged
        checkTextBoxTextChenged(tbxPhySens2ndCoeff1stOrder)
    End Sub

    Private Sub tbxPhySens2ndCoeff2ndOrder_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxPhySens2ndCoeff2ndOrder.TextChanged
        checkTextBoxTextChenged(tbxPhySens2ndCoeff2ndOrder)
    End Sub

    Private Sub tbxTempSensCoeffOffset_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxTempSensCoeffOffset.TextChanged
        checkTextBoxTextChenged(tbxTempSensCoeffOffset)
    End Sub

    Private Sub tbxTempSensCoeff1stOrder_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxTempSensCoeff1stOrder.TextChanged
        checkTextBoxTextChenged(tbxTempSensCoeff1stOrder)
    End Sub

    Private Sub tbxTempSensCoeff2ndOrder_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxTempSensCoeff2ndOrder.TextChanged
        checkTextBoxTextChenged(tbxTempSensCoeff2ndOrder)
    End Sub

    Private Sub tbxInitialVariable0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxInitialVariable0.TextChanged
        checkTextBoxTextChenged(tbxInitialVariable0)
    End Sub

    Private Sub tbxInitialVariable1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxInitialVariable1.TextChanged
        checkTextBoxTextChenged(tbxInitialVariable1)
    End Sub

    Private Sub tbxInitialVariable2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxInitialVariable2.TextChanged
        checkTextBoxTextChenged(tbxInitialVariable2)
    End Sub

    Private Sub tbxInitialVariable3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxInitialVariable3.TextChanged
        checkTextBoxTextChenged(tbxInitialVariable3)
    End Sub


#End Region

    ''' <summary>
    ''' coeffList must already hold at least 16 entries. Each entry is a fixed name, a comma and the
    ''' box text, and the order matches addresses 96 to 111 and the display order used when loading.
    ''' </summary>
    Private Sub storeCoefficientList()
        coeffList(0) = "Phy Sensor Offset-Offset Coeff," & tbxPhySensOffsOffset.Text
        coeffList(1) = "Phy Sensor Offset-1st order Coeff," & tbxPhySensOffs1stOrder.Text
        coeffList(2) = "Phy Sensor Offset-2nd order Coeff," & tbxPhySensOffs2ndOrder.Text

        coeffList(3) = "Phy Sensor 1st Coeff-Offset Coeff," & tbxPhySens1stCoeffOffset.Text
        coeffList(4) = "Phy Sensor 1st Coeff-1st order Coeff," & tbxPhySens1stCoeff1stOrder.Text
        coeffList(5) = "Phy Sensor 1st Coeff-2nd order Coeff," & tbxPhySens1stCoeff2ndOrder.Text

        coeffList(6) = "Phy Sensor 2nd Coeff-Offset Coeff," & tbxPhySens2ndCoeffOffset.Text
        coeffList(7) = "Phy Sensor 2nd Coeff-1st order Coeff," & tbxPhySens2ndCoeff1stOrder.Text
        coeffList(8) = "Phy Sensor 2nd Coeff-2nd order Coeff," & tbxPhySens2ndCoeff2ndOrder.Text

        coeffList(9) = "Temp Sensor Offset Coeff," & tbxTempSensCoeffOffset.Text
        coeffList(10) = "Temp Sensor 1st order Coeff," & tbxTempSensCoeff1stOrder.Text
        coeffList(11) = "Temp Sensor 2nd order Coeff," & tbxTempSensCoeff2ndOrder.Text

        coeffList(12) = "Variable0," & tbxInitialVariable0.Text
        coeffList(13) = "Variable1," & tbxInitialVariable1.Text
        coeffList(14) = "Variable2," & tbxInitialVariable2.Text
        coeffList(15) = "Variable3," & tbxInitialVariable3.Text
    End Sub

End Class
