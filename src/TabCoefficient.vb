' Calibrates a sensor against temperature: temperature and physical-quantity readings, loaded from
' comma-separated files or typed into two grids, are fitted by least squares into integer
' polynomial coefficients, first for temperature and then for each physical coefficient across
' temperature. Data moves from MesData (every point) to CalcData (flagged points) into the working
' Coeff, is copied per mode into NomData, is re-applied by Verify into Result, and is narrowed
' into DisplData for the result table and graph. The temperature fit must run before the physical
' fit, which reads Coeff.tempCoeff. The output writes data, coefficient and sequence text files
' from the best mode.
Imports NPlot
Imports System.IO
Imports System.Text
Imports System.Math
Imports ForceSensor_EvaluationProgram.Utility
Public Class TabCoefficient


#Region "data struct"

    ''' <summary>
    ''' physAd and physVal are indexed (temperature, phys point) wherever they are filled, and
    ''' physVal repeats the same reference value in every temperature row, so Verify and the graph
    ''' read row 0. tempCalcFlag and physCalcFlag mark which temperatures and phys points
    ''' btnReadFromTable_Click copies into CalcData.
    ''' </summary>
    Public Structure MessurementData
        Dim physAd(,) As Double             '測定データのPhysAD :Phy/Tempマトリクス
        Dim tempAd() As Double              '測定データのTempAD  
        Dim physVal(,) As Double            '測定データのPhys value Phy/Tempマトリクス
        Dim tempVal() As Double             '測定データのTemp Value Physと同位置の物を抽出
        Dim physCalcFlag() As Boolean       '測定データが計算に使われるかを判断(Physのnか)
        Dim tempCalcFlag() As Boolean       '測定データが計算に使われるかを判断(Tempのnか)
    End Structure

    ''' <summary>
    ''' One candidate result per mode, with the same fields as CoeffcientData; adjustBitshift fills
    ''' it by cloning Coeff after each mode's fit. bitshift holds, in order, the phys-value shift,
    ''' the phys-AD shift and the temperature-result shift.
    ''' </summary>
    Public Structure NominationData
        Dim physCoeff(,) As Long            '計算された補正係数
        Dim tempCoeff() As Long             '計算された補正係数
        Dim bitshift() As Integer           '計算時の移動ビット数
        Dim physbit(,) As Long              '使用ビット数
        Dim judge As Boolean                '計算が可能か？
    End Structure

    ''' <summary>
    ''' Packed copy of the flagged MesData points, laid out (temperature, phys point); both fits
    ''' read only this, so a point whose flag is off takes no part in the coefficients.
    ''' </summary>
    Public Structure CalculationData '補正係数の計算に使われるデータ
        Dim physAd(,) As Double '補正係数計算に使われるデータ。
        Dim tempAd() As Double
        Dim physVal(,) As Double
        Dim tempVal() As Double
    End Structure

    ''' <summary>
    ''' Working coefficients shared by the two fits and Verify. physCoeff(i, j) is the term for AD
    ''' power physDegree-i times temperature power tempDegree-j, so index 0 is the highest power;
    ''' judge is False when any phys coefficient lies beyond ±2^23.
    ''' </summary>
    Public Structure CoeffcientData
        Dim physCoeff(,) As Long            '計算された補正係数
        Dim tempCoeff() As Long             '計算された補正係数
        Dim bitshift() As Integer           '計算時の移動ビット数
        Dim physbit(,) As Long              '使用ビット数
        Dim judge As Boolean                '計算が可能か？
    End Structure

    ''' <summary>
    ''' Verify's output for one mode: Correctedphys and deltaPhys are (phys point, temperature), the
    ''' temperature arrays have one entry per temperature, and stdev holds the root of the summed
    ''' squared phys errors at each temperature.
    ''' </summary>
    Public Structure ResultData '計算値
        Dim Correctedphys(,) As Double      '補正後データ
        Dim Correctedtemp() As Double
        Dim deltaPhys(,) As Double          '相対正確度
        Dim deltaTemp() As Double
        Dim stdev() As Double               '標準偏差
        Dim max() As Double                 '最大値
        Dim min() As Double                 '最小値
        Dim priority(,) As Integer          'モード番号（1：不使用）
        Dim nomnum As Integer               '計算ごとの番号 計算時の優先度
    End Structure

    ''' <summary>
    ''' The part of one Result shown in the table and graph; CreateDispData, SelectData, copyData
    ''' and btnUpdate_Click resize or refill it, while drawGraph and InputDataComboBox only read it.
    ''' </summary>
    Public Structure DisplayData
        Dim mesTemp() As Double             'グラフ描画用温度
        Dim Correctedphys(,) As Double      '選択された複数の補正結果。
        Dim Correctedtemp() As Double       '選択された複数の補正結果。
        Dim deltaPhys(,) As Double          '選択された複数の補正結果。
        Dim deltaTemp() As Double           '選択された複数の補正結果。
        Dim stdev() As Double               '選択された複数の補正結果。
        Dim endData() As Double             '結果として記録され表示される値
        Dim max() As Double                 '選択された複数の補正結果。
        Dim min() As Double                 '選択された複数の補正結果。
        Dim priority(,) As Integer          '選択された複数の補正結果。
    End Structure

#End Region
    ''' <summary>
    ''' Set by Verify; btnUpdate_Click does nothing until at least one verification has run.
    ''' </summary>
    Dim resultExistFlag As Boolean = False
    Dim testCounter As Integer = 0
    ''' <summary>
    ''' Row and column of the last cell selected in the grid that selectedDgvName names;
    ''' btnGetADValue_Click writes into that cell.
    ''' </summary>
    Dim selectedCell(1) As Integer
    Dim selectedDgvName As String = ""
    ''' <summary>
    ''' Result temperature indices that SelectData copies into display columns 0 to 4 when drawGraph
    ''' has six or more temperatures.
    ''' </summary>
    Dim ArraySelect() As Integer = {0, 1, 2, 3, 4}
    ''' <summary>
    ''' Polynomial degrees read from the combo boxes before each calculation; both fits and Verify
    ''' size arrays and bound loops with them, so they must be set before adjustBitshift runs.
    ''' </summary>
    Dim physDegree As Byte
    Dim tempDegree As Byte
    ''' <summary>
    ''' Counts of measured phys points and temperatures; the load handlers, btnSetDataNum_Click and
    ''' adjustBitshift overwrite them, and redimResultData and the output files take their sizes
    ''' from them.
    ''' </summary>
    Dim physNumberMes As Integer = 4
    Dim tempNumberMes As Integer = 3
    ''' <summary>
    ''' Counts of points used in the fits; btnReadFromTable_Click counts them from the flags, and
    ''' adjustBitshift resets tempNumberCalc from CalcData.
    ''' </summary>
    Dim physNumberCalc As Integer = 4
    Dim tempNumberCalc As Integer = 3
    ''' <summary>
    ''' Largest shifts that Analyze allows for phys value, phys AD and temperature result, in the
    ''' same order as the bitshift arrays; adjustBitshift searches downward from them.
    ''' </summary>
    Dim bitshiftLimit(2) As Integer
    Dim nomNum As Byte = 2          ''mode数-1
    ''' <summary>
    ''' Set by adjustBitshift only when SDBU_Flag is off, to the best-ranked mode or, when that one
    ''' is out of range, the first mode in range; otherwise it keeps its last value, 0 at start.
    ''' </summary>
    Dim bestIndex As Integer
    ''' <summary>
    ''' Measured temperatures as text, in Result order, filled by CreateComboBox; btnUpdate_Click
    ''' matches the table's chosen text against these to find the Result column.
    ''' </summary>
    Dim DisplTag() As String
    ''' <summary>
    ''' Quantity drawGraph plots: 0 for the corrected phys value, 1 for the phys error; set from
    ''' cbxItem.
    ''' </summary>
    Dim DisplItem As Integer = 1
    ''' <summary>
    ''' One line plot per displayed temperature, seven at most; drawGraph fills and adds only as
    ''' many as there are display columns.
    ''' </summary>
    Dim correctedData1 As New NPlot.LinePlot
    Dim correctedData2 As New NPlot.LinePlot
    Dim correctedData3 As New NPlot.LinePlot
    Dim correctedData4 As New NPlot.LinePlot
    Dim correctedData5 As New NPlot.LinePlot
    Dim correctedData6 As New NPlot.LinePlot
    Dim correctedData7 As New NPlot.LinePlot

    ''' <summary>
    ''' Every loaded or typed point; both input grids are written from it and read back into it.
    ''' </summary>
    Public MesData As MessurementData
    Public CalcData As CalculationData
    Public Coeff As CoeffcientData
    ''' <summary>
    ''' One entry per mode, indices 0 to nomNum, so three entries with nomNum at 2; Verify fills
    ''' entry n from NomData(n).
    ''' </summary>
    Public Result(nomNum) As ResultData     '各補正ごとに異なるデータが入る
    Public NomData(nomNum) As NominationData    '計算結果。計算されずに格納される。
    Public DisplData As DisplayData         '表に表示されるデータ
    ''' <summary>
    ''' Cells of the last file read by LoadFile, indexed (line, field); empty fields stay Nothing.
    ''' </summary>
    Public LoadData(,) As String

    Dim saveFile As String

    ''' <summary>
    ''' Sizes the shared arrays so the grids, combo boxes and Result exist before any file is
    ''' loaded; the result grid gets five fixed rows, matching the five display columns DisplData
    ''' starts with.
    ''' </summary>
    Private Sub TabCoefficient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReDim Coeff.bitshift(2)
        ReDim Coeff.physbit(3, 2)
        ' A one-entry flag array keeps tempCalcFlag non-empty until loaded data gives it its real
        ' size.
        ReDim MesData.tempCalcFlag(0)
        MesData.tempCalcFlag(0) = True
        Dim ind As Integer = 0
        Dim ii As Byte          '汎用変数
        For ii = ind To nomNum
            ReDim NomData(ii).bitshift(2)
            ReDim NomData(ii).physbit(3, 2)

            '' Resultに計算値が入る配列を宣言、格納
            ReDim Result(ii).Correctedphys(physNumberMes, tempNumberMes)
            ReDim Result(ii).Correctedtemp(tempNumberMes)
            ReDim Result(ii).deltaPhys(physNumberMes, tempNumberMes)
            ReDim Result(ii).deltaTemp(tempNumberMes)
            ReDim Result(ii).stdev(tempNumberMes)
            ReDim Result(ii).stdev(tempNumberMes)
            ReDim Result(ii).max(tempNumberMes)
            ReDim Result(ii).min(tempNumberMes)
            ReDim Result(ii).priority(tempNumberMes, 2)
        Next

        '' DisplDataに計算値が入る配列を宣言、格納
        ReDim DisplData.mesTemp(4)
        ReDim DisplData.Correctedphys(physNumberMes - 1, 4)
        ReDim DisplData.Correctedtemp(4)
        ReDim DisplData.deltaPhys(physNumberMes - 1, 4)
        ReDim DisplData.deltaTemp(4)
        ReDim DisplData.stdev(4)
        ReDim DisplData.endData(4)
        ReDim DisplData.max(4)
        ReDim DisplData.min(4)
        ReDim DisplData.priority(4, 2)

        ' Only the first line plot is on the surface until drawGraph adds the others.
        ps2dCorrectedData.Add(correctedData1)

        dgvResult.RowHeadersDefaultCellStyle.BackColor = Color.LightGray
        dgvResult.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        dgvResult.ColumnHeadersHeight = 28
        dgvResult.RowHeadersWidth = 50

        Dim tempLine1() As String = {"", "", "", "", ""}
        Dim tempLine2() As String = {"", "", "", "", ""}
        Dim tempLine3() As String = {"", "", "", "", ""}
        Dim tempLine4() As String = {"", "", "", "", ""}
        Dim tempLine5() As String = {"", "", "", "", ""}

        dgvResult.RowTemplate.Height = 28
        dgvResult.Rows.Add(tempLine1)
        dgvResult.Rows.Add(tempLine2)
        dgvResult.Rows.Add(tempLine3)
        dgvResult.Rows.Add(tempLine4)
        dgvResult.Rows.Add(tempLine5)

        dgvResult.Columns("Column2").ReadOnly = True        '読み取り専用に
        dgvResult.Columns("Column3").ReadOnly = True
        dgvResult.Columns("Column4").ReadOnly = True

        dgvResult.Rows(0).HeaderCell.Value = "1"   '行ヘッダに項目名を変更する
        dgvResult.Rows(1).HeaderCell.Value = "2"
        dgvResult.Rows(2).HeaderCell.Value = "3"
        dgvResult.Rows(3).HeaderCell.Value = "4"
        dgvResult.Rows(4).HeaderCell.Value = "5"

        ' クリック時に選択されたままにならないようにする
        dgvResult.CurrentCell = Nothing
        ' 行、列のサイズ変更を禁止する
        dgvResult.AllowUserToResizeColumns = False
        dgvResult.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        dgvResult.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        'tempUドロップダウンボックスの設定。
        cbxTempDegree.Items.Add("1")
        cbxTempDegree.Items.Add("2")
        cbxTempDegree.DropDownStyle = ComboBoxStyle.DropDownList
        cbxTempDegree.Text = "2"       '初期設定
        'physUドロップダウンボックスの設定。
        cbxPhysDegree.Items.Add("1")
        cbxPhysDegree.Items.Add("2")
        cbxPhysDegree.Text = "1"       '初期設定
        'Yaxisドロップダウンボックスの設定。
        cbxItem.Items.Add("Phys Value")
        cbxItem.Items.Add("Phys Error")
        cbxItem.DropDownStyle = ComboBoxStyle.DropDownList
        cbxItem.Text = "Phys Error"       '初期設定
        ' The third phys degree is offered only in advanced mode; the coefficient and sequence
        ' writers add extra lines when physDegree is 3.
        If MainForm.AdvancedFlag = True Then
            cbxPhysDegree.Items.Add("3")
        End If
        cbxPhysDegree.DropDownStyle = ComboBoxStyle.DropDownList
        ps2dCorrectedData.XAxis1.Label = "Physics Value"

    End Sub

    ''' <summary>
    ''' Least-squares fit of tempVal, scaled by limit, against tempAd divided by 2^27 (134217728),
    ''' solved through the normal equations with a Gauss-Jordan inverse. It fills Coeff.tempCoeff
    ''' highest power first and returns False when any solution reaches ±2^28 before the divide by
    ''' 16. tempDegree must be below tempNumberCalc, which btnReadFromTable_Click checks.
    ''' </summary>
    Public Function TestCalculateCorrectionCoefficient_Temperature() As Boolean

        Dim i, j, k As Integer          '汎用変数
        Dim dataNum As Integer = tempNumberCalc '考慮するデータの個数
        Dim degree As Integer = tempDegree  '次数から－１
        Dim tmpValue As Double          '一時格納用
        Dim OrgAdex As Integer
        Dim OrgAdDP As Long
        Dim limit As Integer

        ' The value scale chosen here must equal bai in Verify, which divides the corrected
        ' temperature by the same factor.
        If MainForm.SDBU_Flag = True Then
            limit = 1024
        Else
            limit = 1000
        End If
        OrgAdex = 0

        '' ==================================。データのbitshift調整 =============================================
        OrgAdDP = 134217728
        ' These arrays have dataNum entries while the clearing loop below runs to degree, so
        ' dataNum must exceed degree.
        Dim OrgTempVal(dataNum - 1) As Double
        Dim OrgTempAD(dataNum - 1) As Double
        Dim inverseMtx(degree, degree) As Double       '逆行列
        Dim matComplementA(degree, degree) As Double   '掃き出し法用Aを保存する。B用の行列は作らない（逆行列を計算するだけなので必要が無い）。
        Dim physbuf(dataNum - 1) As Double              '連立方程式の右辺yを格納する行列
        Dim yMtx(degree) As Double                '　連立方程式の結果を格納する行列
        Dim result(3) As Long                       '  連立方程式の答え（出力する計算結果）
        ReDim Coeff.tempCoeff(3)
        '- - - - - - - - - - - - - - - - - - - - - - - - - - - 配列のクリア
        For i = 0 To degree
            physbuf(i) = 0
            OrgTempAD(i) = 0
            yMtx(i) = 0
            OrgTempVal(i) = 0
        Next
        '- - - - - - - - - - - - - - - - - - - - - - - - - - -配列のクリア
        For i = 0 To degree
            For j = 0 To degree
                matComplementA(i, j) = 0
            Next
        Next
        ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - bitshift
        For i = 0 To dataNum - 1
            ' OrgAdex is 0, so the AD is only divided by 2^27; the physical fit and Verify divide
            ' by 2^27 at every Horner step, which keeps the fitted coefficients consistent with
            ' them. Example: AD 67108864 becomes 0.5.
            OrgTempVal(i) = CalcData.tempVal(i) * limit
            OrgTempAD(i) = CalcData.tempAd(i) * System.Math.Pow(2, OrgAdex) / OrgAdDP
        Next

        ' - - - - - - - - - 逆行列を計算する連立方程式の部分を作成 - - - - - - - - - - - - -
        '単位行列の作成
        For i = 0 To degree
            For j = 0 To degree
                If i = j Then
                    inverseMtx(i, j) = 1
                Else
                    inverseMtx(i, j) = 0
                End If
            Next
        Next
        '連立方程式を作成。行列になおす。
        For i = 0 To degree
            ' Entry (i, j) is the sum of x^(2·degree−i−j), so row and column 0 belong to the
            ' highest power, and the corner holds the point count, the sum of x^0. Example with
            ' degree 2: (0,0) sums x^4, (0,1) sums x^3 and (2,2) is dataNum.
            For j = 0 To degree
                If i = degree And j = degree Then
                    matComplementA(i, j) = dataNum
                Else
                    For k = 0 To dataNum - 1
                        matComplementA(i, j) += OrgTempAD(k) ^ (degree * 2 - i - j)
                    Next
                End If
            Next
        Next
        '掃き出し法で逆行列を計算
        For i = 0 To degree
            ' Gauss-Jordan elimination without row swaps: each row is divided by its diagonal and
            ' that column is cleared from the other rows, while the same steps on the identity
            ' build the inverse. A zero pivot turns the results into Infinity or NaN, which then
            ' fail the range test below and make the function return False.
            Dim KeisuuX As Double '定数を格納。割ってから定数として利用。
            KeisuuX = matComplementA(i, i)
            For j = 0 To degree
                matComplementA(i, j) /= KeisuuX
                inverseMtx(i, j) /= KeisuuX        'invMtxは逆行列として計算される。
            Next
            For j = 0 To degree
                If j <> i Then
                    tmpValue = matComplementA(j, i) '定数だけ取り出しておく
                    For k = 0 To degree
                        matComplementA(j, k) -= matComplementA(i, k) * tmpValue
                        inverseMtx(j, k) -= inverseMtx(i, k) * tmpValue
                    Next
                End If
            Next
        Next

        ' - - - - - - - - - - - - - - 前ステップにより作られた行列を使って連立方程式を解く - - - - - - - - - - - -
        Dim digitEndnum As Integer
        ' The right side is filled from the bottom: the sum of x^i·y goes to index degree−i,
        ' matching the highest-power-first column order of the matrix.
        digitEndnum = degree
        For i = 0 To degree
            For j = 0 To dataNum - 1
                physbuf(digitEndnum) += OrgTempAD(j) ^ i * OrgTempVal(j)
            Next
            physbuf(digitEndnum) = physbuf(digitEndnum)
            digitEndnum -= 1
        Next
        ' yMtx(i) is the coefficient of x^(degree−i). Example: 3200000 passes the ±2^28 test and
        ' is stored as Fix(3200000/16) = 200000; Fix truncates toward zero, so −17 becomes −1.
        For i = 0 To degree
            For j = 0 To degree
                yMtx(i) += inverseMtx(i, j) * physbuf(j)
            Next
            If (yMtx(i) < 2 ^ 28) And yMtx(i) > -2 ^ 28 Then
                result(i) = Fix(yMtx(i) / Pow(2, 4))      '計算には2^4の補正がかかる。
            Else
                Return False
            End If
        Next
        ' The whole four-element array is assigned, so entries above degree stay 0.
        Coeff.tempCoeff = result
        Return True

    End Function

    ''' <summary>
    ''' Two-stage fit. For each temperature it fits phys value against phys AD with degree
    ''' physDegree; then for each resulting AD coefficient it fits that coefficient against the
    ''' corrected temperature with degree tempDegree. Shifts come from Coeff.bitshift and the
    ''' temperature from Coeff.tempCoeff, so the temperature fit and the shift choice must come
    ''' first. Results go to Coeff.physCoeff, physbit and judge; the function itself always returns
    ''' True.
    ''' </summary>
    Public Function TestCalculateCorrectionCoefficient_Pressure() As Boolean
        Dim i, j, k, l, ii As Integer          '汎用変数
        Dim dataNum As Integer = tempNumberCalc '考慮するデータの個数
        Dim physDataNum As Integer = physNumberCalc '考慮するデータの個数
        Dim physVal(dataNum - 1, physDataNum - 1) As Double       'データ格納配列
        Dim physAD(dataNum - 1, physDataNum - 1) As Double 'データ格納配列
        Dim physBitshift As Integer = Coeff.bitshift(0)      'PhysBitshift margin
        Dim tempbitshift As Integer = Coeff.bitshift(1)      'Tempbitshift margin
        Dim resultbitshift As Integer = Coeff.bitshift(2)      'result bitshift margin
        Dim OrgAdDP As Long = 134217728
        Dim OrgTempVal(dataNum - 1) As Double
        Dim degree As Integer = physDegree                '次数から－１
        Dim i_degree As Integer       'Phys側の次数を保存
        Dim Ainv(dataNum - 1, degree, degree) As Double
        Dim TempA(dataNum - 1, degree, degree) As Double                  '掃き出し用行列TempA (Phy/Temp共用)
        Dim BalOfsphysAD_Tempmtx(dataNum - 1, degree) As Double
        Dim MultAD_Tempmtx(dataNum - 1, degree) As Double
        Dim Result(,) As Object                     '最終結果格納配列
        Dim tmpValue As Double          '一時格納用
        Dim tempSweep As Double
        Dim KeisuuX As Double '定数を格納。割ってから定数として利用。
        Dim z_temp As Double
        Dim tempIdx, degIdx, tempCol, physRow As Byte

        ReDim Coeff.physCoeff(3, 3)
        ' Cloning keeps the shifts below from changing CalcData; the local arrays keep CalcData's
        ' (temperature, phys point) layout.
        physVal = CalcData.physVal.Clone
        physAD = CalcData.physAd.Clone

        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - シフト処理
        For i = 0 To physAD.GetLength(0) - 1
            ' Phys values are multiplied by 2^bitshift(0) and phys AD by 2^bitshift(1)/2^27.
            ' Example: bitshift(0) 4 turns 12.5 into 200, and bitshift(1) 3 turns AD 1048576 into
            ' 1048576·8/2^27 = 0.0625.
            For j = 0 To physAD.GetLength(1) - 1
                physVal(i, j) *= Pow(2, physBitshift)
                physAD(i, j) *= Pow(2, tempbitshift) / OrgAdDP
            Next
        Next

        ' - - - - - - - - - - - - - - - - - - - - - - - - 逆行列を計算する連立方程式の部分を作成 - - - - - - - - - - - - -
        '単位行列の作成
        For i = 0 To dataNum - 1
            ' Each temperature i gets its own normal matrix and inverse in the first index plane,
            ' built and inverted the same way as in the temperature fit.
            For j = 0 To degree
                For k = 0 To degree
                    If j = k Then
                        Ainv(i, j, k) = 1
                    Else
                        Ainv(i, j, k) = 0
                    End If
                Next
            Next
        Next
        '連立方程式を作成。行列になおす。
        For i = 0 To dataNum - 1
            For j = 0 To degree
                For k = 0 To degree
                    tmpValue = 0
                    For l = 0 To physDataNum - 1
                        tmpValue += physAD(i, l) ^ (degree * 2 - j - k)
                    Next
                    If j = degree And k = degree Then 'アドレスがつまっている行に定数を入れる。
                        TempA(i, j, k) = physDataNum
                    Else
                        TempA(i, j, k) = tmpValue
                    End If
                Next
            Next
        Next
        '掃き出し法で逆行列を計算
        For i = 0 To dataNum - 1
            For j = 0 To degree
                KeisuuX = TempA(i, j, j)
                For k = 0 To degree
                    TempA(i, j, k) /= KeisuuX
                    Ainv(i, j, k) /= KeisuuX        'invMtxは逆行列として計算される。
                Next
                For k = 0 To degree
                    If k <> j Then
                        tempSweep = TempA(i, k, j) '定数だけ取り出しておく
                        For l = 0 To degree
                            TempA(i, k, l) -= TempA(i, j, l) * tempSweep
                            Ainv(i, k, l) -= Ainv(i, j, l) * tempSweep
                        Next
                    End If
                Next
            Next
        Next

        ' - - - - - - - - - - - - - - 前ステップにより作られた行列を使って連立方程式を解く - - - - - - - - - - - -
        For i = 0 To dataNum - 1
            ' MultAD_Tempmtx(i, j) ends as the coefficient of AD^(degree−j) at temperature i,
            ' again highest power first.
            ii = degree
            For j = 0 To degree
                For k = 0 To physDataNum - 1
                    BalOfsphysAD_Tempmtx(i, ii) += physAD(i, k) ^ j * physVal(i, k)
                Next
                ii -= 1
            Next
        Next

        ' - - - - - - - - - - - - - - - - - - - - - - - - ここからMultAD_Tempmtxに係数をかけ合わせてゆく
        'ループしてA*y（行列の乗算）を処理する。
        For i = 0 To dataNum - 1
            For j = 0 To degree
                For k = 0 To degree
                    MultAD_Tempmtx(i, j) += Ainv(i, j, k) * BalOfsphysAD_Tempmtx(i, k)
                Next
            Next
        Next

        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -TempはPhysの各係数を温度で補正する。
        i_degree = degree
        ' From here degree means tempDegree and i_degree keeps the phys degree; the working arrays
        ' are re-dimensioned so their first index runs over the phys coefficients instead of over
        ' temperatures.
        degree = tempDegree
        ReDim TempA(i_degree, degree, degree)
        ReDim Ainv(i_degree, degree, degree)
        ReDim BalOfsphysAD_Tempmtx(i_degree, degree)
        ReDim Result(i_degree, degree)

        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - 補正後温度値の計算
        For tempIdx = 0 To dataNum - 1
            ' Horner evaluation of the fitted temperature polynomial, multiplying each coefficient
            ' back by 16 and dividing by 2^27 at every step as Verify does; the result is then
            ' divided by 2^27 and scaled by 2^bitshift(2) to become this stage's x value.
            z_temp = Coeff.tempCoeff(0) * Pow(2, 4)
            For degIdx = 1 To tempDegree
                z_temp = z_temp * CalcData.tempAd(tempIdx) / OrgAdDP + Coeff.tempCoeff(degIdx) * Pow(2, 4)
            Next
            OrgTempVal(tempIdx) = z_temp
            OrgTempVal(tempIdx) = OrgTempVal(tempIdx) / OrgAdDP * Pow(2, resultbitshift)
        Next

        ' - - - - - - - - - - - - - - - - - - - - - - - - 連立方程式の計算。 - - - - - - - - - - - - -
        '単位行列の作成
        For i = 0 To i_degree
            For j = 0 To degree
                For k = 0 To degree
                    If j = k Then
                        Ainv(i, j, k) = 1
                    Else
                        Ainv(i, j, k) = 0
                    End If
                Next
            Next
        Next
        '連立方程式を作成。行列になおす。
        For i = 0 To i_degree
            For j = 0 To degree
                For k = 0 To degree
                    tmpValue = 0
                    For l = 0 To dataNum - 1
                        tmpValue += OrgTempVal(l) ^ (degree * 2 - j - k)
                    Next
                    If j = degree And k = degree Then 'アドレスがつまっている行に定数を入れる。
                        TempA(i, j, k) = dataNum
                    Else
                        TempA(i, j, k) = tmpValue
                    End If
                Next
            Next
        Next
        '掃き出し法で逆行列を計算
        For i = 0 To i_degree
            For j = 0 To degree
                KeisuuX = TempA(i, j, j)
                For k = 0 To degree
                    TempA(i, j, k) /= KeisuuX
                    Ainv(i, j, k) /= KeisuuX        'invMtxは逆行列として計算される。
                Next
                For k = 0 To degree
                    If k <> j Then
                        tempSweep = TempA(i, k, j) '定数だけ取り出しておく
                        For l = 0 To degree
                            TempA(i, k, l) -= TempA(i, j, l) * tempSweep
                            Ainv(i, k, l) -= Ainv(i, j, l) * tempSweep
                        Next
                    End If
                Next
            Next
        Next

        ' - - - - - - - - - - - - - - 前ステップにより作られた行列を使って連立方程式を解く - - - - - - - - - - - -
        For i = 0 To i_degree
            ' Right side for phys coefficient i: sums of T^j times that coefficient over all
            ' temperatures, stored from the bottom as before.
            ii = degree
            For j = 0 To degree
                For k = 0 To dataNum - 1
                    BalOfsphysAD_Tempmtx(i, ii) += OrgTempVal(k) ^ j * MultAD_Tempmtx(k, i)
                Next
                ii -= 1
            Next
        Next

        ' Result(i, j) is the weight of T^(tempDegree−j) in the i-th AD coefficient, the form
        ' physCoeff takes below.
        For i = 0 To i_degree
            For j = 0 To degree
                For k = 0 To degree
                    Result(i, j) += Ainv(i, j, k) * BalOfsphysAD_Tempmtx(i, k)
                Next
            Next
        Next

        ' Each coefficient is divided by 16 and truncated; physbit is its base-2 log rounded to a
        ' whole number, or 1 for zero. Example: 1000 gives Log2 9.97, stored as 10; −3 gives 1.58,
        ' stored as 2. judge turns False when any coefficient lies beyond ±2^23 (8388608), while
        ' the return value stays True.
        Coeff.judge = True
        For tempCol = 0 To tempDegree
            For physRow = 0 To physDegree
                Coeff.physCoeff(physRow, tempCol) = CType(Fix(Result(physRow, tempCol) / Pow(2, 4)), Long)
                If System.Math.Abs(Coeff.physCoeff(physRow, tempCol)) = 0 Then
                    'もし０なら、１ビットを利用
                    Coeff.physbit(physRow, tempCol) = 1
                Else
                    Coeff.physbit(physRow, tempCol) = CType(Log(Abs(Coeff.physCoeff(physRow, tempCol)), 2), Long)
                End If
                If Coeff.physCoeff(physRow, tempCol) > 2 ^ 23 Or Coeff.physCoeff(physRow, tempCol) < -2 ^ 23 Then
                    Coeff.judge = False
                End If
            Next
        Next
        Return True

    End Function

    ''' <summary>
    ''' Asks for a file under the UserData folder, reads it as Shift_JIS and stores its non-empty
    ''' lines, split at commas, in LoadData. The column count comes from the first line, so later
    ''' lines must not have more fields. Returns False on cancel, on a read error or when the first
    ''' line is empty; an empty file reads Nothing, which VB compares equal to "", so it gets the
    ''' same format message.
    ''' </summary>
    Private Function LoadFile() As Boolean
        Dim rowData(0) As String
        Dim OpenFileDialog1 As New OpenFileDialog
        OpenFileDialog1.InitialDirectory = strCurrentDir & "\UserData"

        Dim dlgResult As String
        dlgResult = OpenFileDialog1.ShowDialog
        Dim filePath As String
        Dim parsArray() As String
        Dim fileTitle As String
        If dlgResult = DialogResult.OK Then
            filePath = OpenFileDialog1.FileName
            parsArray = filePath.Split("\")
            fileTitle = parsArray(parsArray.Length - 1)
        Else
            Return False
        End If
        Dim readLine As String = ""
        Dim loadFileData As New ArrayList

        Dim dataCounter As Integer

        dataCounter = 0
        Try
            Using sr = New StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.GetEncoding("Shift_JIS"))
                readLine = sr.ReadLine()
                If readLine = "" Then
                    MessageBox.Show("Format is wrong.")
                    Return False
                End If

                While Not (readLine Is Nothing)
                    ' Blank lines are dropped, so rowData has no gaps and its length is the
                    ' LoadData row count.
                    If readLine <> "" Then
                        ReDim Preserve rowData(dataCounter)
                        rowData(dataCounter) = readLine
                        dataCounter += 1
                    End If
                    loadFileData.Add(readLine)
                    readLine = sr.ReadLine()
                End While
            End Using

        Catch er As Exception
            MessageBox.Show(er.Message)
            Return False
        End Try

        Dim lineData() As String
        Dim dataNO As Integer
        Dim dataNo2 As Integer
        lineData = rowData(0).Split(",")
        ReDim LoadData(rowData.Length - 1, lineData.Length - 1)

        For dataNO = 0 To rowData.Length - 1
            lineData = rowData(dataNO).Split(",")
            For dataNo2 = 0 To lineData.Length - 1
                ' An empty field leaves its LoadData cell as Nothing rather than an empty string.
                If lineData(dataNo2) = "" Then
                    Continue For
                End If
                LoadData(dataNO, dataNo2) = lineData(dataNo2)
            Next
        Next

        Return True


    End Function

    ''' <summary>
    ''' Loads a two-field temperature file (value, AD), marks every point for calculation, rebuilds
    ''' the phys grid with one row and one column per temperature, and shows the data.
    ''' </summary>
    Private Sub btnLoadTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadTemp.Click
        Dim colNum As Integer
        Dim rowNum As Integer
        Dim returnFlag As Boolean
        returnFlag = LoadFile()
        If returnFlag = False Then
            Exit Sub
        End If
        tempNumberMes = LoadData.GetLength(0)
        rowNum = LoadData.GetLength(0)
        colNum = LoadData.GetLength(1)
        ' Exactly two fields are required; the count comes from the first line, since LoadData is
        ' sized from it.
        If colNum <> 2 Then
            MessageBox.Show("Format is wrong.")
            Exit Sub
        End If
        If returnFlag = True Then
            ReDim MesData.tempVal(rowNum - 1)
            ReDim MesData.tempAd(rowNum - 1)
            ReDim MesData.tempCalcFlag(rowNum - 1)
            Dim i As Integer  '汎用変数
            For i = 0 To rowNum - 1
                MesData.tempVal(i) = CType(LoadData(i, 0), Double)
                MesData.tempAd(i) = CType(LoadData(i, 1), Double)
                MesData.tempCalcFlag(i) = True
            Next
        End If
        SetPhysDataTable(tempNumberMes, 1)

        tempNumberMes = rowNum
        tbxTempNum.Text = tempNumberMes
        ShowTempData()
    End Sub

    ''' <summary>
    ''' Loads a phys file whose first field is the reference value and whose other fields are the AD
    ''' at each temperature. Example: the row 10,1200,1300,1400 stores physVal(0..2, row) = 10 and
    ''' physAd(0, row) = 1200, physAd(1, row) = 1300, physAd(2, row) = 1400, and sets the
    ''' temperature count to 3.
    ''' </summary>
    Private Sub btnLoadPhys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadPhys.Click
        Dim colNum As Integer
        Dim rowNum As Integer
        Dim returnFlag As Boolean
        returnFlag = LoadFile()
        If returnFlag = False Then
            Exit Sub
        End If
        physNumberMes = LoadData.GetLength(0)
        rowNum = LoadData.GetLength(0)
        colNum = LoadData.GetLength(1)
        If colNum < 2 Then
            MessageBox.Show("Format is wrong.")
            Exit Sub
        End If
        If returnFlag = True Then
            ' Arrays are (temperature, phys point); the loop copies the reference value into every
            ' temperature row.
            ReDim MesData.physVal(colNum - 2, rowNum - 1)
            ReDim MesData.physAd(colNum - 2, rowNum - 1)
            ReDim MesData.physCalcFlag(rowNum - 1)
            Dim i, j As Integer  '汎用変数
            For i = 0 To rowNum - 1
                For j = 0 To colNum - 2
                    MesData.physVal(j, i) = CType(LoadData(i, 0), Double)
                    MesData.physAd(j, i) = CType(LoadData(i, j + 1), Double)
                    MesData.physCalcFlag(i) = True
                Next
            Next
        End If
        physNumberMes = rowNum
        tbxPhysNum.Text = physNumberMes
        tempNumberMes = colNum - 1
        tbxTempNum.Text = tempNumberMes
        ShowPhysData()
        ShowSelectedTable()
    End Sub

    ''' <summary>
    ''' Re-applies Coeff to all of MesData, not only the flagged points, with the same scaling and
    ''' Horner evaluation as the fits, and writes corrected values and their errors into
    ''' Result(setNum). The phys reference is row 0 of MesData.physVal. Coeff must hold the mode
    ''' being checked; both callers copy NomData(setNum) into it first.
    ''' </summary>
    Private Sub Verify(ByVal setNum As Byte)
        Dim i, k As Integer
        Dim tempDataNumber As Integer = MesData.tempVal.Length
        Dim physDataNumber As Integer = MesData.physVal.GetLength(1)
        Dim physData(physDataNumber - 1) As Double
        Dim zVal(tempDataNumber - 1) As Double
        Dim physAD((physDataNumber - 1), (tempDataNumber - 1)) As Double
        Dim physVal(physDegree) As Long
        Dim tempCalc(tempDataNumber - 1) As Double
        Dim zAD((physDataNumber - 1), (tempDataNumber - 1)) As Double
        Dim tempCalctemp(tempDataNumber - 1) As Double
        Dim OrgAdDp As Integer = 134217728
        Dim z As Double
        Dim np As Integer = 0
        ' Corrected temperatures are divided by the factor the temperature fit scaled them by
        ' before comparison with the measured values.
        Dim bai As Integer = 1000
        If MainForm.SDBU_Flag = True Then
            bai = 1024
        End If
        Dim bitshift_HMP As Integer = Coeff.bitshift(0)
        Dim bitshift_CIC As Integer = Coeff.bitshift(1)
        Dim bitshift_NEW As Integer = Coeff.bitshift(2)

        Dim SaveTempVal() As Double = MesData.tempVal.Clone
        Dim kk As Byte

        ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - 少ない場合は１番目をベースにおく
        For i = 0 To physDataNumber - 1
            physData(i) = MesData.physVal(0, i)
        Next

        ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -ベースを基本温度データとするTemp Data 還元価の作成
        For i = 0 To tempDataNumber - 1
            ' Horner evaluation of the temperature polynomial on the raw temperature AD; zVal
            ' stays in the fit's scaled units until it is divided by bai below.
            z = Coeff.tempCoeff(0) * Pow(2, 4)
            For kk = 1 To tempDegree
                z = z * MesData.tempAd(i) / OrgAdDp + Coeff.tempCoeff(kk) * Pow(2, 4)
            Next
            zVal(i) = z
        Next
        Dim iii As Integer      '使い捨て変数
        ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - 温度ごとにPhys係数を求め、補正値を計算する
        For i = 0 To tempDataNumber - 1
            ' For each temperature the AD coefficients are rebuilt from the temperature
            ' polynomials in physCoeff, and the phys polynomial is then evaluated on that
            ' temperature's phys AD. physVal is Long, so each rebuilt coefficient is rounded when
            ' stored.
            For iii = 0 To physDegree
                z = Coeff.physCoeff(iii, 0) * Pow(2, 4)
                For kk = 1 To tempDegree
                    z = z * (zVal(i) * Pow(2, bitshift_NEW)) / OrgAdDp + Coeff.physCoeff(iii, kk) * Pow(2, 4)
                Next
                physVal(iii) = z
            Next
            For k = 0 To physDataNumber - 1
                z = physVal(0)
                For kk = 1 To physDegree
                    z = z * MesData.physAd(i, k) * Pow(2, bitshift_CIC) / OrgAdDp + physVal(kk)
                Next
                physAD(k, i) = z
            Next
        Next

        ' Example with bai 1000: a corrected 25012 becomes 25.012, and against a measured 25.0 the
        ' error is 0.012.
        For i = 0 To tempDataNumber - 1
            zVal(i) /= bai
            tempCalc(i) = zVal(i) - SaveTempVal(i)
        Next
        Dim sAD As Double
        ' Phys results are shifted back by 2^bitshift(0) before comparison; the stdev entry is the
        ' square root of the summed squared errors at that temperature, with no division by the
        ' count. Example: errors 0.3 and 0.4 give 0.5.
        For i = 0 To tempDataNumber - 1
            sAD = 0
            For k = 0 To physDataNumber - 1
                physAD(k, i) /= Pow(2, bitshift_HMP)
                zAD(k, i) = physAD(k, i) - physData(k)
                sAD += zAD(k, i) ^ 2
            Next
            tempCalctemp(i) = Math.Sqrt(sAD)
        Next

        ' The clones replace the arrays sized by redimResultData, so Result's sizes follow the
        ' data, not those allocations.
        Result(setNum).Correctedphys = physAD.Clone
        Result(setNum).Correctedtemp = zVal.Clone
        Result(setNum).deltaPhys = zAD.Clone
        Result(setNum).deltaTemp = tempCalc.Clone
        Result(setNum).stdev = tempCalctemp.Clone
        resultExistFlag = True
    End Sub

    ''' <summary>
    ''' Finds the largest magnitude of the phys values, phys AD and temperature values in MesData
    ''' and turns each into the biggest left shift that keeps it under 2^27. Example: a largest phys
    ''' value of 100 gives Truncate(Log2(2^27/100)) = Truncate(20.36) = 20.
    ''' </summary>
    Private Sub Analyze()
        Dim i, k As Integer
        Dim DataMaxPhys As Double = MesData.physVal(0, 0)
        Dim DataMinPhys As Double = MesData.physVal(0, 0)
        Dim DataMaxPhysAD As Double = MesData.physAd(0, 0)
        Dim DataMinPhysAD As Double = MesData.physAd(0, 0)
        Dim DataMaxTemp As Double = MesData.tempVal(0)
        Dim DataMinTemp As Double = MesData.tempVal(0)
        Dim DataMaxPhysValue As Double
        Dim DataMaxPhysADValue As Double
        Dim DataMaxTempValue As Double


        ' Tracks minimum and maximum for values and AD together; the larger of the maximum and the
        ' negated minimum becomes the magnitude, so −150 and 100 give 150.
        For i = 0 To MesData.physVal.GetLength(0) - 1
            For k = 0 To MesData.physVal.GetLength(1) - 1
                ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -Pysical Valueの最大値の探索
                If DataMinPhys > MesData.physVal(i, k) Then
                    DataMinPhys = MesData.physVal(i, k)
                End If
                If DataMaxPhys < MesData.physVal(i, k) Then
                    DataMaxPhys = MesData.physVal(i, k)
                End If
                ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -Physical ADの最大値の探索
                If DataMinPhysAD > MesData.physAd(i, k) Then
                    DataMinPhysAD = MesData.physAd(i, k)
                End If
                If DataMaxPhysAD < MesData.physAd(i, k) Then
                    DataMaxPhysAD = MesData.physAd(i, k)
                End If
            Next
        Next
        ' Temperatures are scanned the same way, but their limit also allows for a ×10000 factor.
        ' Example: a largest temperature of 85 gives 2^27/850000 ≈ 157.9, Log2 ≈ 7.3, so 7.
        For k = 0 To MesData.tempVal.Length - 1
            ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -Temp Valueの最大値の探索
            If DataMinTemp > MesData.tempVal(k) Then
                DataMinTemp = MesData.tempVal(k)
            End If
            If DataMaxTemp < MesData.tempVal(k) Then
                DataMaxTemp = MesData.tempVal(k)
            End If
        Next
        ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -最大値の比較
        '     プラス最大値の絶対値
        If (DataMaxPhys > -DataMinPhys) Then  '数が大きい方を
            DataMaxPhysValue = DataMaxPhys '正の方が大きければ
        Else
            DataMaxPhysValue = -DataMinPhys '负の方が大きければ
        End If

        '                                       ２の何乗かで表現するかを関数から判断
        bitshiftLimit(0) = CType(Math.Truncate(Math.Log(2 ^ 27 / DataMaxPhysValue, 2)), Integer)

        ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -PhysicalADデータの最大幅       
        '     カウント用最大値の絶対値
        If (DataMaxPhysAD > -DataMinPhysAD) Then  '数が大きい方を
            DataMaxPhysADValue = DataMaxPhysAD '正の方が大きければ
        Else
            DataMaxPhysADValue = -DataMinPhysAD '负の方が大きければ
        End If

        '                                        ２の何乗かで表現するかを関数から判断
        bitshiftLimit(1) = CType(Math.Truncate(Math.Log(2 ^ 27 / DataMaxPhysADValue, 2)), Integer)

        ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -tempvalueデータ
        '     カウント用最大値の絶対値
        If (DataMaxTemp > -DataMinTemp) Then  '数が大きい方を
            DataMaxTempValue = DataMaxTemp '正の方が大きければ
        Else
            DataMaxTempValue = -DataMinTemp '负の方が大きければ
        End If
        '                                        ２の何乗かで表現するかを関数から判断
        bitshiftLimit(2) = CType(Math.Truncate(Math.Log(2 ^ 27 / (DataMaxTempValue * 10000), 2)), Integer)

    End Sub

    ''' <summary>
    ''' Chooses shifts for three modes and fills NomData(0..2) with one fit per mode. The
    ''' temperature fit runs first; then shifts come from MainForm.fixedBitShift when SDBU_Flag is
    ''' set, or otherwise from a search starting at Analyze's limits. Returns False when either fit
    ''' called before the mode loop returns False; a mode whose coefficients are out of range still
    ''' gets an entry, with judge False.
    ''' </summary>
    Private Function adjustBitshift() As Boolean

        Dim modeTemp(1, 2) As Byte
        Dim maxArray(2) As Integer
        ReDim NomData(2).physCoeff(3, 2)
        Dim digitMaxIdx, digitMinIdx As Integer
        Dim i, j, k, digitMax, digitMin, l As Integer

        ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -配列のクリア 
        For l = 0 To 2
            For k = 0 To 2
                NomData(l).bitshift(k) = 0
            Next
        Next
        tempNumberMes = MesData.tempVal.Length
        tempNumberCalc = CalcData.tempVal.Length

        ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -Bitshift処理なしでまず温度補正の係数を算出

        If TestCalculateCorrectionCoefficient_Temperature() = False Then
            MessageBox.Show("NG:Temperature Data is illegal.")
            Return False
        End If

        If MainForm.SDBU_Flag = True Then
            Dim ii As Integer       'NOM回転用
            For ii = 0 To 2
                NomData(ii).bitshift(0) = MainForm.fixedBitShift(0)
                NomData(ii).bitshift(1) = MainForm.fixedBitShift(1)
                NomData(ii).bitshift(2) = MainForm.fixedBitShift(2)
            Next
        Else

            Analyze()

            ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -最大値の設定：１のビットシフト
            Dim dBitshift As Integer                '原ビットシフト値
            Dim cBitshift As Integer                '計算されたビットシフト値
            ' The first physical fit runs with every shift at its limit; its physbit values
            ' measure each coefficient's size for the search below.
            Coeff.bitshift(0) = bitshiftLimit(0)        'BitShift最大値をデフォルトとしてビットシフト値が計算される
            Coeff.bitshift(1) = bitshiftLimit(1)
            Coeff.bitshift(2) = bitshiftLimit(2)
            ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -Bitshiftループ


            physNumberMes = MesData.physVal.GetLength(1)

            If TestCalculateCorrectionCoefficient_Pressure() = True Then
            Else
                Return False
            End If

            ' dBitshift and cBitshift start at the phys-AD and temperature-result shifts and are
            ' lowered to the smallest slope found.
            dBitshift = Coeff.bitshift(1)
            cBitshift = Coeff.bitshift(2)

            ' For each temperature column, digitMax tracks the smallest physbit and digitMin the
            ' largest, each with its row; maxArray gets the rounded-up slope between them, or the
            ' current dBitshift when one row holds both. Example: bits 20 in row 0 and 12 in row 1
            ' give Ceiling((20−12)/(0−1)) = −8, which lowers dBitshift to −8.
            For k = 0 To tempDegree
                digitMin = 0
                digitMax = 23

                For j = 0 To physDegree
                    If digitMax > Coeff.physbit(j, k) Then
                        digitMax = Coeff.physbit(j, k)
                        digitMaxIdx = j
                    End If
                    If digitMin < Coeff.physbit(j, k) Then
                        digitMin = Coeff.physbit(j, k)
                        digitMinIdx = j
                    End If
                    If digitMinIdx = digitMaxIdx Then
                        maxArray(k) = dBitshift
                    Else
                        maxArray(k) = Math.Ceiling((digitMin - digitMax) / (digitMinIdx - digitMaxIdx))
                    End If
                Next
                If (dBitshift > maxArray(k)) Then
                    dBitshift = maxArray(k)
                End If
            Next
            ' The same slope rule across temperature columns within each phys row, lowering
            ' cBitshift; it scans rows 0 to physDegree−1 and columns 0 to tempDegree−1.
            For j = 0 To physDegree - 1
                digitMin = 0
                digitMax = 23

                For k = 0 To tempDegree - 1
                    If digitMax > Coeff.physbit(j, k) Then
                        digitMax = Coeff.physbit(j, k)
                        digitMaxIdx = k
                    End If
                    If digitMin < Coeff.physbit(j, k) Then
                        digitMin = Coeff.physbit(j, k)
                        digitMinIdx = k
                    End If
                    If digitMinIdx = digitMaxIdx Then
                        maxArray(j) = cBitshift
                    Else
                        maxArray(j) = Math.Ceiling((digitMin - digitMax) / (digitMinIdx - digitMaxIdx))
                    End If
                Next
                If (cBitshift > maxArray(j)) Then
                    cBitshift = maxArray(j)
                End If
            Next
            Dim bitshiftLength(physDegree, tempDegree) As Double

            Dim FeasibleMina As Double = 23
            NomData(0).bitshift(0) = bitshiftLimit(0)

            ' iShift and kShift lower the phys-AD and temperature-result shifts from their limits,
            ' and lShift lowers the phys-value shift. Each AD shift adds (physDegree−i) bits to
            ' row i and each temperature shift adds (tempDegree−j) bits to column j, so
            ' bitshiftLength predicts every coefficient's width. Example: physbit 10 in row 0 with
            ' physDegree 1, column 0 with tempDegree 2, iShift 1, kShift 2, lShift 3 gives
            ' 10+1+4−3 = 12.
            Dim nomIdx, iShift, kShift, lShift As Byte
            For nomIdx = 0 To 2
                For iShift = 0 To bitshiftLimit(1) - dBitshift
                    For kShift = 0 To bitshiftLimit(2) - cBitshift
                        For lShift = 0 To bitshiftLimit(0)
                            digitMax = 24
                            digitMin = 0
                            For i = 0 To physDegree
                                For j = 0 To tempDegree

                                    bitshiftLength(i, j) = Coeff.physbit(i, j) + (physDegree - i) * iShift + (tempDegree - j) * kShift - lShift
                                    If digitMax > bitshiftLength(i, j) Then
                                        digitMax = bitshiftLength(i, j) 'マイナスだから小さい方を
                                    End If
                                    If digitMin < bitshiftLength(i, j) Then
                                        digitMin = bitshiftLength(i, j)
                                    End If

                                Next
                            Next
                            '最初はbit数の最大値を最小とする。
                            If 23 > digitMin Then
                                ' A candidate counts only when its widest predicted coefficient is
                                ' under 23 bits. Exit For leaves only the lShift loop, so for each
                                ' iShift and kShift the first lShift meeting the mode's rule is
                                ' kept, which is the largest phys-value shift.
                                If nomIdx = 0 Then
                                    '0番目のモードの場合。数値を更新するだけ行う
                                    If FeasibleMina > (digitMin - digitMax) Then
                                        ' Mode 0 keeps the candidate with the smallest spread
                                        ' between its widest and narrowest coefficient, starting
                                        ' from 23.
                                        FeasibleMina = digitMin - digitMax
                                        NomData(nomIdx).bitshift(0) = bitshiftLimit(0) - lShift
                                        NomData(nomIdx).bitshift(1) = bitshiftLimit(1) - iShift
                                        NomData(nomIdx).bitshift(2) = bitshiftLimit(2) - kShift
                                        Exit For
                                    End If
                                ElseIf nomIdx = 1 Then
                                    '2番目のモードの場合。Temp,Pressの優先度を参照しなければならない。
                                    If (NomData(nomIdx).bitshift(1) <= bitshiftLimit(1) - iShift) Then
                                        ' Mode 1 takes a passing candidate when its phys-AD and
                                        ' temperature-result shifts are both no lower than those
                                        ' already held, which start at 0 from the clearing loop.
                                        If (NomData(nomIdx).bitshift(2) <= bitshiftLimit(2) - kShift) Then
                                            NomData(nomIdx).bitshift(0) = bitshiftLimit(0) - lShift
                                            NomData(nomIdx).bitshift(1) = bitshiftLimit(1) - iShift
                                            NomData(nomIdx).bitshift(2) = bitshiftLimit(2) - kShift
                                            Exit For
                                        End If
                                    End If
                                ElseIf (nomIdx = 2) Then
                                    '３番目のモードの場合。
                                    '一番目と二番目の優先度を参照しなければならない。
                                    If (NomData(nomIdx).bitshift(2) <= bitshiftLimit(2) - kShift) Then
                                        ' Mode 2 applies the same two comparisons as mode 1,
                                        ' nested in the opposite order.
                                        If (NomData(nomIdx).bitshift(1) <= bitshiftLimit(1) - iShift) Then
                                            NomData(nomIdx).bitshift(0) = bitshiftLimit(0) - lShift
                                            NomData(nomIdx).bitshift(1) = bitshiftLimit(1) - iShift
                                            NomData(nomIdx).bitshift(2) = bitshiftLimit(2) - kShift
                                            Exit For
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    Next
                Next
            Next

            '最も高速な場合にBitshiftを実施するベストモードを探索する
            Dim maxIndex As Integer
            ' The best mode has the largest sum of phys-AD and temperature-result shifts; the
            ' strict comparison keeps the lower index on a tie. Example: sums 7, 9 and 9 pick mode
            ' 1.
            Dim digitTemp1 As Integer
            maxIndex = -27
            For i = 0 To 2
                digitTemp1 = NomData(i).bitshift(1) + NomData(i).bitshift(2)
                If (maxIndex < digitTemp1) Then
                    maxIndex = digitTemp1
                    bestIndex = i
                End If
            Next
        End If

        '各補正ごとに異なるデータが入る
        ReDim Result(nomNum).Correctedphys(physNumberMes, tempNumberMes)
        ' Here only entry nomNum is resized, to (physNumberMes+1, tempNumberMes+1);
        ' redimResultData resizes every entry later.
        ReDim Result(nomNum).Correctedtemp(tempNumberMes)
        ReDim Result(nomNum).deltaPhys(physNumberMes, tempNumberMes)
        ReDim Result(nomNum).deltaTemp(tempNumberMes)
        ReDim Result(nomNum).stdev(tempNumberMes)

        ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -各モードごとの計算ループ
        Dim modeNo As Byte
        ' Each mode is refitted with its own shifts; Coeff.tempCoeff is not refitted, so every
        ' mode carries the same temperature coefficients.
        For modeNo = 0 To 2
            Coeff.bitshift(0) = NomData(modeNo).bitshift(0)
            Coeff.bitshift(1) = NomData(modeNo).bitshift(1)
            Coeff.bitshift(2) = NomData(modeNo).bitshift(2)

            ' The return value is not read here; an out-of-range mode shows only through
            ' Coeff.judge.
            TestCalculateCorrectionCoefficient_Pressure()

            NomData(modeNo).physCoeff = Coeff.physCoeff.Clone()
            NomData(modeNo).tempCoeff = Coeff.tempCoeff.Clone()
            NomData(modeNo).bitshift = Coeff.bitshift.Clone()
            NomData(modeNo).physbit = Coeff.physbit.Clone()
            NomData(modeNo).judge = Coeff.judge
        Next

        ' A best mode whose coefficients are out of range gives way to the first mode in range.
        If NomData(bestIndex).judge = False Then
            For modeNo = 0 To 2
                If NomData(modeNo).judge = True Then
                    bestIndex = modeNo
                    Exit For
                End If
            Next
        End If

        Return True

    End Function


    ''' <summary>
    ''' Loads the temperature file and then the phys file through two dialogs, fits all modes and
    ''' verifies each. The fit reads CalcData, which is filled here from every loaded point.
    ''' </summary>
    Private Sub btnCalculateCoeff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculateCoeff.Click
        '1番目のファイルを読み込む
        '2番目のファイルを読み込む
        Dim colNum As Integer
        Dim rowNum As Integer
        ' Degrees are read first because adjustBitshift and Verify size their arrays from them.
        tempDegree = CInt(cbxTempDegree.Text)           'コンボボックスに入った値をDegreeに代入
        physDegree = CInt(cbxPhysDegree.Text)           'コンボボックスに入った値をPhysDegreeに代入
        Dim returnFlag As Boolean
        returnFlag = LoadFile()
        If returnFlag = False Then
            Exit Sub
        End If
        tempNumberMes = LoadData.GetLength(0)
        rowNum = LoadData.GetLength(0)
        colNum = LoadData.GetLength(1)
        If colNum <> 2 Then
            MessageBox.Show("Format is wrong.")
            Exit Sub
        End If
        Dim i, j, k, l As Integer  '汎用変数
        If returnFlag = True Then

            ReDim MesData.tempVal(rowNum - 1)
            ReDim MesData.tempAd(rowNum - 1)
            For j = 0 To rowNum - 1
                MesData.tempVal(j) = CType(LoadData(j, 0), Double)
                MesData.tempAd(j) = CType(LoadData(j, 1), Double)
            Next
        Else
            MessageBox.Show("The Calcuation is Canceled.")
            Exit Sub
        End If

        ShowTempData()

        returnFlag = LoadFile()
        If returnFlag = False Then
            Exit Sub
        End If
        physNumberMes = LoadData.GetLength(0)
        rowNum = LoadData.GetLength(0)
        colNum = LoadData.GetLength(1)
        If colNum < 2 Then
            MessageBox.Show("Format is wrong.")
            Exit Sub
        End If
        If returnFlag = True Then
            ReDim MesData.physVal(colNum - 2, rowNum - 1)
            ReDim MesData.physAd(colNum - 2, rowNum - 1)

            For k = 0 To rowNum - 1
                For l = 0 To colNum - 2
                    MesData.physVal(l, k) = CType(LoadData(k, 0), Double)
                    MesData.physAd(l, k) = CType(LoadData(k, l + 1), Double)
                Next
            Next
        Else
            MessageBox.Show("The Calcuation is Canceled.")
            Exit Sub
        End If

        ShowPhysData()

        CalcData.tempVal = MesData.tempVal.Clone
        CalcData.tempAd = MesData.tempAd.Clone
        CalcData.physVal = MesData.physVal.Clone
        CalcData.physAd = MesData.physAd.Clone
        ' physNumberCalc is set here; tempNumberCalc is set inside adjustBitshift from CalcData.
        physNumberCalc = MesData.physVal.GetLength(1)

        If adjustBitshift() = False Then
            Exit Sub
        End If

        redimResultData()

        Dim tempSetNum As Byte

        ' Modes with judge False are verified too, and mode 0 is displayed below whatever
        ' bestIndex is.
        For tempSetNum = 0 To 2
            Coeff.physCoeff = NomData(tempSetNum).physCoeff.Clone()
            Coeff.tempCoeff = NomData(tempSetNum).tempCoeff.Clone()
            Coeff.bitshift = NomData(tempSetNum).bitshift.Clone()
            Coeff.physbit = NomData(tempSetNum).physbit.Clone()
            Verify(tempSetNum)
        Next

        i = 0
        CreateDispData(i)
        drawGraph(i, 1, True)
        InputDataComboBox()
        Me.Refresh()
    End Sub


    ''' <summary>
    ''' Plots one line per display temperature, with the reference phys value as x and, from
    ''' DisplData, the corrected value (item 0) or the error (item 1) as y. With six or more
    ''' temperatures SelectData first narrows the display to the ArraySelect columns. autoScale True
    ''' fits the Y range to the data with a 5% margin; False uses tbxYMin and tbxYmax when the
    ''' maximum exceeds the minimum.
    ''' </summary>
    Private Sub drawGraph(ByVal setnum As Integer, ByVal item As Double, ByVal autoScale As Boolean)
        ' dataNum is the phys-point count and dataNumPhy the temperature count, taken from the two
        ' dimensions of DisplData.Correctedphys; both are Byte.
        Dim dataNum As Byte = DisplData.Correctedphys.GetLength(0)
        Dim pi As Double
        Dim dataNumPhy As Byte = DisplData.Correctedphys.GetLength(1)
        Dim yMaxValue, xMinValue As Double
        Dim COL, Ro As Byte
        Dim dataSample()() As Double
        Dim dataBuf1()() As Double
        Dim xMin, xMax, yData, yMax, yMin As Double
        Dim colorNo As Integer

        If dataNumPhy >= 6 Then
            SelectData(setnum)
        End If

        '内部配列に収まったデータをグラフに移して描画する
        ps2dCorrectedData.Clear()
        ' Clearing the surface removes the previous lines, so correctedData1 is added back at once
        ' and the others only as far as the temperature count allows.
        ps2dCorrectedData.Add(correctedData1)

        ReDim dataSample(dataNumPhy - 1)
        ReDim dataBuf1(dataNumPhy - 1)
        For Ro = 0 To dataNumPhy - 1
            ReDim dataBuf1(Ro)(dataNum - 1)
            ReDim dataSample(Ro)(dataNum - 1)
        Next

        For COL = 0 To dataNum - 1
            For Ro = 0 To dataNumPhy - 1
                If item = 0 Then
                    dataBuf1(Ro)(COL) = DisplData.Correctedphys(COL, Ro)
                ElseIf item = 1 Then
                    dataBuf1(Ro)(COL) = DisplData.deltaPhys(COL, Ro)
                End If

                ' Every line shares the same x values, the reference phys value of each point.
                dataSample(Ro)(COL) = MesData.physVal(0, COL)
            Next
        Next

        xMax = dataSample(0)(0)
        xMin = dataSample(0)(0)

        yMax = dataBuf1(0)(0)
        yMin = dataBuf1(0)(0)

        ' Scans every point for the Y and X extents; the ElseIf is enough because both bounds
        ' start at the first value.
        For COL = 0 To dataNum - 1
            For Ro = 0 To dataNumPhy - 1
                yData = dataBuf1(Ro)(COL)

                If yData > yMax Then
                    yMax = yData
                ElseIf yMin > yData Then
                    yMin = yData
                End If
                yData = dataSample(Ro)(COL)
                If yData > xMax Then
                    xMax = yData
                ElseIf xMin > yData Then
                    xMin = yData
                End If
            Next
        Next

        Dim Rval(dataNumPhy - 1), Gval(dataNumPhy - 1), Bval(dataNumPhy - 1) As Integer

        ' Colours are spread over 180 steps along three offset cosine curves, each clamped to
        ' 0..255; a single temperature is drawn red. Example with two temperatures: (255, 0, 0)
        ' and (61, 0, 255).
        pi = Math.Atan(1) * 4
        If dataNumPhy = 1 Then
            Rval(0) = 255
            Gval(0) = 0
            Bval(0) = 0

        Else
            Dim outRange As Double = 180 / (dataNumPhy - 1)
            'RGB値の計算
            For colorNo = 0 To dataNumPhy - 1
                Rval(colorNo) = CInt((Math.Cos((1.4 * pi / 180) * (outRange * colorNo + 1.55)) + 0.5) * 255 * 1.05)
                If Rval(colorNo) > 255 Then
                    Rval(colorNo) = 255
                ElseIf Rval(colorNo) < 0 Then
                    Rval(colorNo) = 0
                Else
                    Rval(colorNo) = Rval(colorNo)
                End If
                Gval(colorNo) = CInt((Math.Cos((1.5 * pi / 180) * (outRange * colorNo + 153.8)) + 0.5) * 255 * 1.2)
                If Gval(colorNo) > 255 Then
                    Gval(colorNo) = 255
                ElseIf Gval(colorNo) < 0 Then
                    Gval(colorNo) = 0
                Else
                    Gval(colorNo) = Gval(colorNo)
                End If
                Bval(colorNo) = CInt((Math.Cos((1.4 * pi / 180) * (outRange * colorNo + 87)) + 0.5) * 255)
                If Bval(colorNo) > 255 Then
                    Bval(colorNo) = 255
                ElseIf Bval(colorNo) < 0 Then
                    Bval(colorNo) = 0
                Else
                    Bval(colorNo) = Bval(colorNo)
                End If
            Next
        End If

        correctedData1.OrdinateData = dataBuf1(0)
        correctedData1.AbscissaData = dataSample(0)
        correctedData1.Label = "Temp1"
        correctedData1.Pen.Color = Color.FromArgb(Rval(0), Gval(0), Bval(0))

        If dataNumPhy >= 2 Then
            correctedData2.OrdinateData = dataBuf1(1)
            correctedData2.AbscissaData = dataSample(1)
            correctedData2.Label = "Temp2"
            correctedData2.Pen.Color = Color.FromArgb(Rval(1), Gval(1), Bval(1))
            ps2dCorrectedData.Add(correctedData2)
            If dataNumPhy >= 3 Then
                correctedData3.OrdinateData = dataBuf1(2)
                correctedData3.AbscissaData = dataSample(2)
                correctedData3.Label = "Temp3"
                correctedData3.Pen.Color = Color.FromArgb(Rval(2), Gval(2), Bval(2))
                ps2dCorrectedData.Add(correctedData3)
                If dataNumPhy >= 4 Then
                    correctedData4.OrdinateData = dataBuf1(3)
                    correctedData4.AbscissaData = dataSample(3)
                    correctedData4.Label = "Temp4"
                    correctedData4.Pen.Color = Color.FromArgb(Rval(3), Gval(3), Bval(3))
                    ps2dCorrectedData.Add(correctedData4)
                    If dataNumPhy >= 5 Then
                        correctedData5.OrdinateData = dataBuf1(4)
                        correctedData5.AbscissaData = dataSample(4)
                        correctedData5.Label = "Temp5"
                        correctedData5.Pen.Color = Color.FromArgb(Rval(4), Gval(4), Bval(4))
                        ps2dCorrectedData.Add(correctedData5)
                        If dataNumPhy >= 6 Then
                            correctedData6.OrdinateData = dataBuf1(5)
                            correctedData6.AbscissaData = dataSample(5)
                            correctedData6.Label = "Temp6"
                            correctedData6.Pen.Color = Color.FromArgb(Rval(5), Gval(5), Bval(5))
                            ps2dCorrectedData.Add(correctedData6)
                            If dataNumPhy >= 7 Then
                                correctedData7.OrdinateData = dataBuf1(6)
                                correctedData7.AbscissaData = dataSample(6)
                                correctedData7.Label = "Temp7"
                                correctedData7.Pen.Color = Color.FromArgb(Rval(6), Gval(6), Bval(6))
                                ps2dCorrectedData.Add(correctedData7)
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' xMinValue holds the lower Y limit and yMaxValue the upper. Example of automatic margins:
        ' data from −0.2 to 0.3 gives −0.225 and 0.325.
        xMinValue = yMin
        yMaxValue = yMax
        If (tbxYmax.Text = "" Or tbxYMin.Text = "") Then
            tbxYMin.Text = yMin - (yMax - yMin) * 0.05
            tbxYmax.Text = yMax + (yMax - yMin) * 0.05
        End If
        ' Unparsable text is replaced by the raw data bound, while the variable keeps the data
        ' minimum or maximum assigned above.
        Try
            xMinValue = CDbl(tbxYMin.Text)
        Catch ex As Exception
            tbxYMin.Text = yMin
        End Try
        Try
            yMaxValue = CDbl(tbxYmax.Text)
        Catch ex2 As Exception
            tbxYmax.Text = yMax
        End Try

        ' An inverted or equal manual range is replaced by the automatic one, which is also
        ' written back to the text boxes.
        If autoScale = False Then
            If yMaxValue > xMinValue Then       'テキストボックスに入った値を得られた場合には、描画制限を行う
                ps2dCorrectedData.YAxis1.WorldMin = xMinValue
                ps2dCorrectedData.YAxis1.WorldMax = yMaxValue
                ps2dCorrectedData.XAxis1.WorldMin = xMin
                ps2dCorrectedData.XAxis1.WorldMax = xMax
            Else                                    ' 値が新しい限界として設定する
                tbxYMin.Text = yMin - (yMax - yMin) * 0.05
                tbxYmax.Text = yMax + (yMax - yMin) * 0.05
                'マージンがあってグラフが見やすくなるようにする場合
                ps2dCorrectedData.YAxis1.WorldMin = (yMin - (yMax - yMin) * 0.05)
                ps2dCorrectedData.YAxis1.WorldMax = (yMax + (yMax - yMin) * 0.05)
                ps2dCorrectedData.XAxis1.WorldMin = xMin
                ps2dCorrectedData.XAxis1.WorldMax = xMax
            End If
        Else
            ''' デフォルトでマージン付き描画となる
            tbxYMin.Text = yMin - (yMax - yMin) * 0.05
            tbxYmax.Text = yMax + (yMax - yMin) * 0.05
            'マージンがあってグラフが見やすくなるようにする場合
            ps2dCorrectedData.YAxis1.WorldMin = (yMin - (yMax - yMin) * 0.05)
            ps2dCorrectedData.YAxis1.WorldMax = (yMax + (yMax - yMin) * 0.05)
            ps2dCorrectedData.XAxis1.WorldMin = xMin
            ps2dCorrectedData.XAxis1.WorldMax = xMax
        End If


        ps2dCorrectedData.PlotBackColor = Color.Gray

        ' A new legend is built on each draw and attached at the top right, outside vertically and
        ' inside horizontally.
        Dim legend1 As New Legend()
        legend1.AttachTo(PlotSurface2D.XAxisPosition.Top, PlotSurface2D.YAxisPosition.Right)
        legend1.VerticalEdgePlacement = Legend.Placement.Outside
        legend1.HorizontalEdgePlacement = Legend.Placement.Inside
        legend1.BorderStyle = NPlot.LegendBase.BorderType.Line

        ps2dCorrectedData.Legend = legend1

        ps2dCorrectedData.XAxis1.Label = "Physics Value"

    End Sub

    ''' <summary>
    ''' Copies temperature column tempNo of Result(setnum) into display column cotain.
    ''' </summary>
    Private Sub copyData(ByVal setnum, ByVal tempNo, ByVal cotain)
        Dim ptn As Integer
        ' Loops over the phys points; the per-temperature entries are rewritten with the same
        ' value on each pass.
        For ptn = 0 To Result(setnum).Correctedphys.GetLength(0) - 1
            DisplData.mesTemp(cotain) = MesData.tempVal(tempNo)
            DisplData.Correctedphys(ptn, cotain) = Result(setnum).Correctedphys(ptn, tempNo)
            DisplData.Correctedtemp(cotain) = Result(setnum).Correctedtemp(tempNo)
            DisplData.deltaPhys(ptn, cotain) = Result(setnum).deltaPhys(ptn, tempNo)
            DisplData.deltaTemp(cotain) = Result(setnum).deltaTemp(tempNo)
            DisplData.stdev(cotain) = Result(setnum).stdev(tempNo)
        Next
    End Sub

    ''' <summary>
    ''' Fills display columns 0 to 4 from the temperatures named in ArraySelect, reading
    ''' Result(setnum).
    ''' </summary>
    Private Sub SelectData(ByVal setnum)
        ' ArraySelect must hold valid Result temperature indices, and DisplData must already have
        ' five columns.
        Dim dataCo As Integer
        For dataCo = 0 To 4
            Dim tempNo As Integer = ArraySelect(dataCo)
            Dim ptn As Integer = 0
            For ptn = 0 To Result(setnum).Correctedphys.GetLength(0) - 1
                DisplData.Correctedphys(ptn, dataCo) = Result(setnum).Correctedphys(ptn, tempNo)
                DisplData.Correctedtemp(dataCo) = Result(setnum).Correctedtemp(tempNo)
                DisplData.deltaPhys(ptn, dataCo) = Result(setnum).deltaPhys(ptn, tempNo)
                DisplData.deltaTemp(dataCo) = Result(setnum).deltaTemp(tempNo)
                DisplData.stdev(dataCo) = Result(setnum).stdev(tempNo)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Replaces the result grid's Temp column with a drop-down listing every measured temperature
    ''' as text, inserted at the same position and renamed Temp, so later lookups by that name still
    ''' find it. DisplTag keeps the same strings for matching in btnUpdate_Click.
    ''' </summary>
    Private Sub CreateComboBox(ByVal setnum)
        Dim i As Integer
        Dim dataNum As Integer = (Result(setnum).Correctedtemp.Length)
        ReDim DisplTag(dataNum - 1)
        Dim cb As New DataGridViewComboBoxColumn()
        For i = 0 To dataNum - 1
            DisplTag(i) = MesData.tempVal(i)
            cb.Items.Add(DisplTag(i))
        Next
        cb.DataPropertyName = dgvResult.Columns("Temp").DataPropertyName
        dgvResult.Columns.Insert(dgvResult.Columns("Temp").Index, cb)

        ' 元の列を削除する
        dgvResult.Columns.Remove("Temp")
        cb.Name = "Temp"
        cb.Width = 70
    End Sub

    ''' <summary>
    ''' Writes up to five result rows: temperature, largest and smallest phys error, and stdev for
    ''' each display column; rows beyond the display column count are blanked. Only column 0, the
    ''' temperature choice, stays editable.
    ''' </summary>
    Private Sub InputDataComboBox()
        Dim i As Integer
        Dim yMaxValue, xMinValue As Double
        Dim dataNum As Integer = DisplData.Correctedtemp.Length
        Dim physDataNum As Integer = DisplData.Correctedphys.GetLength(0)
        For i = 0 To 4
            If (dataNum - i - 1 >= 0) Then
                dgvResult.Rows(i).Cells(0).Value = CStr(DisplData.mesTemp(i))
                yMaxValue = DisplData.deltaPhys(0, i)
                xMinValue = DisplData.deltaPhys(0, i)

                Dim j As Integer
                ' The If/ElseIf starting from the first element finds both extremes; an equal
                ' value updates the maximum.
                For j = 0 To physDataNum - 1
                    If yMaxValue <= DisplData.deltaPhys(j, i) Then
                        yMaxValue = DisplData.deltaPhys(j, i)
                    ElseIf xMinValue >= DisplData.deltaPhys(j, i) Then
                        xMinValue = DisplData.deltaPhys(j, i)
                    End If
                Next
                dgvResult.Rows(i).Cells(1).Value = CStr(yMaxValue)
                dgvResult.Rows(i).Cells(2).Value = CStr(xMinValue)
                dgvResult.Rows(i).Cells(3).Value = CStr(DisplData.stdev(i))
            Else
                dgvResult.Rows(i).Cells(0).Value = ""
                dgvResult.Rows(i).Cells(1).Value = ""
                dgvResult.Rows(i).Cells(2).Value = ""
                dgvResult.Rows(i).Cells(3).Value = ""
            End If

        Next

        dgvResult.ReadOnly = False
        dgvResult.Columns(1).ReadOnly = True
        dgvResult.Columns(2).ReadOnly = True
        dgvResult.Columns(3).ReadOnly = True

    End Sub

    ''' <summary>
    ''' Rebuilds the display from the temperatures chosen in the result grid, always reading
    ''' Result(bestIndex). The first blank row ends the selection and its index becomes LoadNum, the
    ''' number of columns shown. Example: rows 25, 60 and a blank give LoadNum 2 and copy those two
    ''' temperatures.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If (resultExistFlag = False) Then
            Exit Sub
        End If
        ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -Pickupすべきデータのindexを記録
        Dim i, j As Integer
        Dim indexFromChoose(4) As Integer
        Dim comBoxNum As Integer = Result(bestIndex).Correctedtemp.Length
        Dim physDataNum As Integer = Result(bestIndex).Correctedphys.GetLength(0)
        Dim LoadNum As Integer = 5
        ' A row whose text matches no tag keeps index 0, the first temperature.
        For i = 0 To 4
            For j = 0 To comBoxNum - 1
                If DisplTag(j) = dgvResult.Rows(i).Cells(0).Value Then
                    indexFromChoose(i) = j 'データ番号
                ElseIf (dgvResult.Rows(i).Cells(0).Value = "") Then
                    LoadNum = i
                    GoTo searchEnd
                End If
            Next
        Next
searchEnd:

        ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - ディスプレイデータを一旦クリア
        ReDim DisplData.Correctedphys(physDataNum - 1, LoadNum - 1)
        ReDim DisplData.Correctedtemp(LoadNum - 1)
        ReDim DisplData.deltaPhys(physDataNum - 1, LoadNum - 1)
        ReDim DisplData.deltaTemp(LoadNum - 1)
        ReDim DisplData.stdev(LoadNum - 1)
        ReDim DisplData.endData(LoadNum - 1)
        ReDim DisplData.max(LoadNum - 1)
        ReDim DisplData.min(LoadNum - 1)
        ReDim DisplData.priority(LoadNum - 1, 2)

        ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - 選択されたデータを表示データに写す
        For i = 0 To LoadNum - 1
            copyData(bestIndex, indexFromChoose(i), i)
        Next

        i = 0

        drawGraph(bestIndex, 1, False)
        InputDataComboBox()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Resizes both input tables to the typed counts, at most 100 each. A non-empty table is
    ''' cleared only after the user answers Yes; No keeps that table, its MesData arrays and its
    ''' count.
    ''' </summary>
    Private Sub btnSetDataNum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetDataNum.Click
        Dim DtaTemp(1) As String
        DtaTemp(0) = tbxPhysNum.Text
        DtaTemp(1) = tbxTempNum.Text
        Dim physDataNumber, tempDataNumber As Integer
        Dim i, j, k, l, m, n As Integer
        If DtaTemp(0) = "" Or DtaTemp(1) = "" Then
            MessageBox.Show("Blank Cell exist.")
            Exit Sub
        ElseIf Not IsNumeric(DtaTemp(0)) Or Not IsNumeric(DtaTemp(1)) Then
            MessageBox.Show("Input data is Illegal.")
            Exit Sub
        ElseIf CInt(tbxPhysNum.Text) > 100 Or CInt(tbxTempNum.Text) > 100 Then
            MessageBox.Show("Too much Data. Please input the Value lower than 100.")
            Exit Sub
        End If
        physNumberMes = CInt(tbxPhysNum.Text)
        tempNumberMes = CInt(tbxTempNum.Text)

        ' 入ってた値をクリアしても良いか確認
        Dim rsltStr As Integer  '選択結果
        Dim stopFlag As Boolean = False '既存の表を残す場合にtrue
        ' Only the first non-empty temperature row raises the question; Exit For stops after one
        ' answer.
        For i = 0 To dgvTemp.RowCount - 1
            DtaTemp(0) = dgvTemp.Rows(i).Cells(0).Value
            DtaTemp(1) = dgvTemp.Rows(i).Cells(1).Value
            If DtaTemp(0) <> "" Or DtaTemp(1) <> "" Then
                rsltStr = MessageBox.Show("There is input data in Temp Data Box." & Chr(13) & _
                                          "All data in Temp Data Box will clear, When you create new Temp Data Box." & Chr(13) & _
                                          "If you want to create New Temp Data Box, Please click on 'Yes'." & Chr(13) & _
                                          "If you don't want to create New Temp Data Box, Please click on 'No'. ", _
                                          "Do you want to create New Temp Data Box ?", _
                                         MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                If rsltStr = DialogResult.Yes Then
                    stopFlag = False
                    Exit For
                ElseIf rsltStr = DialogResult.No Then
                    stopFlag = True
                    Exit For
                End If
            End If
        Next
        tempDataNumber = tempNumberMes
        If stopFlag = False Then
            '表が空か、表の中身をクリアして良い場合は、表を作り直し
            SetTempDataTable(tempNumberMes)
            ReDim MesData.tempVal(tempNumberMes - 1)
            ReDim MesData.tempAd(tempNumberMes - 1)
            ReDim MesData.tempCalcFlag(tempNumberMes - 1)
            For k = 0 To tempNumberMes - 1
                MesData.tempCalcFlag(k) = True
            Next
        Else
            tempNumberMes = dgvTemp.RowCount
        End If
        ' 入ってた値をクリアしても良いか確認
        stopFlag = False '既存の表を残す場合にtrue
        Dim loopFlag As Boolean = False
        ' loopFlag carries the answer out of the inner column loop, so the row loop also stops
        ' after one question.
        For i = 0 To dgvPhys.RowCount - 1
            For j = 0 To dgvPhys.ColumnCount - 2
                DtaTemp(0) = dgvPhys.Rows(i).Cells(0).Value
                DtaTemp(1) = dgvPhys.Rows(i).Cells(j + 1).Value

                If DtaTemp(0) <> "" Or DtaTemp(1) <> "" Then
                    rsltStr = MessageBox.Show("There is input data in Phys Data Box." & Chr(13) & _
                                              "All data in Phys Data Box will clear, When you create new Phys Data Box." & Chr(13) & _
                                              "If you want to create New Phys Data Box, Please click on 'Yes'." & Chr(13) & _
                                              "If you don't want to create New Phys Data Box, Please click on 'No'. ", _
                                              "Do you want to create New Phys Data Box ?", _
                                             MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If rsltStr = DialogResult.Yes Then
                        stopFlag = False
                        loopFlag = True
                        Exit For
                    ElseIf rsltStr = DialogResult.No Then
                        stopFlag = True
                        loopFlag = True
                        Exit For
                    End If
                End If
            Next

            'フォーム内ループから抜ける
            If loopFlag = True Then
                Exit For
            End If
        Next
        physDataNumber = physNumberMes
        m = tempNumberMes + 1
        If stopFlag = False Then
            '表が空か、表の中身をクリアして良い場合は、表を作り直し
            SetPhysDataTable(tempNumberMes, physNumberMes)
            ReDim MesData.physVal(tempNumberMes - 1, physNumberMes - 1)
            ReDim MesData.physAd(tempNumberMes - 1, physNumberMes - 1)
            ReDim MesData.physCalcFlag(physNumberMes - 1)
            ' After a rebuild every phys point is marked for calculation.
            For n = 0 To tempNumberMes - 1
                For l = 0 To physNumberMes - 1
                    MesData.physCalcFlag(l) = True
                Next
            Next
        Else
            physNumberMes = dgvPhys.RowCount
        End If


        ' Coefficients are reset and judge cleared, so output writes no coefficient file until a
        ' new calculation, and the update button is disabled.
        ReDim Coeff.bitshift(2)
        ReDim Coeff.physbit(3, 2)
        Coeff.judge = False
        btnUpdate.Enabled = False
        ShowSelectedTable()                 ' 選択された項目のみを反映する

    End Sub

    ''' <summary>
    ''' Rebuilds the temperature grid with one row per point, headed T1, T2 and so on, and turns off
    ''' row adding and resizing.
    ''' </summary>
    Private Sub SetTempDataTable(ByVal tempDataNumber As Integer)
        '表示する箱を削除 
        dgvTemp.Rows.Clear()
        dgvTemp.RowHeadersWidth = 50
        Dim k As Integer
        Dim tempDataTagString As String
        For k = 0 To tempDataNumber - 1
            dgvTemp.Rows.Add()
            tempDataTagString = "T" & (k + 1)
            dgvTemp.Rows(k).HeaderCell.Value = tempDataTagString
        Next
        ' DataGridViewの自動行生成を無効にする
        dgvTemp.AutoGenerateColumns = False
        ' 行の追加・削除を禁止する
        dgvTemp.AllowUserToAddRows = False
        ' 行、列のサイズ変更を禁止する
        dgvTemp.AllowUserToResizeRows = False
        dgvTemp.AllowUserToResizeColumns = False
        ' RowHeaderWidthの固定
        dgvTemp.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        dgvTemp.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
    End Sub

    ''' <summary>
    ''' Rebuilds the phys grid: column 0 for the reference value and one column per temperature
    ''' headed T1 to Tn, with physDataNumber rows.
    ''' </summary>
    Private Sub SetPhysDataTable(ByVal tempDataNumber As Integer, ByVal physDataNumber As Integer)
        '表示する箱を削除 
        dgvPhys.Rows.Clear()
        dgvPhys.Columns.Clear()
        dgvPhys.RowHeadersWidth = 50
        dgvPhys.Columns.Add("", "P Value")
        ' 幅をキリの良い数値に
        dgvPhys.Columns(0).Width = 70
        Dim k As Integer
        Dim tempDataTagString As String
        For k = 0 To tempDataNumber - 1
            tempDataTagString = "T" & (k + 1)
            dgvPhys.Columns.Add("", tempDataTagString)
            dgvPhys.Columns(k + 1).Width = 70
        Next

        dgvPhys.Rows.Add(physDataNumber)

        '入力された値の数だけ行が追加される。

        ' DataGridViewの自動行生成を無効にする
        dgvPhys.AutoGenerateColumns = False
        ' 行の追加・削除を禁止する
        dgvPhys.AllowUserToAddRows = False
        ' 行、列のサイズ変更を禁止する
        dgvPhys.AllowUserToResizeRows = False
        dgvPhys.AllowUserToResizeColumns = False
        ' RowHeaderWidthの固定
        dgvPhys.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        dgvPhys.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
    End Sub


    ''' <summary>
    ''' Values are shown with three decimals and AD as Integer, so a fractional AD is rounded in the
    ''' grid, and reading the grid back stores the rounded value.
    ''' </summary>
    Private Sub ShowTempData()
        Dim i As Integer

        SetTempDataTable(MesData.tempAd.Length)
        For i = 0 To MesData.tempAd.Length - 1
            dgvTemp.Rows(i).Cells(0).Value = Format(MesData.tempVal(i), "0.000")
            dgvTemp.Rows(i).Cells(1).Value = CType(MesData.tempAd(i), Integer)
        Next
    End Sub

    ''' <summary>
    ''' Grid rows are phys points and columns temperatures, the transpose of MesData's layout;
    ''' column 0 shows the reference value from row 0 of physVal.
    ''' </summary>
    Private Sub ShowPhysData()
        '温度設定ポイント数を表の個数に指定する
        SetPhysDataTable(MesData.physAd.GetLength(0), MesData.physAd.GetLength(1))
        Dim i, j, k As Integer
        Dim physDataTagString As String
        For i = 0 To MesData.physAd.GetLength(1) - 1
            physDataTagString = "P" & (i + 1)
            dgvPhys.Rows(i).HeaderCell.Value = physDataTagString
        Next
        For j = 0 To MesData.physVal.GetLength(1) - 1
            dgvPhys.Rows(j).Cells(0).Value = Format((MesData.physVal(0, j)), "0.000")
        Next
        For j = 0 To MesData.physAd.GetLength(1) - 1
            For k = 0 To MesData.physAd.GetLength(0) - 1
                dgvPhys.Rows(j).Cells(k + 1).Value = CType(MesData.physAd(k, j), Integer)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Reads both grids into MesData, rejecting blanks, non-numbers and duplicate temperatures or
    ''' reference values, builds CalcData from the flagged points, then runs adjustBitshift and
    ''' verifies the modes in range before showing bestIndex. The temperature grid's rows must equal
    ''' the phys grid's columns minus the reference column, and the MesData arrays must already
    ''' match the grids, as the load handlers and btnSetDataNum_Click make them.
    ''' </summary>
    Private Sub btnReadFromTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadFromTable.Click

        Dim DtaTemp(1) As String
        Dim physDataNumber, tempDataNumber As Integer
        Dim i, j, k, m As Integer

        '温度ポイント数が数値項目に一致しているか否かをチェック
        If dgvTemp.RowCount <> (dgvPhys.ColumnCount - 1) Then
            MessageBox.Show("NG:Temp and Phys Data Box must have the equal number of Temperature points.")
            Exit Sub
        End If
        DtaTemp(0) = cbxTempDegree.Text
        DtaTemp(1) = cbxPhysDegree.Text
        If DtaTemp(0) = "" Or DtaTemp(1) = "" Then
            MessageBox.Show("NG:Corration degree cell is blank.")
            Exit Sub
        End If

        tempDegree = CInt(cbxTempDegree.Text)           'コンボボックスに入った値をDegreeに代入
        physDegree = CInt(cbxPhysDegree.Text)           'コンボボックスに入った値をPhysDegreeに代入

        '１番目の表をそのまま写す
        Dim typeLoop As Integer
        tempDataNumber = tempNumberMes
        For i = 0 To tempDataNumber - 1
            DtaTemp(0) = dgvTemp.Rows(i).Cells(0).Value
            DtaTemp(1) = dgvTemp.Rows(i).Cells(1).Value
            If DtaTemp(0) = "" Or DtaTemp(1) = "" Then
                MessageBox.Show("NG:Blank Cell exist in Temp Data Table.")
                Exit Sub
            ElseIf Not IsNumeric(dgvTemp.Rows(i).Cells(0).Value) Or _
                Not IsNumeric(dgvTemp.Rows(i).Cells(1).Value) Then
                MessageBox.Show("NG:Input data is Illegal.")
                Exit Sub
            End If

            ' IsNumeric has already accepted both cells, so the implicit conversion to Double
            ' succeeds.
            MesData.tempVal(i) = dgvTemp.Rows(i).Cells(0).Value
            MesData.tempAd(i) = dgvTemp.Rows(i).Cells(1).Value
        Next

        ' 同じ温度ポイントが入っていないかどうかをチェック
        For typeLoop = 0 To tempDataNumber - 1
            ' Every ordered pair is compared, so a duplicate is found from either side; the first
            ' one stops the calculation.
            For i = 0 To tempDataNumber - 1
                If typeLoop <> i Then
                    If MesData.tempVal(typeLoop) = MesData.tempVal(i) Then
                        MessageBox.Show("NG:Same Temperature data exist.")
                        Exit Sub
                    End If
                End If
            Next
        Next


        '２番目の表をそのまま写す
        m = tempNumberMes + 1
        physDataNumber = physNumberMes
        For i = 0 To physDataNumber - 1
            For k = 0 To m - 2
                DtaTemp(0) = dgvPhys.Rows(i).Cells(0).Value     '物理量
                DtaTemp(1) = dgvPhys.Rows(i).Cells(k + 1).Value '物理量に対応する温センサーAD値
                If DtaTemp(0) = "" Or DtaTemp(1) = "" Then
                    MessageBox.Show("NG:Blank Cell exis in Phys Data Table.")
                    Exit Sub
                ElseIf Not IsNumeric(dgvPhys.Rows(i).Cells(0).Value) Or Not IsNumeric(dgvPhys.Rows(i).Cells(k + 1).Value) Then
                    MessageBox.Show("NG:Input data is Illegal.")
                    Exit Sub
                End If
                MesData.physVal(k, i) = CType(dgvPhys.Rows(i).Cells(0).Value, Double)
                MesData.physAd(k, i) = CType(dgvPhys.Rows(i).Cells(k + 1).Value, Double)
            Next
        Next

        ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -物理量入力データの同種が有無のチェック処理
        For typeLoop = 0 To physDataNumber - 1
            For i = 0 To physDataNumber - 1
                If typeLoop <> i Then
                    ' Comparing row 0 is enough, since the copy above writes the same reference
                    ' value into every temperature row.
                    If MesData.physVal(0, typeLoop) = MesData.physVal(0, i) Then
                        MessageBox.Show("NG:Same Physical data exist.")
                        Exit Sub
                    End If
                End If
            Next
        Next
        '　tempNumberCalc,physNumberCalcはBitshift調整時には変更されない。

        ' - - - - - - - - - - - - - - - - - - - - - - - - - -計算時のtempCalcVal,physCalcValの数を計算
        tempNumberCalc = 0
        For i = 0 To MesData.tempCalcFlag.Length - 1
            If MesData.tempCalcFlag(i) = True Then
                tempNumberCalc += 1
            End If
        Next
        physNumberCalc = 0
        For i = 0 To MesData.physCalcFlag.Length - 1
            If MesData.physCalcFlag(i) = True Then
                physNumberCalc += 1
            End If
        Next

        ReDim CalcData.tempVal(tempNumberCalc - 1)
        ReDim CalcData.tempAd(tempNumberCalc - 1)
        ReDim CalcData.physVal(tempNumberCalc - 1, physNumberCalc - 1)
        ReDim CalcData.physAd(tempNumberCalc - 1, physNumberCalc - 1)
        Dim cnt() As Integer = {0, 0}

        ' Included temperatures and phys points are packed to the front of CalcData in their
        ' original order, with cnt(0) and cnt(1) as the packed row and column. Example: flags
        ' True, False, True, True send MesData rows 0, 2 and 3 to CalcData rows 0, 1 and 2.
        For i = 0 To MesData.tempCalcFlag.Length - 1
            If MesData.tempCalcFlag(i) = True Then
                CalcData.tempAd(cnt(0)) = MesData.tempAd(i)
                CalcData.tempVal(cnt(0)) = MesData.tempVal(i)
                cnt(1) = 0
                For j = 0 To MesData.physCalcFlag.Length - 1
                    ' MesData.physCalcFlag(j) をみて、
                    If MesData.physCalcFlag(j) = True Then
                        CalcData.physAd(cnt(0), cnt(1)) = MesData.physAd(i, j)
                        CalcData.physVal(cnt(0), cnt(1)) = MesData.physVal(i, j)
                        cnt(1) += 1
                    End If
                Next
                cnt(0) += 1
            End If
        Next
        ' A degree-d fit has d+1 unknowns, so each direction needs at least d+1 points for the
        ' normal matrix to be invertible.
        If CalcData.tempVal.Length <= tempDegree Then
            MessageBox.Show("NG:The number of Temperature Data is a shortage for " & tempDegree & "-order correctiont.")
            Exit Sub
        End If

        If CalcData.physVal.GetLength(1) <= physDegree Then
            MessageBox.Show("NG:The number of Physical Data is a shortage for " & physDegree & "-order correctiont.")
            Exit Sub
        End If

        If adjustBitshift() = False Then
            MessageBox.Show("NG:No coefficient data was calculated.")
            Exit Sub
        End If

        redimResultData()

        Dim tempSetNum As Byte
        i = 0
        ' judge is cleared so that it ends True only when at least one mode passes the loop's
        ' test.
        Coeff.judge = False

        ' Result(n) holds mode n; a mode with judge False keeps its empty entry. nomnum records
        ' the mode.
        For tempSetNum = 0 To 2
            If NomData(tempSetNum).judge = True Then
                Coeff.physCoeff = NomData(tempSetNum).physCoeff.Clone()
                Coeff.tempCoeff = NomData(tempSetNum).tempCoeff.Clone()
                Coeff.bitshift = NomData(tempSetNum).bitshift.Clone()
                Coeff.physbit = NomData(tempSetNum).physbit.Clone()
                Coeff.judge = True

                Verify(tempSetNum)
                Result(tempSetNum).nomnum = tempSetNum
                i += 1
            End If
        Next

        ' Coeff.judge is set True only inside the loop, so the message appears when no mode passed
        ' the range check.
        If nomNum = 0 Or Coeff.judge = False Then
            MessageBox.Show("NG:No coefficient data was calculated.")
            Exit Sub
        End If

        CreateDispData(bestIndex)
        drawGraph(bestIndex, DisplItem, True)
        InputDataComboBox()
        btnRefresh.Enabled = True
        MessageBox.Show("Coefficient calculation is completed.")
        Me.Refresh()

    End Sub


    ''' <summary>
    ''' With eight or more temperatures the display takes the first eight Result columns and enables
    ''' manual selection; otherwise it clones the whole Result. Both branches rebuild the
    ''' temperature drop-down.
    ''' </summary>
    Private Sub CreateDispData(ByVal setnum As Integer)
        Dim resultDataLength As Integer = Result(setnum).Correctedphys.GetLength(0)

        If Result(setnum).Correctedtemp.Length >= 8 Then
            CreateComboBox(setnum)
            ReDim DisplData.mesTemp(7)
            ReDim DisplData.Correctedphys(physNumberMes - 1, 7)
            ReDim DisplData.Correctedtemp(7)
            ReDim DisplData.deltaPhys(physNumberMes - 1, 7)
            ReDim DisplData.deltaTemp(7)
            ReDim DisplData.stdev(7)
            ReDim DisplData.endData(7)
            ReDim DisplData.max(7)
            ReDim DisplData.min(7)
            ReDim DisplData.priority(7, 2)

            '表示データはデータがなかった場合には上に詰めて表示
            Dim COL As Integer '列のカウント用
            Dim Ro As Integer  '行のカウント用
            ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -表示データの作成
            For COL = 0 To 7
                For Ro = 0 To resultDataLength - 1
                    DisplData.mesTemp(COL) = MesData.tempVal(COL)
                    DisplData.Correctedphys(Ro, COL) = Result(setnum).Correctedphys(Ro, COL)
                    DisplData.Correctedtemp(COL) = Result(setnum).Correctedtemp(COL)
                    DisplData.deltaPhys(Ro, COL) = Result(setnum).deltaPhys(Ro, COL)
                    DisplData.deltaTemp(COL) = Result(setnum).deltaTemp(COL)
                    DisplData.stdev(COL) = Result(setnum).stdev(COL)
                Next
            Next
            btnUpdate.Enabled = True
        Else
            CreateComboBox(setnum)
            DisplData.mesTemp = MesData.tempVal.Clone
            DisplData.Correctedphys = Result(setnum).Correctedphys.Clone()
            DisplData.Correctedtemp = Result(setnum).Correctedtemp.Clone()
            DisplData.deltaPhys = Result(setnum).deltaPhys.Clone()
            DisplData.deltaTemp = Result(setnum).deltaTemp.Clone()
            ' stdev is assigned without Clone, so DisplData and Result share that array.
            DisplData.stdev = Result(setnum).stdev
        End If

    End Sub
    ''' <summary>
    ''' Resizes every mode's Result arrays to (physNumberMes+1, tempNumberMes+1); it runs after the
    ''' counts are final and before Verify, which then replaces the arrays with its own clones.
    ''' </summary>
    Private Sub redimResultData()
        Dim ii As Byte
        For ii = 0 To nomNum
            ReDim Result(ii).Correctedphys(physNumberMes, tempNumberMes)

            ReDim Result(ii).Correctedtemp(tempNumberMes)

            ReDim Result(ii).deltaPhys(physNumberMes, tempNumberMes)

            ReDim Result(ii).deltaTemp(tempNumberMes)

            ReDim Result(ii).stdev(tempNumberMes)

            ReDim Result(ii).stdev(tempNumberMes)

            ReDim Result(ii).max(tempNumberMes)

            ReDim Result(ii).min(tempNumberMes)

            ReDim Result(ii).priority(tempNumberMes, 2)

        Next

    End Sub

    ''' <summary>
    ''' Writes into a chosen folder, with names ending in the sample number: the temperature and
    ''' phys grids as text, then, only when Coeff.judge is True, the coefficient file, the corrected
    ''' data and the sequence file, all for bestIndex. A grid whose size differs from the stored
    ''' counts stops output at that point.
    ''' </summary>
    Private Sub btnOutputDataFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutputDataFile.Click
        '形式はPhysを操作するソフトウエアが対応。
        Dim IamMod As Integer = 0
        Dim chosenPathFolderBrowserDialog As New System.Windows.Forms.FolderBrowserDialog
        Dim chosenFolderName As String
        Dim OutputName() As String
        Dim outputTotal As String

        ' [フォルダを選択]ダイアログを表示前のメッセージを設定 
        chosenPathFolderBrowserDialog.Description = "Please Select Save Directory."
        ' [フォルダを選択]ダイアログの最初のフォルダを指定
        chosenPathFolderBrowserDialog.RootFolder = System.Environment.SpecialFolder.Desktop
        chosenPathFolderBrowserDialog.SelectedPath = strCurrentDir & "\UserData"

        ' [フォルダを選択]ダイアログを表示 
        If chosenPathFolderBrowserDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' OKボタンでフォルダ選択を行った場合
            ' ダイアログ操作中に選択フォルダ名を別の変数に切り出し
            chosenFolderName = chosenPathFolderBrowserDialog.SelectedPath
            ' ダイアログオブジェクトを解放
            chosenPathFolderBrowserDialog.Dispose()
            ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -出力ファイル名の拡張
            ReDim OutputName(1)
            Dim SN As String
            'sNから、Sample番号読み込み
            SN = tbxSampleNo.Text

            outputTotal = chosenFolderName & "\TempData_" & SN & ".txt"
            'Tempセット用テンポラリ配列
            Dim rowNUm As Integer
            Dim colNum As Integer

            rowNUm = tempNumberMes
            ' 現在入っているデータ量と内部で入っているデータ量が一致しているか確認
            If rowNUm <> dgvTemp.RowCount Then
                MessageBox.Show("No file is outputed.")
                Exit Sub
            End If

            ReDim OutputName(rowNUm - 1)
            Dim i, j, k As Integer
            For i = 0 To rowNUm - 1
                OutputName(i) = CStr(dgvTemp.Rows(i).Cells(0).Value) & "," & CStr(dgvTemp.Rows(i).Cells(1).Value)
            Next
            Writefile(outputTotal, OutputName)
            outputTotal = chosenFolderName & "\PhysData_" & SN & ".txt"

            colNum = tempNumberMes + 1
            rowNUm = physNumberMes
            ' 現在入っているデータ量と内部で入っているデータ量が一致しているか確認
            If rowNUm <> dgvPhys.RowCount Or colNum <> dgvPhys.ColumnCount Then
                MessageBox.Show("No file is outputed.")
                Exit Sub
            End If

            ReDim OutputName(rowNUm - 1)
            For i = 0 To rowNUm - 1
                OutputName(i) = CStr(dgvPhys.Rows(i).Cells(0).Value)
                For j = 0 To colNum - 2
                    OutputName(i) &= "," & CStr(dgvPhys.Rows(i).Cells(j + 1).Value)
                Next
            Next

            Writefile(outputTotal, OutputName)

            outputTotal = chosenFolderName & "\CoeffData_" & SN & ".cff"
            ReDim OutputName(17)

            ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -計算できたデータがなければファイル出力を行わない
            If Coeff.judge = False Then
                MessageBox.Show("the following file is outputed." & Chr(13) & Chr(13) & _
            "   TempData_" & SN & ".txt" & Chr(13) & _
            "   PhysData_" & SN & ".txt " & Chr(13) & Chr(13) & _
            "Directory Path" & Chr(13) & chosenFolderName)

                Exit Sub
            End If
            ' Taking bestIndex here makes the coefficient, corrected-data and sequence files
            ' describe one mode.
            IamMod = bestIndex
            Dim physCoeffTemp(3, 2) As Long
            Dim tempCoeffTemp(3) As Long
            ' Both indices are reversed so that position 0 is the constant term. Example with
            ' physDegree 1 and tempDegree 2: physCoeffTemp(0,0) takes physCoeff(1,2), the AD^0·T^0
            ' term. Entries beyond the degrees stay 0 and print as 000000.
            For j = 0 To physDegree
                For k = 0 To tempDegree
                    physCoeffTemp(j, k) = NomData(IamMod).physCoeff(physDegree - j, tempDegree - k)
                    tempCoeffTemp(k) = NomData(IamMod).tempCoeff(tempDegree - k)
                Next
            Next

            OutputName(0) = "Phy Sensor Offset-Offset Coeff," & CreateCoeffisientData(physCoeffTemp(0, 0))
            OutputName(1) = "Phy Sensor Offset-1st order Coeff," & CreateCoeffisientData(physCoeffTemp(0, 1))
            OutputName(2) = "Phy Sensor Offset-2nd order Coeff," & CreateCoeffisientData(physCoeffTemp(0, 2))
            OutputName(3) = "Phy Sensor 1st order-Offset Coeff," & CreateCoeffisientData(physCoeffTemp(1, 0))
            OutputName(4) = "Phy Sensor 1st order-1st order Coeff," & CreateCoeffisientData(physCoeffTemp(1, 1))
            OutputName(5) = "Phy Sensor 1st order-2nd order Coeff," & CreateCoeffisientData(physCoeffTemp(1, 2))
            OutputName(6) = "Phy Sensor 2nd order-Offset Coeff," & CreateCoeffisientData(physCoeffTemp(2, 0))
            OutputName(7) = "Phy Sensor 2nd order-1st order Coeff," & CreateCoeffisientData(physCoeffTemp(2, 1))
            OutputName(8) = "Phy Sensor 2nd order-2nd order Coeff," & CreateCoeffisientData(physCoeffTemp(2, 2))
            OutputName(9) = "Temp Sensor Offset Coeff," & CreateCoeffisientData(tempCoeffTemp(0))
            OutputName(10) = "Temp Sensor 1st order Coeff," & CreateCoeffisientData(tempCoeffTemp(1))
            OutputName(11) = "Temp Sensor 2nd order Coeff," & CreateCoeffisientData(tempCoeffTemp(2))

            ' In SDBU mode fixed lines replace the three variable lines and the temperature-result
            ' shift line is written as a constant.
            If MainForm.SDBU_Flag = True Then
                OutputName(12) = "Valuable0,0A0000"
                OutputName(13) = "Valuable1,000000"
                OutputName(14) = "Valuable2,000000"
                OutputName(15) = "Valuable3,001001"
                OutputName(16) = "Result Temp Data to Value bit shift size," & (-16)
            Else
                OutputName(12) = "Valuable0," & CreateCoeffisientData(physCoeffTemp(3, 0))
                OutputName(13) = "Valuable1," & CreateCoeffisientData(physCoeffTemp(3, 1))
                OutputName(14) = "Valuable2," & CreateCoeffisientData(physCoeffTemp(3, 2))
                OutputName(15) = "Valuable3,000000"
                OutputName(16) = "Result Temp Data to Value bit shift size," & (0 + 4)
            End If

            ' The phys shift written is 4 minus bitshift(0). Example: bitshift(0) 20 writes −16.
            OutputName(17) = "Result Phy Data to Value bit shift size," & (-NomData(IamMod).bitshift(0) + 4)
            Writefile(outputTotal, OutputName)

            'Physデータをかきこむ。
            outputTotal = chosenFolderName & "\CorrelatedData_" & SN & ".txt"
            colNum = tempNumberMes + 1
            rowNUm = physNumberMes
            ReDim OutputName(rowNUm - 1)

            ' Each line holds the reference value followed by the bestIndex corrected value at
            ' each temperature.
            For i = 0 To rowNUm - 1
                OutputName(i) = MesData.physVal(0, i)
                For j = 0 To colNum - 2
                    OutputName(i) &= "," & Result(IamMod).Correctedphys(i, j)
                Next
            Next
            Writefile(outputTotal, OutputName)

            outputTotal = chosenFolderName & "\SequenceFile_" & SN & ".seq"
            colNum = tempNumberMes + 1
            rowNUm = physNumberMes

            ' Both sequence builders read bestIndex's shifts; SDBU_Flag picks which list is
            ' written.
            If MainForm.SDBU_Flag = True Then
                OutputName = CreateSequenceData_for_SDBU()
            Else
                OutputName = CreateSequenceData()
            End If
            Writefile(outputTotal, OutputName)

            MessageBox.Show("the following file is outputed." & Chr(13) & Chr(13) & _
            "   TempData_" & SN & ".txt" & Chr(13) & _
            "   PhysData_" & SN & ".txt " & Chr(13) & _
            "   CoeffData_" & SN & ".cff" & Chr(13) & _
            "   SequenceFile_" & SN & ".seq" & Chr(13) & _
            "   CorrelatedData_" & SN & ".txt" & Chr(13) & Chr(13) & _
            "Directory Path" & Chr(13) & chosenFolderName)

        End If

    End Sub
    ''' <summary>
    ''' Overwrites the file with one line per array element in the system's default encoding.
    ''' </summary>
    Private Sub Writefile(ByVal fpass As String, ByVal writedata() As String)
        Dim reply1 As String
        Dim writestream As New System.IO.StreamWriter(fpass, False, System.Text.Encoding.Default)
        Dim rowNum As Integer
        rowNum = writedata.Length

        Dim i As Integer
        For i = 0 To rowNum - 1
            reply1 = writedata(i)
            writestream.WriteLine(reply1)
        Next

        writestream.Close()
    End Sub

    ''' <summary>
    ''' Converts to a six-digit hex string. Hex of a negative Long gives its sixteen-digit two's
    ''' complement, and only the last six digits, the low 24 bits, are kept; shorter strings are
    ''' left-padded with zeros. Example: 255 gives 0000FF and −1 gives FFFFFF.
    ''' </summary>
    Public Function CreateCoeffisientData(ByVal Coefficient_Long As Long) As String

        Dim Coefficient_Str As String
        Dim Coefficient_Str_Length As Byte

        Coefficient_Str = Hex(Coefficient_Long)
        Coefficient_Str_Length = CType(Coefficient_Str.Length, Byte)
        If Coefficient_Str_Length > 6 Then
            Coefficient_Str = Mid(Coefficient_Str, (Coefficient_Str_Length - 5), 6)
        ElseIf Coefficient_Str_Length < 6 Then
            Dim paddingCounter As Integer '先頭にゼロを入れる
            For paddingCounter = 1 To 6 - Coefficient_Str_Length
                Coefficient_Str = "0" & Coefficient_Str
            Next
        End If
        CreateCoeffisientData = Mid(Coefficient_Str, 1, 6)

        Return CreateCoeffisientData

    End Function


    ''' <summary>
    ''' Builds sequence lines as description, hex code and flag, in execution order, in a 64-line
    ''' buffer that is trimmed at the end. The shift lines use bestIndex's shifts, written as "A"
    ''' plus the hex shift when positive, otherwise "9" plus the hex of its size.
    ''' </summary>
    Private Function CreateSequenceData() As String()

        Dim i As Integer
        Dim wavecode(63), bitshiftNum As String

        i = 0
        wavecode(i) = "Bit Shift Cancel[default],90,1"
        i += 1

        wavecode(i) = "High Power Mode,08,1"
        i += 1

        wavecode(i) = "CIC Data Rate640Hz(HPM）/320Hz(LPM),6C,1"
        i += 1

        wavecode(i) = "EN Temp Sensor(Int Temp Sensor&Mux Ch2 ON),14,1"
        i += 1

        wavecode(i) = "EN DSM & Wait for Conversion,18,1"
        i += 1
        wavecode(i) = "DIS DSM,38,1"
        i += 1

        wavecode(i) = "DIS Internal Temp Sensor & Mux HiZ,34,1"
        i += 1

        wavecode(i) = "Compensation 2D Internal Temp Sensor,19,1"
        i += 1

        ' Example: a shift of 5 writes Left  5bit Shift,A5,1; −3 writes Right  -3bit Shift,93,1; 0
        ' takes the right branch and writes 90.
        If NomData(bestIndex).bitshift(2) > 0 Then
            bitshiftNum = "Left  " & NomData(bestIndex).bitshift(2) & "bit Shift,A" & Hex(NomData(bestIndex).bitshift(2)) & ",1"
        Else
            bitshiftNum = "Right  " & NomData(bestIndex).bitshift(2) & "bit Shift,9" & Hex(-NomData(bestIndex).bitshift(2)) & ",1"
        End If
        wavecode(i) = bitshiftNum
        i += 1

        ' When physDegree is 3, extra lines are inserted here and again after the second shift
        ' line.
        If physDegree = 3 Then
            wavecode(i) = "A= Variable2 (MAC RF Addr = 6Eh/ initVal NVM 72h-74h),83,3"
            i += 1
            wavecode(i) = "    B=CorrectedTempValue(MACRFAddr=74h)    " & _
            "C=Variable1(MACRFAddr=6Dh/initValNVM6Fh-71h),92,0"
            i += 1
            wavecode(i) = "    D=Variable12(MACRFAddr=77h) && Multiply D=A*B+C,C0,0"
            i += 1
            wavecode(i) = "A= Variable12 (MAC RF Addr = 77h),8C,3"
            i += 1
            wavecode(i) = "    B=CorrectedTempValue(MACRFAddr=74h)    " & _
            "C=Variable0(MACRFAddr=6Ch/InitValNVM6Ch-6Eh),91,0"
            i += 1
            wavecode(i) = "    D=Variable13(MACRFAddr=78h) && Multiply D=A*B+C,D0,0"
            i += 1
        End If
        wavecode(i) = "Compensation Phy Sensor 2D Sensitivity,1B,1"
        i += 1
        wavecode(i) = "Compensation Phy Sensor 1D Sensitivity,1C,1"
        i += 1
        wavecode(i) = "Compensation Phy Sensor Offset,1D,1"
        i += 1
        wavecode(i) = "CIC Data Rate160Hz(HPM）/80Hz(LPM),6E,1"
        i += 1
        wavecode(i) = "EN A0 Sensor(COM0&Mux Ch0 ON),12,1"
        i += 1
        wavecode(i) = "EN DSM & Wait for Conversion,18,1"
        i += 1
        wavecode(i) = "DIS DSM,38,1"
        i += 1
        wavecode(i) = "DIS COM0 & Mux HiZ,32,1"
        i += 1
        If NomData(bestIndex).bitshift(1) > 0 Then
            bitshiftNum = "Left  " & NomData(bestIndex).bitshift(1) & "bit Shift,A" & Hex(NomData(bestIndex).bitshift(1)) & ",1"
        Else
            bitshiftNum = "Right  " & NomData(bestIndex).bitshift(1) & "bit Shift,9" & Hex(-NomData(bestIndex).bitshift(1)) & ",1"
        End If
        wavecode(i) = bitshiftNum
        i += 1
        If physDegree = 3 Then
            wavecode(i) = "A= Variable13 (MAC RF Addr = 78h),8D,3"
            i += 1
            wavecode(i) = "    B=FIRFilterdValue(MACRFAddr=70h)    " & _
            "C=PhySensor2ndOrderCoeff(MACRFAddr=73h),58,0"
            i += 1
            wavecode(i) = "    D=PhySensor2ndOrderCoeff(MACRFAddr=73h) && Multiply D=A*B+C,80,0"
            i += 1
        End If


        wavecode(i) = "Compensation External Sensor,1E,1"
        i += 1

        wavecode(i) = "GPIO 0/0/0,C0,1"
        i += 1
        wavecode(i) = "Wait Until Result Read Command,4D,1"
        i += 1
        wavecode(i) = "GPIO 0/0/1[default],C1,1"
        i += 1
        wavecode(i) = "DIS 1.2V Regulator & OSC,37,1"
        i += 1
        wavecode(i) = "Terminate,00,1"

        ' i is the index of the last line written, so trimming to i keeps exactly the lines built.
        ReDim Preserve wavecode(i)
        CreateSequenceData = wavecode
        Return CreateSequenceData


    End Function
    ''' <summary>
    ''' Fixed line list used in SDBU mode; only the shift lines vary, taking bestIndex's bitshift(2)
    ''' once and bitshift(1) twice, with the same left/right rule as CreateSequenceData.
    ''' </summary>
    Private Function CreateSequenceData_for_SDBU() As String()

        Dim i As Integer
        Dim wavecode(63), bitshiftNum As String

        i = 0
        wavecode(i) = "CIC Decimation Ratio 320Hz(HPM）/160Hz(LPM),6D,1"
        i += 1

        wavecode(i) = "Bit Shift Cancel[default],90,1"
        i += 1

        wavecode(i) = "Copy MAC RF Data AtoB,6,3"
        i += 1
        wavecode(i) = "    addr.A (HEX) = 6E,6E,0"
        i += 1
        wavecode(i) = "    addr.B (HEX) = 77,77,0"
        i += 1

        wavecode(i) = "EN Temp Sensor(Int Temp Sensor&Mux Ch2 ON),14,1"
        i += 1

        wavecode(i) = "EN DSM & Wait for Conversion,18,1"
        i += 1
        wavecode(i) = "DIS DSM,38,1"
        i += 1

        wavecode(i) = "DIS Internal Temp Sensor & Mux HiZ,34,1"
        i += 1

        wavecode(i) = "Compensation 2D Internal Temp Sensor,19,1"
        i += 1

        If NomData(bestIndex).bitshift(2) > 0 Then
            bitshiftNum = "Left  " & NomData(bestIndex).bitshift(2) & "bit Shift,A" & Hex(NomData(bestIndex).bitshift(2)) & ",1"
        Else
            bitshiftNum = "Right  " & NomData(bestIndex).bitshift(2) & "bit Shift,9" & Hex(-NomData(bestIndex).bitshift(2)) & ",1"
        End If
        wavecode(i) = bitshiftNum
        i += 1

        wavecode(i) = "A= Corrected Temp Value(MAC RF Addr = 74h),89,3"
        i += 1

        wavecode(i) = "    B=ConstantValue1=(2^27-1)/2^27    " & _
        "C=ConstantValue0,0,0"
        i += 1
        wavecode(i) = "    D=CorrectedTempValue(MACRFAddr=74h) && Multiply D=A*B+C,90,0"
        i += 1

        wavecode(i) = "Bit Shift Cancel[default],90,1"
        i += 1

        wavecode(i) = "Compensation Phy Sensor 1D Sensitivity,1C,1"
        i += 1
        wavecode(i) = "Compensation Phy Sensor Offset,1D,1"
        i += 1
        wavecode(i) = "EN A0 Sensor(COM0&Mux Ch0 ON),12,1"
        i += 1
        wavecode(i) = "EN DSM & Wait for Conversion,18,1"
        i += 1

        If NomData(bestIndex).bitshift(1) > 0 Then
            bitshiftNum = "Left  " & NomData(bestIndex).bitshift(1) & "bit Shift,A" & Hex(NomData(bestIndex).bitshift(1)) & ",1"
        Else
            bitshiftNum = "Right  " & NomData(bestIndex).bitshift(1) & "bit Shift,9" & Hex(-NomData(bestIndex).bitshift(1)) & ",1"
        End If
        wavecode(i) = bitshiftNum
        i += 1


        wavecode(i) = "Compensation External Sensor,1E,1"
        i += 1

        wavecode(i) = "Bit Shift Cancel[default],90,1"
        i += 1

        wavecode(i) = "A= Variable12 (MAC RF Addr = 77h),8C,3"
        i += 1

        wavecode(i) = "    B=ConstantValue1=(2^27-1)/2^27    " & _
        "C=Variable3(MACRFAddr=6Fh/initValNVM75h-77h),4,0"
        i += 1

        wavecode(i) = "    D=Variable12(MACRFAddr=77h) && Multiply D=A*B+C,C0,0"
        i += 1

        wavecode(i) = "Wait Until FIR/CIC Finished,4B,1"
        i += 1

        If NomData(bestIndex).bitshift(1) > 0 Then
            bitshiftNum = "Left  " & NomData(bestIndex).bitshift(1) & "bit Shift,A" & Hex(NomData(bestIndex).bitshift(1)) & ",1"
        Else
            bitshiftNum = "Right  " & NomData(bestIndex).bitshift(1) & "bit Shift,9" & Hex(-NomData(bestIndex).bitshift(1)) & ",1"
        End If
        wavecode(i) = bitshiftNum
        i += 1

        wavecode(i) = "Compensation External Sensor,1E,1"
        i += 1

        wavecode(i) = "Bit Shift Cancel[default],90,1"
        i += 1


        wavecode(i) = "A= Variable12 (MAC RF Addr = 77h),8C,3"
        i += 1

        wavecode(i) = "    B=ConstantValue1=(2^27-1)/2^27    " & _
        "C=Variable3(MACRFAddr=6Fh/initValNVM75h-77h),4,0"
        i += 1

        wavecode(i) = "    D=Variable12(MACRFAddr=77h) && Multiply D=A*B+C,C0,0"
        i += 1


        wavecode(i) = "A= Variable0 (MAC RF Addr = 6Ch/ InitVal NVM 6Ch-6Eh),81,3"
        i += 1
        wavecode(i) = "    B=Variable12(MACRFAddr=77h)    " & _
        "C=Variable13(MACRFAddr=78h),CD,0"
        i += 1

        wavecode(i) = "    D=Variable13(MACRFAddr=78h) && Compare A >= B (D unchange),D5,0"
        i += 1

        wavecode(i) = "Jump If MAC Comapre TRUE,54,2"
        i += 1
        wavecode(i) = "    Jump addr(HEX) = 19,19,0"
        i += 1

        wavecode(i) = "DIS DSM,38,1"
        i += 1

        wavecode(i) = "Infinite Loop,58,2"
        i += 1
        wavecode(i) = "    Jump addr(HEX) = 00,0,0"
        i += 1

        wavecode(i) = "Terminate,0,1"

        ReDim Preserve wavecode(i)
        CreateSequenceData_for_SDBU = wavecode
        Return CreateSequenceData_for_SDBU

    End Function

    ''' <summary>
    ''' Writes the current Common.ADdata into the cell last selected in either grid; a non-empty
    ''' cell is overwritten only when the user answers Yes, which DialogResult gives as 6.
    ''' </summary>
    Private Sub btnGetADValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetADValue.Click
        Dim value As Integer = Common.ADdata
        If selectedDgvName = "dgvPhys" Then
            If CStr(dgvPhys.Rows(selectedCell(0)).Cells(selectedCell(1)).Value) = "" Then
                dgvPhys.Rows(selectedCell(0)).Cells(selectedCell(1)).Value = value
            Else
                If ComfirmOverwrite() = 6 Then
                    dgvPhys.Rows(selectedCell(0)).Cells(selectedCell(1)).Value = value
                End If
            End If
        ElseIf selectedDgvName = "dgvTemp" Then
            If CStr(dgvTemp.Rows(selectedCell(0)).Cells(selectedCell(1)).Value) = "" Then
                dgvTemp.Rows(selectedCell(0)).Cells(selectedCell(1)).Value = value
            Else
                If ComfirmOverwrite() = 6 Then
                    dgvTemp.Rows(selectedCell(0)).Cells(selectedCell(1)).Value = value
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the DialogResult value as a Byte: 6 for Yes, 7 for No.
    ''' </summary>
    Private Function ComfirmOverwrite() As Byte
        ComfirmOverwrite = MessageBox.Show("Do You permit to overwrite data? ", " Overwrite data？", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
    End Function
    ''' <summary>
    ''' Remembers the grid and cell for btnGetADValue_Click; a cleared selection keeps the previous
    ''' choice.
    ''' </summary>
    Private Sub selectdgvPhys() Handles dgvPhys.SelectionChanged
        If dgvPhys.CurrentCell Is Nothing Then
            Exit Sub
        End If
        selectedDgvName = "dgvPhys"
        ' 選択時、操作用
        selectedCell(0) = dgvPhys.CurrentCell.RowIndex
        selectedCell(1) = dgvPhys.CurrentCell.ColumnIndex
    End Sub

    Private Sub selectdgvTemp() Handles dgvTemp.SelectionChanged

        If dgvTemp.CurrentCell Is Nothing Then
            Exit Sub
        End If
        selectedDgvName = "dgvTemp"
        ' 選択時、操作用
        selectedCell(0) = dgvTemp.CurrentCell.RowIndex
        selectedCell(1) = dgvTemp.CurrentCell.ColumnIndex
    End Sub

    ''' <summary>
    ''' Redraws bestIndex with the typed Y limits and the current plot item.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        drawGraph(bestIndex, DisplItem, False)
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Changes only DisplItem and the axis label; the graph shows the new item at the next redraw,
    ''' such as btnRefresh_Click.
    ''' </summary>
    Private Sub cbxItem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxItem.SelectedIndexChanged
        'アイテム処理
        If cbxItem.Text = "Phys Value" Then
            DisplItem = 0
            createLabel(pbY_Axis, " Physics Sensor " & Chr(13) & Chr(10) & "Correlated Value", 10, 110)
        ElseIf cbxItem.Text = "Phys Error" Then
            DisplItem = 1
            createLabel(pbY_Axis, " Physics Sensor " & Chr(13) & Chr(10) & "Correction error", 10, 110)
        End If

    End Sub
    ''' <summary>
    ''' Draws the text rotated 90 degrees counterclockwise into a new bitmap, starting at (xAxis,
    ''' yAxis), so it reads upward along the axis picture box.
    ''' </summary>
    Private Sub createLabel(ByVal obj As PictureBox, ByVal str As String, ByVal xAxis As Integer, ByVal yAxis As Integer)
        ' 描画先とするImageオブジェクトを作成する
        Dim canvas As New Bitmap(obj.Width, obj.Height)
        ' ImageオブジェクトのGraphicsオブジェクトを作成する
        Dim g As Graphics = Graphics.FromImage(canvas)
        ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -原点の設定。左下のグラフ回転時はX軸が下となり、Y軸が左となるため。
        g.TranslateTransform(xAxis, yAxis)
        g.RotateTransform(-90)

        'フォントを作成する
        Dim fnt As New Font("MS UI Gothic", 9)
        '文字列を描画する
        g.DrawString(str, fnt, Brushes.Black, 0, 0)
        'リソースを解放する
        fnt.Dispose()
        g.Dispose()
        'PictureBoxに表示する
        obj.Image = canvas
    End Sub



    ''' <summary>
    ''' Double-clicking a row header toggles whether that temperature is used; the index is the last
    ''' of the selected rows. ShowSelectedTable then sets each phys cell's own style, which takes
    ''' precedence over the column default set here.
    ''' </summary>
    Private Sub DgvTempSelect() Handles dgvTemp.RowHeaderMouseDoubleClick
        Dim i As Integer
        For Each selection As DataGridViewRow In dgvTemp.SelectedRows
            i = selection.Index
        Next
        If MesData.tempCalcFlag(i) = True Then
            MesData.tempCalcFlag(i) = False
            dgvTemp.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
            dgvPhys.Columns(i).DefaultCellStyle.BackColor = Color.LightGray
        ElseIf MesData.tempCalcFlag(i) = False Then
            MesData.tempCalcFlag(i) = True
            dgvTemp.Rows(i).DefaultCellStyle.BackColor = Color.White
            dgvPhys.Columns(i).DefaultCellStyle.BackColor = Color.White
        End If
        ShowSelectedTable()

    End Sub

    ''' <summary>
    ''' Toggles whether the selected phys point is used; its colours come only from
    ''' ShowSelectedTable.
    ''' </summary>
    Private Sub DgvPhysSelect() Handles dgvPhys.RowHeaderMouseDoubleClick
        Dim i As Integer
        For Each selection As DataGridViewRow In dgvPhys.SelectedRows
            i = selection.Index
        Next
        If MesData.physCalcFlag(i) = True Then
            MesData.physCalcFlag(i) = False
        ElseIf MesData.physCalcFlag(i) = False Then
            MesData.physCalcFlag(i) = True

        End If
        ShowSelectedTable()

    End Sub

    ''' <summary>
    ''' Colours the grids from the flags: an excluded temperature greys its row and its phys column,
    ''' and an excluded phys point greys its whole row including the reference cell. dgvPhys.Item
    ''' takes the column first, so Ro+1 is the temperature column and COL the phys row.
    ''' </summary>
    Private Sub ShowSelectedTable()
        Dim Ro As Integer
        Dim COL As Integer
        For Ro = 0 To dgvTemp.RowCount - 1
            If MesData.tempCalcFlag(Ro) = True Then
                dgvTemp.Rows(Ro).DefaultCellStyle.BackColor = Color.White
            Else
                dgvTemp.Rows(Ro).DefaultCellStyle.BackColor = Color.LightGray
            End If
        Next
        For Ro = 0 To dgvTemp.RowCount - 1
            For COL = 0 To dgvPhys.RowCount - 1
                If MesData.tempCalcFlag(Ro) = False Then
                    ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -Physデータの色変更
                    dgvPhys.Item(Ro + 1, COL).Style.BackColor = Color.LightGray
                ElseIf MesData.physCalcFlag(COL) = False Then
                    ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -計算に使わないPhysデータの色変更
                    dgvPhys.Item(0, COL).Style.BackColor = Color.LightGray
                    dgvPhys.Item(Ro + 1, COL).Style.BackColor = Color.LightGray
                Else
                    dgvPhys.Item(0, COL).Style.BackColor = Color.White
                    dgvPhys.Item(Ro + 1, COL).Style.BackColor = Color.White
                End If
            Next
        Next
    End Sub

End Class
