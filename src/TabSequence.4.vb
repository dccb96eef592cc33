' Edits a list of up to 64 comma-separated sequence commands and mirrors it in a 64-row grid,
' whose columns hold a two-digit hex step label, a breakpoint mark, and the first two fields of
' each command. The grid handlers clear, save, load, append or insert .seq files, and always
' replace the whole sequenceList array, publish it to GlobalSequenceList, reset the breakpoint
' count and rebuild every grid row. The third field of a command, read as decimal, is zero for
' parameter steps; breakpoints and insertions are refused there. The write handler sends the
' second field of every entry, read as hex, to the sequencer RAM at the entry's index.
Imports System
Imports System.Windows.Forms
Imports System.IO
Imports System.Text

Partial Public Class TabSequence
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Toggles the breakpoint mark in column 1 for the double-clicked row, keeping
    ''' sequenceBreakPointCount equal to the number of marked rows.
    ''' </summary>
    Private Sub dgvSequenceList_CellDoubleClick(ByVal sender As Object, _
              ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
              Handles dgvSequenceList.CellDoubleClick
        Dim commandList() As String
        Dim currentRowIndex As Integer
        Dim currentCommand As String
        Dim currentCommandHex As Byte

        'Get Current Row Index
        currentRowIndex = dgvSequenceList.CurrentRow.Index
        ' Grid rows past the end of sequenceList are blank filler rows with no command to parse,
        ' so they cannot hold a breakpoint.
        If currentRowIndex >= sequenceList.Length Then Return

        currentCommand = sequenceList(currentRowIndex)
        ' The third field (index 2) is parsed as a decimal byte; a line with fewer than three
        ' fields throws here.
        commandList = currentCommand.Split(",")

        'Get Current Command (Hex)
        currentCommandHex = Convert.ToByte(commandList(2), 10)

        'It can not put a Break Point on Parameter Column.
        If currentCommandHex <> 0 Then
            ' A breakpoint is allowed only while commands plus existing breakpoints stay under 64;
            ' for example, 60 commands with 3 breakpoints gives 63, so a fourth may be set, but a
            ' fifth is refused because the sum is then 64.
            If dgvSequenceList(1, currentRowIndex).Value = "" Then
                '64 is the limit of sequence number.
                If sequenceList.Length + sequenceBreakPointCount < 64 Then
                    dgvSequenceList(1, currentRowIndex).Value = "o"
                    sequenceBreakPointCount = sequenceBreakPointCount + 1
                Else
                    MessageBox.Show("You can not set BreakPoints")
                End If
            Else
                ' Removing a mark always decrements, so the count stays in step with the grid.
                dgvSequenceList(1, currentRowIndex).Value = ""
                sequenceBreakPointCount = sequenceBreakPointCount - 1
            End If
        End If

    End Sub

    ''' <summary>
    ''' Empties the sequence and shows 64 blank rows, labelled 00 to 3F, so the grid keeps its fixed
    ''' size.
    ''' </summary>
    Private Sub btnClearSequenceList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearSequenceList.Click
        Dim i As Integer

        ' An empty array rather than Nothing keeps every later use of sequenceList.Length valid.
        sequenceList = New String() {}
        GlobalSequenceList = sequenceList
        dgvSequenceList.Rows.Clear()
        sequenceBreakPointCount = 0

        'add 64 rows
        For i = 0 To 63
            If i < 16 Then
                ' Hex gives a single digit below 16, so "0" is prefixed to keep every label two
                ' digits wide, for example 0 becomes "00" and 10 becomes "0A".
                dgvSequenceList.Rows.Add("0" & Hex(i), "", "", "")
            Else
                dgvSequenceList.Rows.Add(Hex(i), "", "", "")
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Writes each sequence entry as its own line, in list order, to the file chosen in the dialog;
    ''' cancelling the dialog writes nothing.
    ''' </summary>
    Private Sub btnSaveSequenceList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveSequenceList.Click
        Dim strFilePath As String
        Dim intFileNo As Integer

        SaveFileDialog1.InitialDirectory = Utility.strCurrentDir & "\UserData"
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then

            strFilePath = SaveFileDialog1.FileName
            ' FreeFile supplies an unused file number for the legacy FileOpen/PrintLine calls.
            intFileNo = FreeFile()
            FileOpen(intFileNo, strFilePath, OpenMode.Output)

            For i = 0 To sequenceList.Length - 1
                PrintLine(intFileNo, sequenceList(i))
            Next
            ' With no argument, FileClose closes every file opened through FileOpen, including the
            ' one just written.
            FileClose()
        End If

    End Sub

    ''' <summary>
    ''' Replaces the whole sequence with the non-blank lines of a .seq file; on any rejection or
    ''' read error, the previous list is restored and the grid is left as it was.
    ''' </summary>
    Private Sub btnLoadSequenceList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadSequenceList.Click
        Dim n As Integer = 0
        Dim commandList() As String
        Dim dlg As New System.Windows.Forms.OpenFileDialog()
        With dlg
            .InitialDirectory = Utility.strCurrentDir & "\UserData"
            .Filter = "Sequence(*.seq)|*.seq"
            .DefaultExt = "seq"
        End With
        Dim strResult As String = dlg.ShowDialog()

        If strResult = System.Windows.Forms.DialogResult.OK Then
            Dim fileName As String = dlg.FileName
            Dim fileNameList() As String
            Dim readFileName As String
            Dim readData As String = ""
            Dim lines As ArrayList

            ' Only the last path segment is kept, for use in the error message.
            fileNameList = fileName.Split("\")
            readFileName = fileNameList(fileNameList.Length - 1)

            lines = New ArrayList
            Dim count2 As Integer = 0
            ' Snapshot that each failure path puts back into sequenceList.
            Dim previousSequenceList() As String = sequenceList
            ' The single empty element is overwritten by the first non-blank line, which the check
            ' below guarantees exists.
            sequenceList = New String() {""}
            Dim sequenceStepCount As Integer = 0
            ' The process current directory is changed here.
            Directory.SetCurrentDirectory(Utility.strCurrentDir & "\UserData")
            Try
                ' The file is decoded as Shift_JIS.
                Using fi As StreamReader = New StreamReader(dlg.FileName, Encoding.GetEncoding("Shift_JIS"))
                    readData = fi.ReadLine
                    ' In VB, Nothing compares equal to "", so an empty file is rejected here as
                    ' well as one whose first line is blank.
                    If readData = "" Then
                        MessageBox.Show("The format of " & readFileName & " is wrong.")
                        sequenceList = previousSequenceList
                        Return
                    End If
                    While Not readData Is Nothing

                        If readData = "" Then
                            '1Line Skip
                        Else
                            ' ReDim Preserve to index n makes the array n+1 long, so it grows by
                            ' one per stored line.
                            ReDim Preserve sequenceList(sequenceStepCount)
                            sequenceList(sequenceStepCount) = readData
                            sequenceStepCount = sequenceStepCount + 1
                        End If

                        ' The limit is checked after each stored line, so 64 commands are accepted
                        ' and the 65th causes rejection.
                        If sequenceStepCount > 64 Then
                            MessageBox.Show("The number of sequence command is over the upper limit.")
                            fi.Close()
                            sequenceList = previousSequenceList
                            Return
                        End If

                        lines.Add(readData)
                        readData = fi.ReadLine

                        count2 = count2 + 1
                    End While

                End Using
            Catch ex As Exception
                ' Any read or encoding exception also restores the previous list.
                MessageBox.Show(ex.Message)
                sequenceList = previousSequenceList
                Return
            End Try
            ' GlobalSequenceList is published only after the file has been read completely and
            ' accepted.
            GlobalSequenceList = sequenceList

            dgvSequenceList.Rows.Clear()
            sequenceBreakPointCount = 0
            'add 64 rows
            For i = 0 To 63
                If i < sequenceList.Length Then
                    Dim currentCommand As String = sequenceList(i)
                    ' A comma is appended so that a line without one still yields two fields; for
                    ' example, "A" splits into {"A", ""}, which fills columns 2 and 3.
                    commandList = (currentCommand & ",").Split(",")
                    If i < 16 Then
                        dgvSequenceList.Rows.Add("0" & Hex(i), "", commandList(0), commandList(1))
                    Else
                        dgvSequenceList.Rows.Add(Hex(i), "", commandList(0), commandList(1))
                    End If
                Else
                    If i < 16 Then
                        dgvSequenceList.Rows.Add("0" & Hex(i), "", "", "")
                    Else
                        dgvSequenceList.Rows.Add(Hex(i), "", "", "")
                    End If
                End If

            Next
            ' Sets the row-header background of the rebuilt grid to light gray.
            dgvSequenceList.RowHeadersDefaultCellStyle.BackColor = Color.LightGray

        End If
    End Sub

    ''' <summary>
    ''' Appends the non-blank lines of a .seq file after the current commands; any rejection leaves
    ''' sequenceList and the grid unchanged.
    ''' </summary>
    Private Sub btnAddSequenceList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddSequenceList.Click
        Dim commandList() As String
        Dim dlg As New System.Windows.Forms.OpenFileDialog()
        Dim strResult As Integer

        With dlg
            .InitialDirectory = Utility.strCurrentDir & "\UserData"
            .Filter = "SequenceFile(*.seq)|*.seq"
            .DefaultExt = "seq"
        End With

        strResult = dlg.ShowDialog()

        If strResult = System.Windows.Forms.DialogResult.OK Then
            Dim fileName As String = dlg.FileName
            Dim fileNameList() As String
            Dim readFileName As String
            Dim readData As String = ""
            Dim lines As ArrayList

            fileNameList = fileName.Split("\")
            readFileName = fileNameList(fileNameList.Length - 1)

            lines = New ArrayList
            Dim count2 As Integer = 0
            ' The file is read into additionalSequenceList, so failures before the merge touch
            ' only this buffer.
            additionalSequenceList = New String() {""}
            Dim sequenceStepCount As Integer = 0
            Try
                ' The full path chosen in the dialog is used.
                Using fi As StreamReader = New StreamReader(fileName, Encoding.GetEncoding("Shift_JIS"))

                    readData = fi.ReadLine
                    If readData = "" Then
                        MessageBox.Show("The format of " & readFileName & " is wrong.")
                        Return
                    End If
                    While Not readData Is Nothing
                        If readData = "" Then
                            '1Line Skip
                        Else
                            ReDim Preserve additionalSequenceList(sequenceStepCount)
                            additionalSequenceList(sequenceStepCount) = readData
                            sequenceStepCount = sequenceStepCount + 1
                        End If
                        ' Reading stops as soon as 63 lines are stored, so a file of 63 or more
                        ' commands is always refused, even when the list is empty.
                        If sequenceStepCount >= 63 Then
                            MessageBox.Show("Sequence List is Range Over")
                            Return
                        End If

                        lines.Add(readData)
                        readData = fi.ReadLine

                        count2 = count2 + 1
                    End While

                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Return
            End Try

            ' Combined size check; for example, 50 existing plus 15 new gives 65 and is refused,
            ' while 50 plus 14 is accepted.
            If sequenceList.Length + additionalSequenceList.Length > 64 Then
                MessageBox.Show("The number of sequence command is over the upper limit.")
                Return
            End If

            ' A Byte suffices for the length, because the check above keeps the merged list at 64
            ' or fewer.
            Dim loadCurrentSequenceLength As Byte = sequenceList.Length

            ' Each pass grows the array by one and fills the new last slot; for example, 5
            ' existing entries plus 3 new ones fill indices 5, 6 and 7 and end with a length of 8.
            For i As Byte = 0 To additionalSequenceList.Length - 1
                ReDim Preserve sequenceList(loadCurrentSequenceLength)
                sequenceList(loadCurrentSequenceLength) = additionalSequenceList(i)
                loadCurrentSequenceLength = sequenceList.Length
            Next
            GlobalSequenceList = sequenceList
            dgvSequenceList.Rows.Clear()
            sequenceBreakPointCount = 0
            'add 64 rows
            For i = 0 To 63
                If i < sequenceList.Length Then
                    Dim currentCommand As String = sequenceList(i)
                    commandList = (currentCommand & ",").Split(",")
                    If i < 16 Then
                        dgvSequenceList.Rows.Add("0" & Hex(i), "", commandList(0), commandList(1))
                    Else
                        dgvSequenceList.Rows.Add(Hex(i), "", commandList(0), commandList(1))
                    End If
                Else
                    If i < 16 Then
                        dgvSequenceList.Rows.Add("0" & Hex(i), "", "", "")
                    Else
                        dgvSequenceList.Rows.Add(Hex(i), "", "", "")
                    End If
                End If
            Next
            ' Scrolls so that the last commands are in view; for example, a 30-entry list puts row
            ' 20 at the top.
            If sequenceList.Length > 10 Then
                dgvSequenceList.FirstDisplayedScrollingRowIndex = sequenceList.Length - 10


            Else
                dgvSequenceList.FirstDisplayedScrollingRowIndex = 0
            End If
            ' Selects the command cell of the last appended entry.
            dgvSequenceList(2, sequenceList.Length - 1).Selected() = True

        End If

    End Sub

    ''' <summary>
    ''' Inserts the non-blank lines of a .seq file in front of the current grid row, which must be a
    ''' command row inside the list.
    ''' </summary>
    Private Sub btnInsertSequenceList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInsertSequenceList.Click
        Dim loadCurrentSequenceLength As Byte
        Dim currentSequenceLength As Byte
        Dim loadSequenceLength As Byte
        Dim commandList() As String
        Dim dlg As New System.Windows.Forms.OpenFileDialog()
        Dim strResult As Integer

        With dlg
            .InitialDirectory = Utility.strCurrentDir & "\UserData"
            .Filter = "equenceFile(*.seq)|*.seq"
            .DefaultExt = "seq"
        End With

        strResult = dlg.ShowDialog()

        If strResult = System.Windows.Forms.DialogResult.OK Then
            Dim fileName As String = dlg.FileName
            Dim fileNameList() As String
            Dim readFileName As String
            Dim readData As String = ""
            Dim lines As ArrayList

            fileNameList = fileName.Split("\")
            readFileName = fileNameList(fileNameList.Length - 1)

            lines = New ArrayList
            Dim count2 As Integer = 0
            additionalSequenceList = New String() {""}
            Dim sequenceStepCount As Integer = 0

            Try
                Using fi As StreamReader = New StreamReader(fileName, Encoding.GetEncoding("Shift_JIS"))

                    readData = fi.ReadLine
                    If readData = "" Then
                        MessageBox.Show("The format of " & readFileName & " is wrong.")
                        Return
                    End If
                    While Not readData Is Nothing
                        If readData = "" Then
                            '1Line Skip
                        Else
                            ReDim Preserve additionalSequenceList(sequenceStepCount)
                            additionalSequenceList(sequenceStepCount) = readData
                            sequenceStepCount = sequenceStepCount + 1
                        End If
                        If sequenceStepCount >= 63 Then
                            MessageBox.Show("The number of sequence command is over the upper limit.")
                            Return
                        End If

                        lines.Add(readData)
                        readData = fi.ReadLine

                        count2 = count2 + 1
                    End While

                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Return
            End Try

            If sequenceList.Length + additionalSequenceList.Length > 64 Then
                MessageBox.Show("The number of sequence command is over the upper limit.")
                Return
            End If

            Dim insertRowIndex As Integer
            Dim insertColumnIndex As Integer
            Dim currentCommand As String
            Dim commandHex As Byte
            Dim newCommandList() As String

            ' The file has already been read, so choosing a filler row below the list silently
            ' discards what was read.
            insertRowIndex = dgvSequenceList.CurrentRow.Index
            If insertRowIndex >= sequenceList.Length Then Return
            insertColumnIndex = dgvSequenceList.CurrentCell.ColumnIndex

            currentCommand = sequenceList(insertRowIndex)
            newCommandList = currentCommand.Split(",")

            ' As with breakpoints, field 2 equal to zero marks a parameter step, and inserting
            ' there would split a command from its parameters.
            commandHex = Convert.ToByte(newCommandList(2), 10)

            If commandHex = 0 Then
                MessageBox.Show("Cannot insert Command in the parameter area.")
                Return
            End If

            currentSequenceLength = sequenceList.Length
            loadSequenceLength = additionalSequenceList.Length
            'Insert
            loadCurrentSequenceLength = currentSequenceLength + loadSequenceLength - 1
            ' New last index is old length plus inserted count minus 1; for example, 5 entries
            ' plus 2 new ones gives index 6, for a length of 7.
            ReDim Preserve sequenceList(loadCurrentSequenceLength)
            ' Entries are shifted toward the end, going downward so that none is overwritten
            ' before it is copied; with 5 entries, 2 new ones and row 1, indices 6 to 3 receive
            ' the old entries 4 to 1.
            For i As Integer = loadCurrentSequenceLength To insertRowIndex + loadSequenceLength Step -1
                sequenceList(i) = sequenceList(i - loadSequenceLength)
            Next

            ' The new entries fill the gap opened at the insert row; in the example, they land at
            ' indices 1 and 2, before the old entry 1.
            For i As Byte = 0 To loadSequenceLength - 1
                sequenceList(i + insertRowIndex) = additionalSequenceList(i)
            Next

            GlobalSequenceList = sequenceList
            dgvSequenceList.Rows.Clear()
            sequenceBreakPointCount = 0
            'add 64 rows
            For i = 0 To 63
                If i < sequenceList.Length Then
                    Dim loadCurrentCommand As String = sequenceList(i)
                    commandList = (loadCurrentCommand & ",").Split(",")
                    If i < 16 Then
                        dgvSequenceList.Rows.Add("0" & Hex(i), "", commandList(0), commandList(1))
                    Else
                        dgvSequenceList.Rows.Add(Hex(i), "", commandList(0), commandList(1))
                    End If
                Else
                    If i < 16 Then
                        dgvSequenceList.Rows.Add("0" & Hex(i), "", "", "")
                    Else
                        dgvSequenceList.Rows.Add(Hex(i), "", "", "")
                    End If
                End If
            Next
            ' Scrolls so that the insert row sits about five rows below the top of the view.
            If insertRowIndex > 5 Then
                dgvSequenceList.FirstDisplayedScrollingRowIndex = insertRowIndex - 5
            Else
                dgvSequenceList.FirstDisplayedScrollingRowIndex = 0
            End If

            ' Reselects the originally chosen column on the insert row, which now holds the first
            ' inserted command.
            dgvSequenceList(insertColumnIndex, insertRowIndex).Selected() = True

        End If
    End Sub

    ''' <summary>
    ''' Writes each sequence entry to the sequencer RAM at the address equal to its index;
    ''' breakpoint marks are not sent.
    ''' </summary>
    Private Sub btnWriteAFE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWriteAFE.Click
        Dim currentCommand As String
        Dim currentCommandList() As String

        For i = 0 To sequenceList.Length - 1
            currentCommand = sequenceList(i)
            currentCommandList = currentCommand.Split(",")

            ' The second field (index 1), shown in grid column 3, is parsed as a hex byte; a value
            ' that is not hex or is above FF throws, and the loop stops there.
            MainForm.Commander.WriteSequencerRAM(i, Convert.ToByte(currentCommandList(1), 16))
        Next

    End Sub


#Region "Delivery and Check"

    ''' <summary>
    ''' Returns the combo box's usable index and sets tabSequenceError when nothing valid was
    ''' chosen; this function only ever sets that flag, never clears it.
    ''' </summary>
    Private Function checkComboBox(ByVal combobox As ComboBox) As Integer
        Dim selectedIndex As Integer

        selectedIndex = combobox.SelectedIndex
        ' When no item is selected, typed text counts as item 0, and an empty box is an error
        ' returning -1.
        If selectedIndex = -1 Then
            If combobox.Text = "" Then
                tabSequenceError = True
            Else
                selectedIndex = 0
            End If
        ElseIf selectedIndex = 0 Then
            ' Item 0 with an empty text is treated as no selection, returning -1 and flagging the
            ' error.
            If combobox.Text = "" Then
                selectedIndex = -1
                tabSequenceError = True
            End If
        End If

        Return selectedIndex

    End Function

#End Region


End Class
