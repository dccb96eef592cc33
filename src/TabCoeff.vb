''' <summary>
''' Collects value pairs from two grids into form-level arrays and draws a reference line on two
''' NPlot plot surfaces. The numeric up-down nud_temp selects a step. Each time it changes, the
''' dgv_target rows and tb_temp text are stored under the previous step (temp_id_bef) in
''' target_data. The grid is then refilled from the new step's slot, or cleared if that slot holds
''' nothing. RunButton copies dgv_temp into temp_data and the current dgv_target into
''' target_data(temp_id), then sets axis ranges and refreshes both plots. temp_id_max only grows, so
''' resizing target_data never shrinks its outer array.
''' </summary>
Public Class TabCoeff

    Dim item_limit As Integer = 10
    Dim temp_id As Integer
    Dim temp_id_bef As Integer = 0 ' Before field number from nud_temp
    ''' <summary>
    ''' Highest nud_temp value seen so far; it is the upper bound of target_data's outer array.
    ''' </summary>
    Dim temp_id_max As Integer = 0
    ''' <summary>
    ''' One two-element entry per dgv_temp row: index 0 holds column 0 and index 1 holds column 1.
    ''' </summary>
    Dim temp_data()() As String
    Dim temp_data_read_flag As Byte = 0
    ''' <summary>
    ''' Indexed by step number; each slot is a row_max by 3 array holding dgv_target column 0,
    ''' column 1 and the tb_temp text for that step.
    ''' </summary>
    Dim target_data()(,) As String
    Dim target_data_read_flag As Byte = 0

    Dim lpTempError As NPlot.LinePlot
    Dim lpTempXaxis As NPlot.LinePlot
    Dim lpTargetError() As NPlot.LinePlot
    Dim lpTargetXaxis As NPlot.LinePlot
    ''' <summary>
    ''' Sets the length of lpTargetError in RunButton_Click; with 1 that array has a single element.
    ''' </summary>
    Dim TempDataNumber As Integer = 1

    Private Sub TabCoeff_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Six rows match the RowCount restored whenever dgv_target is cleared in
        ' nud_temp_ValueChanged.
        dgv_temp.RowCount = 6
        dgv_target.RowCount = 6

    End Sub

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' Each array starts with one slot at index 0 whose inner array is Nothing until a later
        ' ReDim shapes it.
        target_data = New String(0)(,) {}
        temp_data = New String(0)() {}
        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Private Sub TempDataSaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TempDataSaveButton.Click
        '「ファイルを保存」ダイアログを表示する
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            'OKボタンがクリックされたとき
            Dim myFileName As String = SaveFileDialog1.FileName
            ' FreeFile returns an unused number for the VB file functions; OpenMode.Output
            ' replaces any existing file, and the whole TextBox1 text is written as one line.
            Dim myFileNum As Integer = FreeFile()
            FileOpen(myFileNum, myFileName, OpenMode.Output)
            PrintLine(myFileNum, TextBox1.Text)
            ' Called with no argument, FileClose closes every file opened through FileOpen.
            FileClose()
        End If
    End Sub

    Private Sub TempDataLoadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TempDataLoadButton.Click
        OpenFileDialog1.ShowDialog()
    End Sub

    Private Sub TargetDataSaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TargetDataSaveButton.Click

    End Sub

    Private Sub TargetDataLoadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TargetDataLoadButton.Click

    End Sub

    Private Sub RunButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunButton.Click

        Dim row_max As Integer
        row_max = dgv_temp.RowCount
        Dim target_row As Integer
        Dim row As Integer
        ' The outer array gets one entry per grid row; Preserve keeps inner arrays from earlier
        ' runs.
        ReDim Preserve temp_data(row_max - 1)
        For row = 0 To row_max - 1

            Dim temp1 As String = dgv_temp.Item(0, row).FormattedValue.ToString()
            Dim temp2 As String = dgv_temp.Item(1, row).FormattedValue.ToString()
            ReDim Preserve temp_data(row)(1)

            ' Comparing a string with Nothing treats "" as equal, so the copy stops at the first
            ' incomplete row. For example, with rows 0 to 2 filled and row 3 blank, entries 0 to 2
            ' get values and entry 3 stays an empty pair.
            If temp1 <> Nothing And temp2 <> Nothing Then
                temp_data(row)(0) = temp1
                temp_data(row)(1) = temp2
            Else
                Exit For
            End If

        Next

        Dim col As Integer
        ' This pass reads raw cell Values rather than formatted text, and it skips incomplete rows
        ' instead of stopping, so a filled row after a blank one is still copied.
        For col = 0 To row_max - 1
            If dgv_temp.Item(0, col).Value <> Nothing And dgv_temp.Item(1, col).Value <> Nothing Then
                ReDim Preserve temp_data(col)(1)
                temp_data(col)(0) = dgv_temp.Item(0, col).Value
                temp_data(col)(1) = dgv_temp.Item(1, col).Value
            End If
        Next

        Dim temp_data_max As String = dgv_temp.Item(1, target_row).Value

        'target_data在り？
        'target_dataの宣言とメモリ確保
        'form単位で宣言
        row_max = dgv_target.RowCount
        For target_row = 0 To row_max - 1
            Dim target1 As String = dgv_target.Item(0, target_row).FormattedValue.ToString()
            Dim target2 As String = dgv_target.Item(1, target_row).FormattedValue.ToString()
            ' The outer array is sized to temp_id_max so existing step slots are kept, and the
            ' slot for temp_id is shaped row_max by 3.
            ReDim Preserve target_data(temp_id_max)
            ReDim Preserve target_data(temp_id)(row_max - 1, 2)
            ' Only columns 0 and 1 are written here; column 2 keeps whatever nud_temp_ValueChanged
            ' stored.
            If target1 <> "" And target2 <> "" Then
                target_data(temp_id)(target_row, 0) = target1
                target_data(temp_id)(target_row, 1) = target2
            Else
                Exit For
            End If
        Next

        ReDim lpTargetError(TempDataNumber - 1)
        lpTargetXaxis = New NPlot.LinePlot()
        lpTempError = New NPlot.LinePlot()
        lpTempXaxis = New NPlot.LinePlot()

        'Temp sensor Error Graph
        psTempError.Add(lpTempXaxis)
        lpTempXaxis.Pen.Color = Color.Black

        'Target sensor Error Graph
        psTargetError.Add(lpTargetXaxis)
        lpTargetXaxis.Pen.Color = Color.Black

        ' Both plots share the same ranges: 0 to 100 on X and -50 to 50 on Y.
        psTempError.XAxis1.WorldMin = 0 ' Range of Temperature data
        psTempError.XAxis1.WorldMax = 100 ' Range of Temperature data
        psTempError.YAxis1.WorldMin = -50 ' Range of Physical Sensor data
        psTempError.YAxis1.WorldMax = 50 ' Range of Physical Sensor data
        psTempError.YAxis1.Label = "Error(deg C)"

        psTargetError.XAxis1.WorldMin = 0 ' Range of Temperature data
        psTargetError.XAxis1.WorldMax = 100 ' Range of Temperature data
        psTargetError.YAxis1.WorldMin = -50 ' Range of Physical Sensor data
        psTargetError.YAxis1.WorldMax = 50 ' Range of Physical Sensor data
        psTargetError.YAxis1.Label = "Error(Phy. Value)"

        ' Below, the 0/0 array goes to OrdinateData (Y) and the 0/100 array to AbscissaData (X).
        ' The line therefore runs along Y = 0 from X = 0 to X = 100, a zero-error reference across
        ' the full X range.
        Dim xTempArray(1) As Integer
        Dim yTempArray(1) As Integer
        xTempArray(0) = 0
        xTempArray(1) = 0
        yTempArray(0) = 0
        yTempArray(1) = 100

        Dim xTargetArray(1) As Integer
        Dim yTargetArray(1) As Integer
        xTargetArray(0) = 0
        xTargetArray(1) = 0
        yTargetArray(0) = 0
        yTargetArray(1) = 100

        lpTempXaxis.OrdinateData = xTempArray
        lpTempXaxis.AbscissaData = yTempArray
        lpTargetXaxis.OrdinateData = xTargetArray
        lpTargetXaxis.AbscissaData = yTargetArray

        psTempError.Refresh()
        psTargetError.Refresh()

    End Sub

    Private Sub nud_temp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_temp.ValueChanged

        'target_dataの宣言とメモリ確保
        'form単位で宣言
        Dim row As Integer
        Dim target As String = dgv_temp.Item(1, row).Value
        Dim row_max As Integer = dgv_target.RowCount

        ' Grows the outer array to the highest step seen so far, then gives every slot six
        ' rows of three columns, so the slot for the step being left always exists.
        ReDim Preserve target_data(temp_id_max)
        For step_id As Integer = 0 To temp_id_max
            ReDim Preserve target_data(step_id)(row_max - 1, 2)
        Next
        Dim target1 As String
        Dim target2 As String
        Dim temp_Str As String
        For row = 0 To row_max - 1
            target1 = dgv_target.Item(0, row).FormattedValue.ToString()
            target2 = dgv_target.Item(1, row).FormattedValue.ToString()
            temp_Str = tb_temp.Text

            ' A row is stored only when both cells and tb_temp are non-empty, and every row saved
            ' in this call gets the same tb_temp text in column 2. A blank in row 0 shows the
            ' message; blanks in later rows are skipped silently.
            If target1 <> Nothing And target2 <> Nothing And temp_Str <> Nothing Then
                target_data(temp_id_bef)(row, 0) = target1
                target_data(temp_id_bef)(row, 1) = target2
                target_data(temp_id_bef)(row, 2) = temp_Str
            Else
                If row = 0 Then
                    System.Windows.Forms.MessageBox.Show("NG:Brank cell exist.")
                End If
            End If
        Next

        temp_id = nud_temp.Value
        ' Example: moving from 0 to 2 saves the grid into slot 0 and raises temp_id_max to 2. Slot
        ' 2 does not exist yet (2 is not less than Length 1), so the grid clears. Moving from 2 to
        ' 1 then grows the outer array to three slots, saves into slot 2, finds slot 1 empty and
        ' clears again.
        If temp_id_max < temp_id Then
            temp_id_max = temp_id
        End If
        ' This is set after the save loop so that the next change stores the grid under the step
        ' now shown.
        temp_id_bef = nud_temp.Value

        If target_data Is Nothing Then
            Exit Sub
        Else
            row_max = dgv_target.RowCount
            For row = 0 To row_max - 1
                ' Stored data is loaded back only when a slot for this step has already been made;
                ' otherwise the grid and tb_temp are cleared.
                If temp_id < target_data.Length Then
                    ' An empty row 0 means nothing is stored for this step, so the grid is reset
                    ' to six blank rows and the loop stops. An empty later row leaves that grid
                    ' row unchanged.
                    If target_data(temp_id)(row, 0) <> Nothing And target_data(temp_id)(row, 1) <> Nothing Then
                        dgv_target.Item(0, row).Value = target_data(temp_id)(row, 0)
                        dgv_target.Item(1, row).Value = target_data(temp_id)(row, 1)
                        ' tb_temp ends with the column 2 text of the last filled row read.
                        tb_temp.Text = target_data(temp_id)(row, 2)
                    Else
                        If row = 0 Then
                            dgv_target.Rows.Clear()
                            dgv_target.RowCount = 6
                            tb_temp.Text = ""
                            Exit For
                        End If
                    End If
                Else
                    dgv_target.Rows.Clear()
                    dgv_target.RowCount = 6
                    tb_temp.Text = ""
                End If
            Next
        End If

    End Sub
End Class
