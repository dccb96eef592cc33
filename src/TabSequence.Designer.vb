Partial Class TabSequence
    Inherits System.Windows.Forms.UserControl

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.gpbCompensationCoeff = New System.Windows.Forms.GroupBox
        Me.tbxInitialVariable3 = New System.Windows.Forms.TextBox
        Me.tbxInitialVariable2 = New System.Windows.Forms.TextBox
        Me.tbxInitialVariable1 = New System.Windows.Forms.TextBox
        Me.tbxInitialVariable0 = New System.Windows.Forms.TextBox
        Me.tbxTempSensCoeff2ndOrder = New System.Windows.Forms.TextBox
        Me.tbxTempSensCoeff1stOrder = New System.Windows.Forms.TextBox
        Me.tbxTempSensCoeffOffset = New System.Windows.Forms.TextBox
        Me.tbxPhySens2ndCoeff2ndOrder = New System.Windows.Forms.TextBox
        Me.tbxPhySens2ndCoeff1stOrder = New System.Windows.Forms.TextBox
        Me.tbxPhySens2ndCoeffOffset = New System.Windows.Forms.TextBox
        Me.tbxPhySens1stCoeff2ndOrder = New System.Windows.Forms.TextBox
        Me.tbxPhySens1stCoeff1stOrder = New System.Windows.Forms.TextBox
        Me.tbxPhySens1stCoeffOffset = New System.Windows.Forms.TextBox
        Me.tbxPhySensOffs2ndOrder = New System.Windows.Forms.TextBox
        Me.tbxPhySensOffs1stOrder = New System.Windows.Forms.TextBox
        Me.tbxPhySensOffsOffset = New System.Windows.Forms.TextBox
        Me.btnLoadCoeff = New System.Windows.Forms.Button
        Me.btnSaveCoeff = New System.Windows.Forms.Button
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.btnWriteCoeff = New System.Windows.Forms.Button
        Me.btnReadCoeff = New System.Windows.Forms.Button
        Me.dgvMrfWatchList = New System.Windows.Forms.DataGridView
        Me.Title = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.Data = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnResetWatchList = New System.Windows.Forms.Button
        Me.gpbSequenceEditor = New System.Windows.Forms.GroupBox
        Me.btnDelSeqCmmand = New System.Windows.Forms.Button
        Me.btnInsSeqCommand = New System.Windows.Forms.Button
        Me.btnAddSeqCommand = New System.Windows.Forms.Button
        Me.lblParam4 = New System.Windows.Forms.Label
        Me.cbxNoParam4 = New System.Windows.Forms.ComboBox
        Me.lblParam3 = New System.Windows.Forms.Label
        Me.cbxNoParam3 = New System.Windows.Forms.ComboBox
        Me.lblParam2 = New System.Windows.Forms.Label
        Me.cbxNoParam2 = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbxGroup = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbxCommand = New System.Windows.Forms.ComboBox
        Me.lblParam1 = New System.Windows.Forms.Label
        Me.cbxNoParam1 = New System.Windows.Forms.ComboBox
        Me.gpbSequenceFileManager = New System.Windows.Forms.GroupBox
        Me.btnAddSequenceList = New System.Windows.Forms.Button
        Me.btnInsertSequenceList = New System.Windows.Forms.Button
        Me.btnSaveSequenceList = New System.Windows.Forms.Button
        Me.btnLoadSequenceList = New System.Windows.Forms.Button
        Me.btnClearSequenceList = New System.Windows.Forms.Button
        Me.btnWriteAFE = New System.Windows.Forms.Button
        Me.btnReadMRF = New System.Windows.Forms.Button
        Me.btnResultCommand = New System.Windows.Forms.Button
        Me.btnStopSeq = New System.Windows.Forms.Button
        Me.btnStepSeq = New System.Windows.Forms.Button
        Me.btnRunSeq = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Label3 = New System.Windows.Forms.Label
        Me.gpbMrfWatchList = New System.Windows.Forms.GroupBox
        Me.gpbSequenceList = New System.Windows.Forms.GroupBox
        Me.dgvSequenceList = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tbxResultResponse = New System.Windows.Forms.TextBox
        Me.nudResultType = New System.Windows.Forms.NumericUpDown
        Me.pcbRunSequenceIndicator = New System.Windows.Forms.PictureBox
        Me.timerStepExecute = New System.Windows.Forms.Timer(Me.components)
        Me.gpbSequenceDebug = New System.Windows.Forms.GroupBox
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog
        Me.gpbCompensationCoeff.SuspendLayout()
        CType(Me.dgvMrfWatchList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbSequenceEditor.SuspendLayout()
        Me.gpbSequenceFileManager.SuspendLayout()
        Me.gpbMrfWatchList.SuspendLayout()
        Me.gpbSequenceList.SuspendLayout()
        CType(Me.dgvSequenceList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudResultType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcbRunSequenceIndicator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbSequenceDebug.SuspendLayout()
        Me.SuspendLayout()
        '
        'gpbCompensationCoeff
        '
        Me.gpbCompensationCoeff.Controls.Add(Me.tbxInitialVariable3)
        Me.gpbCompensationCoeff.Controls.Add(Me.tbxInitialVariable2)
        Me.gpbCompensationCoeff.Controls.Add(Me.tbxInitialVariable1)
        Me.gpbCompensationCoeff.Controls.Add(Me.tbxInitialVariable0)
        Me.gpbCompensationCoeff.Controls.Add(Me.tbxTempSensCoeff2ndOrder)
        Me.gpbCompensationCoeff.Controls.Add(Me.tbxTempSensCoeff1stOrder)
        Me.gpbCompensationCoeff.Controls.Add(Me.tbxTempSensCoeffOffset)
        Me.gpbCompensationCoeff.Controls.Add(Me.tbxPhySens2ndCoeff2ndOrder)
        Me.gpbCompensationCoeff.Controls.Add(Me.tbxPhySens2ndCoeff1stOrder)
        Me.gpbCompensationCoeff.Controls.Add(Me.tbxPhySens2ndCoeffOffset)
        Me.gpbCompensationCoeff.Controls.Add(Me.tbxPhySens1stCoeff2ndOrder)
        Me.gpbCompensationCoeff.Controls.Add(Me.tbxPhySens1stCoeff1stOrder)
        Me.gpbCompensationCoeff.Controls.Add(Me.tbxPhySens1stCoeffOffset)
        Me.gpbCompensationCoeff.Controls.Add(Me.tbxPhySensOffs2ndOrder)
        Me.gpbCompensationCoeff.Controls.Add(Me.tbxPhySensOffs1stOrder)
        Me.gpbCompensationCoeff.Controls.Add(Me.tbxPhySensOffsOffset)
        Me.gpbCompensationCoeff.Controls.Add(Me.btnLoadCoeff)
        Me.gpbCompensationCoeff.Controls.Add(Me.btnSaveCoeff)
        Me.gpbCompensationCoeff.Controls.Add(Me.Label41)
        Me.gpbCompensationCoeff.Controls.Add(Me.Label37)
        Me.gpbCompensationCoeff.Controls.Add(Me.Label38)
        Me.gpbCompensationCoeff.Controls.Add(Me.Label39)
        Me.gpbCompensationCoeff.Controls.Add(Me.Label40)
        Me.gpbCompensationCoeff.Controls.Add(Me.Label33)
        Me.gpbCompensationCoeff.Controls.Add(Me.Label34)
        Me.gpbCompensationCoeff.Controls.Add(Me.Label35)
        Me.gpbCompensationCoeff.Controls.Add(Me.Label36)
        Me.gpbCompensationCoeff.Controls.Add(Me.Label28)
        Me.gpbCompensationCoeff.Controls.Add(Me.Label29)
        Me.gpbCompensationCoeff.Controls.Add(Me.Label31)
        Me.gpbCompensationCoeff.Controls.Add(Me.Label32)
        Me.gpbCompensationCoeff.Controls.Add(Me.Label23)
        Me.gpbCompensationCoeff.Controls.Add(Me.Label24)
        Me.gpbCompensationCoeff.Controls.Add(Me.Label25)
        Me.gpbCompensationCoeff.Controls.Add(Me.Label27)
        Me.gpbCompensationCoeff.Controls.Add(Me.Label22)
        Me.gpbCompensationCoeff.Controls.Add(Me.Label21)
        Me.gpbCompensationCoeff.Controls.Add(Me.Label20)
        Me.gpbCompensationCoeff.Controls.Add(Me.Label19)
        Me.gpbCompensationCoeff.Controls.Add(Me.btnWriteCoeff)
        Me.gpbCompensationCoeff.Controls.Add(Me.btnReadCoeff)
        Me.gpbCompensationCoeff.Location = New System.Drawing.Point(576, 3)
        Me.gpbCompensationCoeff.Name = "gpbCompensationCoeff"
        Me.gpbCompensationCoeff.Size = New System.Drawing.Size(181, 449)
        Me.gpbCompensationCoeff.TabIndex = 96
        Me.gpbCompensationCoeff.TabStop = False
        Me.gpbCompensationCoeff.Text = "Compensation Coeff"
        '
        'tbxInitialVariable3
        '
        Me.tbxInitialVariable3.Location = New System.Drawing.Point(94, 414)
        Me.tbxInitialVariable3.MaxLength = 6
        Me.tbxInitialVariable3.Name = "tbxInitialVariable3"
        Me.tbxInitialVariable3.Size = New System.Drawing.Size(70, 19)
        Me.tbxInitialVariable3.TabIndex = 101
        '
        'tbxInitialVariable2
        '
        Me.tbxInitialVariable2.Location = New System.Drawing.Point(94, 396)
        Me.tbxInitialVariable2.MaxLength = 6
        Me.tbxInitialVariable2.Name = "tbxInitialVariable2"
        Me.tbxInitialVariable2.Size = New System.Drawing.Size(70, 19)
        Me.tbxInitialVariable2.TabIndex = 100
        '
        'tbxInitialVariable1
        '
        Me.tbxInitialVariable1.Location = New System.Drawing.Point(94, 378)
        Me.tbxInitialVariable1.MaxLength = 6
        Me.tbxInitialVariable1.Name = "tbxInitialVariable1"
        Me.tbxInitialVariable1.Size = New System.Drawing.Size(70, 19)
        Me.tbxInitialVariable1.TabIndex = 99
        '
        'tbxInitialVariable0
        '
        Me.tbxInitialVariable0.Location = New System.Drawing.Point(94, 360)
        Me.tbxInitialVariable0.MaxLength = 6
        Me.tbxInitialVariable0.Name = "tbxInitialVariable0"
        Me.tbxInitialVariable0.Size = New System.Drawing.Size(70, 19)
        Me.tbxInitialVariable0.TabIndex = 98
        '
        'tbxTempSensCoeff2ndOrder
        '
        Me.tbxTempSensCoeff2ndOrder.Location = New System.Drawing.Point(94, 321)
        Me.tbxTempSensCoeff2ndOrder.MaxLength = 6
        Me.tbxTempSensCoeff2ndOrder.Name = "tbxTempSensCoeff2ndOrder"
        Me.tbxTempSensCoeff2ndOrder.Size = New System.Drawing.Size(70, 19)
        Me.tbxTempSensCoeff2ndOrder.TabIndex = 97
        '
        'tbxTempSensCoeff1stOrder
        '
        Me.tbxTempSensCoeff1stOrder.Location = New System.Drawing.Point(94, 303)
        Me.tbxTempSensCoeff1stOrder.MaxLength = 6
        Me.tbxTempSensCoeff1stOrder.Name = "tbxTempSensCoeff1stOrder"
        Me.tbxTempSensCoeff1stOrder.Size = New System.Drawing.Size(70, 19)
        Me.tbxTempSensCoeff1stOrder.TabIndex = 96
        '
        'tbxTempSensCoeffOffset
        '
        Me.tbxTempSensCoeffOffset.Location = New System.Drawing.Point(94, 285)
        Me.tbxTempSensCoeffOffset.MaxLength = 6
        Me.tbxTempSensCoeffOffset.Name = "tbxTempSensCoeffOffset"
        Me.tbxTempSensCoeffOffset.Size = New System.Drawing.Size(70, 19)
        Me.tbxTempSensCoeffOffset.TabIndex = 95
        '
        'tbxPhySens2ndCoeff2ndOrder
        '
        Me.tbxPhySens2ndCoeff2ndOrder.Location = New System.Drawing.Point(94, 246)
        Me.tbxPhySens2ndCoeff2ndOrder.MaxLength = 6
        Me.tbxPhySens2ndCoeff2ndOrder.Name = "tbxPhySens2ndCoeff2ndOrder"
        Me.tbxPhySens2ndCoeff2ndOrder.Size = New System.Drawing.Size(70, 19)
        Me.tbxPhySens2ndCoeff2ndOrder.TabIndex = 94
        '
        'tbxPhySens2ndCoeff1stOrder
        '
        Me.tbxPhySens2ndCoeff1stOrder.Location = New System.Drawing.Point(94, 228)
        Me.tbxPhySens2ndCoeff1stOrder.MaxLength = 6
        Me.tbxPhySens2ndCoeff1stOrder.Name = "tbxPhySens2ndCoeff1stOrder"
        Me.tbxPhySens2ndCoeff1stOrder.Size = New System.Drawing.Size(70, 19)
        Me.tbxPhySens2ndCoeff1stOrder.TabIndex = 93
        '
        'tbxPhySens2ndCoeffOffset
        '
        Me.tbxPhySens2ndCoeffOffset.Location = New System.Drawing.Point(94, 210)
        Me.tbxPhySens2ndCoeffOffset.MaxLength = 6
        Me.tbxPhySens2ndCoeffOffset.Name = "tbxPhySens2ndCoeffOffset"
        Me.tbxPhySens2ndCoeffOffset.Size = New System.Drawing.Size(70, 19)
        Me.tbxPhySens2ndCoeffOffset.TabIndex = 92
        '
        'tbxPhySens1stCoeff2ndOrder
        '
        Me.tbxPhySens1stCoeff2ndOrder.Location = New System.Drawing.Point(94, 171)
        Me.tbxPhySens1stCoeff2ndOrder.MaxLength = 6
        Me.tbxPhySens1stCoeff2ndOrder.Name = "tbxPhySens1stCoeff2ndOrder"
        Me.tbxPhySens1stCoeff2ndOrder.Size = New System.Drawing.Size(70, 19)
        Me.tbxPhySens1stCoeff2ndOrder.TabIndex = 91
        '
        'tbxPhySens1stCoeff1stOrder
        '
        Me.tbxPhySens1stCoeff1stOrder.Location = New System.Drawing.Point(94, 153)
        Me.tbxPhySens1stCoeff1stOrder.MaxLength = 6
        Me.tbxPhySens1stCoeff1stOrder.Name = "tbxPhySens1stCoeff1stOrder"
        Me.tbxPhySens1stCoeff1stOrder.Size = New System.Drawing.Size(70, 19)
        Me.tbxPhySens1stCoeff1stOrder.TabIndex = 90
        '
        'tbxPhySens1stCoeffOffset
        '
        Me.tbxPhySens1stCoeffOffset.Location = New System.Drawing.Point(94, 135)
        Me.tbxPhySens1stCoeffOffset.MaxLength = 6
        Me.tbxPhySens1stCoeffOffset.Name = "tbxPhySens1stCoeffOffset"
        Me.tbxPhySens1stCoeffOffset.Size = New System.Drawing.Size(70, 19)
        Me.tbxPhySens1stCoeffOffset.TabIndex = 89
        '
        'tbxPhySensOffs2ndOrder
        '
        Me.tbxPhySensOffs2ndOrder.Location = New System.Drawing.Point(94, 96)
        Me.tbxPhySensOffs2ndOrder.MaxLength = 6
        Me.tbxPhySensOffs2ndOrder.Name = "tbxPhySensOffs2ndOrder"
        Me.tbxPhySensOffs2ndOrder.Size = New System.Drawing.Size(70, 19)
        Me.tbxPhySensOffs2ndOrder.TabIndex = 88
        '
        'tbxPhySensOffs1stOrder
        '
        Me.tbxPhySensOffs1stOrder.Location = New System.Drawing.Point(94, 78)
        Me.tbxPhySensOffs1stOrder.MaxLength = 6
        Me.tbxPhySensOffs1stOrder.Name = "tbxPhySensOffs1stOrder"
        Me.tbxPhySensOffs1stOrder.Size = New System.Drawing.Size(70, 19)
        Me.tbxPhySensOffs1stOrder.TabIndex = 87
        '
        'tbxPhySensOffsOffset
        '
        Me.tbxPhySensOffsOffset.Location = New System.Drawing.Point(94, 60)
        Me.tbxPhySensOffsOffset.MaxLength = 6
        Me.tbxPhySensOffsOffset.Name = "tbxPhySensOffsOffset"
        Me.tbxPhySensOffsOffset.Size = New System.Drawing.Size(70, 19)
        Me.tbxPhySensOffsOffset.TabIndex = 86
        '
        'btnLoadCoeff
        '
        Me.btnLoadCoeff.Location = New System.Drawing.Point(3, 16)
        Me.btnLoadCoeff.Name = "btnLoadCoeff"
        Me.btnLoadCoeff.Size = New System.Drawing.Size(39, 24)
        Me.btnLoadCoeff.TabIndex = 85
        Me.btnLoadCoeff.Text = "Load"
        Me.btnLoadCoeff.UseVisualStyleBackColor = True
        '
        'btnSaveCoeff
        '
        Me.btnSaveCoeff.Location = New System.Drawing.Point(48, 16)
        Me.btnSaveCoeff.Name = "btnSaveCoeff"
        Me.btnSaveCoeff.Size = New System.Drawing.Size(39, 24)
        Me.btnSaveCoeff.TabIndex = 84
        Me.btnSaveCoeff.Text = "Save"
        Me.btnSaveCoeff.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(30, 417)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(57, 12)
        Me.Label41.TabIndex = 83
        Me.Label41.Text = "Variable 3"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(30, 399)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(57, 12)
        Me.Label37.TabIndex = 81
        Me.Label37.Text = "Variable 2"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(30, 381)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(57, 12)
        Me.Label38.TabIndex = 80
        Me.Label38.Text = "Variable 1"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(30, 363)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(57, 12)
        Me.Label39.TabIndex = 79
        Me.Label39.Text = "Variable 0"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(8, 345)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(99, 12)
        Me.Label40.TabIndex = 75
        Me.Label40.Text = "Initialized Variable"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(34, 324)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(53, 12)
        Me.Label33.TabIndex = 74
        Me.Label33.Text = "2nd order"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(36, 306)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(51, 12)
        Me.Label34.TabIndex = 73
        Me.Label34.Text = "1st order"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(50, 288)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(37, 12)
        Me.Label35.TabIndex = 72
        Me.Label35.Text = "Offset"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(8, 270)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(104, 12)
        Me.Label36.TabIndex = 68
        Me.Label36.Text = "Temp Sensor Coeff"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(32, 249)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(53, 12)
        Me.Label28.TabIndex = 67
        Me.Label28.Text = "2nd order"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(35, 231)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(51, 12)
        Me.Label29.TabIndex = 66
        Me.Label29.Text = "1st order"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(46, 213)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(37, 12)
        Me.Label31.TabIndex = 65
        Me.Label31.Text = "Offset"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(8, 195)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(117, 12)
        Me.Label32.TabIndex = 61
        Me.Label32.Text = "Phy Sensor 2nd Coeff"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(33, 173)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(53, 12)
        Me.Label23.TabIndex = 60
        Me.Label23.Text = "2nd order"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(34, 156)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(51, 12)
        Me.Label24.TabIndex = 59
        Me.Label24.Text = "1st order"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(47, 138)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(37, 12)
        Me.Label25.TabIndex = 58
        Me.Label25.Text = "Offset"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(8, 121)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(115, 12)
        Me.Label27.TabIndex = 54
        Me.Label27.Text = "Phy Sensor 1st Coeff"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(34, 97)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(53, 12)
        Me.Label22.TabIndex = 53
        Me.Label22.Text = "2nd order"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(36, 81)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(51, 12)
        Me.Label21.TabIndex = 52
        Me.Label21.Text = "1st order"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(50, 63)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(37, 12)
        Me.Label20.TabIndex = 51
        Me.Label20.Text = "Offset"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 45)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(99, 12)
        Me.Label19.TabIndex = 47
        Me.Label19.Text = "Phy Sensor Offset"
        '
        'btnWriteCoeff
        '
        Me.btnWriteCoeff.Location = New System.Drawing.Point(138, 16)
        Me.btnWriteCoeff.Name = "btnWriteCoeff"
        Me.btnWriteCoeff.Size = New System.Drawing.Size(39, 24)
        Me.btnWriteCoeff.TabIndex = 44
        Me.btnWriteCoeff.Text = "Write"
        Me.btnWriteCoeff.UseVisualStyleBackColor = True
        '
        'btnReadCoeff
        '
        Me.btnReadCoeff.Location = New System.Drawing.Point(93, 16)
        Me.btnReadCoeff.Name = "btnReadCoeff"
        Me.btnReadCoeff.Size = New System.Drawing.Size(39, 24)
        Me.btnReadCoeff.TabIndex = 31
        Me.btnReadCoeff.Text = "Read"
        Me.btnReadCoeff.UseVisualStyleBackColor = True
        '
        'dgvMrfWatchList
        '
        Me.dgvMrfWatchList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMrfWatchList.ColumnHeadersVisible = False
        Me.dgvMrfWatchList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Title, Me.Data})
        Me.dgvMrfWatchList.Location = New System.Drawing.Point(6, 18)
        Me.dgvMrfWatchList.Name = "dgvMrfWatchList"
        Me.dgvMrfWatchList.RowHeadersVisible = False
        Me.dgvMrfWatchList.RowTemplate.Height = 21
        Me.dgvMrfWatchList.Size = New System.Drawing.Size(300, 139)
        Me.dgvMrfWatchList.TabIndex = 95
        '
        'Title
        '
        Me.Title.FillWeight = 200.0!
        Me.Title.HeaderText = "Title"
        Me.Title.Name = "Title"
        Me.Title.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Title.Width = 200
        '
        'Data
        '
        Me.Data.HeaderText = "Data"
        Me.Data.Name = "Data"
        Me.Data.ReadOnly = True
        Me.Data.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'btnResetWatchList
        '
        Me.btnResetWatchList.Location = New System.Drawing.Point(256, 159)
        Me.btnResetWatchList.Name = "btnResetWatchList"
        Me.btnResetWatchList.Size = New System.Drawing.Size(50, 24)
        Me.btnResetWatchList.TabIndex = 94
        Me.btnResetWatchList.Text = "Reset"
        Me.btnResetWatchList.UseVisualStyleBackColor = True
        '
        'gpbSequenceEditor
        '
        Me.gpbSequenceEditor.Controls.Add(Me.btnDelSeqCmmand)
        Me.gpbSequenceEditor.Controls.Add(Me.btnInsSeqCommand)
        Me.gpbSequenceEditor.Controls.Add(Me.btnAddSeqCommand)
        Me.gpbSequenceEditor.Controls.Add(Me.lblParam4)
        Me.gpbSequenceEditor.Controls.Add(Me.cbxNoParam4)
        Me.gpbSequenceEditor.Controls.Add(Me.lblParam3)
        Me.gpbSequenceEditor.Controls.Add(Me.cbxNoParam3)
        Me.gpbSequenceEditor.Controls.Add(Me.lblParam2)
        Me.gpbSequenceEditor.Controls.Add(Me.cbxNoParam2)
        Me.gpbSequenceEditor.Controls.Add(Me.Label5)
        Me.gpbSequenceEditor.Controls.Add(Me.cbxGroup)
        Me.gpbSequenceEditor.Controls.Add(Me.Label4)
        Me.gpbSequenceEditor.Controls.Add(Me.cbxCommand)
        Me.gpbSequenceEditor.Controls.Add(Me.lblParam1)
        Me.gpbSequenceEditor.Controls.Add(Me.cbxNoParam1)
        Me.gpbSequenceEditor.Location = New System.Drawing.Point(256, 3)
        Me.gpbSequenceEditor.Name = "gpbSequenceEditor"
        Me.gpbSequenceEditor.Size = New System.Drawing.Size(314, 177)
        Me.gpbSequenceEditor.TabIndex = 92
        Me.gpbSequenceEditor.TabStop = False
        Me.gpbSequenceEditor.Text = "Sequence Editor"
        '
        'btnDelSeqCmmand
        '
        Me.btnDelSeqCmmand.Location = New System.Drawing.Point(250, 143)
        Me.btnDelSeqCmmand.Name = "btnDelSeqCmmand"
        Me.btnDelSeqCmmand.Size = New System.Drawing.Size(50, 25)
        Me.btnDelSeqCmmand.TabIndex = 48
        Me.btnDelSeqCmmand.Text = "Delete"
        Me.btnDelSeqCmmand.UseVisualStyleBackColor = True
        '
        'btnInsSeqCommand
        '
        Me.btnInsSeqCommand.Location = New System.Drawing.Point(194, 143)
        Me.btnInsSeqCommand.Name = "btnInsSeqCommand"
        Me.btnInsSeqCommand.Size = New System.Drawing.Size(50, 25)
        Me.btnInsSeqCommand.TabIndex = 47
        Me.btnInsSeqCommand.Text = "Insert"
        Me.btnInsSeqCommand.UseVisualStyleBackColor = True
        '
        'btnAddSeqCommand
        '
        Me.btnAddSeqCommand.Location = New System.Drawing.Point(138, 143)
        Me.btnAddSeqCommand.Name = "btnAddSeqCommand"
        Me.btnAddSeqCommand.Size = New System.Drawing.Size(50, 25)
        Me.btnAddSeqCommand.TabIndex = 46
        Me.btnAddSeqCommand.Text = "Add"
        Me.btnAddSeqCommand.UseVisualStyleBackColor = True
        '
        'lblParam4
        '
        Me.lblParam4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblParam4.Location = New System.Drawing.Point(6, 120)
        Me.lblParam4.Name = "lblParam4"
        Me.lblParam4.Size = New System.Drawing.Size(90, 12)
        Me.lblParam4.TabIndex = 20
        Me.lblParam4.Text = "No Parameter"
        Me.lblParam4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbxNoParam4
        '
        Me.cbxNoParam4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxNoParam4.FormattingEnabled = True
        Me.cbxNoParam4.Location = New System.Drawing.Point(100, 117)
        Me.cbxNoParam4.MaxDropDownItems = 32
        Me.cbxNoParam4.Name = "cbxNoParam4"
        Me.cbxNoParam4.Size = New System.Drawing.Size(200, 20)
        Me.cbxNoParam4.TabIndex = 21
        '
        'lblParam3
        '
        Me.lblParam3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblParam3.Location = New System.Drawing.Point(6, 101)
        Me.lblParam3.Name = "lblParam3"
        Me.lblParam3.Size = New System.Drawing.Size(90, 12)
        Me.lblParam3.TabIndex = 18
        Me.lblParam3.Text = "No Parameter"
        Me.lblParam3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbxNoParam3
        '
        Me.cbxNoParam3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxNoParam3.FormattingEnabled = True
        Me.cbxNoParam3.Location = New System.Drawing.Point(100, 97)
        Me.cbxNoParam3.MaxDropDownItems = 32
        Me.cbxNoParam3.Name = "cbxNoParam3"
        Me.cbxNoParam3.Size = New System.Drawing.Size(200, 20)
        Me.cbxNoParam3.TabIndex = 19
        '
        'lblParam2
        '
        Me.lblParam2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblParam2.Location = New System.Drawing.Point(6, 81)
        Me.lblParam2.Name = "lblParam2"
        Me.lblParam2.Size = New System.Drawing.Size(90, 12)
        Me.lblParam2.TabIndex = 16
        Me.lblParam2.Text = "No Parameter"
        Me.lblParam2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbxNoParam2
        '
        Me.cbxNoParam2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxNoParam2.FormattingEnabled = True
        Me.cbxNoParam2.ItemHeight = 12
        Me.cbxNoParam2.Location = New System.Drawing.Point(100, 77)
        Me.cbxNoParam2.MaxDropDownItems = 32
        Me.cbxNoParam2.Name = "cbxNoParam2"
        Me.cbxNoParam2.Size = New System.Drawing.Size(200, 20)
        Me.cbxNoParam2.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label5.Location = New System.Drawing.Point(16, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Group"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbxGroup
        '
        Me.cbxGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxGroup.FormattingEnabled = True
        Me.cbxGroup.Location = New System.Drawing.Point(100, 17)
        Me.cbxGroup.MaxDropDownItems = 32
        Me.cbxGroup.Name = "cbxGroup"
        Me.cbxGroup.Size = New System.Drawing.Size(200, 20)
        Me.cbxGroup.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label4.Location = New System.Drawing.Point(16, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Command"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbxCommand
        '
        Me.cbxCommand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxCommand.FormattingEnabled = True
        Me.cbxCommand.Location = New System.Drawing.Point(100, 37)
        Me.cbxCommand.MaxDropDownItems = 32
        Me.cbxCommand.Name = "cbxCommand"
        Me.cbxCommand.Size = New System.Drawing.Size(200, 20)
        Me.cbxCommand.TabIndex = 14
        '
        'lblParam1
        '
        Me.lblParam1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblParam1.Location = New System.Drawing.Point(6, 60)
        Me.lblParam1.Name = "lblParam1"
        Me.lblParam1.Size = New System.Drawing.Size(90, 12)
        Me.lblParam1.TabIndex = 9
        Me.lblParam1.Text = "No Parameter"
        Me.lblParam1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbxNoParam1
        '
        Me.cbxNoParam1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxNoParam1.FormattingEnabled = True
        Me.cbxNoParam1.Location = New System.Drawing.Point(100, 57)
        Me.cbxNoParam1.MaxDropDownItems = 32
        Me.cbxNoParam1.Name = "cbxNoParam1"
        Me.cbxNoParam1.Size = New System.Drawing.Size(200, 20)
        Me.cbxNoParam1.TabIndex = 15
        '
        'gpbSequenceFileManager
        '
        Me.gpbSequenceFileManager.Controls.Add(Me.btnAddSequenceList)
        Me.gpbSequenceFileManager.Controls.Add(Me.btnInsertSequenceList)
        Me.gpbSequenceFileManager.Controls.Add(Me.btnSaveSequenceList)
        Me.gpbSequenceFileManager.Controls.Add(Me.btnLoadSequenceList)
        Me.gpbSequenceFileManager.Controls.Add(Me.btnClearSequenceList)
        Me.gpbSequenceFileManager.Controls.Add(Me.btnWriteAFE)
        Me.gpbSequenceFileManager.Location = New System.Drawing.Point(3, 381)
        Me.gpbSequenceFileManager.Name = "gpbSequenceFileManager"
        Me.gpbSequenceFileManager.Size = New System.Drawing.Size(250, 70)
        Me.gpbSequenceFileManager.TabIndex = 45
        Me.gpbSequenceFileManager.TabStop = False
        Me.gpbSequenceFileManager.Text = "Sequence File Manager"
        '
        'btnAddSequenceList
        '
        Me.btnAddSequenceList.Location = New System.Drawing.Point(2, 41)
        Me.btnAddSequenceList.Name = "btnAddSequenceList"
        Me.btnAddSequenceList.Size = New System.Drawing.Size(55, 24)
        Me.btnAddSequenceList.TabIndex = 23
        Me.btnAddSequenceList.Text = "Add"
        Me.btnAddSequenceList.UseVisualStyleBackColor = True
        '
        'btnInsertSequenceList
        '
        Me.btnInsertSequenceList.Location = New System.Drawing.Point(61, 41)
        Me.btnInsertSequenceList.Name = "btnInsertSequenceList"
        Me.btnInsertSequenceList.Size = New System.Drawing.Size(55, 24)
        Me.btnInsertSequenceList.TabIndex = 24
        Me.btnInsertSequenceList.Text = "Insert"
        Me.btnInsertSequenceList.UseVisualStyleBackColor = True
        '
        'btnSaveSequenceList
        '
        Me.btnSaveSequenceList.Location = New System.Drawing.Point(61, 16)
        Me.btnSaveSequenceList.Name = "btnSaveSequenceList"
        Me.btnSaveSequenceList.Size = New System.Drawing.Size(55, 24)
        Me.btnSaveSequenceList.TabIndex = 81
        Me.btnSaveSequenceList.Text = "Save"
        Me.btnSaveSequenceList.UseVisualStyleBackColor = True
        '
        'btnLoadSequenceList
        '
        Me.btnLoadSequenceList.Location = New System.Drawing.Point(2, 16)
        Me.btnLoadSequenceList.Name = "btnLoadSequenceList"
        Me.btnLoadSequenceList.Size = New System.Drawing.Size(55, 24)
        Me.btnLoadSequenceList.TabIndex = 83
        Me.btnLoadSequenceList.Text = "Load"
        Me.btnLoadSequenceList.UseVisualStyleBackColor = True
        '
        'btnClearSequenceList
        '
        Me.btnClearSequenceList.Location = New System.Drawing.Point(120, 16)
        Me.btnClearSequenceList.Name = "btnClearSequenceList"
        Me.btnClearSequenceList.Size = New System.Drawing.Size(55, 24)
        Me.btnClearSequenceList.TabIndex = 79
        Me.btnClearSequenceList.Text = "Clear"
        Me.btnClearSequenceList.UseVisualStyleBackColor = True
        Me.btnClearSequenceList.Visible = False
        '
        'btnWriteAFE
        '
        Me.btnWriteAFE.Location = New System.Drawing.Point(180, 16)
        Me.btnWriteAFE.Name = "btnWriteAFE"
        Me.btnWriteAFE.Size = New System.Drawing.Size(55, 24)
        Me.btnWriteAFE.TabIndex = 85
        Me.btnWriteAFE.Text = "Write"
        Me.btnWriteAFE.UseVisualStyleBackColor = True
        '
        'btnReadMRF
        '
        Me.btnReadMRF.Location = New System.Drawing.Point(198, 159)
        Me.btnReadMRF.Name = "btnReadMRF"
        Me.btnReadMRF.Size = New System.Drawing.Size(50, 24)
        Me.btnReadMRF.TabIndex = 90
        Me.btnReadMRF.Text = "Read"
        Me.btnReadMRF.UseVisualStyleBackColor = True
        '
        'btnResultCommand
        '
        Me.btnResultCommand.Location = New System.Drawing.Point(146, 18)
        Me.btnResultCommand.Name = "btnResultCommand"
        Me.btnResultCommand.Size = New System.Drawing.Size(75, 24)
        Me.btnResultCommand.TabIndex = 88
        Me.btnResultCommand.Text = "Result (N)"
        Me.btnResultCommand.UseVisualStyleBackColor = True
        '
        'btnStopSeq
        '
        Me.btnStopSeq.Location = New System.Drawing.Point(105, 18)
        Me.btnStopSeq.Name = "btnStopSeq"
        Me.btnStopSeq.Size = New System.Drawing.Size(40, 24)
        Me.btnStopSeq.TabIndex = 75
        Me.btnStopSeq.Text = "Stop"
        Me.btnStopSeq.UseVisualStyleBackColor = True
        '
        'btnStepSeq
        '
        Me.btnStepSeq.Location = New System.Drawing.Point(64, 18)
        Me.btnStepSeq.Name = "btnStepSeq"
        Me.btnStepSeq.Size = New System.Drawing.Size(40, 24)
        Me.btnStepSeq.TabIndex = 74
        Me.btnStepSeq.Text = "Step"
        Me.btnStepSeq.UseVisualStyleBackColor = True
        '
        'btnRunSeq
        '
        Me.btnRunSeq.Location = New System.Drawing.Point(23, 18)
        Me.btnRunSeq.Name = "btnRunSeq"
        Me.btnRunSeq.Size = New System.Drawing.Size(40, 24)
        Me.btnRunSeq.TabIndex = 73
        Me.btnRunSeq.Text = "Run"
        Me.btnRunSeq.UseVisualStyleBackColor = True
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "seq"
        Me.SaveFileDialog1.Filter = "テキストファイル(*.seq)|*.seq"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(293, 12)
        Me.Label3.TabIndex = 97
        Me.Label3.Text = "(Sequence line double click -> set breakpoint[""o""mark])"
        '
        'gpbMrfWatchList
        '
        Me.gpbMrfWatchList.Controls.Add(Me.dgvMrfWatchList)
        Me.gpbMrfWatchList.Controls.Add(Me.btnResetWatchList)
        Me.gpbMrfWatchList.Controls.Add(Me.btnReadMRF)
        Me.gpbMrfWatchList.Location = New System.Drawing.Point(256, 185)
        Me.gpbMrfWatchList.Name = "gpbMrfWatchList"
        Me.gpbMrfWatchList.Size = New System.Drawing.Size(316, 188)
        Me.gpbMrfWatchList.TabIndex = 98
        Me.gpbMrfWatchList.TabStop = False
        Me.gpbMrfWatchList.Text = "MRF Watch List"
        Me.gpbMrfWatchList.Visible = False
        '
        'gpbSequenceList
        '
        Me.gpbSequenceList.Controls.Add(Me.dgvSequenceList)
        Me.gpbSequenceList.Location = New System.Drawing.Point(3, 3)
        Me.gpbSequenceList.Name = "gpbSequenceList"
        Me.gpbSequenceList.Size = New System.Drawing.Size(250, 379)
        Me.gpbSequenceList.TabIndex = 99
        Me.gpbSequenceList.TabStop = False
        Me.gpbSequenceList.Text = "Sequence List"
        '
        'dgvSequenceList
        '
        Me.dgvSequenceList.AllowUserToAddRows = False
        Me.dgvSequenceList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSequenceList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        Me.dgvSequenceList.Location = New System.Drawing.Point(5, 15)
        Me.dgvSequenceList.MultiSelect = False
        Me.dgvSequenceList.Name = "dgvSequenceList"
        Me.dgvSequenceList.RowHeadersVisible = False
        Me.dgvSequenceList.RowTemplate.Height = 21
        Me.dgvSequenceList.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSequenceList.Size = New System.Drawing.Size(242, 362)
        Me.dgvSequenceList.TabIndex = 77
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "11"
        Me.Column1.HeaderText = ""
        Me.Column1.MaxInputLength = 2
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 20
        '
        'Column2
        '
        Me.Column2.HeaderText = ""
        Me.Column2.MaxInputLength = 1
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 15
        '
        'Column3
        '
        Me.Column3.FillWeight = 155.0!
        Me.Column3.HeaderText = "Seq Command"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 155
        '
        'Column4
        '
        Me.Column4.FillWeight = 50.0!
        Me.Column4.HeaderText = "Code"
        Me.Column4.MaxInputLength = 4
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 40
        '
        'tbxResultResponse
        '
        Me.tbxResultResponse.Location = New System.Drawing.Point(254, 20)
        Me.tbxResultResponse.MaxLength = 2
        Me.tbxResultResponse.Name = "tbxResultResponse"
        Me.tbxResultResponse.ReadOnly = True
        Me.tbxResultResponse.Size = New System.Drawing.Size(50, 19)
        Me.tbxResultResponse.TabIndex = 90
        '
        'nudResultType
        '
        Me.nudResultType.Location = New System.Drawing.Point(222, 20)
        Me.nudResultType.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudResultType.Name = "nudResultType"
        Me.nudResultType.Size = New System.Drawing.Size(30, 19)
        Me.nudResultType.TabIndex = 89
        '
        'pcbRunSequenceIndicator
        '
        Me.pcbRunSequenceIndicator.ErrorImage = Nothing
        Me.pcbRunSequenceIndicator.Image = My.Resources.Resources.Light_off
        Me.pcbRunSequenceIndicator.InitialImage = My.Resources.Resources.Light_off
        Me.pcbRunSequenceIndicator.Location = New System.Drawing.Point(5, 22)
        Me.pcbRunSequenceIndicator.Name = "pcbRunSequenceIndicator"
        Me.pcbRunSequenceIndicator.Size = New System.Drawing.Size(15, 15)
        Me.pcbRunSequenceIndicator.TabIndex = 72
        Me.pcbRunSequenceIndicator.TabStop = False
        '
        'timerStepExecute
        '
        Me.timerStepExecute.Interval = 1000
        '
        'gpbSequenceDebug
        '
        Me.gpbSequenceDebug.Controls.Add(Me.pcbRunSequenceIndicator)
        Me.gpbSequenceDebug.Controls.Add(Me.Label3)
        Me.gpbSequenceDebug.Controls.Add(Me.btnRunSeq)
        Me.gpbSequenceDebug.Controls.Add(Me.nudResultType)
        Me.gpbSequenceDebug.Controls.Add(Me.btnStopSeq)
        Me.gpbSequenceDebug.Controls.Add(Me.tbxResultResponse)
        Me.gpbSequenceDebug.Controls.Add(Me.btnStepSeq)
        Me.gpbSequenceDebug.Controls.Add(Me.btnResultCommand)
        Me.gpbSequenceDebug.Location = New System.Drawing.Point(259, 381)
        Me.gpbSequenceDebug.Name = "gpbSequenceDebug"
        Me.gpbSequenceDebug.Size = New System.Drawing.Size(310, 71)
        Me.gpbSequenceDebug.TabIndex = 100
        Me.gpbSequenceDebug.TabStop = False
        Me.gpbSequenceDebug.Text = "Sequence Debug"
        Me.gpbSequenceDebug.Visible = False
        '
        'SaveFileDialog2
        '
        Me.SaveFileDialog2.DefaultExt = "cff"
        Me.SaveFileDialog2.Filter = "テキストファイル(*.cff)|*.cff"
        '
        'TabSequence
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gpbSequenceDebug)
        Me.Controls.Add(Me.gpbCompensationCoeff)
        Me.Controls.Add(Me.gpbSequenceFileManager)
        Me.Controls.Add(Me.gpbSequenceEditor)
        Me.Controls.Add(Me.gpbMrfWatchList)
        Me.Controls.Add(Me.gpbSequenceList)
        Me.Name = "TabSequence"
        Me.Size = New System.Drawing.Size(979, 640)
        Me.gpbCompensationCoeff.ResumeLayout(False)
        Me.gpbCompensationCoeff.PerformLayout()
        CType(Me.dgvMrfWatchList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbSequenceEditor.ResumeLayout(False)
        Me.gpbSequenceFileManager.ResumeLayout(False)
        Me.gpbMrfWatchList.ResumeLayout(False)
        Me.gpbSequenceList.ResumeLayout(False)
        CType(Me.dgvSequenceList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudResultType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcbRunSequenceIndicator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbSequenceDebug.ResumeLayout(False)
        Me.gpbSequenceDebug.PerformLayout()
        Me.ResumeLayout(False)

    End Sub


End Class
