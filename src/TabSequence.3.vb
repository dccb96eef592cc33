' Loads sequence, command, parameter, watch-list and coefficient text files into shared arrays and
' controls, then uses the loaded sequence with the grid to drive sequencer debugging on the
' device. The Load handler reads each file in Shift_JIS from the UserData or Settings folder under
' a base directory, switching the process working directory between folders so that relative file
' names resolve. The arrays it fills (sequenceList, groupList/commandList,
' labelList/parameterList, macWatchList, coeffList) are read later by the debug handlers. Run
' starts a polling timer, and the timer stops itself on certain steps; Stop also halts it.
Partial Public Class TabSequence
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Step order matters because each relative file name depends on the working directory set just
    ''' before it. An empty or missing first line in any file triggers Exit Sub for the whole
    ''' handler, so later files are never read. An exception from a read only shows its message, and
    ''' loading then continues with the next file.
    ''' </summary>
    Private Sub TabSequence_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strFilename As String
        Dim strFileline As String

        '------------ popuration on debug sequence--------------
        If (MainForm.AdvancedFlag) Then
            ' The debug and watch-list group boxes are usable only in advanced mode.
            gpbSequenceDebug.Enabled = True
            gpbMrfWatchList.Enabled = True
        Else
            gpbSequenceDebug.Enabled = False
            gpbMrfWatchList.Enabled = False
        End If

        ' The base directory is captured only once. Later loads reuse it, so the UserData and
        ' Settings switches below never nest inside each other.
        If strCurrentDir = "" Then
            strCurrentDir = System.IO.Directory.GetCurrentDirectory()
        End If
        '----------------------------------------------
        '----------------------------------searching sequence commands---------------------------------------------
        Dim strFileList As New ArrayList()

        strFileline = ""
        Dim lineCounter As Integer = 0
        Dim sequenceCounter As Integer = 0
        ' Reset to one empty entry so the first stored line overwrites index 0. If the file cannot
        ' be read, the list stays as that single blank entry.
        sequenceList = {""}
        '------------------------Get user data# directory-------------------------------------
        System.IO.Directory.SetCurrentDirectory(strCurrentDir & "\UserData")
        '--------------------------------------------------------------------------------------
        Try
            Using sr As New System.IO.StreamReader("sample_sequence.seq", System.Text.Encoding.GetEncoding("Shift_JIS"))
                'get the number of sequence commands.
                strFileline = sr.ReadLine()
                ' ReadLine returns Nothing on an empty file, and VB compares Nothing as equal to
                ' "", so an empty file also gets this message.
                If strFileline = "" Then
                    MessageBox.Show("The format of 'sample_sequence.seq' is wrong.")
                    Exit Sub
                End If
                ' Blank lines are skipped for the list but still go into strFileList and
                ' lineCounter.
                While strFileline IsNot Nothing
                    If strFileline = "" Then
                        'nop process
                    Else
                        ReDim Preserve sequenceList(sequenceCounter)
                        sequenceList(sequenceCounter) = strFileline
                        sequenceCounter += 1
                    End If
                    ' The check runs after storing, so the 63rd non-blank line aborts the entire
                    ' Load. A sequence file may therefore hold at most 62 commands if the
                    ' remaining files are to load.
                    If (sequenceCounter >= 63) Then
                        MessageBox.Show("The number of sequence command is over the upper limit.")
                        Exit Sub
                    End If
                    strFileList.Add(strFileline)
                    strFileline = sr.ReadLine()
                    lineCounter += 1
                End While

            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' Arrays are reference types, so the global shares this array rather than a copy.
        GlobalSequenceList = sequenceList
        '-----------------------populate sequence data to a datagrid view ------------------------------- 
        Dim seqDataIndex As Integer
        ' Always builds 64 rows, 00 to 3F; rows past the loaded list are blank. Hex(10) is "A", so
        ' rows below 16 get a leading "0" ("0A"), while 16 gives "10".
        For seqDataIndex = 0 To 63
            If seqDataIndex < sequenceList.Length Then
                ' Appending a comma guarantees at least two split parts, so "NOP" becomes
                ' {"NOP",""} and splitString(1) exists. Column 1 is left empty here; the debug
                ' code later reads it as the wait flag, where "o" marks a wait.
                Dim splitString() As String = (sequenceList(seqDataIndex) & ",").Split(",")
                If seqDataIndex < 16 Then
                    dgvSequenceList.Rows.Add("0" & Hex(seqDataIndex), "", splitString(0), splitString(1))
                Else
                    dgvSequenceList.Rows.Add(Hex(seqDataIndex), "", splitString(0), splitString(1))
                End If
            Else
                If seqDataIndex < 16 Then
                    dgvSequenceList.Rows.Add("0" & Hex(seqDataIndex), "", "", "")
                Else
                    dgvSequenceList.Rows.Add(Hex(seqDataIndex), "", "", "")
                End If
            End If
        Next
        dgvSequenceList.RowHeadersDefaultCellStyle.BackColor = Color.LightGray
        '------------------------------------------------------------------------------------------------
        '------------------------Get settings directory-------------------------------------
        System.IO.Directory.SetCurrentDirectory(strCurrentDir & "\Settings")
        '--------------------------------------------------------------------------------------
        '----------------------Get CmdList.txt of group and command list-----------------------------------
        Dim groupCounter As Integer = 0
        Dim commandCounter As Integer = 0
        strFileList.Clear()
        lineCounter = 0
        groupList = {""}
        commandList = New String(0)() {}
        ' listArrayIndex starts equal to strFileList.Count (0), so the first line is taken as a
        ' group name.
        Dim listArrayIndex As Integer = lineCounter
        Try
            '--------------------------read command data----------------------------------------------------------
            Using sr As New System.IO.StreamReader("CmdList.txt", System.Text.Encoding.GetEncoding("Shift_JIS"))
                strFileline = sr.ReadLine()
                If strFileline = "" Then
                    MessageBox.Show("The format of 'CmdList.txt' is wrong.")
                    Exit Sub
                End If
                While strFileline IsNot Nothing
                    If strFileline = "" Then
                        'nop process
                        groupCounter += 1
                        ' Count + 1 equals the list size after this blank line is added, so the
                        ' next line becomes a group name. For lines "G1","c1","","G2","c2", this
                        ' gives groupList {G1,G2} and commandList {{c1},{c2}}.
                        listArrayIndex = strFileList.Count + 1
                    ElseIf listArrayIndex = strFileList.Count Then
                        'group name process
                        ReDim Preserve groupList(groupCounter)
                        groupList(groupCounter) = strFileline
                        ReDim Preserve commandList(groupCounter)
                        ' Each group starts with one blank command so its first command overwrites
                        ' index 0; a group with no commands keeps {""}.
                        commandList(groupCounter) = {""}
                        commandCounter = 0


                    Else
                        'command name process
                        ReDim Preserve commandList(groupCounter)(commandCounter)
                        ' The inner array for the current group grows by one per command line.
                        commandList(groupCounter)(commandCounter) = strFileline
                        commandCounter += 1
                    End If
                    strFileList.Add(strFileline)
                    strFileline = sr.ReadLine()
                    lineCounter += 1
                End While
                '-----------------------------------------------------------------------------------------------
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        For groupIndex As Integer = 0 To groupList.Length - 1
            ' Only the text before the first comma of a group line is shown in the combo box.
            Dim groupNameSplit() As String = groupList(groupIndex).Split(",")
            cbxGroup.Items.Add(groupNameSplit(0))
        Next
        If cbxGroup.Items.Count < 32 Then
            ' The drop-down lists every group when there are fewer than 32 and caps at 32
            ' otherwise.
            cbxGroup.MaxDropDownItems = cbxGroup.Items.Count
        Else
            cbxGroup.MaxDropDownItems = 32
        End If
        '**************************************************************************************************************
        '----------------------Get ParameterList.txt of label and parameter list-----------------------------------
        strFileList.Clear()
        groupCounter = 0
        lineCounter = 0
        commandCounter = 0
        ' ParameterList.txt uses the same blank-line grouping as CmdList.txt: the first line of
        ' each block is a label and the rest are its parameters.
        listArrayIndex = lineCounter
        labelList = {""}
        parameterList = New String(0)() {}
        Try
            '--------------------------read parameter data----------------------------------------------------------
            Using sr As New System.IO.StreamReader("ParameterList.txt", System.Text.Encoding.GetEncoding("Shift_JIS"))
                strFileline = sr.ReadLine()
                If strFileline = "" Then
                    MessageBox.Show("The format of 'ParameterList.txt' is wrong.")
                    Exit Sub
                End If
                While strFileline IsNot Nothing
                    If strFileline = "" Then
                        'nop process
                        groupCounter += 1
                        listArrayIndex = strFileList.Count + 1
                    ElseIf listArrayIndex = strFileList.Count Then
                        'group name process
                        ReDim Preserve labelList(groupCounter)
                        labelList(groupCounter) = strFileline
                        ReDim Preserve parameterList(groupCounter)
                        parameterList(groupCounter) = {""}
                        commandCounter = 0


                    Else
                        'command name process
                        ReDim Preserve parameterList(groupCounter)(commandCounter)
                        parameterList(groupCounter)(commandCounter) = strFileline
                        commandCounter += 1
                    End If
                    strFileList.Add(strFileline)
                    strFileline = sr.ReadLine()
                    lineCounter += 1
                End While
                '-----------------------------------------------------------------------------------------------
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        '----------------------------------MRF WatchList-----------------------------------
        macWatchList = {""}
        ' lineCounter here indexes only non-blank watch-list lines, so entries are packed without
        ' gaps.
        lineCounter = 0
        Try
            Using sr As New System.IO.StreamReader("MRFWatchList.txt", System.Text.Encoding.GetEncoding("Shift_JIS"))
                strFileline = sr.ReadLine()
                If strFileline = "" Then
                    ' Both messages are shown, one after the other, before the handler exits.
                    MessageBox.Show("MRFWatchList.txtのフォーマットが違います")
                    MessageBox.Show("The format of 'MRFWatchList.txt' is wrong.")
                    Exit Sub
                End If
                While strFileline IsNot Nothing
                    If strFileline = "" Then
                        'nop process
                    Else
                        ReDim Preserve macWatchList(lineCounter)
                        macWatchList(lineCounter) = strFileline
                        lineCounter += 1
                    End If
                    strFileline = sr.ReadLine()

                End While
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        '-----------------------------------------------------------------------
        Dim SelectList As New DataTable()
        SelectList.Columns.Add("Display", GetType(String))
        SelectList.Columns.Add("Value", GetType(Integer))
        For SelectListIndex As Integer = 0 To macWatchList.Length - 1
            SelectList.Rows.Add(macWatchList(SelectListIndex).Split(",")(0), SelectListIndex)
        Next
        Title.DataSource = SelectList
        Title.ValueMember = "Value"
        Title.DisplayMember = "Display"
        '-----------------------------------------------------------------------
        '--------------------------------------get coeff list-----------------
        coeffList = {""}
        Dim coeffCounter As Integer = 0
        '------------------------Get userdata directory-------------------------------------
        System.IO.Directory.SetCurrentDirectory(strCurrentDir & "\UserData")
        '--------------------------------------------------------------------------------------
        strFilename = "sample_coeff.cff"
        Try
            Using sr As New System.IO.StreamReader(strFilename, System.Text.Encoding.GetEncoding("Shift_JIS"))
                strFileline = sr.ReadLine()
                If strFileline = "" Then
                    MessageBox.Show("The format of " + strFilename + " is wrong.")
                    Exit Sub
                End If
                While strFileline IsNot Nothing
                    If strFileline = "" Then
                        'nop process
                    Else
                        ReDim Preserve coeffList(coeffCounter)
                        coeffList(coeffCounter) = strFileline
                        coeffCounter += 1
                    End If
                    ' A 19th non-blank line aborts the handler, so at most 18 coefficient entries
                    ' are accepted.
                    If coeffCounter > 18 Then
                        MessageBox.Show("Coeff List is Range Over")
                        Exit Sub
                    End If
                    strFileList.Add(strFileline)
                    strFileline = sr.ReadLine()
                End While
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' Published before the length check, so even a short list replaces the global.
        GlobalCoefficientList = coeffList
        ' With fewer than 16 entries the coefficient text boxes keep their previous values.
        ' Entries 0 to 15 must each contain a comma, or indexing (1) throws.
        If coeffList.Length < 16 Then
            Exit Sub
        End If
        '-----change the text because of the text boxes for coefficient change every time.
        tbxPhySensOffsOffset.Text = coeffList(0).Split(",")(1)
        ' Entries map by fixed position: three physical-offset terms, two sets of three
        ' sensitivity terms, three temperature terms, then four initial variables at 12 to 15.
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
        '-----------------end-----------------------------------------------------
        If (coeffList.Length > 17) Then
            ' Since more than 18 entries aborts earlier, this branch runs only when exactly 18
            ' entries exist. Field 1 of entries 16 and 17 then becomes the bit-shift pair.
            Dim strBufferList(1) As String

            strBufferList(0) = ""
            strBufferList(1) = ""

            strBufferList(0) = coeffList(16).Split(",")(1)
            strBufferList(1) = coeffList(17).Split(",")(1)
            GlobalBitshiftList = strBufferList
        End If
    End Sub
