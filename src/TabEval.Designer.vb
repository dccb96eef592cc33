Partial Class TabEval
    Inherits System.Windows.Forms.UserControl

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して变更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gbxTempSettingData = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.execInfoSample = New System.Windows.Forms.TextBox()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.execInfoNo = New System.Windows.Forms.TextBox()
        Me.execInfoCount = New System.Windows.Forms.TextBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.point17 = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.interval17 = New System.Windows.Forms.TextBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.TempTgt17 = New System.Windows.Forms.TextBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.point16 = New System.Windows.Forms.TextBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.interval16 = New System.Windows.Forms.TextBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.TempTgt16 = New System.Windows.Forms.TextBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.point15 = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.interval15 = New System.Windows.Forms.TextBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.TempTgt15 = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.point14 = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.interval14 = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.TempTgt14 = New System.Windows.Forms.TextBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.point13 = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.interval13 = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.TempTgt13 = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.point12 = New System.Windows.Forms.TextBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.interval12 = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.TempTgt12 = New System.Windows.Forms.TextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.point11 = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.interval11 = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.TempTgt11 = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.CntRemote = New System.Windows.Forms.CheckBox()
        Me.TempCycleMeasureStop = New System.Windows.Forms.Button()
        Me.TempCycleMeasureStart = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Number4 = New System.Windows.Forms.TextBox()
        Me.Number3 = New System.Windows.Forms.TextBox()
        Me.Number2 = New System.Windows.Forms.TextBox()
        Me.Number1 = New System.Windows.Forms.TextBox()
        Me.Lot4 = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Lot3 = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Lot2 = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Lot1 = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.point10 = New System.Windows.Forms.TextBox()
        Me.point9 = New System.Windows.Forms.TextBox()
        Me.point8 = New System.Windows.Forms.TextBox()
        Me.point7 = New System.Windows.Forms.TextBox()
        Me.point6 = New System.Windows.Forms.TextBox()
        Me.point5 = New System.Windows.Forms.TextBox()
        Me.point4 = New System.Windows.Forms.TextBox()
        Me.point3 = New System.Windows.Forms.TextBox()
        Me.point2 = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.point1 = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.interval10 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.ThermometerStabilityTime = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ThermometerCheckRange = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ChamberStabilityTime = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.interval9 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.TempTgt1 = New System.Windows.Forms.TextBox()
        Me.interval8 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.TempTgt2 = New System.Windows.Forms.TextBox()
        Me.interval7 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.interval6 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.interval5 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.TempTgt3 = New System.Windows.Forms.TextBox()
        Me.interval4 = New System.Windows.Forms.TextBox()
        Me.TempTgt4 = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.TempTgt6 = New System.Windows.Forms.TextBox()
        Me.interval3 = New System.Windows.Forms.TextBox()
        Me.TempTgt7 = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.TempTgt5 = New System.Windows.Forms.TextBox()
        Me.interval2 = New System.Windows.Forms.TextBox()
        Me.TempTgt8 = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TempTgt9 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TempTgt10 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.interval1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.gbxTempSettingData.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxTempSettingData
        '
        Me.gbxTempSettingData.Controls.Add(Me.GroupBox4)
        Me.gbxTempSettingData.Controls.Add(Me.Label100)
        Me.gbxTempSettingData.Controls.Add(Me.point17)
        Me.gbxTempSettingData.Controls.Add(Me.Label101)
        Me.gbxTempSettingData.Controls.Add(Me.interval17)
        Me.gbxTempSettingData.Controls.Add(Me.Label102)
        Me.gbxTempSettingData.Controls.Add(Me.TempTgt17)
        Me.gbxTempSettingData.Controls.Add(Me.Label103)
        Me.gbxTempSettingData.Controls.Add(Me.Label96)
        Me.gbxTempSettingData.Controls.Add(Me.point16)
        Me.gbxTempSettingData.Controls.Add(Me.Label97)
        Me.gbxTempSettingData.Controls.Add(Me.interval16)
        Me.gbxTempSettingData.Controls.Add(Me.Label98)
        Me.gbxTempSettingData.Controls.Add(Me.TempTgt16)
        Me.gbxTempSettingData.Controls.Add(Me.Label99)
        Me.gbxTempSettingData.Controls.Add(Me.Label92)
        Me.gbxTempSettingData.Controls.Add(Me.point15)
        Me.gbxTempSettingData.Controls.Add(Me.Label93)
        Me.gbxTempSettingData.Controls.Add(Me.interval15)
        Me.gbxTempSettingData.Controls.Add(Me.Label94)
        Me.gbxTempSettingData.Controls.Add(Me.TempTgt15)
        Me.gbxTempSettingData.Controls.Add(Me.Label95)
        Me.gbxTempSettingData.Controls.Add(Me.Label88)
        Me.gbxTempSettingData.Controls.Add(Me.point14)
        Me.gbxTempSettingData.Controls.Add(Me.Label89)
        Me.gbxTempSettingData.Controls.Add(Me.interval14)
        Me.gbxTempSettingData.Controls.Add(Me.Label90)
        Me.gbxTempSettingData.Controls.Add(Me.TempTgt14)
        Me.gbxTempSettingData.Controls.Add(Me.Label91)
        Me.gbxTempSettingData.Controls.Add(Me.Label84)
        Me.gbxTempSettingData.Controls.Add(Me.point13)
        Me.gbxTempSettingData.Controls.Add(Me.Label85)
        Me.gbxTempSettingData.Controls.Add(Me.interval13)
        Me.gbxTempSettingData.Controls.Add(Me.Label86)
        Me.gbxTempSettingData.Controls.Add(Me.TempTgt13)
        Me.gbxTempSettingData.Controls.Add(Me.Label87)
        Me.gbxTempSettingData.Controls.Add(Me.Label80)
        Me.gbxTempSettingData.Controls.Add(Me.point12)
        Me.gbxTempSettingData.Controls.Add(Me.Label81)
        Me.gbxTempSettingData.Controls.Add(Me.interval12)
        Me.gbxTempSettingData.Controls.Add(Me.Label82)
        Me.gbxTempSettingData.Controls.Add(Me.TempTgt12)
        Me.gbxTempSettingData.Controls.Add(Me.Label83)
        Me.gbxTempSettingData.Controls.Add(Me.Label76)
        Me.gbxTempSettingData.Controls.Add(Me.point11)
        Me.gbxTempSettingData.Controls.Add(Me.Label77)
        Me.gbxTempSettingData.Controls.Add(Me.interval11)
        Me.gbxTempSettingData.Controls.Add(Me.Label78)
        Me.gbxTempSettingData.Controls.Add(Me.TempTgt11)
        Me.gbxTempSettingData.Controls.Add(Me.Label79)
        Me.gbxTempSettingData.Controls.Add(Me.CntRemote)
        Me.gbxTempSettingData.Controls.Add(Me.TempCycleMeasureStop)
        Me.gbxTempSettingData.Controls.Add(Me.TempCycleMeasureStart)
        Me.gbxTempSettingData.Controls.Add(Me.GroupBox3)
        Me.gbxTempSettingData.Controls.Add(Me.Label67)
        Me.gbxTempSettingData.Controls.Add(Me.Label66)
        Me.gbxTempSettingData.Controls.Add(Me.Label65)
        Me.gbxTempSettingData.Controls.Add(Me.Label64)
        Me.gbxTempSettingData.Controls.Add(Me.Label63)
        Me.gbxTempSettingData.Controls.Add(Me.Label62)
        Me.gbxTempSettingData.Controls.Add(Me.Label61)
        Me.gbxTempSettingData.Controls.Add(Me.Label60)
        Me.gbxTempSettingData.Controls.Add(Me.Label59)
        Me.gbxTempSettingData.Controls.Add(Me.Label69)
        Me.gbxTempSettingData.Controls.Add(Me.point10)
        Me.gbxTempSettingData.Controls.Add(Me.point9)
        Me.gbxTempSettingData.Controls.Add(Me.point8)
        Me.gbxTempSettingData.Controls.Add(Me.point7)
        Me.gbxTempSettingData.Controls.Add(Me.point6)
        Me.gbxTempSettingData.Controls.Add(Me.point5)
        Me.gbxTempSettingData.Controls.Add(Me.point4)
        Me.gbxTempSettingData.Controls.Add(Me.point3)
        Me.gbxTempSettingData.Controls.Add(Me.point2)
        Me.gbxTempSettingData.Controls.Add(Me.Label68)
        Me.gbxTempSettingData.Controls.Add(Me.point1)
        Me.gbxTempSettingData.Controls.Add(Me.Label58)
        Me.gbxTempSettingData.Controls.Add(Me.Label57)
        Me.gbxTempSettingData.Controls.Add(Me.Label56)
        Me.gbxTempSettingData.Controls.Add(Me.interval10)
        Me.gbxTempSettingData.Controls.Add(Me.GroupBox2)
        Me.gbxTempSettingData.Controls.Add(Me.Label55)
        Me.gbxTempSettingData.Controls.Add(Me.GroupBox1)
        Me.gbxTempSettingData.Controls.Add(Me.interval9)
        Me.gbxTempSettingData.Controls.Add(Me.Label1)
        Me.gbxTempSettingData.Controls.Add(Me.Label54)
        Me.gbxTempSettingData.Controls.Add(Me.TempTgt1)
        Me.gbxTempSettingData.Controls.Add(Me.interval8)
        Me.gbxTempSettingData.Controls.Add(Me.Label2)
        Me.gbxTempSettingData.Controls.Add(Me.Label53)
        Me.gbxTempSettingData.Controls.Add(Me.TempTgt2)
        Me.gbxTempSettingData.Controls.Add(Me.interval7)
        Me.gbxTempSettingData.Controls.Add(Me.Label3)
        Me.gbxTempSettingData.Controls.Add(Me.Label52)
        Me.gbxTempSettingData.Controls.Add(Me.Label4)
        Me.gbxTempSettingData.Controls.Add(Me.interval6)
        Me.gbxTempSettingData.Controls.Add(Me.Label5)
        Me.gbxTempSettingData.Controls.Add(Me.Label51)
        Me.gbxTempSettingData.Controls.Add(Me.Label6)
        Me.gbxTempSettingData.Controls.Add(Me.interval5)
        Me.gbxTempSettingData.Controls.Add(Me.Label7)
        Me.gbxTempSettingData.Controls.Add(Me.Label50)
        Me.gbxTempSettingData.Controls.Add(Me.TempTgt3)
        Me.gbxTempSettingData.Controls.Add(Me.interval4)
        Me.gbxTempSettingData.Controls.Add(Me.TempTgt4)
        Me.gbxTempSettingData.Controls.Add(Me.Label49)
        Me.gbxTempSettingData.Controls.Add(Me.TempTgt6)
        Me.gbxTempSettingData.Controls.Add(Me.interval3)
        Me.gbxTempSettingData.Controls.Add(Me.TempTgt7)
        Me.gbxTempSettingData.Controls.Add(Me.Label48)
        Me.gbxTempSettingData.Controls.Add(Me.TempTgt5)
        Me.gbxTempSettingData.Controls.Add(Me.interval2)
        Me.gbxTempSettingData.Controls.Add(Me.TempTgt8)
        Me.gbxTempSettingData.Controls.Add(Me.Label33)
        Me.gbxTempSettingData.Controls.Add(Me.TempTgt9)
        Me.gbxTempSettingData.Controls.Add(Me.Label26)
        Me.gbxTempSettingData.Controls.Add(Me.TempTgt10)
        Me.gbxTempSettingData.Controls.Add(Me.Label25)
        Me.gbxTempSettingData.Controls.Add(Me.Label8)
        Me.gbxTempSettingData.Controls.Add(Me.interval1)
        Me.gbxTempSettingData.Controls.Add(Me.Label9)
        Me.gbxTempSettingData.Controls.Add(Me.Label24)
        Me.gbxTempSettingData.Controls.Add(Me.Label10)
        Me.gbxTempSettingData.Controls.Add(Me.Label23)
        Me.gbxTempSettingData.Controls.Add(Me.Label11)
        Me.gbxTempSettingData.Controls.Add(Me.Label22)
        Me.gbxTempSettingData.Controls.Add(Me.Label12)
        Me.gbxTempSettingData.Controls.Add(Me.Label21)
        Me.gbxTempSettingData.Controls.Add(Me.Label13)
        Me.gbxTempSettingData.Controls.Add(Me.Label14)
        Me.gbxTempSettingData.Controls.Add(Me.Label104)
        Me.gbxTempSettingData.Font = New System.Drawing.Font("MS UI Gothic", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbxTempSettingData.Location = New System.Drawing.Point(24, 29)
        Me.gbxTempSettingData.Margin = New System.Windows.Forms.Padding(2)
        Me.gbxTempSettingData.Name = "gbxTempSettingData"
        Me.gbxTempSettingData.Padding = New System.Windows.Forms.Padding(2)
        Me.gbxTempSettingData.Size = New System.Drawing.Size(742, 498)
        Me.gbxTempSettingData.TabIndex = 120
        Me.gbxTempSettingData.TabStop = False
        Me.gbxTempSettingData.Text = "Temparature Setting"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label107)
        Me.GroupBox4.Controls.Add(Me.execInfoSample)
        Me.GroupBox4.Controls.Add(Me.Label105)
        Me.GroupBox4.Controls.Add(Me.Label106)
        Me.GroupBox4.Controls.Add(Me.execInfoNo)
        Me.GroupBox4.Controls.Add(Me.execInfoCount)
        Me.GroupBox4.Location = New System.Drawing.Point(488, 410)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(235, 69)
        Me.GroupBox4.TabIndex = 237
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Exec Info"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label107.Location = New System.Drawing.Point(156, 18)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(52, 15)
        Me.Label107.TabIndex = 238
        Me.Label107.Text = "Sample"
        '
        'execInfoSample
        '
        Me.execInfoSample.Enabled = False
        Me.execInfoSample.Location = New System.Drawing.Point(159, 36)
        Me.execInfoSample.Margin = New System.Windows.Forms.Padding(2)
        Me.execInfoSample.Name = "execInfoSample"
        Me.execInfoSample.Size = New System.Drawing.Size(71, 22)
        Me.execInfoSample.TabIndex = 237
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label105.Location = New System.Drawing.Point(6, 18)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(25, 15)
        Me.Label105.TabIndex = 138
        Me.Label105.Text = "No"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label106.Location = New System.Drawing.Point(81, 18)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(46, 15)
        Me.Label106.TabIndex = 236
        Me.Label106.Text = "Count"
        '
        'execInfoNo
        '
        Me.execInfoNo.Enabled = False
        Me.execInfoNo.Location = New System.Drawing.Point(9, 36)
        Me.execInfoNo.Margin = New System.Windows.Forms.Padding(2)
        Me.execInfoNo.Name = "execInfoNo"
        Me.execInfoNo.Size = New System.Drawing.Size(71, 22)
        Me.execInfoNo.TabIndex = 234
        '
        'execInfoCount
        '
        Me.execInfoCount.Enabled = False
        Me.execInfoCount.Location = New System.Drawing.Point(84, 36)
        Me.execInfoCount.Margin = New System.Windows.Forms.Padding(2)
        Me.execInfoCount.Name = "execInfoCount"
        Me.execInfoCount.Size = New System.Drawing.Size(71, 22)
        Me.execInfoCount.TabIndex = 235
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label100.Location = New System.Drawing.Point(368, 446)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(48, 15)
        Me.Label100.TabIndex = 232
        Me.Label100.Text = "[point]"
        '
        'point17
        '
        Me.point17.Location = New System.Drawing.Point(295, 444)
        Me.point17.Margin = New System.Windows.Forms.Padding(2)
        Me.point17.Name = "point17"
        Me.point17.Size = New System.Drawing.Size(68, 22)
        Me.point17.TabIndex = 50
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label101.Location = New System.Drawing.Point(230, 446)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(63, 15)
        Me.Label101.TabIndex = 230
        Me.Label101.Text = "[second]"
        '
        'interval17
        '
        Me.interval17.Location = New System.Drawing.Point(158, 444)
        Me.interval17.Margin = New System.Windows.Forms.Padding(2)
        Me.interval17.Name = "interval17"
        Me.interval17.Size = New System.Drawing.Size(68, 22)
        Me.interval17.TabIndex = 49
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label102.Location = New System.Drawing.Point(110, 446)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(32, 15)
        Me.Label102.TabIndex = 228
        Me.Label102.Text = "[℃]"
        '
        'TempTgt17
        '
        Me.TempTgt17.Location = New System.Drawing.Point(35, 444)
        Me.TempTgt17.Margin = New System.Windows.Forms.Padding(2)
        Me.TempTgt17.Name = "TempTgt17"
        Me.TempTgt17.Size = New System.Drawing.Size(71, 22)
        Me.TempTgt17.TabIndex = 48
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label103.Location = New System.Drawing.Point(7, 446)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(23, 15)
        Me.Label103.TabIndex = 227
        Me.Label103.Text = "17"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label96.Location = New System.Drawing.Point(368, 421)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(48, 15)
        Me.Label96.TabIndex = 225
        Me.Label96.Text = "[point]"
        '
        'point16
        '
        Me.point16.Location = New System.Drawing.Point(295, 419)
        Me.point16.Margin = New System.Windows.Forms.Padding(2)
        Me.point16.Name = "point16"
        Me.point16.Size = New System.Drawing.Size(68, 22)
        Me.point16.TabIndex = 47
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label97.Location = New System.Drawing.Point(230, 421)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(63, 15)
        Me.Label97.TabIndex = 223
        Me.Label97.Text = "[second]"
        '
        'interval16
        '
        Me.interval16.Location = New System.Drawing.Point(158, 419)
        Me.interval16.Margin = New System.Windows.Forms.Padding(2)
        Me.interval16.Name = "interval16"
        Me.interval16.Size = New System.Drawing.Size(68, 22)
        Me.interval16.TabIndex = 46
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label98.Location = New System.Drawing.Point(110, 421)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(32, 15)
        Me.Label98.TabIndex = 221
        Me.Label98.Text = "[℃]"
        '
        'TempTgt16
        '
        Me.TempTgt16.Location = New System.Drawing.Point(35, 419)
        Me.TempTgt16.Margin = New System.Windows.Forms.Padding(2)
        Me.TempTgt16.Name = "TempTgt16"
        Me.TempTgt16.Size = New System.Drawing.Size(71, 22)
        Me.TempTgt16.TabIndex = 45
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label99.Location = New System.Drawing.Point(7, 421)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(23, 15)
        Me.Label99.TabIndex = 220
        Me.Label99.Text = "16"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label92.Location = New System.Drawing.Point(368, 396)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(48, 15)
        Me.Label92.TabIndex = 218
        Me.Label92.Text = "[point]"
        '
        'point15
        '
        Me.point15.Location = New System.Drawing.Point(295, 394)
        Me.point15.Margin = New System.Windows.Forms.Padding(2)
        Me.point15.Name = "point15"
        Me.point15.Size = New System.Drawing.Size(68, 22)
        Me.point15.TabIndex = 44
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label93.Location = New System.Drawing.Point(230, 396)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(63, 15)
        Me.Label93.TabIndex = 216
        Me.Label93.Text = "[second]"
        '
        'interval15
        '
        Me.interval15.Location = New System.Drawing.Point(158, 394)
        Me.interval15.Margin = New System.Windows.Forms.Padding(2)
        Me.interval15.Name = "interval15"
        Me.interval15.Size = New System.Drawing.Size(68, 22)
        Me.interval15.TabIndex = 43
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label94.Location = New System.Drawing.Point(110, 396)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(32, 15)
        Me.Label94.TabIndex = 214
        Me.Label94.Text = "[℃]"
        '
        'TempTgt15
        '
        Me.TempTgt15.Location = New System.Drawing.Point(35, 394)
        Me.TempTgt15.Margin = New System.Windows.Forms.Padding(2)
        Me.TempTgt15.Name = "TempTgt15"
        Me.TempTgt15.Size = New System.Drawing.Size(71, 22)
        Me.TempTgt15.TabIndex = 42
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label95.Location = New System.Drawing.Point(7, 396)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(23, 15)
        Me.Label95.TabIndex = 213
        Me.Label95.Text = "15"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label88.Location = New System.Drawing.Point(368, 371)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(48, 15)
        Me.Label88.TabIndex = 211
        Me.Label88.Text = "[point]"
        '
        'point14
        '
        Me.point14.Location = New System.Drawing.Point(295, 369)
        Me.point14.Margin = New System.Windows.Forms.Padding(2)
        Me.point14.Name = "point14"
        Me.point14.Size = New System.Drawing.Size(68, 22)
        Me.point14.TabIndex = 41
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label89.Location = New System.Drawing.Point(230, 371)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(63, 15)
        Me.Label89.TabIndex = 209
        Me.Label89.Text = "[second]"
        '
        'interval14
        '
        Me.interval14.Location = New System.Drawing.Point(158, 369)
        Me.interval14.Margin = New System.Windows.Forms.Padding(2)
        Me.interval14.Name = "interval14"
        Me.interval14.Size = New System.Drawing.Size(68, 22)
        Me.interval14.TabIndex = 40
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label90.Location = New System.Drawing.Point(110, 371)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(32, 15)
        Me.Label90.TabIndex = 207
        Me.Label90.Text = "[℃]"
        '
        'TempTgt14
        '
        Me.TempTgt14.Location = New System.Drawing.Point(35, 369)
        Me.TempTgt14.Margin = New System.Windows.Forms.Padding(2)
        Me.TempTgt14.Name = "TempTgt14"
        Me.TempTgt14.Size = New System.Drawing.Size(71, 22)
        Me.TempTgt14.TabIndex = 39
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label91.Location = New System.Drawing.Point(7, 371)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(23, 15)
        Me.Label91.TabIndex = 206
        Me.Label91.Text = "14"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label84.Location = New System.Drawing.Point(368, 346)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(48, 15)
        Me.Label84.TabIndex = 204
        Me.Label84.Text = "[point]"
        '
        'point13
        '
        Me.point13.Location = New System.Drawing.Point(295, 344)
        Me.point13.Margin = New System.Windows.Forms.Padding(2)
        Me.point13.Name = "point13"
        Me.point13.Size = New System.Drawing.Size(68, 22)
        Me.point13.TabIndex = 38
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label85.Location = New System.Drawing.Point(230, 346)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(63, 15)
        Me.Label85.TabIndex = 202
        Me.Label85.Text = "[second]"
        '
        'interval13
        '
        Me.interval13.Location = New System.Drawing.Point(158, 344)
        Me.interval13.Margin = New System.Windows.Forms.Padding(2)
        Me.interval13.Name = "interval13"
        Me.interval13.Size = New System.Drawing.Size(68, 22)
        Me.interval13.TabIndex = 37
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label86.Location = New System.Drawing.Point(110, 346)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(32, 15)
        Me.Label86.TabIndex = 200
        Me.Label86.Text = "[℃]"
        '
        'TempTgt13
        '
        Me.TempTgt13.Location = New System.Drawing.Point(35, 344)
        Me.TempTgt13.Margin = New System.Windows.Forms.Padding(2)
        Me.TempTgt13.Name = "TempTgt13"
        Me.TempTgt13.Size = New System.Drawing.Size(71, 22)
        Me.TempTgt13.TabIndex = 36
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label87.Location = New System.Drawing.Point(7, 346)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(23, 15)
        Me.Label87.TabIndex = 199
        Me.Label87.Text = "13"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label80.Location = New System.Drawing.Point(368, 321)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(48, 15)
        Me.Label80.TabIndex = 197
        Me.Label80.Text = "[point]"
        '
        'point12
        '
        Me.point12.Location = New System.Drawing.Point(295, 319)
        Me.point12.Margin = New System.Windows.Forms.Padding(2)
        Me.point12.Name = "point12"
        Me.point12.Size = New System.Drawing.Size(68, 22)
        Me.point12.TabIndex = 35
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label81.Location = New System.Drawing.Point(230, 321)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(63, 15)
        Me.Label81.TabIndex = 195
        Me.Label81.Text = "[second]"
        '
        'interval12
        '
        Me.interval12.Location = New System.Drawing.Point(158, 319)
        Me.interval12.Margin = New System.Windows.Forms.Padding(2)
        Me.interval12.Name = "interval12"
        Me.interval12.Size = New System.Drawing.Size(68, 22)
        Me.interval12.TabIndex = 34
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label82.Location = New System.Drawing.Point(110, 321)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(32, 15)
        Me.Label82.TabIndex = 193
        Me.Label82.Text = "[℃]"
        '
        'TempTgt12
        '
        Me.TempTgt12.Location = New System.Drawing.Point(35, 319)
        Me.TempTgt12.Margin = New System.Windows.Forms.Padding(2)
        Me.TempTgt12.Name = "TempTgt12"
        Me.TempTgt12.Size = New System.Drawing.Size(71, 22)
        Me.TempTgt12.TabIndex = 33
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label83.Location = New System.Drawing.Point(7, 321)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(23, 15)
        Me.Label83.TabIndex = 192
        Me.Label83.Text = "12"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label76.Location = New System.Drawing.Point(368, 296)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(48, 15)
        Me.Label76.TabIndex = 190
        Me.Label76.Text = "[point]"
        '
        'point11
        '
        Me.point11.Location = New System.Drawing.Point(295, 294)
        Me.point11.Margin = New System.Windows.Forms.Padding(2)
        Me.point11.Name = "point11"
        Me.point11.Size = New System.Drawing.Size(68, 22)
        Me.point11.TabIndex = 32
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label77.Location = New System.Drawing.Point(230, 296)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(63, 15)
        Me.Label77.TabIndex = 188
        Me.Label77.Text = "[second]"
        '
        'interval11
        '
        Me.interval11.Location = New System.Drawing.Point(158, 294)
        Me.interval11.Margin = New System.Windows.Forms.Padding(2)
        Me.interval11.Name = "interval11"
        Me.interval11.Size = New System.Drawing.Size(68, 22)
        Me.interval11.TabIndex = 31
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label78.Location = New System.Drawing.Point(110, 296)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(32, 15)
        Me.Label78.TabIndex = 186
        Me.Label78.Text = "[℃]"
        '
        'TempTgt11
        '
        Me.TempTgt11.Location = New System.Drawing.Point(35, 294)
        Me.TempTgt11.Margin = New System.Windows.Forms.Padding(2)
        Me.TempTgt11.Name = "TempTgt11"
        Me.TempTgt11.Size = New System.Drawing.Size(71, 22)
        Me.TempTgt11.TabIndex = 30
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label79.Location = New System.Drawing.Point(7, 296)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(23, 15)
        Me.Label79.TabIndex = 185
        Me.Label79.Text = "11"
        '
        'CntRemote
        '
        Me.CntRemote.AutoSize = True
        Me.CntRemote.Checked = True
        Me.CntRemote.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CntRemote.Location = New System.Drawing.Point(628, 168)
        Me.CntRemote.Margin = New System.Windows.Forms.Padding(2)
        Me.CntRemote.Name = "CntRemote"
        Me.CntRemote.Size = New System.Drawing.Size(107, 19)
        Me.CntRemote.TabIndex = 62
        Me.CntRemote.Text = "Remote OK?"
        Me.CntRemote.UseVisualStyleBackColor = True
        '
        'TempCycleMeasureStop
        '
        Me.TempCycleMeasureStop.Location = New System.Drawing.Point(628, 266)
        Me.TempCycleMeasureStop.Margin = New System.Windows.Forms.Padding(2)
        Me.TempCycleMeasureStop.Name = "TempCycleMeasureStop"
        Me.TempCycleMeasureStop.Size = New System.Drawing.Size(94, 29)
        Me.TempCycleMeasureStop.TabIndex = 64
        Me.TempCycleMeasureStop.Text = "Stop"
        Me.TempCycleMeasureStop.UseVisualStyleBackColor = True
        '
        'TempCycleMeasureStart
        '
        Me.TempCycleMeasureStart.Location = New System.Drawing.Point(628, 229)
        Me.TempCycleMeasureStart.Margin = New System.Windows.Forms.Padding(2)
        Me.TempCycleMeasureStart.Name = "TempCycleMeasureStart"
        Me.TempCycleMeasureStart.Size = New System.Drawing.Size(94, 29)
        Me.TempCycleMeasureStart.TabIndex = 63
        Me.TempCycleMeasureStart.Text = "Start"
        Me.TempCycleMeasureStart.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Number4)
        Me.GroupBox3.Controls.Add(Me.Number3)
        Me.GroupBox3.Controls.Add(Me.Number2)
        Me.GroupBox3.Controls.Add(Me.Number1)
        Me.GroupBox3.Controls.Add(Me.Lot4)
        Me.GroupBox3.Controls.Add(Me.Label75)
        Me.GroupBox3.Controls.Add(Me.Lot3)
        Me.GroupBox3.Controls.Add(Me.Label74)
        Me.GroupBox3.Controls.Add(Me.Label70)
        Me.GroupBox3.Controls.Add(Me.Lot2)
        Me.GroupBox3.Controls.Add(Me.Label71)
        Me.GroupBox3.Controls.Add(Me.Label72)
        Me.GroupBox3.Controls.Add(Me.Lot1)
        Me.GroupBox3.Controls.Add(Me.Label73)
        Me.GroupBox3.Location = New System.Drawing.Point(428, 160)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Size = New System.Drawing.Size(193, 140)
        Me.GroupBox3.TabIndex = 53
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "SampleNumber"
        '
        'Number4
        '
        Me.Number4.Location = New System.Drawing.Point(129, 111)
        Me.Number4.Margin = New System.Windows.Forms.Padding(2)
        Me.Number4.Name = "Number4"
        Me.Number4.Size = New System.Drawing.Size(56, 22)
        Me.Number4.TabIndex = 61
        '
        'Number3
        '
        Me.Number3.Location = New System.Drawing.Point(129, 86)
        Me.Number3.Margin = New System.Windows.Forms.Padding(2)
        Me.Number3.Name = "Number3"
        Me.Number3.Size = New System.Drawing.Size(56, 22)
        Me.Number3.TabIndex = 59
        '
        'Number2
        '
        Me.Number2.Location = New System.Drawing.Point(129, 61)
        Me.Number2.Margin = New System.Windows.Forms.Padding(2)
        Me.Number2.Name = "Number2"
        Me.Number2.Size = New System.Drawing.Size(56, 22)
        Me.Number2.TabIndex = 57
        '
        'Number1
        '
        Me.Number1.Location = New System.Drawing.Point(129, 36)
        Me.Number1.Margin = New System.Windows.Forms.Padding(2)
        Me.Number1.Name = "Number1"
        Me.Number1.Size = New System.Drawing.Size(56, 22)
        Me.Number1.TabIndex = 55
        '
        'Lot4
        '
        Me.Lot4.Location = New System.Drawing.Point(60, 111)
        Me.Lot4.Margin = New System.Windows.Forms.Padding(2)
        Me.Lot4.Name = "Lot4"
        Me.Lot4.Size = New System.Drawing.Size(56, 22)
        Me.Lot4.TabIndex = 60
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label75.Location = New System.Drawing.Point(14, 115)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(40, 15)
        Me.Label75.TabIndex = 133
        Me.Label75.Text = "port4"
        '
        'Lot3
        '
        Me.Lot3.Location = New System.Drawing.Point(60, 86)
        Me.Lot3.Margin = New System.Windows.Forms.Padding(2)
        Me.Lot3.Name = "Lot3"
        Me.Lot3.Size = New System.Drawing.Size(56, 22)
        Me.Lot3.TabIndex = 58
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label74.Location = New System.Drawing.Point(14, 90)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(40, 15)
        Me.Label74.TabIndex = 131
        Me.Label74.Text = "port3"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label70.Location = New System.Drawing.Point(126, 18)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(56, 15)
        Me.Label70.TabIndex = 129
        Me.Label70.Text = "Number"
        '
        'Lot2
        '
        Me.Lot2.Location = New System.Drawing.Point(60, 61)
        Me.Lot2.Margin = New System.Windows.Forms.Padding(2)
        Me.Lot2.Name = "Lot2"
        Me.Lot2.Size = New System.Drawing.Size(56, 22)
        Me.Lot2.TabIndex = 56
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label71.Location = New System.Drawing.Point(14, 65)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(40, 15)
        Me.Label71.TabIndex = 128
        Me.Label71.Text = "port2"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label72.Location = New System.Drawing.Point(57, 18)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(28, 15)
        Me.Label72.TabIndex = 126
        Me.Label72.Text = "Lot"
        '
        'Lot1
        '
        Me.Lot1.Location = New System.Drawing.Point(60, 36)
        Me.Lot1.Margin = New System.Windows.Forms.Padding(2)
        Me.Lot1.Name = "Lot1"
        Me.Lot1.Size = New System.Drawing.Size(56, 22)
        Me.Lot1.TabIndex = 54
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label73.Location = New System.Drawing.Point(14, 40)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(40, 15)
        Me.Label73.TabIndex = 125
        Me.Label73.Text = "port1"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label67.Location = New System.Drawing.Point(368, 271)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(48, 15)
        Me.Label67.TabIndex = 180
        Me.Label67.Text = "[point]"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label66.Location = New System.Drawing.Point(368, 246)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(48, 15)
        Me.Label66.TabIndex = 179
        Me.Label66.Text = "[point]"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label65.Location = New System.Drawing.Point(368, 221)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(48, 15)
        Me.Label65.TabIndex = 178
        Me.Label65.Text = "[point]"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label64.Location = New System.Drawing.Point(368, 196)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(48, 15)
        Me.Label64.TabIndex = 177
        Me.Label64.Text = "[point]"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label63.Location = New System.Drawing.Point(368, 171)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(48, 15)
        Me.Label63.TabIndex = 176
        Me.Label63.Text = "[point]"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label62.Location = New System.Drawing.Point(368, 146)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(48, 15)
        Me.Label62.TabIndex = 175
        Me.Label62.Text = "[point]"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label61.Location = New System.Drawing.Point(368, 121)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(48, 15)
        Me.Label61.TabIndex = 174
        Me.Label61.Text = "[point]"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label60.Location = New System.Drawing.Point(368, 96)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(48, 15)
        Me.Label60.TabIndex = 173
        Me.Label60.Text = "[point]"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label59.Location = New System.Drawing.Point(368, 71)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(48, 15)
        Me.Label59.TabIndex = 172
        Me.Label59.Text = "[point]"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(292, 28)
        Me.Label69.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(46, 15)
        Me.Label69.TabIndex = 153
        Me.Label69.Text = "Count"
        '
        'point10
        '
        Me.point10.Location = New System.Drawing.Point(295, 269)
        Me.point10.Margin = New System.Windows.Forms.Padding(2)
        Me.point10.Name = "point10"
        Me.point10.Size = New System.Drawing.Size(68, 22)
        Me.point10.TabIndex = 29
        '
        'point9
        '
        Me.point9.Location = New System.Drawing.Point(295, 244)
        Me.point9.Margin = New System.Windows.Forms.Padding(2)
        Me.point9.Name = "point9"
        Me.point9.Size = New System.Drawing.Size(68, 22)
        Me.point9.TabIndex = 26
        '
        'point8
        '
        Me.point8.Location = New System.Drawing.Point(295, 219)
        Me.point8.Margin = New System.Windows.Forms.Padding(2)
        Me.point8.Name = "point8"
        Me.point8.Size = New System.Drawing.Size(68, 22)
        Me.point8.TabIndex = 23
        '
        'point7
        '
        Me.point7.Location = New System.Drawing.Point(295, 194)
        Me.point7.Margin = New System.Windows.Forms.Padding(2)
        Me.point7.Name = "point7"
        Me.point7.Size = New System.Drawing.Size(68, 22)
        Me.point7.TabIndex = 20
        '
        'point6
        '
        Me.point6.Location = New System.Drawing.Point(295, 169)
        Me.point6.Margin = New System.Windows.Forms.Padding(2)
        Me.point6.Name = "point6"
        Me.point6.Size = New System.Drawing.Size(68, 22)
        Me.point6.TabIndex = 17
        '
        'point5
        '
        Me.point5.Location = New System.Drawing.Point(295, 144)
        Me.point5.Margin = New System.Windows.Forms.Padding(2)
        Me.point5.Name = "point5"
        Me.point5.Size = New System.Drawing.Size(68, 22)
        Me.point5.TabIndex = 14
        '
        'point4
        '
        Me.point4.Location = New System.Drawing.Point(295, 119)
        Me.point4.Margin = New System.Windows.Forms.Padding(2)
        Me.point4.Name = "point4"
        Me.point4.Size = New System.Drawing.Size(68, 22)
        Me.point4.TabIndex = 11
        '
        'point3
        '
        Me.point3.Location = New System.Drawing.Point(295, 94)
        Me.point3.Margin = New System.Windows.Forms.Padding(2)
        Me.point3.Name = "point3"
        Me.point3.Size = New System.Drawing.Size(68, 22)
        Me.point3.TabIndex = 8
        '
        'point2
        '
        Me.point2.Location = New System.Drawing.Point(295, 69)
        Me.point2.Margin = New System.Windows.Forms.Padding(2)
        Me.point2.Name = "point2"
        Me.point2.Size = New System.Drawing.Size(68, 22)
        Me.point2.TabIndex = 5
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label68.Location = New System.Drawing.Point(368, 46)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(48, 15)
        Me.Label68.TabIndex = 154
        Me.Label68.Text = "[point]"
        '
        'point1
        '
        Me.point1.Location = New System.Drawing.Point(295, 44)
        Me.point1.Margin = New System.Windows.Forms.Padding(2)
        Me.point1.Name = "point1"
        Me.point1.Size = New System.Drawing.Size(68, 22)
        Me.point1.TabIndex = 2
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(154, 28)
        Me.Label58.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(54, 15)
        Me.Label58.TabIndex = 152
        Me.Label58.Text = "Interval"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(31, 28)
        Me.Label57.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(64, 15)
        Me.Label57.TabIndex = 151
        Me.Label57.Text = "SetTemp"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label56.Location = New System.Drawing.Point(230, 271)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(63, 15)
        Me.Label56.TabIndex = 150
        Me.Label56.Text = "[second]"
        '
        'interval10
        '
        Me.interval10.Location = New System.Drawing.Point(158, 269)
        Me.interval10.Margin = New System.Windows.Forms.Padding(2)
        Me.interval10.Name = "interval10"
        Me.interval10.Size = New System.Drawing.Size(68, 22)
        Me.interval10.TabIndex = 28
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.ThermometerStabilityTime)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.ThermometerCheckRange)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Location = New System.Drawing.Point(428, 78)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Size = New System.Drawing.Size(271, 78)
        Me.GroupBox2.TabIndex = 52
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Thermometer"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.Location = New System.Drawing.Point(197, 51)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(63, 15)
        Me.Label31.TabIndex = 129
        Me.Label31.Text = "[second]"
        '
        'ThermometerStabilityTime
        '
        Me.ThermometerStabilityTime.Location = New System.Drawing.Point(102, 50)
        Me.ThermometerStabilityTime.Margin = New System.Windows.Forms.Padding(2)
        Me.ThermometerStabilityTime.Name = "ThermometerStabilityTime"
        Me.ThermometerStabilityTime.Size = New System.Drawing.Size(92, 22)
        Me.ThermometerStabilityTime.TabIndex = 1
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.Location = New System.Drawing.Point(8, 51)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(92, 15)
        Me.Label32.TabIndex = 128
        Me.Label32.Text = "Stability Time"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(198, 26)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(32, 15)
        Me.Label29.TabIndex = 126
        Me.Label29.Text = "[℃]"
        '
        'ThermometerCheckRange
        '
        Me.ThermometerCheckRange.Location = New System.Drawing.Point(102, 25)
        Me.ThermometerCheckRange.Margin = New System.Windows.Forms.Padding(2)
        Me.ThermometerCheckRange.Name = "ThermometerCheckRange"
        Me.ThermometerCheckRange.Size = New System.Drawing.Size(92, 22)
        Me.ThermometerCheckRange.TabIndex = 0
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.Location = New System.Drawing.Point(8, 26)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(92, 15)
        Me.Label30.TabIndex = 125
        Me.Label30.Text = "Check Range"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label55.Location = New System.Drawing.Point(230, 246)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(63, 15)
        Me.Label55.TabIndex = 148
        Me.Label55.Text = "[second]"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.ChamberStabilityTime)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Location = New System.Drawing.Point(428, 28)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(271, 46)
        Me.GroupBox1.TabIndex = 51
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Chamber"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.Location = New System.Drawing.Point(198, 21)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(63, 15)
        Me.Label27.TabIndex = 126
        Me.Label27.Text = "[second]"
        '
        'ChamberStabilityTime
        '
        Me.ChamberStabilityTime.Location = New System.Drawing.Point(102, 19)
        Me.ChamberStabilityTime.Margin = New System.Windows.Forms.Padding(2)
        Me.ChamberStabilityTime.Name = "ChamberStabilityTime"
        Me.ChamberStabilityTime.Size = New System.Drawing.Size(92, 22)
        Me.ChamberStabilityTime.TabIndex = 0
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.Location = New System.Drawing.Point(8, 21)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(92, 15)
        Me.Label28.TabIndex = 125
        Me.Label28.Text = "Stability Time"
        '
        'interval9
        '
        Me.interval9.Location = New System.Drawing.Point(158, 244)
        Me.interval9.Margin = New System.Windows.Forms.Padding(2)
        Me.interval9.Name = "interval9"
        Me.interval9.Size = New System.Drawing.Size(68, 22)
        Me.interval9.TabIndex = 25
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 15)
        Me.Label1.TabIndex = 104
        Me.Label1.Text = "1"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label54.Location = New System.Drawing.Point(230, 221)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(63, 15)
        Me.Label54.TabIndex = 146
        Me.Label54.Text = "[second]"
        '
        'TempTgt1
        '
        Me.TempTgt1.Location = New System.Drawing.Point(35, 44)
        Me.TempTgt1.Margin = New System.Windows.Forms.Padding(2)
        Me.TempTgt1.Name = "TempTgt1"
        Me.TempTgt1.Size = New System.Drawing.Size(71, 22)
        Me.TempTgt1.TabIndex = 0
        '
        'interval8
        '
        Me.interval8.Location = New System.Drawing.Point(158, 219)
        Me.interval8.Margin = New System.Windows.Forms.Padding(2)
        Me.interval8.Name = "interval8"
        Me.interval8.Size = New System.Drawing.Size(68, 22)
        Me.interval8.TabIndex = 22
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 15)
        Me.Label2.TabIndex = 105
        Me.Label2.Text = "2"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label53.Location = New System.Drawing.Point(230, 196)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(63, 15)
        Me.Label53.TabIndex = 144
        Me.Label53.Text = "[second]"
        '
        'TempTgt2
        '
        Me.TempTgt2.Location = New System.Drawing.Point(35, 69)
        Me.TempTgt2.Margin = New System.Windows.Forms.Padding(2)
        Me.TempTgt2.Name = "TempTgt2"
        Me.TempTgt2.Size = New System.Drawing.Size(71, 22)
        Me.TempTgt2.TabIndex = 3
        '
        'interval7
        '
        Me.interval7.Location = New System.Drawing.Point(158, 194)
        Me.interval7.Margin = New System.Windows.Forms.Padding(2)
        Me.interval7.Name = "interval7"
        Me.interval7.Size = New System.Drawing.Size(68, 22)
        Me.interval7.TabIndex = 19
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 15)
        Me.Label3.TabIndex = 107
        Me.Label3.Text = "3"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label52.Location = New System.Drawing.Point(230, 171)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(63, 15)
        Me.Label52.TabIndex = 142
        Me.Label52.Text = "[second]"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 121)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 15)
        Me.Label4.TabIndex = 108
        Me.Label4.Text = "4"
        '
        'interval6
        '
        Me.interval6.Location = New System.Drawing.Point(158, 169)
        Me.interval6.Margin = New System.Windows.Forms.Padding(2)
        Me.interval6.Name = "interval6"
        Me.interval6.Size = New System.Drawing.Size(68, 22)
        Me.interval6.TabIndex = 16
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 146)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 15)
        Me.Label5.TabIndex = 109
        Me.Label5.Text = "5"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label51.Location = New System.Drawing.Point(230, 146)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(63, 15)
        Me.Label51.TabIndex = 140
        Me.Label51.Text = "[second]"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 171)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 15)
        Me.Label6.TabIndex = 110
        Me.Label6.Text = "6"
        '
        'interval5
        '
        Me.interval5.Location = New System.Drawing.Point(158, 144)
        Me.interval5.Margin = New System.Windows.Forms.Padding(2)
        Me.interval5.Name = "interval5"
        Me.interval5.Size = New System.Drawing.Size(68, 22)
        Me.interval5.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 196)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 15)
        Me.Label7.TabIndex = 111
        Me.Label7.Text = "7"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label50.Location = New System.Drawing.Point(230, 121)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(63, 15)
        Me.Label50.TabIndex = 138
        Me.Label50.Text = "[second]"
        '
        'TempTgt3
        '
        Me.TempTgt3.Location = New System.Drawing.Point(35, 94)
        Me.TempTgt3.Margin = New System.Windows.Forms.Padding(2)
        Me.TempTgt3.Name = "TempTgt3"
        Me.TempTgt3.Size = New System.Drawing.Size(71, 22)
        Me.TempTgt3.TabIndex = 6
        '
        'interval4
        '
        Me.interval4.Location = New System.Drawing.Point(158, 119)
        Me.interval4.Margin = New System.Windows.Forms.Padding(2)
        Me.interval4.Name = "interval4"
        Me.interval4.Size = New System.Drawing.Size(68, 22)
        Me.interval4.TabIndex = 10
        '
        'TempTgt4
        '
        Me.TempTgt4.Location = New System.Drawing.Point(35, 119)
        Me.TempTgt4.Margin = New System.Windows.Forms.Padding(2)
        Me.TempTgt4.Name = "TempTgt4"
        Me.TempTgt4.Size = New System.Drawing.Size(71, 22)
        Me.TempTgt4.TabIndex = 9
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label49.Location = New System.Drawing.Point(230, 96)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(63, 15)
        Me.Label49.TabIndex = 136
        Me.Label49.Text = "[second]"
        '
        'TempTgt6
        '
        Me.TempTgt6.Location = New System.Drawing.Point(35, 169)
        Me.TempTgt6.Margin = New System.Windows.Forms.Padding(2)
        Me.TempTgt6.Name = "TempTgt6"
        Me.TempTgt6.Size = New System.Drawing.Size(71, 22)
        Me.TempTgt6.TabIndex = 15
        '
        'interval3
        '
        Me.interval3.Location = New System.Drawing.Point(158, 94)
        Me.interval3.Margin = New System.Windows.Forms.Padding(2)
        Me.interval3.Name = "interval3"
        Me.interval3.Size = New System.Drawing.Size(68, 22)
        Me.interval3.TabIndex = 7
        '
        'TempTgt7
        '
        Me.TempTgt7.Location = New System.Drawing.Point(35, 194)
        Me.TempTgt7.Margin = New System.Windows.Forms.Padding(2)
        Me.TempTgt7.Name = "TempTgt7"
        Me.TempTgt7.Size = New System.Drawing.Size(71, 22)
        Me.TempTgt7.TabIndex = 18
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label48.Location = New System.Drawing.Point(230, 71)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(63, 15)
        Me.Label48.TabIndex = 134
        Me.Label48.Text = "[second]"
        '
        'TempTgt5
        '
        Me.TempTgt5.Location = New System.Drawing.Point(35, 144)
        Me.TempTgt5.Margin = New System.Windows.Forms.Padding(2)
        Me.TempTgt5.Name = "TempTgt5"
        Me.TempTgt5.Size = New System.Drawing.Size(71, 22)
        Me.TempTgt5.TabIndex = 12
        '
        'interval2
        '
        Me.interval2.Location = New System.Drawing.Point(158, 69)
        Me.interval2.Margin = New System.Windows.Forms.Padding(2)
        Me.interval2.Name = "interval2"
        Me.interval2.Size = New System.Drawing.Size(68, 22)
        Me.interval2.TabIndex = 4
        '
        'TempTgt8
        '
        Me.TempTgt8.Location = New System.Drawing.Point(35, 219)
        Me.TempTgt8.Margin = New System.Windows.Forms.Padding(2)
        Me.TempTgt8.Name = "TempTgt8"
        Me.TempTgt8.Size = New System.Drawing.Size(71, 22)
        Me.TempTgt8.TabIndex = 21
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.Location = New System.Drawing.Point(230, 46)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(63, 15)
        Me.Label33.TabIndex = 126
        Me.Label33.Text = "[second]"
        '
        'TempTgt9
        '
        Me.TempTgt9.Location = New System.Drawing.Point(35, 244)
        Me.TempTgt9.Margin = New System.Windows.Forms.Padding(2)
        Me.TempTgt9.Name = "TempTgt9"
        Me.TempTgt9.Size = New System.Drawing.Size(71, 22)
        Me.TempTgt9.TabIndex = 24
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.Location = New System.Drawing.Point(110, 271)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(32, 15)
        Me.Label26.TabIndex = 132
        Me.Label26.Text = "[℃]"
        '
        'TempTgt10
        '
        Me.TempTgt10.Location = New System.Drawing.Point(35, 269)
        Me.TempTgt10.Margin = New System.Windows.Forms.Padding(2)
        Me.TempTgt10.Name = "TempTgt10"
        Me.TempTgt10.Size = New System.Drawing.Size(71, 22)
        Me.TempTgt10.TabIndex = 27
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(110, 246)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(32, 15)
        Me.Label25.TabIndex = 131
        Me.Label25.Text = "[℃]"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 221)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(15, 15)
        Me.Label8.TabIndex = 120
        Me.Label8.Text = "8"
        '
        'interval1
        '
        Me.interval1.Location = New System.Drawing.Point(158, 44)
        Me.interval1.Margin = New System.Windows.Forms.Padding(2)
        Me.interval1.Name = "interval1"
        Me.interval1.Size = New System.Drawing.Size(68, 22)
        Me.interval1.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 246)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(15, 15)
        Me.Label9.TabIndex = 121
        Me.Label9.Text = "9"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(110, 221)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(32, 15)
        Me.Label24.TabIndex = 130
        Me.Label24.Text = "[℃]"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(7, 271)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(23, 15)
        Me.Label10.TabIndex = 122
        Me.Label10.Text = "10"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.Location = New System.Drawing.Point(110, 196)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(32, 15)
        Me.Label23.TabIndex = 129
        Me.Label23.Text = "[℃]"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(110, 46)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(32, 15)
        Me.Label11.TabIndex = 123
        Me.Label11.Text = "[℃]"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(110, 171)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(32, 15)
        Me.Label22.TabIndex = 128
        Me.Label22.Text = "[℃]"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(110, 96)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 15)
        Me.Label12.TabIndex = 124
        Me.Label12.Text = "[℃]"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(110, 146)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(32, 15)
        Me.Label21.TabIndex = 127
        Me.Label21.Text = "[℃]"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(110, 71)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(32, 15)
        Me.Label13.TabIndex = 125
        Me.Label13.Text = "[℃]"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(110, 121)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 15)
        Me.Label14.TabIndex = 126
        Me.Label14.Text = "[℃]"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(3, 28)
        Me.Label104.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(25, 15)
        Me.Label104.TabIndex = 233
        Me.Label104.Text = "No"
        '
        'TabEval
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gbxTempSettingData)
        Me.Name = "TabEval"
        Me.Size = New System.Drawing.Size(980, 820)
        Me.gbxTempSettingData.ResumeLayout(False)
        Me.gbxTempSettingData.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
