' Builds a new sequence entry from the group, command and up to four parameter selections, appends
' it to the shared sequenceList, and redraws the 64-row sequence grid. The click handler looks up
' the command's comma-separated definition in commandList, then for each parameter slot reads the
' label definition from labelList and the chosen value from parameterList. It turns these into one
' header row plus indented parameter rows, and merges pairs of slots whose label definitions share
' field 3. parseHexParameter serves the free-text parameter boxes, so that text that is not a
' valid byte fails the per-label upper limit. The class state it reads and changes is
' tabSequenceError, sequenceList, sequenceBreakPointCount and dgvSequenceList.
Partial Public Class TabSequence
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Output rows are comma-separated "text,code,count" strings. Index 0 is the header for the
    ''' command, and the parameter rows follow it. Any validation failure exits before sequenceList
    ''' is touched, so a rejected input leaves the list and grid as they were.
    ''' </summary>
    Private Sub btnAddSeqCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSeqCommand.Click        'Add CommandCode
        Dim addCommand() As String                      'Command to Add
        Dim groupNo As Integer                          'Group No
        Dim commandNo As Integer                        'Command No
        Dim addGroupNo As Byte                          'Group No Index
        Dim addCommandNo As Byte                        'Command No Index
        Dim additionalIndex As Integer                  'Additional Command Index
        Dim additionalCommandCount As Integer           'Additional Command Count
        Dim additionalDataRow As Byte                   'Additional DataRow
        Dim calDataRow As Integer                       'Sequence List Count
        Dim commandSplitCode As String                  'Split Code
        Dim commandParameterArrangeCode()() As String   'Data Arrange Code
        Dim commandGroupParam() As Integer              'GroupNo's Parameter Value
        Dim addParameter()() As String                  'Parameter to Add
        Dim checkValue As Integer

        ' The combo box results are used directly as indices into commandList and parameterList
        ' below, so each one must fall inside those tables.
        groupNo = checkComboBox(Me.cbxGroup)
        commandNo = checkComboBox(Me.cbxCommand)
        checkValue = checkComboBox(Me.cbxNoParam1)
        Dim checkValue2 As Integer = checkComboBox(Me.cbxNoParam2)
        Dim checkValue3 As Integer = checkComboBox(Me.cbxNoParam3)
        Dim checkValue4 As Integer = checkComboBox(Me.cbxNoParam4)

        'Input Value Check

        If tabSequenceError = True Then
            MessageBox.Show("Illegal Data exist in Sequence Editor.")
            tabSequenceError = False
            Exit Sub
        End If

        ' Field 0 of the command definition becomes the header text, and the first two characters
        ' of field 1 become the header code. Fields 2 to 5 are the labelList and parameterList
        ' indices for the four parameter slots.
        commandSplitCode = commandList(groupNo)(commandNo)
        addCommand = commandSplitCode.Split(",")

        ReDim commandGroupParam(3)
        commandGroupParam(0) = CInt(addCommand(2))
        commandGroupParam(1) = CInt(addCommand(3))
        commandGroupParam(2) = CInt(addCommand(4))
        commandGroupParam(3) = CInt(addCommand(5))

        ReDim commandParameterArrangeCode(3)
        ' In each label definition, field 0 is the name used in "name = value" rows. Field 3
        ' decides whether two neighbouring slots merge, and field 4 is the hex upper limit for
        ' typed values.
        commandParameterArrangeCode(0) = labelList(commandGroupParam(0)).Split(",")
        commandParameterArrangeCode(1) = labelList(commandGroupParam(1)).Split(",")
        commandParameterArrangeCode(2) = labelList(commandGroupParam(2)).Split(",")
        commandParameterArrangeCode(3) = labelList(commandGroupParam(3)).Split(",")

        ReDim addParameter(3)
        ' Each slot's selected entry is split so that field 0 gives the row text and the first two
        ' characters of field 1 give its hex code.
        addParameter(0) = parameterList(commandGroupParam(0))(checkValue).Split(",")
        addParameter(1) = parameterList(commandGroupParam(1))(checkValue2).Split(",")
        addParameter(2) = parameterList(commandGroupParam(2))(checkValue3).Split(",")
        addParameter(3) = parameterList(commandGroupParam(3))(checkValue4).Split(",")

        additionalCommandCount = 0

        ' A group index of 0 marks an unused slot, so the count of non-zero indices selects the
        ' branch below. For example, indices 3,7,0,0 give a count of 2.
        For additionalIndex = 0 To 3

            If (commandGroupParam(additionalIndex) <> 0) Then additionalCommandCount = additionalCommandCount + 1
        Next

        Dim commandData() As String
        Dim additionalCommandData() As String

        ' calDataRow counts the rows built so far and starts at 1 to reserve index 0 for the
        ' header. The header is filled in last, once the final count is known.
        calDataRow = 1
        ReDim commandData(calDataRow - 1)
        ReDim additionalCommandData(2)

        'Command Execute
        Select Case additionalCommandCount
            ' A command with no parameter slots produces only the header row, and calDataRow stays
            ' 1.
            Case 0

            'AdditionalCommand = 1
            Case 1
                ' A Simple-style box takes typed hex text, while the other styles take the value
                ' from the chosen parameterList entry. Only typed text is checked against the
                ' label's limit.
                If cbxNoParam1.DropDownStyle = ComboBoxStyle.Simple Then
                    additionalCommandData(1) = cbxNoParam1.Text
                    If additionalCommandData(1) = "" Then
                        MessageBox.Show("Please input parameter.")
                        Exit Sub
                    End If

                    ' Text that is not hex or is above FF is reported as out of range.
                    ' Other values reach the limit check.
                    Dim pVal As Integer = parseHexParameter(additionalCommandData(1))
                    Dim pVal2 As Byte = Convert.ToByte(commandParameterArrangeCode(0)(4), 16)

                    ' For example, with a limit of "3F" (63), typing "40" gives 64 and is
                    ' rejected, and typing "ZZ" gives 256 and is also rejected.
                    If pVal > pVal2 Then
                        MessageBox.Show("Parameter Range Over.")
                        Exit Sub
                    End If

                    ' Typed values are shown as "name = value", and the typed text itself becomes
                    ' the code field.
                    additionalCommandData(0) = commandParameterArrangeCode(0)(0) & " = " & additionalCommandData(1)
                Else
                    additionalCommandData(0) = addParameter(0)(0)
                    additionalCommandData(1) = Mid(addParameter(0)(1), 1, 2)
                End If

                ' Parameter rows always carry 0 in the third field. Only the header row holds a
                ' count there.
                additionalCommandData(2) = CStr(CInt(0))

                calDataRow = calDataRow + 1
                ReDim Preserve commandData(calDataRow - 1)
                ' The four leading spaces indent parameter rows under their header. They stay part
                ' of the stored string and so are shown in the grid's text column.
                commandData(calDataRow - 1) = "    " & additionalCommandData(0) & "," & additionalCommandData(1) & "," & additionalCommandData(2)

            Case 2

                ' When both label definitions share field 3, the two slots become one row. Its
                ' text joins both entries with four spaces, and its code is the sum of both codes.
                ' For example, codes "10" and "05" give 16 + 5 = 21, which is passed to
                ' Utility.dec2hex. In this branch the parameter boxes' typed text is not read.
                If commandParameterArrangeCode(0)(3) = commandParameterArrangeCode(1)(3) Then
                    additionalCommandData(0) = addParameter(0)(0) & "    " & addParameter(1)(0)

                    Dim pVal1 As Byte = Convert.ToByte(Mid(addParameter(0)(1), 1, 2), 16)
                    Dim pVal2 As Byte = Convert.ToByte(Mid(addParameter(1)(1), 1, 2), 16)

                    pVal1 = pVal1 + pVal2
                    additionalCommandData(1) = Utility.dec2hex(pVal1)
                    additionalCommandData(2) = CStr(CInt(0))

                    calDataRow = calDataRow + 1
                    ReDim Preserve commandData(calDataRow - 1)
                    commandData(calDataRow - 1) = "    " & additionalCommandData(0) & "," & additionalCommandData(1) & "," & additionalCommandData(2)
                Else
                    ' When the slots do not merge, each slot gets its own row in order, using the
                    ' same typed-or-selected rule as the single-slot case.
                    If cbxNoParam1.DropDownStyle = ComboBoxStyle.Simple Then
                        additionalCommandData(1) = cbxNoParam1.Text
                        If additionalCommandData(1) = "" Then
                            MessageBox.Show("Please input parameter.")
                            Exit Sub
                        End If

                        Dim pVal As Integer = parseHexParameter(additionalCommandData(1))
                        Dim pVal2 As Byte = Convert.ToByte(commandParameterArrangeCode(0)(4), 16)

                        If pVal > pVal2 Then
                            MessageBox.Show("Parameter Range Over.")
                            Exit Sub
                        End If

                        additionalCommandData(0) = commandParameterArrangeCode(0)(0) & " = " & additionalCommandData(1)
                    Else
                        additionalCommandData(0) = addParameter(0)(0)
                        additionalCommandData(1) = Mid(addParameter(0)(1), 1, 2)
                    End If

                    additionalCommandData(2) = CStr(CInt(0))

                    calDataRow = calDataRow + 1
                    ReDim Preserve commandData(calDataRow - 1)
                    commandData(calDataRow - 1) = "    " & additionalCommandData(0) & "," & additionalCommandData(1) & "," & additionalCommandData(2)

                    ' The second row reuses additionalCommandData. Both of its first two fields
                    ' are overwritten in either branch before the row is written.
                    If cbxNoParam2.DropDownStyle = ComboBoxStyle.Simple Then
                        additionalCommandData(1) = cbxNoParam2.Text
                        If additionalCommandData(1) = "" Then
                            MessageBox.Show("Please input parameter.")
                            Exit Sub
                        End If

                        Dim pVal As Integer = parseHexParameter(additionalCommandData(1))
                        Dim pVal2 As Byte = Convert.ToByte(commandParameterArrangeCode(1)(4), 16)

                        If pVal > pVal2 Then
                            MessageBox.Show("Parameter Range Over.")
                            Exit Sub
                        End If

                        additionalCommandData(0) = commandParameterArrangeCode(1)(0) & " = " & additionalCommandData(1)
                    Else
                        additionalCommandData(0) = addParameter(1)(0)
                        additionalCommandData(1) = Mid(addParameter(1)(1), 1, 2)
                    End If

                    additionalCommandData(2) = CStr(CInt(0))

                    calDataRow = calDataRow + 1
                    ReDim Preserve commandData(calDataRow - 1)
                    commandData(calDataRow - 1) = "    " & additionalCommandData(0) & "," & additionalCommandData(1) & "," & additionalCommandData(2)
                End If
            Case Else

                'AdditionalCommand >= 3
                'Merge 1st -> 2nd
                If commandParameterArrangeCode(0)(3) = commandParameterArrangeCode(1)(3) Then

                    additionalCommandCount = additionalCommandCount - 1
                    additionalCommandData(0) = addParameter(0)(0) & "    " & addParameter(1)(0)
                    Dim pVal1 As Byte = Convert.ToByte(Mid(addParameter(0)(1), 1, 2), 16)
                    Dim pVal2 As Byte = Convert.ToByte(Mid(addParameter(1)(1), 1, 2), 16)

                    pVal1 = pVal1 + pVal2
                    additionalCommandData(1) = Utility.dec2hex(pVal1)
                    additionalCommandData(2) = CStr(CInt(0))

                    calDataRow = calDataRow + 1
                    ReDim Preserve commandData(calDataRow - 1)
                    commandData(calDataRow - 1) = "    " & additionalCommandData(0) & "," & additionalCommandData(1) & "," & additionalCommandData(2)
                Else
                    If cbxNoParam1.DropDownStyle = ComboBoxStyle.Simple Then
                        additionalCommandData(1) = cbxNoParam1.Text
                        If additionalCommandData(1) = "" Then
                            MessageBox.Show("Please input parameter.")
                            Exit Sub
                        End If

                        Dim pVal As Integer = parseHexParameter(additionalCommandData(1))
                        Dim pVal2 As Byte = Convert.ToByte(commandParameterArrangeCode(0)(4), 16)

                        If pVal > pVal2 Then
                            MessageBox.Show("Parameter Range Over.")
                            Exit Sub
                        End If

                        additionalCommandData(0) = commandParameterArrangeCode(0)(0) & " = " & additionalCommandData(1)
                    Else
                        additionalCommandData(0) = addParameter(0)(0)
                        additionalCommandData(1) = Mid(addParameter(0)(1), 1, 2)
                    End If

                    additionalCommandData(2) = CStr(CInt(0))

                    calDataRow = calDataRow + 1
                    ReDim Preserve commandData(calDataRow - 1)
                    commandData(calDataRow - 1) = "    " & additionalCommandData(0) & "," & additionalCommandData(1) & "," & additionalCommandData(2)

                    If cbxNoParam2.DropDownStyle = ComboBoxStyle.Simple Then
                        additionalCommandData(1) = cbxNoParam2.Text
                        If additionalCommandData(1) = "" Then
                            MessageBox.Show("Please input parameter.")
                            Exit Sub
                        End If

                        Dim pVal As Integer = parseHexParameter(additionalCommandData(1))
                        Dim pVal2 As Byte = Convert.ToByte(commandParameterArrangeCode(1)(4), 16)

                        If pVal > pVal2 Then
                            MessageBox.Show("Parameter Range Over.")
                            Exit Sub
                        End If

                        additionalCommandData(0) = commandParameterArrangeCode(1)(0) & " = " & additionalCommandData(1)
                    Else
                        additionalCommandData(0) = addParameter(1)(0)
                        additionalCommandData(1) = Mid(addParameter(1)(1), 1, 2)
                    End If

                    additionalCommandData(2) = CStr(CInt(0))

                    calDataRow = calDataRow + 1
                    ReDim Preserve commandData(calDataRow - 1)
                    commandData(calDataRow - 1) = "    " & additionalCommandData(0) & "," & additionalCommandData(1) & "," & additionalCommandData(2)
                End If

                'Marge 3rd -> 4th
                If commandGroupParam(3) <> 0 AndAlso commandParameterArrangeCode(2)(3) = commandParameterArrangeCode(3)(3) Then

                    additionalCommandCount = additionalCommandCount - 1
                    additionalCommandData(0) = addParameter(2)(0) & " && " & addParameter(3)(0)
                    Dim pVal1 As Byte = Convert.ToByte(Mid(addParameter(2)(1), 1, 2), 16)
                    Dim pVal2 As Byte = Convert.ToByte(Mid(addParameter(3)(1), 1, 2), 16)

                    pVal1 = pVal1 + pVal2
                    additionalCommandData(1) = Utility.dec2hex(pVal1)
                    additionalCommandData(2) = CStr(CInt(0))

                    calDataRow = calDataRow + 1
                    ReDim Preserve commandData(calDataRow - 1)
                    commandData(calDataRow - 1) = "    " & additionalCommandData(0) & "," & additionalCommandData(1) & "," & additionalCommandData(2)
                Else
                    If cbxNoParam3.DropDownStyle = ComboBoxStyle.Simple Then
                        additionalCommandData(1) = cbxNoParam3.Text
                        If additionalCommandData(1) = "" Then
                            MessageBox.Show("Please input parameter.")
                            Exit Sub
                        End If

                        Dim pVal As Integer = parseHexParameter(additionalCommandData(1))
                        Dim pVal2 As Byte = Convert.ToByte(commandParameterArrangeCode(2)(4), 16)

                        If pVal > pVal2 Then
                            MessageBox.Show("Parameter Range Over.")
                            Exit Sub
                        End If

                        additionalCommandData(0) = commandParameterArrangeCode(2)(0) & " = " & additionalCommandData(1)
                    Else
                        additionalCommandData(0) = addParameter(2)(0)
                        additionalCommandData(1) = Mid(addParameter(2)(1), 1, 2)
                    End If

                    additionalCommandData(2) = CStr(CInt(0))

                    calDataRow = calDataRow + 1
                    ReDim Preserve commandData(calDataRow - 1)
                    commandData(calDataRow - 1) = "    " & additionalCommandData(0) & "," & additionalCommandData(1) & "," & additionalCommandData(2)

                    ' When the fourth slot is unused and not merged, only the third slot's row is
                    ' added.
                    If commandGroupParam(3) <> 0 Then
                    If cbxNoParam4.DropDownStyle = ComboBoxStyle.Simple Then
                        additionalCommandData(1) = cbxNoParam4.Text
                        If additionalCommandData(1) = "" Then
                            MessageBox.Show("Please input parameter.")
                            Exit Sub
                        End If

                        Dim pVal As Integer = parseHexParameter(additionalCommandData(1))
                        Dim pVal2 As Byte = Convert.ToByte(commandParameterArrangeCode(3)(4), 16)

                        If pVal > pVal2 Then
                            MessageBox.Show("Parameter Range Over.")
                            Exit Sub
                        End If

                        additionalCommandData(0) = commandParameterArrangeCode(3)(0) & " = " & additionalCommandData(1)
                    Else
                        additionalCommandData(0) = addParameter(3)(0)
                        additionalCommandData(1) = Mid(addParameter(3)(1), 1, 2)
                    End If

                    additionalCommandData(2) = CStr(CInt(0))

                    calDataRow = calDataRow + 1
                    ReDim Preserve commandData(calDataRow - 1)
                    commandData(calDataRow - 1) = "    " & additionalCommandData(0) & "," & additionalCommandData(1) & "," & additionalCommandData(2)
                    End If
                End If

        End Select

        ' The header is written into index 0 only now, because its third field is the total row
        ' count including itself. For example, a command with two separate parameter rows gets a
        ' count of 3.
        additionalCommandData(0) = addCommand(0)
        additionalCommandData(1) = Mid(addCommand(1), 1, 2)
        additionalCommandData(2) = CStr(calDataRow)
        commandData(0) = additionalCommandData(0) & "," & additionalCommandData(1) & "," & additionalCommandData(2)

        'Split Caption and Command

        additionalDataRow = CByte(sequenceList.Length + calDataRow)
        If additionalDataRow > 64 Then
            'ParameterList Size Over 512Byte
            MessageBox.Show("Sequence List Range Over.")
            Exit Sub
        End If

        ' Rows are appended one at a time, growing sequenceList by one slot each time, so the
        ' header lands just before its parameter rows.
        For addGroupNo = 0 To calDataRow - 1
            addCommandNo = CByte(sequenceList.Length)
            ReDim Preserve sequenceList(addCommandNo)
            sequenceList(addCommandNo) = commandData(addGroupNo)
        Next

        'Data Add

        MM3609.GlobalSequenceList = sequenceList

        ' The grid is rebuilt from scratch with exactly 64 rows, and any index past the end of
        ' sequenceList gets an empty row. The breakpoint count is reset, and the second column is
        ' always left blank here.
        dgvSequenceList.Rows.Clear()
        sequenceBreakPointCount = 0

        For additionalIndex = 0 To 63
            If additionalIndex < sequenceList.Length Then

                Dim splitCommand As String = sequenceList(additionalIndex)
                Dim splitSeqData() As String = splitCommand.Split(",")

                ' Hex() gives no leading zero, so indices below 16 are padded to two digits. For
                ' example, 5 becomes "05" while 26 becomes "1A".
                If (additionalIndex < 16) Then
                    dgvSequenceList.Rows.Add("0" & Hex(additionalIndex), "", splitSeqData(0), splitSeqData(1))
                Else
                    dgvSequenceList.Rows.Add(Hex(additionalIndex), "", splitSeqData(0), splitSeqData(1))
                End If

            Else
                If (additionalIndex < 16) Then
                    dgvSequenceList.Rows.Add("0" & Hex(additionalIndex), "", "", "")
                Else
                    dgvSequenceList.Rows.Add(Hex(additionalIndex), "", "", "")
                End If
            End If
        Next

        ' This scrolls so that the last rows stay in view. For example, with 25 rows the first
        ' displayed row is 15, and with 10 or fewer rows the grid stays at the top.
        If sequenceList.Length > 10 Then
            dgvSequenceList.FirstDisplayedScrollingRowIndex = sequenceList.Length - 10
        Else
            dgvSequenceList.FirstDisplayedScrollingRowIndex = 0
        End If

        ' The text cell of the last row, which is the final row just added, is selected.
        dgvSequenceList.Item(2, sequenceList.Length - 1).Selected = True

    End Sub

    ''' <summary>
    ''' Returns the hex text as a value from 0 to 255, or 256 when it is not hex or is above FF.
    ''' </summary>
    Private Function parseHexParameter(ByVal text As String) As Integer
        ' Convert.ToByte with base 16 throws on text that is not hex and on values above FF. Any
        ' exception is mapped to 256, one more than the largest Byte limit, so the caller's limit
        ' check always rejects it.
        Try
            Return Convert.ToByte(text, 16)
        Catch ex As Exception
            Return 256
        End Try
    End Function

End Class
