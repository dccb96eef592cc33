' Edits a sequence list of at most 64 CSV lines: it inserts a command built from the group,
' command and parameter combo boxes, deletes a command together with its parameter lines, and
' refills the command combo when the group changes. Each command takes one header line
' "name,code,count", where count is the number of lines the command spans including itself. Its
' parameter lines follow, indented, with "0" in the third field. The insert handler writes that
' count, and the delete handler reads it to know how many lines to remove and to refuse to act on
' a parameter line. Both edit handlers store the result in sequenceList and
' MM3609.GlobalSequenceList, then rebuild the 64-row grid dgvSequenceList and restore the selected
' cell. The tables commandList, labelList and parameterList are only read here.
Partial Public Class TabSequence
    Inherits System.Windows.Forms.UserControl

#Region "Global Variable"


#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Builds a block for the chosen command, one header line plus up to four indented parameter
    ''' lines, and inserts it before the selected command line. sequenceList is first changed only
    ''' after every check has passed, so any early Return leaves both the list and the grid as they
    ''' were.
    ''' </summary>
    Private Sub btnInsSeqCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsSeqCommand.Click

        Dim commandArray() As String
        Dim seqLineData() As String
        Dim seqParameter(), parameterCount, CSVparameterCount As Integer
        Dim addCommand, addLineNum, addLineNumIdx, rowsPara As Byte
        Dim cmdLineIndex, cols As Integer
        Dim onepara, twopara, threepara, fourpara As Integer

        ' The first two indexes pick the command in commandList. The other four pick, for
        ' parameter slots 0 to 3 in that order, the parameterList entry used when that slot's
        ' combo is not in typed mode.
        onepara = checkComboBox(cbxGroup)
        twopara = checkComboBox(cbxCommand)
        threepara = checkComboBox(cbxNoParam1)
        fourpara = checkComboBox(cbxNoParam2)

        '↓from txtbox 5/30
        Dim one_para, two_para As Integer
        one_para = checkComboBox(cbxNoParam3)
        two_para = checkComboBox(cbxNoParam4)
        '↑from txtbox 5/30

        If (tabSequenceError = True) Then
            MessageBox.Show("Illegal Data exist in Sequence Editor.")
            ' The flag is cleared once the message is shown, so the next click goes ahead unless
            ' it has been set again in the meantime.
            tabSequenceError = False
            Return
        End If

        ' The command entry is a CSV string: field 0 is the name, field 1 begins with a
        ' two-character code, and fields 2 to 5 are labelList ids for the four parameter slots,
        ' where 0 marks an unused slot.
        Dim strCommand As String = commandList(onepara)(twopara)    'To make command from selected combo box index
        'get parameter
        seqLineData = strCommand.Split(",")

        ReDim seqParameter(3)
        seqParameter(0) = CInt(seqLineData(2))
        seqParameter(1) = CInt(seqLineData(3))
        seqParameter(2) = CInt(seqLineData(4))
        seqParameter(3) = CInt(seqLineData(5))

        ' From each labelList entry, field 0 names a typed line, field 3 decides whether two
        ' paired slots merge into one line, and field 4 is the hex upper limit for a typed value.
        Dim paraList(3)() As String
        paraList(0) = labelList(seqParameter(0)).Split(",")
        paraList(1) = labelList(seqParameter(1)).Split(",")
        paraList(2) = labelList(seqParameter(2)).Split(",")
        paraList(3) = labelList(seqParameter(3)).Split(",")

        '↓from txtbox 5/30
        Dim paraList_bin(3)() As String
        ' From the selected parameterList entry, field 0 is the text written and the first two
        ' characters of field 1 are its hex value. The lookups run for all four slots, unused ones
        ' included, so id 0 must also accept the selected index.
        paraList_bin(0) = parameterList(seqParameter(0))(threepara).Split(",")
        paraList_bin(1) = parameterList(seqParameter(1))(fourpara).Split(",")
        paraList_bin(2) = parameterList(seqParameter(2))(one_para).Split(",")
        paraList_bin(3) = parameterList(seqParameter(3))(two_para).Split(",")
        '↑from txtbox 5/30

        parameterCount = 0

        ' The number of nonzero ids picks the Case below. Every branch reads slots from 0 upward,
        ' so the used ids are expected to fill the leading slots.
        For countPara As Integer = 0 To 3                                                               'to check no parameter?
            If (seqParameter(countPara) <> 0) Then
                parameterCount = parameterCount + 1
            End If
        Next
        'Array list copied to object
        CSVparameterCount = 1
        ' Slot 0 is kept for the header line, which is written last because its third field needs
        ' the final line count. The counter starts at 1 to include that header.
        ReDim commandArray(CSVparameterCount - 1)

        'To make CSV parameter-value
        Dim csvParamValue(2) As String

        If parameterCount <> 0 Then
            Select Case parameterCount
                '------------------------------------
                Case 1
                    ' In Simple style the user types the value instead of choosing from the list.
                    ' The line is then written as "label = value", with the text exactly as typed.
                    If (cbxNoParam1.DropDownStyle = ComboBoxStyle.Simple) Then
                        csvParamValue(1) = cbxNoParam1.Text
                        If (csvParamValue(1) = "") Then
                            MessageBox.Show("Please input parameter.")
                            Return
                        End If
                        Dim check As Byte
                        Dim check_bin As Integer
                        ' A typed value must be hex; text that is not hex or is above FF counts as out
                        ' of range. Its upper limit is field 4 of the parameter's labelList entry,
                        ' also read as hex.
                        check_bin = parseHexParameter(csvParamValue(1))
                        ' Example: with a limit of "3F" (63), a typed "40" gives 64, which is
                        ' above 63 and is rejected before anything is added.
                        check = Convert.ToByte(paraList(0)(4), 16)
                        If (check_bin > check) Then
                            MessageBox.Show("Parameter Range Over.")
                            Return
                        End If

                        csvParamValue(0) = paraList(0)(0) + " = " + csvParamValue(1)
                    Else
                        ' In list mode the line takes the selected entry's text and the first two
                        ' characters of its value.
                        csvParamValue(0) = paraList_bin(0)(0)
                        csvParamValue(1) = Mid(paraList_bin(0)(1), 1, 2)

                    End If
                    ' A "0" in the third field marks a parameter line. The insert and delete
                    ' handlers both refuse to act on a row carrying it.
                    csvParamValue(2) = "0"

                    '-----スペースの挿入↓-----
                    CSVparameterCount = CSVparameterCount + 1
                    ReDim Preserve commandArray(CSVparameterCount - 1)
                    ' The four leading spaces indent the parameter line under its command in the
                    ' grid.
                    commandArray(CSVparameterCount - 1) = "    " + csvParamValue(0) + "," + csvParamValue(1) + "," + csvParamValue(2)
                    '-----スペースの挿入↑-----
                Case 2
                    ' When both labels share field 3, the two slots become one line: the names are
                    ' joined by four spaces and the value is the sum of the two selected values.
                    ' Typed text in cbxNoParam1 and cbxNoParam2 is not read in this branch.
                    If paraList(0)(3) = paraList(1)(3) Then
                        csvParamValue(0) = paraList_bin(0)(0) + "    " + paraList_bin(1)(0)

                        '↓from txtbox 5/30
                        Dim val0, val1 As Byte
                        val0 = Convert.ToByte(Mid(paraList_bin(0)(1), 1, 2), 16)
                        val1 = Convert.ToByte(Mid(paraList_bin(1)(1), 1, 2), 16)
                        ' Example: selected values "04" and "10" give 4 + 16 = 20, which is passed
                        ' to Utility.dec2hex for the value field.
                        val0 = val0 + val1
                        csvParamValue(1) = Utility.dec2hex(val0)
                        '↑from txtbox 5/30

                        csvParamValue(2) = "0"

                        '-----スペースの挿入↓-----
                        CSVparameterCount = CSVparameterCount + 1
                        ReDim Preserve commandArray(CSVparameterCount - 1)
                        commandArray(CSVparameterCount - 1) = "    " + csvParamValue(0) + "," + csvParamValue(1) + "," + csvParamValue(2)
                        '-----スペースの挿入↑-----

                    Else
                        ' If the labels differ, each slot gets its own line, and each is
                        ' independently typed or selected according to its combo's style.
                        If (cbxNoParam1.DropDownStyle = ComboBoxStyle.Simple) Then
                            csvParamValue(1) = cbxNoParam1.Text
                            If (csvParamValue(1) = "") Then
                                MessageBox.Show("Please input parameter.")
                                Return
                            End If
                            Dim check As Byte
                            Dim check_bin As Integer
                            check_bin = parseHexParameter(csvParamValue(1))
                            check = Convert.ToByte(paraList(0)(4), 16)
                            If (check_bin > check) Then
                                MessageBox.Show("Parameter Range Over.")
                                Return
                            End If

                            csvParamValue(0) = paraList(0)(0) + " = " + csvParamValue(1)
                        Else
                            csvParamValue(0) = paraList_bin(0)(0)
                            csvParamValue(1) = Mid(paraList_bin(0)(1), 1, 2)

                        End If
                        csvParamValue(2) = "0"

                        '-----スペースの挿入↓-----
                        CSVparameterCount = CSVparameterCount + 1
                        ReDim Preserve commandArray(CSVparameterCount - 1)
                        commandArray(CSVparameterCount - 1) = "    " + csvParamValue(0) + "," + csvParamValue(1) + "," + csvParamValue(2)
                        '-----スペースの挿入↑-----

                        If (cbxNoParam2.DropDownStyle = ComboBoxStyle.Simple) Then
                            csvParamValue(1) = cbxNoParam2.Text
                            If (csvParamValue(1) = "") Then
                                MessageBox.Show("Please input parameter.")
                                Return
                            End If
                            Dim check As Byte
                            Dim check_bin As Integer
                            check_bin = parseHexParameter(csvParamValue(1))
                            check = Convert.ToByte(paraList(1)(4), 16)
                            If (check_bin > check) Then
                                MessageBox.Show("Parameter Range Over.")
                                Return
                            End If

                            csvParamValue(0) = paraList(1)(0) + " = " + csvParamValue(1)
                        Else
                            csvParamValue(0) = paraList_bin(1)(0)
                            csvParamValue(1) = Mid(paraList_bin(1)(1), 1, 2)
                        End If
                        csvParamValue(2) = "0"

                        '-----スペースの挿入↓-----
                        CSVparameterCount = CSVparameterCount + 1
                        ReDim Preserve commandArray(CSVparameterCount - 1)
                        commandArray(CSVparameterCount - 1) = "    " + csvParamValue(0) + "," + csvParamValue(1) + "," + csvParamValue(2)
                        '-----スペースの挿入↑-----
                    End If
                Case Else
                    ' Three or four parameters are handled as two pairs: slots 0–1 first, then
                    ' slots 2–3. Each pair becomes either one merged line or one line per used slot.
                    If paraList(0)(3) = paraList(1)(3) Then
                        ' The count is lowered because the pair now takes a single line.
                        parameterCount = parameterCount - 1
                        csvParamValue(0) = paraList_bin(0)(0) + "    " + paraList_bin(1)(0)

                        '↓from txtbox 5/30
                        Dim val0, val1 As Byte
                        val0 = Convert.ToByte(Mid(paraList_bin(0)(1), 1, 2), 16)
                        val1 = Convert.ToByte(Mid(paraList_bin(1)(1), 1, 2), 16)
                        val0 = val0 + val1
                        csvParamValue(1) = Utility.dec2hex(val0)
                        '↑from txtbox 5/30

                        csvParamValue(2) = "0"

                        '-----スペースの挿入↓-----
                        CSVparameterCount = CSVparameterCount + 1
                        ReDim Preserve commandArray(CSVparameterCount - 1)
                        commandArray(CSVparameterCount - 1) = "    " + csvParamValue(0) + "," + csvParamValue(1) + "," + csvParamValue(2)
                        '-----スペースの挿入↑-----

                    Else
                        If (cbxNoParam1.DropDownStyle = ComboBoxStyle.Simple) Then
                            csvParamValue(1) = cbxNoParam1.Text
                            If (csvParamValue(1) = "") Then
                                MessageBox.Show("Please input parameter.")
                                Return
                            End If
                            Dim check As Byte
                            Dim check_bin As Integer
                            check_bin = parseHexParameter(csvParamValue(1))
                            check = Convert.ToByte(paraList(0)(4), 16)
                            If (check_bin > check) Then
                                MessageBox.Show("Parameter Range Over.")
                                Return
                            End If

                            csvParamValue(0) = paraList(0)(0) + " = " + csvParamValue(1)
                        Else
                            csvParamValue(0) = paraList_bin(0)(0)
                            csvParamValue(1) = Mid(paraList_bin(0)(1), 1, 2)

                        End If
                        csvParamValue(2) = "0"

                        '-----スペースの挿入↓-----
                        CSVparameterCount = CSVparameterCount + 1
                        ReDim Preserve commandArray(CSVparameterCount - 1)
                        commandArray(CSVparameterCount - 1) = "    " + csvParamValue(0) + "," + csvParamValue(1) + "," + csvParamValue(2)
                        '-----スペースの挿入↑-----
                        If (cbxNoParam2.DropDownStyle = ComboBoxStyle.Simple) Then
                            csvParamValue(1) = cbxNoParam2.Text
                            If (csvParamValue(1) = "") Then
                                MessageBox.Show("Please input parameter.")
                                Return
                            End If
                            Dim check As Byte
                            Dim check_bin As Integer
                            check_bin = parseHexParameter(csvParamValue(1))
                            check = Convert.ToByte(paraList(1)(4), 16)
                            If (check_bin > check) Then
                                MessageBox.Show("Parameter Range Over.")
                                Return
                            End If

                            csvParamValue(0) = paraList(1)(0) + " = " + csvParamValue(1)
                        Else
                            csvParamValue(0) = paraList_bin(1)(0)
                            csvParamValue(1) = Mid(paraList_bin(1)(1), 1, 2)

                        End If
                        csvParamValue(2) = "0"

                        '-----スペースの挿入↓-----
                        CSVparameterCount = CSVparameterCount + 1
                        ReDim Preserve commandArray(CSVparameterCount - 1)
                        commandArray(CSVparameterCount - 1) = "    " + csvParamValue(0) + "," + csvParamValue(1) + "," + csvParamValue(2)
                        '-----スペースの挿入↑-----
                    End If

                    ' The second pair merges only when slot 3 is in use, and its names are joined
                    ' with " && " rather than the four spaces used for the first pair.
                    If seqParameter(3) <> 0 AndAlso paraList(2)(3) = paraList(3)(3) Then
                        parameterCount = parameterCount - 1
                        csvParamValue(0) = paraList_bin(2)(0) + " && " + paraList_bin(3)(0)

                        '↓from txtbox 5/30
                        Dim val0, val1 As Byte
                        val0 = Convert.ToByte(Mid(paraList_bin(2)(1), 1, 2), 16)
                        val1 = Convert.ToByte(Mid(paraList_bin(3)(1), 1, 2), 16)
                        val0 = val0 + val1
                        csvParamValue(1) = Utility.dec2hex(val0)
                        '↑from txtbox 5/30

                        csvParamValue(2) = "0"

                        '-----スペースの挿入↓-----
                        CSVparameterCount = CSVparameterCount + 1
                        ReDim Preserve commandArray(CSVparameterCount - 1)
                        commandArray(CSVparameterCount - 1) = "    " + csvParamValue(0) + "," + csvParamValue(1) + "," + csvParamValue(2)
                        '-----スペースの挿入↑-----

                    Else
                        ' Otherwise slot 2 always gets its own line, while slot 3 gets one only
                        ' when its id is nonzero.
                        If (cbxNoParam3.DropDownStyle = ComboBoxStyle.Simple) Then
                            csvParamValue(1) = cbxNoParam3.Text
                            If (csvParamValue(1) = "") Then
                                MessageBox.Show("Please input parameter.")
                                Return
                            End If
                            Dim check As Byte
                            Dim check_bin As Integer
                            check_bin = parseHexParameter(csvParamValue(1))
                            check = Convert.ToByte(paraList(2)(4), 16)
                            If (check_bin > check) Then
                                MessageBox.Show("Parameter Range Over.")
                                Return
                            End If

                            csvParamValue(0) = paraList(2)(0) + " = " + csvParamValue(1)
                        Else
                            csvParamValue(0) = paraList_bin(2)(0)
                            csvParamValue(1) = Mid(paraList_bin(2)(1), 1, 2)

                        End If
                        csvParamValue(2) = "0"

                        '-----スペースの挿入↓-----
                        CSVparameterCount = CSVparameterCount + 1
                        ReDim Preserve commandArray(CSVparameterCount - 1)
                        commandArray(CSVparameterCount - 1) = "    " + csvParamValue(0) + "," + csvParamValue(1) + "," + csvParamValue(2)
                        '-----スペースの挿入↑-----
                        If seqParameter(3) <> 0 Then
                        If (cbxNoParam4.DropDownStyle = ComboBoxStyle.Simple) Then
                            csvParamValue(1) = cbxNoParam4.Text
                            If (csvParamValue(1) = "") Then
                                MessageBox.Show("Please input parameter.")
                                Return
                            End If
                            Dim check As Byte
                            Dim check_bin As Integer
                            check_bin = parseHexParameter(csvParamValue(1))
                            check = Convert.ToByte(paraList(3)(4), 16)
                            If (check_bin > check) Then
                                MessageBox.Show("Parameter Range Over.")
                                Return
                            End If

                            csvParamValue(0) = paraList(3)(0) + " = " + csvParamValue(1)

                        Else
                            csvParamValue(0) = paraList_bin(3)(0)
                            csvParamValue(1) = Mid(paraList_bin(3)(1), 1, 2)

                        End If
                        csvParamValue(2) = "0"

                        '-----スペースの挿入↓-----
                        CSVparameterCount = CSVparameterCount + 1
                        ReDim Preserve commandArray(CSVparameterCount - 1)
                        commandArray(CSVparameterCount - 1) = "    " + csvParamValue(0) + "," + csvParamValue(1) + "," + csvParamValue(2)
                        '-----スペースの挿入↑-----
                        End If
                    End If
            End Select
        End If

        ' The header line holds the name, the two-character code and CSVparameterCount. Example: a
        ' command with two unmerged parameters gives "name,XX,3".
        csvParamValue(0) = seqLineData(0)
        csvParamValue(1) = Mid(seqLineData(1), 1, 2)

        csvParamValue(2) = CStr(CSVparameterCount)
        commandArray(0) = csvParamValue(0) + "," + csvParamValue(1) + "," + csvParamValue(2)

        ' 64 matches the grid's fixed rows 00 to 3F. Example: a 62-line list plus a three-line
        ' block makes 65, which is rejected.
        addCommand = CByte(sequenceList.Length + CSVparameterCount)

        If addCommand > 64 Then
            MessageBox.Show("Sequence List Range Over.")
            Return
        End If

        cmdLineIndex = dgvSequenceList.CurrentRow.Index
        cols = dgvSequenceList.CurrentCell.ColumnIndex

        ' The grid always has 64 rows, and rows past the end of the list are blank and refused. A
        ' new block therefore always goes before an existing line and is never appended after the
        ' last one.
        If cmdLineIndex >= sequenceList.Length Then
            MessageBox.Show("Please select a command line.")
            Exit Sub
        End If

        Dim z As String()
        z = sequenceList(cmdLineIndex).Split(CChar(","))

        rowsPara = Convert.ToByte(z(2), 10)
        ' Inserting above a parameter line would split that line from its command, so only a row
        ' whose third field is nonzero is accepted as the insertion point.
        If rowsPara = 0 Then
            MessageBox.Show("Cannot insert Command in the parameter area.")
            Exit Sub
        End If

        addLineNumIdx = CByte(sequenceList.Length)
        ' addLineNum is the last index of the enlarged list: the old length minus 1, plus the
        ' block size.
        addLineNum = CByte(addLineNumIdx - 1 + CSVparameterCount)
        ReDim Preserve sequenceList(addLineNum)

        ' Lines are copied from the end downward so that none is overwritten before it has moved.
        ' Example: a length of 5 with 3 lines inserted at index 2 gives addLineNum 7, then 7←4,
        ' 6←3 and 5←2.
        For cntLnIdx As Integer = addLineNum To cmdLineIndex + CSVparameterCount Step -1
            sequenceList(cntLnIdx) = sequenceList(cntLnIdx - CSVparameterCount)
        Next

        ' The block fills indexes cmdLineIndex onward, leaving the selected command directly below
        ' the new block.
        For cntCmd As Byte = 0 To CSVparameterCount - 1
            sequenceList(cntCmd + cmdLineIndex) = commandArray(cntCmd)
        Next

        ' The edited list is published to MM3609.GlobalSequenceList after every insert.
        MM3609.GlobalSequenceList = sequenceList

        dgvSequenceList.Rows.Clear()
        ' The breakpoint count is reset together with the cleared rows.
        sequenceBreakPointCount = 0

        ' All 64 rows are rebuilt. Rows past the list end get only their index, and the others
        ' show fields 0 and 1 of their line.
        For cntSq As Integer = 0 To 63
            If cntSq < sequenceList.Length Then

                Dim z1 As String()
                ' The extra comma makes sure the split yields at least two fields, even for a line
                ' with no comma.
                z1 = (sequenceList(cntSq) & ",").Split(CChar(","))
                ' Hex adds no leading zero, so rows 0 to 15 are padded to "00" through "0F" to
                ' keep two digits like the rows after them.
                If cntSq < 16 Then
                    dgvSequenceList.Rows.Add("0" + Hex(cntSq), "", z1(0), z1(1))
                Else
                    dgvSequenceList.Rows.Add(Hex(cntSq), "", z1(0), z1(1))
                End If
            Else
                If cntSq < 16 Then
                    dgvSequenceList.Rows.Add("0" + Hex(cntSq), "", "", "")
                Else
                    dgvSequenceList.Rows.Add(Hex(cntSq), "", "", "")
                End If
            End If
        Next
        ' The edited row is scrolled to sit five rows below the top of the grid, or the grid goes
        ' to the top when the row is near the start.
        If cmdLineIndex > 5 Then
            dgvSequenceList.FirstDisplayedScrollingRowIndex = cmdLineIndex - 5
        Else
            dgvSequenceList.FirstDisplayedScrollingRowIndex = 0
        End If

        'カレントセル設定。最後に実行！！これを行しないとdgvが選択されていなくて使えない。
        dgvSequenceList(cols, cmdLineIndex).Selected = True

    End Sub

    ''' <summary>
    ''' Removes the selected command and its parameter lines as one block, using the line count in
    ''' the command's third field, and then rebuilds the grid in the same way as the insert handler.
    ''' </summary>
    Private Sub btnDelSeqCmmand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelSeqCmmand.Click

        Dim rowsPara As Byte, deleteCommand As Integer
        Dim cmdLineIndex, cols As Integer
        Dim addLineNum As Byte, cntLnIdx As Integer

        cmdLineIndex = dgvSequenceList.CurrentRow.Index
        cols = dgvSequenceList.CurrentCell.ColumnIndex

        If cmdLineIndex >= sequenceList.Length Then
            MessageBox.Show("Please select a command line.")
            Exit Sub
        End If

        Dim z As String()
        z = sequenceList(cmdLineIndex).Split(CChar(","))
        ' On a command line, field 2 is the number of lines its block spans, the command itself
        ' included. On a parameter line it is 0.
        rowsPara = Convert.ToByte(z(2), 10)

        If rowsPara = 0 Then
            MessageBox.Show("Cannot delete only the parameter.")
            Exit Sub
        Else
            'sequence listのサイズ
            addLineNum = CByte(sequenceList.Length)
            '文字列サイズ追加
            deleteCommand = addLineNum - 1 - rowsPara

            ' deleteCommand is the new last index, and each line moves up by rowsPara. Example: a
            ' length of 8 with a three-line command at index 2 gives 4, copies 2←5, 3←6 and 4←7,
            ' and the list is then cut to five lines. If the block is last, the loop does not run
            ' and only the cut applies.
            For cntLnIdx = CByte(cmdLineIndex) To deleteCommand
                sequenceList(cntLnIdx) = sequenceList(CByte(cntLnIdx + rowsPara))
            Next
            'sequence listのサイズエンドラインをデリート
            ReDim Preserve sequenceList(deleteCommand)

            ' The shortened list is published the same way as after an insert.
            MM3609.GlobalSequenceList = sequenceList
            'dgvのデータを一旦クリア
            dgvSequenceList.Rows.Clear()
            sequenceBreakPointCount = 0

            ' This rebuild matches the insert handler: 64 rows, two-digit hex indexes, and blank
            ' rows past the list end.
            For cntSq As Integer = 0 To 63
                If cntSq < sequenceList.Length Then
                    Dim z1 As String()
                    z1 = (sequenceList(cntSq) & ",").Split(CChar(","))
                    If cntSq < 16 Then
                        dgvSequenceList.Rows.Add("0" + Hex(cntSq), "", z1(0), z1(1))
                    Else
                        dgvSequenceList.Rows.Add(Hex(cntSq), "", z1(0), z1(1))
                    End If
                Else
                    If cntSq < 16 Then
                        dgvSequenceList.Rows.Add("0" + Hex(cntSq), "", "", "")
                    Else
                        dgvSequenceList.Rows.Add(Hex(cntSq), "", "", "")
                    End If
                End If
            Next

            ' The same scroll rule as in the insert handler applies, and the cell is reselected
            ' last.
            If cmdLineIndex > 5 Then
                dgvSequenceList.FirstDisplayedScrollingRowIndex = cmdLineIndex - 5
            Else
                dgvSequenceList.FirstDisplayedScrollingRowIndex = 0
            End If

            'カレントセル設定。最後に実行！！これを行しないとdgvが選択されていなくて使えない。
            dgvSequenceList(cols, cmdLineIndex).Selected = True
        End If

    End Sub

    ''' <summary>
    ''' Refills cbxCommand with field 0 (the name) of each command in the chosen group, so that
    ''' cbxCommand's index lines up with commandList(group) for the insert handler.
    ''' </summary>
    Private Sub cbxGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxGroup.SelectedIndexChanged

        Dim selectedGroup, commandCount As Integer
        Dim strCommand() As String
        selectedGroup = cbxGroup.SelectedIndex
        cbxCommand.Items.Clear()

        For commandCount = 0 To commandList(selectedGroup).Length - 1
            strCommand = commandList(selectedGroup)(commandCount).Split(CChar(","))
            cbxCommand.Items.Add(strCommand(0))
        Next

        ' The first command is preselected, so cbxCommand always holds a usable index when the
        ' insert button is used.
        cbxCommand.SelectedIndex = 0

    End Sub

#End Region

End Class