#Region "My Sequence command"
    ''' <summary>
    ''' Writes each command's opcode to sequencer RAM at consecutive addresses starting at 0. A row
    ''' flagged "o" in grid column 1 first gets an extra &amp;H4E byte, which shifts every later
    ''' address. For example, op 10 then op 20 flagged "o" gives RAM 0:10, 1:4E, 2:20.
    ''' </summary>
    Private Function downloadDebugSequence() As Byte
        Dim seqIndex As Byte = &H0
        Dim opcode As Byte = 0
        Dim oprLength As Byte = 0
        Dim wait_flag_adr As String = ""
        For listIndex As Byte = 0 To sequenceList.Length - 1
            Dim nameList() As String = sequenceList(listIndex).Split(",")
            ' Each entry needs at least three comma fields, with field 1 in hex and field 2 in
            ' decimal, or Convert throws.
            opcode = Convert.ToByte(nameList(1), 16)
            oprLength = Convert.ToByte(nameList(2), 10)
            ' Row listIndex of the grid corresponds to sequenceList(listIndex) because Load added
            ' the rows in the same order.
            wait_flag_adr = dgvSequenceList.Item(1, listIndex).Value
            If wait_flag_adr = "o" Then
                MainForm.Commander.WriteSequencerRAM(seqIndex, &H4E)
                ' seqIndex is a Byte, so the write address is limited to 0 to 255.
                seqIndex = seqIndex + 1

            End If
            MainForm.Commander.WriteSequencerRAM(seqIndex, opcode)
            seqIndex = seqIndex + 1

        Next

    End Function
#End Region

    '----------- sequence debug starts here---------------
    ''' <summary>
    ''' check the latest sequence command series number
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub timerStepExecute_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerStepExecute.Tick
        ' Each tick reads the step the device last executed and stops polling on two conditions.
        ' One is a command with opcode 0 and nonzero length; the other is when the following grid
        ' row carries the "o" wait flag.
        Dim waitFlagAdr As String
        Dim opcode As Byte
        Dim oprLength As Byte
        ' The register value is used directly as an index into sequenceList and as a grid row, so
        ' it must stay below the loaded list length and the 64 rows.
        Dim latestStep As Byte = MainForm.Commander.ReadRegister(&H52)

        'check whether, the sequence command exist or not
        Dim nameList() As String = sequenceList(latestStep).Split(",")
        opcode = Convert.ToByte(nameList(1), 16)
        oprLength = Convert.ToByte(nameList(2), 10)
        ' Comparison binds tighter than Not, and Not tighter than And, so this reads (oprLength <>
        ' 0) And (opcode = 0).
        If Not oprLength = 0 And opcode = 0 Then
            timerStepExecute.Enabled = False
        End If
        '----------------check wait flag----------------
        waitFlagAdr = dgvSequenceList.Item(1, latestStep + 1).Value

        If waitFlagAdr = "o" Then
            timerStepExecute.Enabled = False


        End If
    End Sub

    Private Sub btnRunSeq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRunSeq.Click
        ' Resets the class-level sequenceCounter, then begins polling through
        ' timerStepExecute_Tick.
        sequenceCounter = 0
        timerStepExecute.Enabled = True
    End Sub

    ''' <summary>
    ''' Check the next command series number.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnStepSeq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStepSeq.Click
        '---------------------------searching the position of the sequence command 
        Dim opcode As Byte
        Dim oprLength As Byte
        Dim nextStep As Byte
        Dim selectedColumnIndex As Integer
        ' Rows beyond the loaded list are ignored because they have no sequence entry.
        Dim selectedRowIndex As Integer = dgvSequenceList.CurrentRow.Index 'get the pointer
        If selectedRowIndex >= sequenceList.Length Then
            Exit Sub
        End If
        selectedColumnIndex = dgvSequenceList.CurrentCell.ColumnIndex
        Dim nameList() As String = sequenceList(selectedRowIndex).Split(",")
        opcode = Convert.ToByte(nameList(1), 16)
        oprLength = Convert.ToByte(nameList(2), 10)
        nextStep = 0
        ' Opcode 0 with nonzero length goes to row 0. Opcodes &H54 to &H67 with nonzero length
        ' jump to the row given in hex by field 1 of the next entry, so "X,0A" selects row 10.
        ' Otherwise the step advances by the length: row 5 with length 2 goes to row 7.
        If Not oprLength = 0 And opcode = 0 Then
            nextStep = 0
        ElseIf Not oprLength = 0 And (opcode >= &H54 And opcode <= &H67) Then
            nextStep = Convert.ToByte(sequenceList(selectedRowIndex + 1).Split(",")(1), 16)
        Else
            nextStep = selectedRowIndex + oprLength
        End If
        ' Highlights the index cell of the computed row; the target must be one of the 64 grid
        ' rows.
        dgvSequenceList.Item(0, nextStep).Selected = True
    End Sub

    Private Sub btnStopSeq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStopSeq.Click
        timerStepExecute.Enabled = False
    End Sub

    Private Sub btnResultCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResultCommand.Click
        ' nudResultType selects which result the device returns, and the byte is shown as two hex
        ' digits.
        tbxResultResponse.Text = dec2hex(MainForm.Commander.Result(CByte(nudResultType.Value)), 2)
    End Sub


End Class
