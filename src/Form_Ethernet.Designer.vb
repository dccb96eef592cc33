Partial Class Form_Ethernet
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cbxSeparator = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.gbxTempUpdate = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tbxTempInterval = New System.Windows.Forms.TextBox()
        Me.btnTempImmediately = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblMzValue5 = New System.Windows.Forms.Label()
        Me.lblMyValue5 = New System.Windows.Forms.Label()
        Me.lblMxValue5 = New System.Windows.Forms.Label()
        Me.lblMzValue4 = New System.Windows.Forms.Label()
        Me.lblMyValue4 = New System.Windows.Forms.Label()
        Me.lblMxValue4 = New System.Windows.Forms.Label()
        Me.lblMzValue3 = New System.Windows.Forms.Label()
        Me.lblMyValue3 = New System.Windows.Forms.Label()
        Me.lblMxValue3 = New System.Windows.Forms.Label()
        Me.lblMzValue2 = New System.Windows.Forms.Label()
        Me.lblMyValue2 = New System.Windows.Forms.Label()
        Me.lblMxValue2 = New System.Windows.Forms.Label()
        Me.lblMzValue1 = New System.Windows.Forms.Label()
        Me.lblMyValue1 = New System.Windows.Forms.Label()
        Me.lblMxValue1 = New System.Windows.Forms.Label()
        Me.lblFzValue5 = New System.Windows.Forms.Label()
        Me.lblFyValue5 = New System.Windows.Forms.Label()
        Me.lblFxValue5 = New System.Windows.Forms.Label()
        Me.lblFzValue4 = New System.Windows.Forms.Label()
        Me.lblFyValue4 = New System.Windows.Forms.Label()
        Me.lblFxValue4 = New System.Windows.Forms.Label()
        Me.lblFzValue3 = New System.Windows.Forms.Label()
        Me.lblFyValue3 = New System.Windows.Forms.Label()
        Me.lblFxValue3 = New System.Windows.Forms.Label()
        Me.lblFzValue2 = New System.Windows.Forms.Label()
        Me.lblFyValue2 = New System.Windows.Forms.Label()
        Me.lblFxValue2 = New System.Windows.Forms.Label()
        Me.lblXUnit = New System.Windows.Forms.Label()
        Me.tbxXwidth = New System.Windows.Forms.TextBox()
        Me.ps2dMxMyMz5 = New NPlot.Windows.PlotSurface2D()
        Me.ps2dMxMyMz4 = New NPlot.Windows.PlotSurface2D()
        Me.ps2dMxMyMz3 = New NPlot.Windows.PlotSurface2D()
        Me.ps2dMxMyMz2 = New NPlot.Windows.PlotSurface2D()
        Me.ps2dFxFyFz5 = New NPlot.Windows.PlotSurface2D()
        Me.ps2dFxFyFz4 = New NPlot.Windows.PlotSurface2D()
        Me.ps2dFxFyFz3 = New NPlot.Windows.PlotSurface2D()
        Me.ps2dFxFyFz2 = New NPlot.Windows.PlotSurface2D()
        Me.lblFzValue1 = New System.Windows.Forms.Label()
        Me.lblFyValue1 = New System.Windows.Forms.Label()
        Me.lblFxValue1 = New System.Windows.Forms.Label()
        Me.lblNplot = New System.Windows.Forms.Label()
        Me.cbkGraph = New System.Windows.Forms.CheckBox()
        Me.gbxOperation = New System.Windows.Forms.GroupBox()
        Me.btnInit = New System.Windows.Forms.Button()
        Me.lblInterval = New System.Windows.Forms.Label()
        Me.lblLimit = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.tbxIntervalTime = New System.Windows.Forms.TextBox()
        Me.tbxMeasCount = New System.Windows.Forms.TextBox()
        Me.lblCounter = New System.Windows.Forms.Label()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnStatus = New System.Windows.Forms.Button()
        Me.btnCalib = New System.Windows.Forms.Button()
        Me.gbxSensorSetting = New System.Windows.Forms.GroupBox()
        Me.ckbI2C = New System.Windows.Forms.CheckBox()
        Me.ckbSPI = New System.Windows.Forms.CheckBox()
        Me.ckbS1 = New System.Windows.Forms.CheckBox()
        Me.btnRelease = New System.Windows.Forms.Button()
        Me.ckbS5 = New System.Windows.Forms.CheckBox()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.ckbS4 = New System.Windows.Forms.CheckBox()
        Me.ckbS2 = New System.Windows.Forms.CheckBox()
        Me.ckbS3 = New System.Windows.Forms.CheckBox()
        Me.gbxBoardSetting = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbxSourcePort = New System.Windows.Forms.TextBox()
        Me.tbxDistIP = New System.Windows.Forms.TextBox()
        Me.tbxDistPort = New System.Windows.Forms.TextBox()
        Me.btnBind = New System.Windows.Forms.Button()
        Me.btnFree = New System.Windows.Forms.Button()
        Me.lblDebugTime = New System.Windows.Forms.Label()
        Me.lblMomentYUnit = New System.Windows.Forms.Label()
        Me.lblForceYUnit = New System.Windows.Forms.Label()
        Me.lblMomentYWidth = New System.Windows.Forms.Label()
        Me.tbxYMwidth = New System.Windows.Forms.TextBox()
        Me.lblForceYWidth = New System.Windows.Forms.Label()
        Me.tbxYFwidth = New System.Windows.Forms.TextBox()
        Me.ps2dMxMyMz1 = New NPlot.Windows.PlotSurface2D()
        Me.ps2dFxFyFz1 = New NPlot.Windows.PlotSurface2D()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TSSL_nplot = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSL_message = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSL_AppVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSL_FWVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSL_HWVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tbxConsole = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.gbxTempUpdate.SuspendLayout()
        Me.gbxOperation.SuspendLayout()
        Me.gbxSensorSetting.SuspendLayout()
        Me.gbxBoardSetting.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbxSeparator)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(878, 78)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(98, 53)
        Me.GroupBox1.TabIndex = 320
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Log Separator"
        '
        'cbxSeparator
        '
        Me.cbxSeparator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSeparator.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxSeparator.FormattingEnabled = True
        Me.cbxSeparator.Items.AddRange(New Object() {"[ , ]Comma", "[ ; ]Semicolon", "[   ]Tab"})
        Me.cbxSeparator.Location = New System.Drawing.Point(2, 20)
        Me.cbxSeparator.Name = "cbxSeparator"
        Me.cbxSeparator.Size = New System.Drawing.Size(94, 20)
        Me.cbxSeparator.TabIndex = 204
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(161, 442)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(30, 12)
        Me.Label17.TabIndex = 319
        Me.Label17.Text = "[Nm]"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(326, 442)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(30, 12)
        Me.Label18.TabIndex = 318
        Me.Label18.Text = "[Nm]"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(491, 442)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(30, 12)
        Me.Label19.TabIndex = 317
        Me.Label19.Text = "[Nm]"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(656, 442)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(30, 12)
        Me.Label20.TabIndex = 316
        Me.Label20.Text = "[Nm]"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(821, 442)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(30, 12)
        Me.Label21.TabIndex = 315
        Me.Label21.Text = "[Nm]"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(170, 157)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(21, 12)
        Me.Label16.TabIndex = 314
        Me.Label16.Text = "[N]"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(335, 157)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(21, 12)
        Me.Label15.TabIndex = 313
        Me.Label15.Text = "[N]"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(500, 157)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(21, 12)
        Me.Label14.TabIndex = 312
        Me.Label14.Text = "[N]"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(665, 157)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(21, 12)
        Me.Label13.TabIndex = 311
        Me.Label13.Text = "[N]"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(830, 157)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(21, 12)
        Me.Label12.TabIndex = 310
        Me.Label12.Text = "[N]"
        '
        'gbxTempUpdate
        '
        Me.gbxTempUpdate.Controls.Add(Me.Label11)
        Me.gbxTempUpdate.Controls.Add(Me.tbxTempInterval)
        Me.gbxTempUpdate.Controls.Add(Me.btnTempImmediately)
        Me.gbxTempUpdate.Location = New System.Drawing.Point(882, 222)
        Me.gbxTempUpdate.Name = "gbxTempUpdate"
        Me.gbxTempUpdate.Size = New System.Drawing.Size(92, 94)
        Me.gbxTempUpdate.TabIndex = 309
        Me.gbxTempUpdate.TabStop = False
        Me.gbxTempUpdate.Text = "Temp. update"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(46, 40)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 12)
        Me.Label11.TabIndex = 172
        Me.Label11.Text = "[count]"
        '
        'tbxTempInterval
        '
        Me.tbxTempInterval.Location = New System.Drawing.Point(10, 18)
        Me.tbxTempInterval.Name = "tbxTempInterval"
        Me.tbxTempInterval.Size = New System.Drawing.Size(65, 19)
        Me.tbxTempInterval.TabIndex = 172
        Me.tbxTempInterval.Text = "1000"
        '
        'btnTempImmediately
        '
        Me.btnTempImmediately.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnTempImmediately.Location = New System.Drawing.Point(10, 58)
        Me.btnTempImmediately.Name = "btnTempImmediately"
        Me.btnTempImmediately.Size = New System.Drawing.Size(65, 30)
        Me.btnTempImmediately.TabIndex = 173
        Me.btnTempImmediately.Text = "Immed."
        Me.btnTempImmediately.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(876, 592)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 12)
        Me.Label4.TabIndex = 308
        Me.Label4.Text = "X Width"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Green
        Me.Label7.Location = New System.Drawing.Point(56, 139)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 15)
        Me.Label7.TabIndex = 264
        Me.Label7.Text = "- Fz"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(56, 124)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 15)
        Me.Label6.TabIndex = 263
        Me.Label6.Text = "- Fy"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(56, 109)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 15)
        Me.Label5.TabIndex = 262
        Me.Label5.Text = "- Fx"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Green
        Me.Label8.Location = New System.Drawing.Point(56, 424)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 15)
        Me.Label8.TabIndex = 267
        Me.Label8.Text = "- Mz"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(56, 409)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 15)
        Me.Label9.TabIndex = 266
        Me.Label9.Text = "- My"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(56, 394)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 15)
        Me.Label10.TabIndex = 265
        Me.Label10.Text = "- Mx"
        '
        'lblMzValue5
        '
        Me.lblMzValue5.BackColor = System.Drawing.Color.Transparent
        Me.lblMzValue5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMzValue5.Location = New System.Drawing.Point(776, 427)
        Me.lblMzValue5.Name = "lblMzValue5"
        Me.lblMzValue5.Size = New System.Drawing.Size(75, 12)
        Me.lblMzValue5.TabIndex = 307
        Me.lblMzValue5.Text = "0.00000"
        Me.lblMzValue5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMyValue5
        '
        Me.lblMyValue5.BackColor = System.Drawing.Color.Transparent
        Me.lblMyValue5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMyValue5.Location = New System.Drawing.Point(776, 412)
        Me.lblMyValue5.Name = "lblMyValue5"
        Me.lblMyValue5.Size = New System.Drawing.Size(75, 12)
        Me.lblMyValue5.TabIndex = 306
        Me.lblMyValue5.Text = "0.00000"
        Me.lblMyValue5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMxValue5
        '
        Me.lblMxValue5.BackColor = System.Drawing.Color.Transparent
        Me.lblMxValue5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMxValue5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblMxValue5.Location = New System.Drawing.Point(776, 397)
        Me.lblMxValue5.Name = "lblMxValue5"
        Me.lblMxValue5.Size = New System.Drawing.Size(75, 12)
        Me.lblMxValue5.TabIndex = 305
        Me.lblMxValue5.Text = "0.00000"
        Me.lblMxValue5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMzValue4
        '
        Me.lblMzValue4.BackColor = System.Drawing.Color.Transparent
        Me.lblMzValue4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMzValue4.Location = New System.Drawing.Point(611, 427)
        Me.lblMzValue4.Name = "lblMzValue4"
        Me.lblMzValue4.Size = New System.Drawing.Size(75, 12)
        Me.lblMzValue4.TabIndex = 304
        Me.lblMzValue4.Text = "0.00000"
        Me.lblMzValue4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMyValue4
        '
        Me.lblMyValue4.BackColor = System.Drawing.Color.Transparent
        Me.lblMyValue4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMyValue4.Location = New System.Drawing.Point(611, 412)
        Me.lblMyValue4.Name = "lblMyValue4"
        Me.lblMyValue4.Size = New System.Drawing.Size(75, 12)
        Me.lblMyValue4.TabIndex = 303
        Me.lblMyValue4.Text = "0.00000"
        Me.lblMyValue4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMxValue4
        '
        Me.lblMxValue4.BackColor = System.Drawing.Color.Transparent
        Me.lblMxValue4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMxValue4.Location = New System.Drawing.Point(611, 397)
        Me.lblMxValue4.Name = "lblMxValue4"
        Me.lblMxValue4.Size = New System.Drawing.Size(75, 12)
        Me.lblMxValue4.TabIndex = 302
        Me.lblMxValue4.Text = "0.00000"
        Me.lblMxValue4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMzValue3
        '
        Me.lblMzValue3.BackColor = System.Drawing.Color.Transparent
        Me.lblMzValue3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMzValue3.Location = New System.Drawing.Point(446, 427)
        Me.lblMzValue3.Name = "lblMzValue3"
        Me.lblMzValue3.Size = New System.Drawing.Size(75, 12)
        Me.lblMzValue3.TabIndex = 301
        Me.lblMzValue3.Text = "0.00000"
        Me.lblMzValue3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMyValue3
        '
        Me.lblMyValue3.BackColor = System.Drawing.Color.Transparent
        Me.lblMyValue3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMyValue3.Location = New System.Drawing.Point(446, 412)
        Me.lblMyValue3.Name = "lblMyValue3"
        Me.lblMyValue3.Size = New System.Drawing.Size(75, 12)
        Me.lblMyValue3.TabIndex = 300
        Me.lblMyValue3.Text = "0.00000"
        Me.lblMyValue3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMxValue3
        '
        Me.lblMxValue3.BackColor = System.Drawing.Color.Transparent
        Me.lblMxValue3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMxValue3.Location = New System.Drawing.Point(446, 397)
        Me.lblMxValue3.Name = "lblMxValue3"
        Me.lblMxValue3.Size = New System.Drawing.Size(75, 12)
        Me.lblMxValue3.TabIndex = 299
        Me.lblMxValue3.Text = "0.00000"
        Me.lblMxValue3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMzValue2
        '
        Me.lblMzValue2.BackColor = System.Drawing.Color.Transparent
        Me.lblMzValue2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMzValue2.Location = New System.Drawing.Point(281, 427)
        Me.lblMzValue2.Name = "lblMzValue2"
        Me.lblMzValue2.Size = New System.Drawing.Size(75, 12)
        Me.lblMzValue2.TabIndex = 298
        Me.lblMzValue2.Text = "0.00000"
        Me.lblMzValue2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMyValue2
        '
        Me.lblMyValue2.BackColor = System.Drawing.Color.Transparent
        Me.lblMyValue2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMyValue2.Location = New System.Drawing.Point(281, 412)
        Me.lblMyValue2.Name = "lblMyValue2"
        Me.lblMyValue2.Size = New System.Drawing.Size(75, 12)
        Me.lblMyValue2.TabIndex = 297
        Me.lblMyValue2.Text = "0.00000"
        Me.lblMyValue2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMxValue2
        '
        Me.lblMxValue2.BackColor = System.Drawing.Color.Transparent
        Me.lblMxValue2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMxValue2.Location = New System.Drawing.Point(281, 397)
        Me.lblMxValue2.Name = "lblMxValue2"
        Me.lblMxValue2.Size = New System.Drawing.Size(75, 12)
        Me.lblMxValue2.TabIndex = 296
        Me.lblMxValue2.Text = "0.00000"
        Me.lblMxValue2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMzValue1
        '
        Me.lblMzValue1.BackColor = System.Drawing.Color.Transparent
        Me.lblMzValue1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMzValue1.Location = New System.Drawing.Point(116, 427)
        Me.lblMzValue1.Name = "lblMzValue1"
        Me.lblMzValue1.Size = New System.Drawing.Size(75, 12)
        Me.lblMzValue1.TabIndex = 295
        Me.lblMzValue1.Text = "0.00000"
        Me.lblMzValue1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMyValue1
        '
        Me.lblMyValue1.BackColor = System.Drawing.Color.Transparent
        Me.lblMyValue1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMyValue1.Location = New System.Drawing.Point(116, 412)
        Me.lblMyValue1.Name = "lblMyValue1"
        Me.lblMyValue1.Size = New System.Drawing.Size(75, 12)
        Me.lblMyValue1.TabIndex = 294
        Me.lblMyValue1.Text = "0.00000"
        Me.lblMyValue1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMxValue1
        '
        Me.lblMxValue1.BackColor = System.Drawing.Color.Transparent
        Me.lblMxValue1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMxValue1.Location = New System.Drawing.Point(116, 397)
        Me.lblMxValue1.Name = "lblMxValue1"
        Me.lblMxValue1.Size = New System.Drawing.Size(75, 12)
        Me.lblMxValue1.TabIndex = 293
        Me.lblMxValue1.Text = "0.00000"
        Me.lblMxValue1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFzValue5
        '
        Me.lblFzValue5.BackColor = System.Drawing.Color.Transparent
        Me.lblFzValue5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFzValue5.Location = New System.Drawing.Point(791, 142)
        Me.lblFzValue5.Name = "lblFzValue5"
        Me.lblFzValue5.Size = New System.Drawing.Size(60, 12)
        Me.lblFzValue5.TabIndex = 292
        Me.lblFzValue5.Text = "0.000"
        Me.lblFzValue5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFyValue5
        '
        Me.lblFyValue5.BackColor = System.Drawing.Color.Transparent
        Me.lblFyValue5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFyValue5.Location = New System.Drawing.Point(791, 127)
        Me.lblFyValue5.Name = "lblFyValue5"
        Me.lblFyValue5.Size = New System.Drawing.Size(60, 12)
        Me.lblFyValue5.TabIndex = 291
        Me.lblFyValue5.Text = "0.000"
        Me.lblFyValue5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFxValue5
        '
        Me.lblFxValue5.BackColor = System.Drawing.Color.Transparent
        Me.lblFxValue5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFxValue5.Location = New System.Drawing.Point(791, 112)
        Me.lblFxValue5.Name = "lblFxValue5"
        Me.lblFxValue5.Size = New System.Drawing.Size(60, 12)
        Me.lblFxValue5.TabIndex = 290
        Me.lblFxValue5.Text = "0.000"
        Me.lblFxValue5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFzValue4
        '
        Me.lblFzValue4.BackColor = System.Drawing.Color.Transparent
        Me.lblFzValue4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFzValue4.Location = New System.Drawing.Point(626, 142)
        Me.lblFzValue4.Name = "lblFzValue4"
        Me.lblFzValue4.Size = New System.Drawing.Size(60, 12)
        Me.lblFzValue4.TabIndex = 289
        Me.lblFzValue4.Text = "0.000"
        Me.lblFzValue4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFyValue4
        '
        Me.lblFyValue4.BackColor = System.Drawing.Color.Transparent
        Me.lblFyValue4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFyValue4.Location = New System.Drawing.Point(626, 127)
        Me.lblFyValue4.Name = "lblFyValue4"
        Me.lblFyValue4.Size = New System.Drawing.Size(60, 12)
        Me.lblFyValue4.TabIndex = 288
        Me.lblFyValue4.Text = "0.000"
        Me.lblFyValue4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFxValue4
        '
        Me.lblFxValue4.BackColor = System.Drawing.Color.Transparent
        Me.lblFxValue4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFxValue4.Location = New System.Drawing.Point(626, 112)
        Me.lblFxValue4.Name = "lblFxValue4"
        Me.lblFxValue4.Size = New System.Drawing.Size(60, 12)
        Me.lblFxValue4.TabIndex = 287
        Me.lblFxValue4.Text = "0.000"
        Me.lblFxValue4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFzValue3
        '
        Me.lblFzValue3.BackColor = System.Drawing.Color.Transparent
        Me.lblFzValue3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFzValue3.Location = New System.Drawing.Point(461, 142)
        Me.lblFzValue3.Name = "lblFzValue3"
        Me.lblFzValue3.Size = New System.Drawing.Size(60, 12)
        Me.lblFzValue3.TabIndex = 286
        Me.lblFzValue3.Text = "0.000"
        Me.lblFzValue3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFyValue3
        '
        Me.lblFyValue3.BackColor = System.Drawing.Color.Transparent
        Me.lblFyValue3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFyValue3.Location = New System.Drawing.Point(461, 127)
        Me.lblFyValue3.Name = "lblFyValue3"
        Me.lblFyValue3.Size = New System.Drawing.Size(60, 12)
        Me.lblFyValue3.TabIndex = 285
        Me.lblFyValue3.Text = "0.000"
        Me.lblFyValue3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFxValue3
        '
        Me.lblFxValue3.BackColor = System.Drawing.Color.Transparent
        Me.lblFxValue3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFxValue3.Location = New System.Drawing.Point(461, 112)
        Me.lblFxValue3.Name = "lblFxValue3"
        Me.lblFxValue3.Size = New System.Drawing.Size(60, 12)
        Me.lblFxValue3.TabIndex = 284
        Me.lblFxValue3.Text = "0.000"
        Me.lblFxValue3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFzValue2
        '
        Me.lblFzValue2.BackColor = System.Drawing.Color.Transparent
        Me.lblFzValue2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFzValue2.Location = New System.Drawing.Point(296, 142)
        Me.lblFzValue2.Name = "lblFzValue2"
        Me.lblFzValue2.Size = New System.Drawing.Size(60, 12)
        Me.lblFzValue2.TabIndex = 283
        Me.lblFzValue2.Text = "0.000"
        Me.lblFzValue2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFyValue2
        '
        Me.lblFyValue2.BackColor = System.Drawing.Color.Transparent
        Me.lblFyValue2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFyValue2.Location = New System.Drawing.Point(296, 127)
        Me.lblFyValue2.Name = "lblFyValue2"
        Me.lblFyValue2.Size = New System.Drawing.Size(60, 12)
        Me.lblFyValue2.TabIndex = 282
        Me.lblFyValue2.Text = "0.000"
        Me.lblFyValue2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFxValue2
        '
        Me.lblFxValue2.BackColor = System.Drawing.Color.Transparent
        Me.lblFxValue2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFxValue2.Location = New System.Drawing.Point(296, 112)
        Me.lblFxValue2.Name = "lblFxValue2"
        Me.lblFxValue2.Size = New System.Drawing.Size(60, 12)
        Me.lblFxValue2.TabIndex = 281
        Me.lblFxValue2.Text = "0.000"
        Me.lblFxValue2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblXUnit
        '
        Me.lblXUnit.AutoSize = True
        Me.lblXUnit.Location = New System.Drawing.Point(876, 629)
        Me.lblXUnit.Name = "lblXUnit"
        Me.lblXUnit.Size = New System.Drawing.Size(31, 12)
        Me.lblXUnit.TabIndex = 257
        Me.lblXUnit.Text = "[sec]"
        '
        'tbxXwidth
        '
        Me.tbxXwidth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.tbxXwidth.Location = New System.Drawing.Point(878, 607)
        Me.tbxXwidth.Name = "tbxXwidth"
        Me.tbxXwidth.Size = New System.Drawing.Size(60, 19)
        Me.tbxXwidth.TabIndex = 256
        Me.tbxXwidth.Text = "5"
        '
        'ps2dMxMyMz5
        '
        Me.ps2dMxMyMz5.AutoScaleAutoGeneratedAxes = False
        Me.ps2dMxMyMz5.AutoScaleTitle = False
        Me.ps2dMxMyMz5.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ps2dMxMyMz5.DateTimeToolTip = False
        Me.ps2dMxMyMz5.Legend = Nothing
        Me.ps2dMxMyMz5.LegendZOrder = -1
        Me.ps2dMxMyMz5.Location = New System.Drawing.Point(706, 362)
        Me.ps2dMxMyMz5.Name = "ps2dMxMyMz5"
        Me.ps2dMxMyMz5.RightMenu = Nothing
        Me.ps2dMxMyMz5.ShowCoordinates = True
        Me.ps2dMxMyMz5.Size = New System.Drawing.Size(170, 290)
        Me.ps2dMxMyMz5.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.ps2dMxMyMz5.TabIndex = 280
        Me.ps2dMxMyMz5.Text = "PlotSurface2D2"
        Me.ps2dMxMyMz5.Title = ""
        Me.ps2dMxMyMz5.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ps2dMxMyMz5.XAxis1 = Nothing
        Me.ps2dMxMyMz5.XAxis2 = Nothing
        Me.ps2dMxMyMz5.YAxis1 = Nothing
        Me.ps2dMxMyMz5.YAxis2 = Nothing
        '
        'ps2dMxMyMz4
        '
        Me.ps2dMxMyMz4.AutoScaleAutoGeneratedAxes = False
        Me.ps2dMxMyMz4.AutoScaleTitle = False
        Me.ps2dMxMyMz4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ps2dMxMyMz4.DateTimeToolTip = False
        Me.ps2dMxMyMz4.Legend = Nothing
        Me.ps2dMxMyMz4.LegendZOrder = -1
        Me.ps2dMxMyMz4.Location = New System.Drawing.Point(541, 362)
        Me.ps2dMxMyMz4.Name = "ps2dMxMyMz4"
        Me.ps2dMxMyMz4.RightMenu = Nothing
        Me.ps2dMxMyMz4.ShowCoordinates = True
        Me.ps2dMxMyMz4.Size = New System.Drawing.Size(170, 290)
        Me.ps2dMxMyMz4.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.ps2dMxMyMz4.TabIndex = 279
        Me.ps2dMxMyMz4.Text = "PlotSurface2D2"
        Me.ps2dMxMyMz4.Title = ""
        Me.ps2dMxMyMz4.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ps2dMxMyMz4.XAxis1 = Nothing
        Me.ps2dMxMyMz4.XAxis2 = Nothing
        Me.ps2dMxMyMz4.YAxis1 = Nothing
        Me.ps2dMxMyMz4.YAxis2 = Nothing
        '
        'ps2dMxMyMz3
        '
        Me.ps2dMxMyMz3.AutoScaleAutoGeneratedAxes = False
        Me.ps2dMxMyMz3.AutoScaleTitle = False
        Me.ps2dMxMyMz3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ps2dMxMyMz3.DateTimeToolTip = False
        Me.ps2dMxMyMz3.Legend = Nothing
        Me.ps2dMxMyMz3.LegendZOrder = -1
        Me.ps2dMxMyMz3.Location = New System.Drawing.Point(376, 362)
        Me.ps2dMxMyMz3.Name = "ps2dMxMyMz3"
        Me.ps2dMxMyMz3.RightMenu = Nothing
        Me.ps2dMxMyMz3.ShowCoordinates = True
        Me.ps2dMxMyMz3.Size = New System.Drawing.Size(170, 290)
        Me.ps2dMxMyMz3.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.ps2dMxMyMz3.TabIndex = 278
        Me.ps2dMxMyMz3.Text = "PlotSurface2D2"
        Me.ps2dMxMyMz3.Title = ""
        Me.ps2dMxMyMz3.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ps2dMxMyMz3.XAxis1 = Nothing
        Me.ps2dMxMyMz3.XAxis2 = Nothing
        Me.ps2dMxMyMz3.YAxis1 = Nothing
        Me.ps2dMxMyMz3.YAxis2 = Nothing
        '
        'ps2dMxMyMz2
        '
        Me.ps2dMxMyMz2.AutoScaleAutoGeneratedAxes = False
        Me.ps2dMxMyMz2.AutoScaleTitle = False
        Me.ps2dMxMyMz2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ps2dMxMyMz2.DateTimeToolTip = False
        Me.ps2dMxMyMz2.Legend = Nothing
        Me.ps2dMxMyMz2.LegendZOrder = -1
        Me.ps2dMxMyMz2.Location = New System.Drawing.Point(211, 362)
        Me.ps2dMxMyMz2.Name = "ps2dMxMyMz2"
        Me.ps2dMxMyMz2.RightMenu = Nothing
        Me.ps2dMxMyMz2.ShowCoordinates = True
        Me.ps2dMxMyMz2.Size = New System.Drawing.Size(170, 290)
        Me.ps2dMxMyMz2.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.ps2dMxMyMz2.TabIndex = 277
        Me.ps2dMxMyMz2.Text = "PlotSurface2D2"
        Me.ps2dMxMyMz2.Title = ""
        Me.ps2dMxMyMz2.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ps2dMxMyMz2.XAxis1 = Nothing
        Me.ps2dMxMyMz2.XAxis2 = Nothing
        Me.ps2dMxMyMz2.YAxis1 = Nothing
        Me.ps2dMxMyMz2.YAxis2 = Nothing
        '
        'ps2dFxFyFz5
        '
        Me.ps2dFxFyFz5.AutoScaleAutoGeneratedAxes = False
        Me.ps2dFxFyFz5.AutoScaleTitle = False
        Me.ps2dFxFyFz5.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ps2dFxFyFz5.DateTimeToolTip = False
        Me.ps2dFxFyFz5.Legend = Nothing
        Me.ps2dFxFyFz5.LegendZOrder = -1
        Me.ps2dFxFyFz5.Location = New System.Drawing.Point(706, 77)
        Me.ps2dFxFyFz5.Name = "ps2dFxFyFz5"
        Me.ps2dFxFyFz5.RightMenu = Nothing
        Me.ps2dFxFyFz5.ShowCoordinates = True
        Me.ps2dFxFyFz5.Size = New System.Drawing.Size(170, 290)
        Me.ps2dFxFyFz5.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.ps2dFxFyFz5.TabIndex = 276
        Me.ps2dFxFyFz5.Text = "PlotSurface2D2"
        Me.ps2dFxFyFz5.Title = ""
        Me.ps2dFxFyFz5.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ps2dFxFyFz5.XAxis1 = Nothing
        Me.ps2dFxFyFz5.XAxis2 = Nothing
        Me.ps2dFxFyFz5.YAxis1 = Nothing
        Me.ps2dFxFyFz5.YAxis2 = Nothing
        '
        'ps2dFxFyFz4
        '
        Me.ps2dFxFyFz4.AutoScaleAutoGeneratedAxes = False
        Me.ps2dFxFyFz4.AutoScaleTitle = False
        Me.ps2dFxFyFz4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ps2dFxFyFz4.DateTimeToolTip = False
        Me.ps2dFxFyFz4.Legend = Nothing
        Me.ps2dFxFyFz4.LegendZOrder = -1
        Me.ps2dFxFyFz4.Location = New System.Drawing.Point(541, 77)
        Me.ps2dFxFyFz4.Name = "ps2dFxFyFz4"
        Me.ps2dFxFyFz4.RightMenu = Nothing
        Me.ps2dFxFyFz4.ShowCoordinates = True
        Me.ps2dFxFyFz4.Size = New System.Drawing.Size(170, 290)
        Me.ps2dFxFyFz4.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.ps2dFxFyFz4.TabIndex = 275
        Me.ps2dFxFyFz4.Text = "PlotSurface2D1"
        Me.ps2dFxFyFz4.Title = ""
        Me.ps2dFxFyFz4.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ps2dFxFyFz4.XAxis1 = Nothing
        Me.ps2dFxFyFz4.XAxis2 = Nothing
        Me.ps2dFxFyFz4.YAxis1 = Nothing
        Me.ps2dFxFyFz4.YAxis2 = Nothing
        '
        'ps2dFxFyFz3
        '
        Me.ps2dFxFyFz3.AutoScaleAutoGeneratedAxes = False
        Me.ps2dFxFyFz3.AutoScaleTitle = False
        Me.ps2dFxFyFz3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ps2dFxFyFz3.DateTimeToolTip = False
        Me.ps2dFxFyFz3.Legend = Nothing
        Me.ps2dFxFyFz3.LegendZOrder = -1
        Me.ps2dFxFyFz3.Location = New System.Drawing.Point(376, 77)
        Me.ps2dFxFyFz3.Name = "ps2dFxFyFz3"
        Me.ps2dFxFyFz3.RightMenu = Nothing
        Me.ps2dFxFyFz3.ShowCoordinates = True
        Me.ps2dFxFyFz3.Size = New System.Drawing.Size(170, 290)
        Me.ps2dFxFyFz3.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.ps2dFxFyFz3.TabIndex = 274
        Me.ps2dFxFyFz3.Text = "PlotSurface2D1"
        Me.ps2dFxFyFz3.Title = ""
        Me.ps2dFxFyFz3.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ps2dFxFyFz3.XAxis1 = Nothing
        Me.ps2dFxFyFz3.XAxis2 = Nothing
        Me.ps2dFxFyFz3.YAxis1 = Nothing
        Me.ps2dFxFyFz3.YAxis2 = Nothing
        '
        'ps2dFxFyFz2
        '
        Me.ps2dFxFyFz2.AutoScaleAutoGeneratedAxes = False
        Me.ps2dFxFyFz2.AutoScaleTitle = False
        Me.ps2dFxFyFz2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ps2dFxFyFz2.DateTimeToolTip = False
        Me.ps2dFxFyFz2.Legend = Nothing
        Me.ps2dFxFyFz2.LegendZOrder = -1
        Me.ps2dFxFyFz2.Location = New System.Drawing.Point(211, 77)
        Me.ps2dFxFyFz2.Name = "ps2dFxFyFz2"
        Me.ps2dFxFyFz2.RightMenu = Nothing
        Me.ps2dFxFyFz2.ShowCoordinates = True
        Me.ps2dFxFyFz2.Size = New System.Drawing.Size(170, 290)
        Me.ps2dFxFyFz2.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.ps2dFxFyFz2.TabIndex = 273
        Me.ps2dFxFyFz2.Text = "PlotSurface2D1"
        Me.ps2dFxFyFz2.Title = ""
        Me.ps2dFxFyFz2.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ps2dFxFyFz2.XAxis1 = Nothing
        Me.ps2dFxFyFz2.XAxis2 = Nothing
        Me.ps2dFxFyFz2.YAxis1 = Nothing
        Me.ps2dFxFyFz2.YAxis2 = Nothing
        '
        'lblFzValue1
        '
        Me.lblFzValue1.BackColor = System.Drawing.Color.Transparent
        Me.lblFzValue1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFzValue1.Location = New System.Drawing.Point(131, 142)
        Me.lblFzValue1.Name = "lblFzValue1"
        Me.lblFzValue1.Size = New System.Drawing.Size(60, 12)
        Me.lblFzValue1.TabIndex = 272
        Me.lblFzValue1.Text = "0.000"
        Me.lblFzValue1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFyValue1
        '
        Me.lblFyValue1.BackColor = System.Drawing.Color.Transparent
        Me.lblFyValue1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFyValue1.Location = New System.Drawing.Point(131, 127)
        Me.lblFyValue1.Name = "lblFyValue1"
        Me.lblFyValue1.Size = New System.Drawing.Size(60, 12)
        Me.lblFyValue1.TabIndex = 271
        Me.lblFyValue1.Text = "0.000"
        Me.lblFyValue1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFxValue1
        '
        Me.lblFxValue1.BackColor = System.Drawing.Color.Transparent
        Me.lblFxValue1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFxValue1.Location = New System.Drawing.Point(131, 112)
        Me.lblFxValue1.Name = "lblFxValue1"
        Me.lblFxValue1.Size = New System.Drawing.Size(60, 12)
        Me.lblFxValue1.TabIndex = 270
        Me.lblFxValue1.Text = "0.000"
        Me.lblFxValue1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNplot
        '
        Me.lblNplot.AutoSize = True
        Me.lblNplot.BackColor = System.Drawing.Color.Transparent
        Me.lblNplot.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNplot.Location = New System.Drawing.Point(882, 567)
        Me.lblNplot.Name = "lblNplot"
        Me.lblNplot.Size = New System.Drawing.Size(107, 13)
        Me.lblNplot.TabIndex = 269
        Me.lblNplot.Text = "Powered by NPlot"
        Me.lblNplot.Visible = False
        '
        'cbkGraph
        '
        Me.cbkGraph.AutoSize = True
        Me.cbkGraph.Checked = True
        Me.cbkGraph.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbkGraph.Location = New System.Drawing.Point(881, 137)
        Me.cbkGraph.Name = "cbkGraph"
        Me.cbkGraph.Size = New System.Drawing.Size(54, 16)
        Me.cbkGraph.TabIndex = 268
        Me.cbkGraph.Text = "Graph"
        Me.cbkGraph.UseVisualStyleBackColor = True
        '
        'gbxOperation
        '
        Me.gbxOperation.Controls.Add(Me.btnInit)
        Me.gbxOperation.Controls.Add(Me.lblInterval)
        Me.gbxOperation.Controls.Add(Me.lblLimit)
        Me.gbxOperation.Controls.Add(Me.lblCount)
        Me.gbxOperation.Controls.Add(Me.btnSave)
        Me.gbxOperation.Controls.Add(Me.tbxIntervalTime)
        Me.gbxOperation.Controls.Add(Me.tbxMeasCount)
        Me.gbxOperation.Controls.Add(Me.lblCounter)
        Me.gbxOperation.Controls.Add(Me.btnStart)
        Me.gbxOperation.Controls.Add(Me.btnStop)
        Me.gbxOperation.Controls.Add(Me.btnReset)
        Me.gbxOperation.Controls.Add(Me.btnStatus)
        Me.gbxOperation.Controls.Add(Me.btnCalib)
        Me.gbxOperation.Location = New System.Drawing.Point(502, 2)
        Me.gbxOperation.Name = "gbxOperation"
        Me.gbxOperation.Size = New System.Drawing.Size(450, 75)
        Me.gbxOperation.TabIndex = 261
        Me.gbxOperation.TabStop = False
        Me.gbxOperation.Text = "Operation"
        '
        'btnInit
        '
        Me.btnInit.Location = New System.Drawing.Point(6, 15)
        Me.btnInit.Name = "btnInit"
        Me.btnInit.Size = New System.Drawing.Size(60, 55)
        Me.btnInit.TabIndex = 14
        Me.btnInit.Text = "INIT."
        Me.btnInit.UseVisualStyleBackColor = True
        '
        'lblInterval
        '
        Me.lblInterval.AutoSize = True
        Me.lblInterval.Location = New System.Drawing.Point(88, 14)
        Me.lblInterval.Name = "lblInterval"
        Me.lblInterval.Size = New System.Drawing.Size(78, 12)
        Me.lblInterval.TabIndex = 25
        Me.lblInterval.Text = "Interval[msec]"
        '
        'lblLimit
        '
        Me.lblLimit.AutoSize = True
        Me.lblLimit.Location = New System.Drawing.Point(65, 34)
        Me.lblLimit.Name = "lblLimit"
        Me.lblLimit.Size = New System.Drawing.Size(101, 12)
        Me.lblLimit.TabIndex = 28
        Me.lblLimit.Text = "Meas.Times[count]"
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.Location = New System.Drawing.Point(73, 54)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(93, 12)
        Me.lblCount.TabIndex = 29
        Me.lblCount.Text = "Measuring[count]"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(380, 40)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(60, 30)
        Me.btnSave.TabIndex = 171
        Me.btnSave.Text = "SAVE"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'tbxIntervalTime
        '
        Me.tbxIntervalTime.Location = New System.Drawing.Point(170, 10)
        Me.tbxIntervalTime.Name = "tbxIntervalTime"
        Me.tbxIntervalTime.Size = New System.Drawing.Size(60, 19)
        Me.tbxIntervalTime.TabIndex = 24
        Me.tbxIntervalTime.Text = "10"
        '
        'tbxMeasCount
        '
        Me.tbxMeasCount.Location = New System.Drawing.Point(170, 30)
        Me.tbxMeasCount.Name = "tbxMeasCount"
        Me.tbxMeasCount.Size = New System.Drawing.Size(60, 19)
        Me.tbxMeasCount.TabIndex = 18
        Me.tbxMeasCount.Text = "200000"
        '
        'lblCounter
        '
        Me.lblCounter.AutoSize = True
        Me.lblCounter.Location = New System.Drawing.Point(170, 54)
        Me.lblCounter.Name = "lblCounter"
        Me.lblCounter.Size = New System.Drawing.Size(11, 12)
        Me.lblCounter.TabIndex = 17
        Me.lblCounter.Text = "0"
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(235, 10)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(60, 30)
        Me.btnStart.TabIndex = 0
        Me.btnStart.Text = "START"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'btnStop
        '
        Me.btnStop.Location = New System.Drawing.Point(235, 40)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(60, 30)
        Me.btnStop.TabIndex = 8
        Me.btnStop.Text = "STOP"
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(300, 10)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(60, 30)
        Me.btnReset.TabIndex = 15
        Me.btnReset.Text = "RESET"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnStatus
        '
        Me.btnStatus.Location = New System.Drawing.Point(300, 40)
        Me.btnStatus.Name = "btnStatus"
        Me.btnStatus.Size = New System.Drawing.Size(60, 30)
        Me.btnStatus.TabIndex = 22
        Me.btnStatus.Text = "STATUS"
        Me.btnStatus.UseVisualStyleBackColor = True
        '
        'btnCalib
        '
        Me.btnCalib.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCalib.Location = New System.Drawing.Point(380, 10)
        Me.btnCalib.Name = "btnCalib"
        Me.btnCalib.Size = New System.Drawing.Size(60, 30)
        Me.btnCalib.TabIndex = 16
        Me.btnCalib.Text = "OFFSET" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CANCEL"
        Me.btnCalib.UseVisualStyleBackColor = True
        '
        'gbxSensorSetting
        '
        Me.gbxSensorSetting.Controls.Add(Me.ckbI2C)
        Me.gbxSensorSetting.Controls.Add(Me.ckbSPI)
        Me.gbxSensorSetting.Controls.Add(Me.ckbS1)
        Me.gbxSensorSetting.Controls.Add(Me.btnRelease)
        Me.gbxSensorSetting.Controls.Add(Me.ckbS5)
        Me.gbxSensorSetting.Controls.Add(Me.btnSelect)
        Me.gbxSensorSetting.Controls.Add(Me.ckbS4)
        Me.gbxSensorSetting.Controls.Add(Me.ckbS2)
        Me.gbxSensorSetting.Controls.Add(Me.ckbS3)
        Me.gbxSensorSetting.Location = New System.Drawing.Point(296, 2)
        Me.gbxSensorSetting.Name = "gbxSensorSetting"
        Me.gbxSensorSetting.Size = New System.Drawing.Size(200, 75)
        Me.gbxSensorSetting.TabIndex = 260
        Me.gbxSensorSetting.TabStop = False
        Me.gbxSensorSetting.Text = "For Sensor Setting"
        '
        'ckbI2C
        '
        Me.ckbI2C.AutoSize = True
        Me.ckbI2C.Location = New System.Drawing.Point(5, 15)
        Me.ckbI2C.Name = "ckbI2C"
        Me.ckbI2C.Size = New System.Drawing.Size(41, 16)
        Me.ckbI2C.TabIndex = 175
        Me.ckbI2C.Text = "I2C"
        Me.ckbI2C.UseVisualStyleBackColor = True
        Me.ckbI2C.Visible = False
        '
        'ckbSPI
        '
        Me.ckbSPI.AutoSize = True
        Me.ckbSPI.Checked = True
        Me.ckbSPI.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbSPI.Location = New System.Drawing.Point(5, 35)
        Me.ckbSPI.Name = "ckbSPI"
        Me.ckbSPI.Size = New System.Drawing.Size(41, 16)
        Me.ckbSPI.TabIndex = 176
        Me.ckbSPI.Text = "SPI"
        Me.ckbSPI.UseVisualStyleBackColor = True
        '
        'ckbS1
        '
        Me.ckbS1.AutoSize = True
        Me.ckbS1.Checked = True
        Me.ckbS1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbS1.Location = New System.Drawing.Point(50, 15)
        Me.ckbS1.Name = "ckbS1"
        Me.ckbS1.Size = New System.Drawing.Size(37, 16)
        Me.ckbS1.TabIndex = 177
        Me.ckbS1.Text = "S1"
        Me.ckbS1.UseVisualStyleBackColor = True
        '
        'btnRelease
        '
        Me.btnRelease.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRelease.Location = New System.Drawing.Point(130, 40)
        Me.btnRelease.Name = "btnRelease"
        Me.btnRelease.Size = New System.Drawing.Size(65, 30)
        Me.btnRelease.TabIndex = 174
        Me.btnRelease.Text = "RELEASE"
        Me.btnRelease.UseVisualStyleBackColor = True
        '
        'ckbS5
        '
        Me.ckbS5.AutoSize = True
        Me.ckbS5.Location = New System.Drawing.Point(89, 35)
        Me.ckbS5.Name = "ckbS5"
        Me.ckbS5.Size = New System.Drawing.Size(37, 16)
        Me.ckbS5.TabIndex = 180
        Me.ckbS5.Text = "S5"
        Me.ckbS5.UseVisualStyleBackColor = True
        '
        'btnSelect
        '
        Me.btnSelect.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSelect.Location = New System.Drawing.Point(130, 10)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(65, 30)
        Me.btnSelect.TabIndex = 173
        Me.btnSelect.Text = "SELECT"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'ckbS4
        '
        Me.ckbS4.AutoSize = True
        Me.ckbS4.Location = New System.Drawing.Point(90, 15)
        Me.ckbS4.Name = "ckbS4"
        Me.ckbS4.Size = New System.Drawing.Size(37, 16)
        Me.ckbS4.TabIndex = 181
        Me.ckbS4.Text = "S4"
        Me.ckbS4.UseVisualStyleBackColor = True
        '
        'ckbS2
        '
        Me.ckbS2.AutoSize = True
        Me.ckbS2.Location = New System.Drawing.Point(50, 35)
        Me.ckbS2.Name = "ckbS2"
        Me.ckbS2.Size = New System.Drawing.Size(37, 16)
        Me.ckbS2.TabIndex = 178
        Me.ckbS2.Text = "S2"
        Me.ckbS2.UseVisualStyleBackColor = True
        '
        'ckbS3
        '
        Me.ckbS3.AutoSize = True
        Me.ckbS3.Location = New System.Drawing.Point(50, 55)
        Me.ckbS3.Name = "ckbS3"
        Me.ckbS3.Size = New System.Drawing.Size(37, 16)
        Me.ckbS3.TabIndex = 179
        Me.ckbS3.Text = "S3"
        Me.ckbS3.UseVisualStyleBackColor = True
        '
        'gbxBoardSetting
        '
        Me.gbxBoardSetting.Controls.Add(Me.Label1)
        Me.gbxBoardSetting.Controls.Add(Me.Label2)
        Me.gbxBoardSetting.Controls.Add(Me.Label3)
        Me.gbxBoardSetting.Controls.Add(Me.tbxSourcePort)
        Me.gbxBoardSetting.Controls.Add(Me.tbxDistIP)
        Me.gbxBoardSetting.Controls.Add(Me.tbxDistPort)
        Me.gbxBoardSetting.Controls.Add(Me.btnBind)
        Me.gbxBoardSetting.Controls.Add(Me.btnFree)
        Me.gbxBoardSetting.Location = New System.Drawing.Point(1, 2)
        Me.gbxBoardSetting.Name = "gbxBoardSetting"
        Me.gbxBoardSetting.Size = New System.Drawing.Size(290, 75)
        Me.gbxBoardSetting.TabIndex = 259
        Me.gbxBoardSetting.TabStop = False
        Me.gbxBoardSetting.Text = "For Board Setting"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(64, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Source Port"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Destination IP Address"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(41, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Destination Port"
        '
        'tbxSourcePort
        '
        Me.tbxSourcePort.Location = New System.Drawing.Point(130, 10)
        Me.tbxSourcePort.Name = "tbxSourcePort"
        Me.tbxSourcePort.Size = New System.Drawing.Size(95, 19)
        Me.tbxSourcePort.TabIndex = 4
        Me.tbxSourcePort.Text = "2000"
        '
        'tbxDistIP
        '
        Me.tbxDistIP.Location = New System.Drawing.Point(130, 30)
        Me.tbxDistIP.Name = "tbxDistIP"
        Me.tbxDistIP.Size = New System.Drawing.Size(95, 19)
        Me.tbxDistIP.TabIndex = 2
        Me.tbxDistIP.Text = "192.168.0.200"
        '
        'tbxDistPort
        '
        Me.tbxDistPort.Location = New System.Drawing.Point(130, 50)
        Me.tbxDistPort.Name = "tbxDistPort"
        Me.tbxDistPort.Size = New System.Drawing.Size(95, 19)
        Me.tbxDistPort.TabIndex = 3
        Me.tbxDistPort.Text = "1366"
        '
        'btnBind
        '
        Me.btnBind.Location = New System.Drawing.Point(225, 10)
        Me.btnBind.Name = "btnBind"
        Me.btnBind.Size = New System.Drawing.Size(60, 30)
        Me.btnBind.TabIndex = 9
        Me.btnBind.Text = "BIND"
        Me.btnBind.UseVisualStyleBackColor = True
        '
        'btnFree
        '
        Me.btnFree.Location = New System.Drawing.Point(225, 40)
        Me.btnFree.Name = "btnFree"
        Me.btnFree.Size = New System.Drawing.Size(60, 30)
        Me.btnFree.TabIndex = 172
        Me.btnFree.Text = "FREE"
        Me.btnFree.UseVisualStyleBackColor = True
        '
        'lblDebugTime
        '
        Me.lblDebugTime.AutoSize = True
        Me.lblDebugTime.Location = New System.Drawing.Point(888, 357)
        Me.lblDebugTime.Name = "lblDebugTime"
        Me.lblDebugTime.Size = New System.Drawing.Size(11, 12)
        Me.lblDebugTime.TabIndex = 258
        Me.lblDebugTime.Text = "0"
        Me.lblDebugTime.Visible = False
        '
        'lblMomentYUnit
        '
        Me.lblMomentYUnit.AutoSize = True
        Me.lblMomentYUnit.Location = New System.Drawing.Point(876, 438)
        Me.lblMomentYUnit.Name = "lblMomentYUnit"
        Me.lblMomentYUnit.Size = New System.Drawing.Size(30, 12)
        Me.lblMomentYUnit.TabIndex = 255
        Me.lblMomentYUnit.Text = "[Nm]"
        '
        'lblForceYUnit
        '
        Me.lblForceYUnit.AutoSize = True
        Me.lblForceYUnit.Location = New System.Drawing.Point(876, 202)
        Me.lblForceYUnit.Name = "lblForceYUnit"
        Me.lblForceYUnit.Size = New System.Drawing.Size(21, 12)
        Me.lblForceYUnit.TabIndex = 254
        Me.lblForceYUnit.Text = "[N]"
        '
        'lblMomentYWidth
        '
        Me.lblMomentYWidth.AutoSize = True
        Me.lblMomentYWidth.Location = New System.Drawing.Point(876, 398)
        Me.lblMomentYWidth.Name = "lblMomentYWidth"
        Me.lblMomentYWidth.Size = New System.Drawing.Size(44, 12)
        Me.lblMomentYWidth.TabIndex = 253
        Me.lblMomentYWidth.Text = "Y Width"
        '
        'tbxYMwidth
        '
        Me.tbxYMwidth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.tbxYMwidth.Location = New System.Drawing.Point(876, 413)
        Me.tbxYMwidth.Name = "tbxYMwidth"
        Me.tbxYMwidth.Size = New System.Drawing.Size(60, 19)
        Me.tbxYMwidth.TabIndex = 252
        Me.tbxYMwidth.Text = "0.2"
        '
        'lblForceYWidth
        '
        Me.lblForceYWidth.AutoSize = True
        Me.lblForceYWidth.Location = New System.Drawing.Point(876, 162)
        Me.lblForceYWidth.Name = "lblForceYWidth"
        Me.lblForceYWidth.Size = New System.Drawing.Size(44, 12)
        Me.lblForceYWidth.TabIndex = 251
        Me.lblForceYWidth.Text = "Y Width"
        '
        'tbxYFwidth
        '
        Me.tbxYFwidth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.tbxYFwidth.Location = New System.Drawing.Point(876, 177)
        Me.tbxYFwidth.Name = "tbxYFwidth"
        Me.tbxYFwidth.Size = New System.Drawing.Size(60, 19)
        Me.tbxYFwidth.TabIndex = 250
        Me.tbxYFwidth.Text = "40"
        '
        'ps2dMxMyMz1
        '
        Me.ps2dMxMyMz1.AutoScaleAutoGeneratedAxes = False
        Me.ps2dMxMyMz1.AutoScaleTitle = False
        Me.ps2dMxMyMz1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ps2dMxMyMz1.DateTimeToolTip = False
        Me.ps2dMxMyMz1.Legend = Nothing
        Me.ps2dMxMyMz1.LegendZOrder = -1
        Me.ps2dMxMyMz1.Location = New System.Drawing.Point(16, 362)
        Me.ps2dMxMyMz1.Name = "ps2dMxMyMz1"
        Me.ps2dMxMyMz1.RightMenu = Nothing
        Me.ps2dMxMyMz1.ShowCoordinates = True
        Me.ps2dMxMyMz1.Size = New System.Drawing.Size(200, 290)
        Me.ps2dMxMyMz1.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.ps2dMxMyMz1.TabIndex = 249
        Me.ps2dMxMyMz1.Text = "PlotSurface2D2"
        Me.ps2dMxMyMz1.Title = ""
        Me.ps2dMxMyMz1.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ps2dMxMyMz1.XAxis1 = Nothing
        Me.ps2dMxMyMz1.XAxis2 = Nothing
        Me.ps2dMxMyMz1.YAxis1 = Nothing
        Me.ps2dMxMyMz1.YAxis2 = Nothing
        '
        'ps2dFxFyFz1
        '
        Me.ps2dFxFyFz1.AutoScaleAutoGeneratedAxes = False
        Me.ps2dFxFyFz1.AutoScaleTitle = False
        Me.ps2dFxFyFz1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ps2dFxFyFz1.DateTimeToolTip = False
        Me.ps2dFxFyFz1.Legend = Nothing
        Me.ps2dFxFyFz1.LegendZOrder = -1
        Me.ps2dFxFyFz1.Location = New System.Drawing.Point(16, 77)
        Me.ps2dFxFyFz1.Name = "ps2dFxFyFz1"
        Me.ps2dFxFyFz1.RightMenu = Nothing
        Me.ps2dFxFyFz1.ShowCoordinates = True
        Me.ps2dFxFyFz1.Size = New System.Drawing.Size(200, 290)
        Me.ps2dFxFyFz1.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.ps2dFxFyFz1.TabIndex = 248
        Me.ps2dFxFyFz1.Text = "PlotSurface2D1"
        Me.ps2dFxFyFz1.Title = ""
        Me.ps2dFxFyFz1.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ps2dFxFyFz1.XAxis1 = Nothing
        Me.ps2dFxFyFz1.XAxis2 = Nothing
        Me.ps2dFxFyFz1.YAxis1 = Nothing
        Me.ps2dFxFyFz1.YAxis2 = Nothing
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSSL_nplot, Me.TSSL_message, Me.TSSL_AppVersion, Me.TSSL_FWVersion, Me.TSSL_HWVersion})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 657)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 24)
        Me.StatusStrip1.TabIndex = 247
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TSSL_nplot
        '
        Me.TSSL_nplot.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.TSSL_nplot.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.TSSL_nplot.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSL_nplot.Name = "TSSL_nplot"
        Me.TSSL_nplot.Size = New System.Drawing.Size(111, 19)
        Me.TSSL_nplot.Text = "Powered by NPlot"
        '
        'TSSL_message
        '
        Me.TSSL_message.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.TSSL_message.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.TSSL_message.Name = "TSSL_message"
        Me.TSSL_message.Size = New System.Drawing.Size(404, 19)
        Me.TSSL_message.Spring = True
        Me.TSSL_message.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TSSL_AppVersion
        '
        Me.TSSL_AppVersion.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.TSSL_AppVersion.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.TSSL_AppVersion.Name = "TSSL_AppVersion"
        Me.TSSL_AppVersion.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.TSSL_AppVersion.Size = New System.Drawing.Size(165, 19)
        Me.TSSL_AppVersion.Text = "Application Version : x.x.x.x"
        '
        'TSSL_FWVersion
        '
        Me.TSSL_FWVersion.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.TSSL_FWVersion.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.TSSL_FWVersion.Name = "TSSL_FWVersion"
        Me.TSSL_FWVersion.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.TSSL_FWVersion.Size = New System.Drawing.Size(152, 19)
        Me.TSSL_FWVersion.Text = "Firmware Version : x.x.x.x"
        '
        'TSSL_HWVersion
        '
        Me.TSSL_HWVersion.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.TSSL_HWVersion.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.TSSL_HWVersion.Name = "TSSL_HWVersion"
        Me.TSSL_HWVersion.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.TSSL_HWVersion.Size = New System.Drawing.Size(137, 19)
        Me.TSSL_HWVersion.Text = "Hardware Version : x.x"
        '
        'tbxConsole
        '
        Me.tbxConsole.Location = New System.Drawing.Point(1, 493)
        Me.tbxConsole.MaxLength = 0
        Me.tbxConsole.Multiline = True
        Me.tbxConsole.Name = "tbxConsole"
        Me.tbxConsole.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbxConsole.Size = New System.Drawing.Size(758, 30)
        Me.tbxConsole.TabIndex = 246
        Me.tbxConsole.Visible = False
        '
        'Form_Ethernet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 681)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.gbxTempUpdate)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblMzValue5)
        Me.Controls.Add(Me.lblMyValue5)
        Me.Controls.Add(Me.lblMxValue5)
        Me.Controls.Add(Me.lblMzValue4)
        Me.Controls.Add(Me.lblMyValue4)
        Me.Controls.Add(Me.lblMxValue4)
        Me.Controls.Add(Me.lblMzValue3)
        Me.Controls.Add(Me.lblMyValue3)
        Me.Controls.Add(Me.lblMxValue3)
        Me.Controls.Add(Me.lblMzValue2)
        Me.Controls.Add(Me.lblMyValue2)
        Me.Controls.Add(Me.lblMxValue2)
        Me.Controls.Add(Me.lblMzValue1)
        Me.Controls.Add(Me.lblMyValue1)
        Me.Controls.Add(Me.lblMxValue1)
        Me.Controls.Add(Me.lblFzValue5)
        Me.Controls.Add(Me.lblFyValue5)
        Me.Controls.Add(Me.lblFxValue5)
        Me.Controls.Add(Me.lblFzValue4)
        Me.Controls.Add(Me.lblFyValue4)
        Me.Controls.Add(Me.lblFxValue4)
        Me.Controls.Add(Me.lblFzValue3)
        Me.Controls.Add(Me.lblFyValue3)
        Me.Controls.Add(Me.lblFxValue3)
        Me.Controls.Add(Me.lblFzValue2)
        Me.Controls.Add(Me.lblFyValue2)
        Me.Controls.Add(Me.lblFxValue2)
        Me.Controls.Add(Me.lblXUnit)
        Me.Controls.Add(Me.tbxXwidth)
        Me.Controls.Add(Me.ps2dMxMyMz5)
        Me.Controls.Add(Me.ps2dMxMyMz4)
        Me.Controls.Add(Me.ps2dMxMyMz3)
        Me.Controls.Add(Me.ps2dMxMyMz2)
        Me.Controls.Add(Me.ps2dFxFyFz5)
        Me.Controls.Add(Me.ps2dFxFyFz4)
        Me.Controls.Add(Me.ps2dFxFyFz3)
        Me.Controls.Add(Me.ps2dFxFyFz2)
        Me.Controls.Add(Me.lblFzValue1)
        Me.Controls.Add(Me.lblFyValue1)
        Me.Controls.Add(Me.lblFxValue1)
        Me.Controls.Add(Me.lblNplot)
        Me.Controls.Add(Me.cbkGraph)
        Me.Controls.Add(Me.gbxOperation)
        Me.Controls.Add(Me.gbxSensorSetting)
        Me.Controls.Add(Me.gbxBoardSetting)
        Me.Controls.Add(Me.lblDebugTime)
        Me.Controls.Add(Me.lblMomentYUnit)
        Me.Controls.Add(Me.lblForceYUnit)
        Me.Controls.Add(Me.lblMomentYWidth)
        Me.Controls.Add(Me.tbxYMwidth)
        Me.Controls.Add(Me.lblForceYWidth)
        Me.Controls.Add(Me.tbxYFwidth)
        Me.Controls.Add(Me.ps2dMxMyMz1)
        Me.Controls.Add(Me.ps2dFxFyFz1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.tbxConsole)
        Me.Name = "Form_Ethernet"
        Me.Text = "Form_Ethernet"
        Me.GroupBox1.ResumeLayout(False)
        Me.gbxTempUpdate.ResumeLayout(False)
        Me.gbxTempUpdate.PerformLayout()
        Me.gbxOperation.ResumeLayout(False)
        Me.gbxOperation.PerformLayout()
        Me.gbxSensorSetting.ResumeLayout(False)
        Me.gbxSensorSetting.PerformLayout()
        Me.gbxBoardSetting.ResumeLayout(False)
        Me.gbxBoardSetting.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
