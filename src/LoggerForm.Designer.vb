<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class LoggerForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssNoTitle = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssApplicationVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssFirmwareVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tspbProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.gbxPower = New System.Windows.Forms.GroupBox()
        Me.btnPower = New System.Windows.Forms.Button()
        Me.pbxVDD45 = New System.Windows.Forms.PictureBox()
        Me.pbxVDD12 = New System.Windows.Forms.PictureBox()
        Me.lblVDD12 = New System.Windows.Forms.Label()
        Me.lbllVDD45 = New System.Windows.Forms.Label()
        Me.gbxSeparator = New System.Windows.Forms.GroupBox()
        Me.cbxSeparator = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tbxRestartCycles = New System.Windows.Forms.TextBox()
        Me.btnCancelOffset = New System.Windows.Forms.Button()
        Me.btnInit = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tbxInterval = New System.Windows.Forms.TextBox()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tbxMeasuringCycles = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.XwidthTimeLabel = New System.Windows.Forms.Label()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.MzUnitTextLabel = New System.Windows.Forms.Label()
        Me.MzValueTextLabel = New System.Windows.Forms.Label()
        Me.tbxMzValue = New System.Windows.Forms.TextBox()
        Me.MyValueTextLabel = New System.Windows.Forms.Label()
        Me.tbxMyValue = New System.Windows.Forms.TextBox()
        Me.MxValueTextLabel = New System.Windows.Forms.Label()
        Me.tbxMxValue = New System.Windows.Forms.TextBox()
        Me.FzValueTextLabel = New System.Windows.Forms.Label()
        Me.tbxFzValue = New System.Windows.Forms.TextBox()
        Me.FyValueTextLabel = New System.Windows.Forms.Label()
        Me.tbxFyValue = New System.Windows.Forms.TextBox()
        Me.YMwidthLabel = New System.Windows.Forms.Label()
        Me.tbxYMwidth = New System.Windows.Forms.TextBox()
        Me.YFwidthLabel = New System.Windows.Forms.Label()
        Me.tbxXwidth = New System.Windows.Forms.TextBox()
        Me.XwidthLabel = New System.Windows.Forms.Label()
        Me.tbxYFwidth = New System.Windows.Forms.TextBox()
        Me.FxUnitTextLabel = New System.Windows.Forms.Label()
        Me.FxValueTextLabel = New System.Windows.Forms.Label()
        Me.tbxFxValue = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.ps2dCompensationFxFyFz = New NPlot.Windows.PlotSurface2D()
        Me.ps2dCompensationMxMyMz = New NPlot.Windows.PlotSurface2D()
        Me.TimerGraphUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbxMeasuringCount = New System.Windows.Forms.TextBox()
        Me.btnChangeDemo = New System.Windows.Forms.Button()
        Me.gpbComSelect = New System.Windows.Forms.GroupBox()
        Me.cbxPortName = New System.Windows.Forms.ComboBox()
        Me.btnSetComport = New System.Windows.Forms.Button()
        Me.gbxModelSelect = New System.Windows.Forms.GroupBox()
        Me.btnModelSet = New System.Windows.Forms.Button()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.StatusStrip1.SuspendLayout()
        Me.gbxPower.SuspendLayout()
        CType(Me.pbxVDD45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxVDD12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxSeparator.SuspendLayout()
        Me.gpbComSelect.SuspendLayout()
        Me.gbxModelSelect.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssNoTitle, Me.tssApplicationVersion, Me.tssFirmwareVersion})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 717)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(974, 24)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssNoTitle
        '
        Me.tssNoTitle.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssNoTitle.BorderStyle = System.Windows.Forms.Border3DStyle.[Etched]
        Me.tssNoTitle.Name = "tssNoTitle"
        Me.tssNoTitle.Size = New System.Drawing.Size(662, 19)
        Me.tssNoTitle.Spring = True
        '
        'tssApplicationVersion
        '
        Me.tssApplicationVersion.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssApplicationVersion.BorderStyle = System.Windows.Forms.Border3DStyle.[Etched]
        Me.tssApplicationVersion.Name = "tssApplicationVersion"
        Me.tssApplicationVersion.Size = New System.Drawing.Size(155, 19)
        Me.tssApplicationVersion.Text = "Application Version : x.x.x.x"
        '
        'tssFirmwareVersion
        '
        Me.tssFirmwareVersion.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssFirmwareVersion.BorderStyle = System.Windows.Forms.Border3DStyle.[Etched]
        Me.tssFirmwareVersion.Name = "tssFirmwareVersion"
        Me.tssFirmwareVersion.Size = New System.Drawing.Size(142, 19)
        Me.tssFirmwareVersion.Text = "Firmware Version : x.x.x.x"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel1.BorderStyle = System.Windows.Forms.Border3DStyle.[Etched]
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(569, 22)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.Text = " "
        '
        'tspbProgressBar
        '
        Me.tspbProgressBar.Name = "tspbProgressBar"
        Me.tspbProgressBar.Size = New System.Drawing.Size(100, 15)
        '
        'gbxPower
        '
        Me.gbxPower.Controls.Add(Me.btnPower)
        Me.gbxPower.Controls.Add(Me.pbxVDD45)
        Me.gbxPower.Controls.Add(Me.pbxVDD12)
        Me.gbxPower.Controls.Add(Me.lblVDD12)
        Me.gbxPower.Controls.Add(Me.lbllVDD45)
        Me.gbxPower.Location = New System.Drawing.Point(129, 2)
        Me.gbxPower.Name = "gbxPower"
        Me.gbxPower.Size = New System.Drawing.Size(159, 53)
        Me.gbxPower.TabIndex = 11
        Me.gbxPower.TabStop = False
        Me.gbxPower.Text = "Power"
        '
        'btnPower
        '
        Me.btnPower.Location = New System.Drawing.Point(9, 12)
        Me.btnPower.Name = "btnPower"
        Me.btnPower.Size = New System.Drawing.Size(91, 37)
        Me.btnPower.TabIndex = 38
        Me.btnPower.Text = "ON/OFF"
        Me.btnPower.UseVisualStyleBackColor = True
        '
        'pbxVDD45
        '
        Me.pbxVDD45.ErrorImage = Nothing
        Me.pbxVDD45.Image = My.Resources.Resources.light_off
        Me.pbxVDD45.InitialImage = My.Resources.Resources.light_off
        Me.pbxVDD45.Location = New System.Drawing.Point(106, 12)
        Me.pbxVDD45.Name = "pbxVDD45"
        Me.pbxVDD45.Size = New System.Drawing.Size(15, 15)
        Me.pbxVDD45.TabIndex = 35
        Me.pbxVDD45.TabStop = False
        '
        'pbxVDD12
        '
        Me.pbxVDD12.ErrorImage = Nothing
        Me.pbxVDD12.Image = My.Resources.Resources.light_off
        Me.pbxVDD12.InitialImage = My.Resources.Resources.light_off
        Me.pbxVDD12.Location = New System.Drawing.Point(106, 29)
        Me.pbxVDD12.Name = "pbxVDD12"
        Me.pbxVDD12.Size = New System.Drawing.Size(15, 15)
        Me.pbxVDD12.TabIndex = 22
        Me.pbxVDD12.TabStop = False
        '
        'lblVDD12
        '
        Me.lblVDD12.AutoSize = True
        Me.lblVDD12.Location = New System.Drawing.Point(121, 32)
        Me.lblVDD12.Name = "lblVDD12"
        Me.lblVDD12.Size = New System.Drawing.Size(27, 12)
        Me.lblVDD12.TabIndex = 25
        Me.lblVDD12.Text = "1.2V"
        '
        'lbllVDD45
        '
        Me.lbllVDD45.AutoSize = True
        Me.lbllVDD45.Location = New System.Drawing.Point(121, 15)
        Me.lbllVDD45.Name = "lbllVDD45"
        Me.lbllVDD45.Size = New System.Drawing.Size(27, 12)
        Me.lbllVDD45.TabIndex = 36
        Me.lbllVDD45.Text = "4.5V"
        '
        'gbxSeparator
        '
        Me.gbxSeparator.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxSeparator.Controls.Add(Me.cbxSeparator)
        Me.gbxSeparator.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxSeparator.Location = New System.Drawing.Point(875, 120)
        Me.gbxSeparator.Name = "gbxSeparator"
        Me.gbxSeparator.Size = New System.Drawing.Size(98, 53)
        Me.gbxSeparator.TabIndex = 247
        Me.gbxSeparator.TabStop = False
        Me.gbxSeparator.Text = "Log Separator"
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
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(110, 90)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(78, 12)
        Me.Label16.TabIndex = 246
        Me.Label16.Text = "Restart Times"
        '
        'tbxRestartCycles
        '
        Me.tbxRestartCycles.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.tbxRestartCycles.Location = New System.Drawing.Point(194, 85)
        Me.tbxRestartCycles.Name = "tbxRestartCycles"
        Me.tbxRestartCycles.Size = New System.Drawing.Size(80, 19)
        Me.tbxRestartCycles.TabIndex = 245
        Me.tbxRestartCycles.Text = "100"
        '
        'btnCancelOffset
        '
        Me.btnCancelOffset.Location = New System.Drawing.Point(641, 60)
        Me.btnCancelOffset.Name = "btnCancelOffset"
        Me.btnCancelOffset.Size = New System.Drawing.Size(80, 48)
        Me.btnCancelOffset.TabIndex = 243
        Me.btnCancelOffset.Text = "OFFSET " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CANCEL"
        Me.btnCancelOffset.UseVisualStyleBackColor = True
        '
        'btnInit
        '
        Me.btnInit.Location = New System.Drawing.Point(280, 60)
        Me.btnInit.Name = "btnInit"
        Me.btnInit.Size = New System.Drawing.Size(80, 48)
        Me.btnInit.TabIndex = 242
        Me.btnInit.Text = "INIT."
        Me.btnInit.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(110, 70)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(78, 12)
        Me.Label11.TabIndex = 241
        Me.Label11.Text = "Interval[msec]"
        '
        'tbxInterval
        '
        Me.tbxInterval.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.tbxInterval.Location = New System.Drawing.Point(194, 65)
        Me.tbxInterval.Name = "tbxInterval"
        Me.tbxInterval.Size = New System.Drawing.Size(80, 19)
        Me.tbxInterval.TabIndex = 240
        Me.tbxInterval.Text = "5"
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(556, 60)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(80, 48)
        Me.btnStart.TabIndex = 239
        Me.btnStart.Text = "START"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Green
        Me.Label8.Location = New System.Drawing.Point(815, 455)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 15)
        Me.Label8.TabIndex = 238
        Me.Label8.Text = "- Mz"
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(815, 440)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 15)
        Me.Label9.TabIndex = 237
        Me.Label9.Text = "- My"
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(815, 425)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 15)
        Me.Label10.TabIndex = 236
        Me.Label10.Text = "- Mx"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Green
        Me.Label7.Location = New System.Drawing.Point(815, 160)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 15)
        Me.Label7.TabIndex = 235
        Me.Label7.Text = "- Fz"
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(815, 145)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(39, 15)
        Me.Label12.TabIndex = 234
        Me.Label12.Text = "- Fy"
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(815, 130)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(39, 15)
        Me.Label14.TabIndex = 233
        Me.Label14.Text = "- Fx"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(370, 70)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(96, 12)
        Me.Label15.TabIndex = 232
        Me.Label15.Text = "Measuring Cycles"
        '
        'tbxMeasuringCycles
        '
        Me.tbxMeasuringCycles.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.tbxMeasuringCycles.Location = New System.Drawing.Point(470, 65)
        Me.tbxMeasuringCycles.Name = "tbxMeasuringCycles"
        Me.tbxMeasuringCycles.Size = New System.Drawing.Size(80, 19)
        Me.tbxMeasuringCycles.TabIndex = 231
        Me.tbxMeasuringCycles.Text = "3600000"
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(884, 556)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(30, 12)
        Me.Label17.TabIndex = 230
        Me.Label17.Text = "[Nm]"
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(884, 261)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(21, 12)
        Me.Label18.TabIndex = 229
        Me.Label18.Text = "[N]"
        '
        'XwidthTimeLabel
        '
        Me.XwidthTimeLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.XwidthTimeLabel.AutoSize = True
        Me.XwidthTimeLabel.Location = New System.Drawing.Point(868, 684)
        Me.XwidthTimeLabel.Name = "XwidthTimeLabel"
        Me.XwidthTimeLabel.Size = New System.Drawing.Size(31, 12)
        Me.XwidthTimeLabel.TabIndex = 228
        Me.XwidthTimeLabel.Text = "[sec]"
        '
        'btnStop
        '
        Me.btnStop.Location = New System.Drawing.Point(726, 60)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(80, 48)
        Me.btnStop.TabIndex = 227
        Me.btnStop.Text = "STOP"
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'MzUnitTextLabel
        '
        Me.MzUnitTextLabel.AutoSize = True
        Me.MzUnitTextLabel.Location = New System.Drawing.Point(84, 505)
        Me.MzUnitTextLabel.Name = "MzUnitTextLabel"
        Me.MzUnitTextLabel.Size = New System.Drawing.Size(22, 12)
        Me.MzUnitTextLabel.TabIndex = 226
        Me.MzUnitTextLabel.Text = "Nm"
        '
        'MzValueTextLabel
        '
        Me.MzValueTextLabel.AutoSize = True
        Me.MzValueTextLabel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MzValueTextLabel.ForeColor = System.Drawing.Color.Green
        Me.MzValueTextLabel.Location = New System.Drawing.Point(10, 483)
        Me.MzValueTextLabel.Name = "MzValueTextLabel"
        Me.MzValueTextLabel.Size = New System.Drawing.Size(25, 15)
        Me.MzValueTextLabel.TabIndex = 225
        Me.MzValueTextLabel.Text = "Mz"
        '
        'tbxMzValue
        '
        Me.tbxMzValue.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbxMzValue.Location = New System.Drawing.Point(36, 480)
        Me.tbxMzValue.Name = "tbxMzValue"
        Me.tbxMzValue.ReadOnly = True
        Me.tbxMzValue.Size = New System.Drawing.Size(70, 22)
        Me.tbxMzValue.TabIndex = 224
        Me.tbxMzValue.TabStop = False
        Me.tbxMzValue.Text = "0"
        Me.tbxMzValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'MyValueTextLabel
        '
        Me.MyValueTextLabel.AutoSize = True
        Me.MyValueTextLabel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MyValueTextLabel.ForeColor = System.Drawing.Color.Blue
        Me.MyValueTextLabel.Location = New System.Drawing.Point(10, 453)
        Me.MyValueTextLabel.Name = "MyValueTextLabel"
        Me.MyValueTextLabel.Size = New System.Drawing.Size(25, 15)
        Me.MyValueTextLabel.TabIndex = 223
        Me.MyValueTextLabel.Text = "My"
        '
        'tbxMyValue
        '
        Me.tbxMyValue.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbxMyValue.Location = New System.Drawing.Point(36, 450)
        Me.tbxMyValue.Name = "tbxMyValue"
        Me.tbxMyValue.ReadOnly = True
        Me.tbxMyValue.Size = New System.Drawing.Size(70, 22)
        Me.tbxMyValue.TabIndex = 222
        Me.tbxMyValue.TabStop = False
        Me.tbxMyValue.Text = "0"
        Me.tbxMyValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'MxValueTextLabel
        '
        Me.MxValueTextLabel.AutoSize = True
        Me.MxValueTextLabel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MxValueTextLabel.ForeColor = System.Drawing.Color.Red
        Me.MxValueTextLabel.Location = New System.Drawing.Point(10, 423)
        Me.MxValueTextLabel.Name = "MxValueTextLabel"
        Me.MxValueTextLabel.Size = New System.Drawing.Size(25, 15)
        Me.MxValueTextLabel.TabIndex = 221
        Me.MxValueTextLabel.Text = "Mx"
        '
        'tbxMxValue
        '
        Me.tbxMxValue.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbxMxValue.Location = New System.Drawing.Point(36, 420)
        Me.tbxMxValue.Name = "tbxMxValue"
        Me.tbxMxValue.ReadOnly = True
        Me.tbxMxValue.Size = New System.Drawing.Size(70, 22)
        Me.tbxMxValue.TabIndex = 220
        Me.tbxMxValue.TabStop = False
        Me.tbxMxValue.Text = "0"
        Me.tbxMxValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FzValueTextLabel
        '
        Me.FzValueTextLabel.AutoSize = True
        Me.FzValueTextLabel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FzValueTextLabel.ForeColor = System.Drawing.Color.Green
        Me.FzValueTextLabel.Location = New System.Drawing.Point(10, 188)
        Me.FzValueTextLabel.Name = "FzValueTextLabel"
        Me.FzValueTextLabel.Size = New System.Drawing.Size(22, 15)
        Me.FzValueTextLabel.TabIndex = 219
        Me.FzValueTextLabel.Text = "Fz"
        '
        'tbxFzValue
        '
        Me.tbxFzValue.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbxFzValue.Location = New System.Drawing.Point(36, 185)
        Me.tbxFzValue.Name = "tbxFzValue"
        Me.tbxFzValue.ReadOnly = True
        Me.tbxFzValue.Size = New System.Drawing.Size(70, 22)
        Me.tbxFzValue.TabIndex = 218
        Me.tbxFzValue.TabStop = False
        Me.tbxFzValue.Text = "0"
        Me.tbxFzValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FyValueTextLabel
        '
        Me.FyValueTextLabel.AutoSize = True
        Me.FyValueTextLabel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FyValueTextLabel.ForeColor = System.Drawing.Color.Blue
        Me.FyValueTextLabel.Location = New System.Drawing.Point(10, 158)
        Me.FyValueTextLabel.Name = "FyValueTextLabel"
        Me.FyValueTextLabel.Size = New System.Drawing.Size(22, 15)
        Me.FyValueTextLabel.TabIndex = 217
        Me.FyValueTextLabel.Text = "Fy"
        '
        'tbxFyValue
        '
        Me.tbxFyValue.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbxFyValue.Location = New System.Drawing.Point(36, 155)
        Me.tbxFyValue.Name = "tbxFyValue"
        Me.tbxFyValue.ReadOnly = True
        Me.tbxFyValue.Size = New System.Drawing.Size(70, 22)
        Me.tbxFyValue.TabIndex = 216
        Me.tbxFyValue.TabStop = False
        Me.tbxFyValue.Text = "0"
        Me.tbxFyValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'YMwidthLabel
        '
        Me.YMwidthLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.YMwidthLabel.AutoSize = True
        Me.YMwidthLabel.Location = New System.Drawing.Point(884, 519)
        Me.YMwidthLabel.Name = "YMwidthLabel"
        Me.YMwidthLabel.Size = New System.Drawing.Size(44, 12)
        Me.YMwidthLabel.TabIndex = 215
        Me.YMwidthLabel.Text = "Y Width"
        '
        'tbxYMwidth
        '
        Me.tbxYMwidth.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbxYMwidth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.tbxYMwidth.Location = New System.Drawing.Point(884, 534)
        Me.tbxYMwidth.Name = "tbxYMwidth"
        Me.tbxYMwidth.Size = New System.Drawing.Size(60, 19)
        Me.tbxYMwidth.TabIndex = 214
        Me.tbxYMwidth.Text = "0.2"
        '
        'YFwidthLabel
        '
        Me.YFwidthLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.YFwidthLabel.AutoSize = True
        Me.YFwidthLabel.Location = New System.Drawing.Point(884, 224)
        Me.YFwidthLabel.Name = "YFwidthLabel"
        Me.YFwidthLabel.Size = New System.Drawing.Size(44, 12)
        Me.YFwidthLabel.TabIndex = 208
        Me.YFwidthLabel.Text = "Y Width"
        '
        'tbxXwidth
        '
        Me.tbxXwidth.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbxXwidth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.tbxXwidth.Location = New System.Drawing.Point(802, 680)
        Me.tbxXwidth.Name = "tbxXwidth"
        Me.tbxXwidth.Size = New System.Drawing.Size(60, 19)
        Me.tbxXwidth.TabIndex = 205
        Me.tbxXwidth.Text = "5"
        '
        'XwidthLabel
        '
        Me.XwidthLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.XwidthLabel.AutoSize = True
        Me.XwidthLabel.Location = New System.Drawing.Point(752, 683)
        Me.XwidthLabel.Name = "XwidthLabel"
        Me.XwidthLabel.Size = New System.Drawing.Size(44, 12)
        Me.XwidthLabel.TabIndex = 206
        Me.XwidthLabel.Text = "X Width"
        '
        'tbxYFwidth
        '
        Me.tbxYFwidth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbxYFwidth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.tbxYFwidth.Location = New System.Drawing.Point(884, 239)
        Me.tbxYFwidth.Name = "tbxYFwidth"
        Me.tbxYFwidth.Size = New System.Drawing.Size(60, 19)
        Me.tbxYFwidth.TabIndex = 207
        Me.tbxYFwidth.Text = "40"
        '
        'FxUnitTextLabel
        '
        Me.FxUnitTextLabel.AutoSize = True
        Me.FxUnitTextLabel.Location = New System.Drawing.Point(93, 210)
        Me.FxUnitTextLabel.Name = "FxUnitTextLabel"
        Me.FxUnitTextLabel.Size = New System.Drawing.Size(13, 12)
        Me.FxUnitTextLabel.TabIndex = 212
        Me.FxUnitTextLabel.Text = "N"
        '
        'FxValueTextLabel
        '
        Me.FxValueTextLabel.AutoSize = True
        Me.FxValueTextLabel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FxValueTextLabel.ForeColor = System.Drawing.Color.Red
        Me.FxValueTextLabel.Location = New System.Drawing.Point(10, 128)
        Me.FxValueTextLabel.Name = "FxValueTextLabel"
        Me.FxValueTextLabel.Size = New System.Drawing.Size(22, 15)
        Me.FxValueTextLabel.TabIndex = 211
        Me.FxValueTextLabel.Text = "Fx"
        '
        'tbxFxValue
        '
        Me.tbxFxValue.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbxFxValue.Location = New System.Drawing.Point(36, 125)
        Me.tbxFxValue.Name = "tbxFxValue"
        Me.tbxFxValue.ReadOnly = True
        Me.tbxFxValue.Size = New System.Drawing.Size(70, 22)
        Me.tbxFxValue.TabIndex = 210
        Me.tbxFxValue.TabStop = False
        Me.tbxFxValue.Text = "0"
        Me.tbxFxValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(886, 60)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 48)
        Me.btnSave.TabIndex = 209
        Me.btnSave.Text = "Save Log"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'ps2dCompensationFxFyFz
        '
        Me.ps2dCompensationFxFyFz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ps2dCompensationFxFyFz.AutoScaleAutoGeneratedAxes = False
        Me.ps2dCompensationFxFyFz.AutoScaleTitle = False
        Me.ps2dCompensationFxFyFz.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ps2dCompensationFxFyFz.DateTimeToolTip = False
        Me.ps2dCompensationFxFyFz.Enabled = False
        Me.ps2dCompensationFxFyFz.Font = New System.Drawing.Font("MS UI Gothic", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ps2dCompensationFxFyFz.Legend = Nothing
        Me.ps2dCompensationFxFyFz.LegendZOrder = -1
        Me.ps2dCompensationFxFyFz.Location = New System.Drawing.Point(112, 115)
        Me.ps2dCompensationFxFyFz.Name = "ps2dCompensationFxFyFz"
        Me.ps2dCompensationFxFyFz.RightMenu = Nothing
        Me.ps2dCompensationFxFyFz.ShowCoordinates = True
        Me.ps2dCompensationFxFyFz.Size = New System.Drawing.Size(759, 290)
        Me.ps2dCompensationFxFyFz.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.ps2dCompensationFxFyFz.TabIndex = 204
        Me.ps2dCompensationFxFyFz.Text = "PlotSurface2D3"
        Me.ps2dCompensationFxFyFz.Title = ""
        Me.ps2dCompensationFxFyFz.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.ps2dCompensationFxFyFz.XAxis1 = Nothing
        Me.ps2dCompensationFxFyFz.XAxis2 = Nothing
        Me.ps2dCompensationFxFyFz.YAxis1 = Nothing
        Me.ps2dCompensationFxFyFz.YAxis2 = Nothing
        '
        'ps2dCompensationMxMyMz
        '
        Me.ps2dCompensationMxMyMz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ps2dCompensationMxMyMz.AutoScaleAutoGeneratedAxes = False
        Me.ps2dCompensationMxMyMz.AutoScaleTitle = False
        Me.ps2dCompensationMxMyMz.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ps2dCompensationMxMyMz.DateTimeToolTip = False
        Me.ps2dCompensationMxMyMz.Enabled = False
        Me.ps2dCompensationMxMyMz.Font = New System.Drawing.Font("MS UI Gothic", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ps2dCompensationMxMyMz.Legend = Nothing
        Me.ps2dCompensationMxMyMz.LegendZOrder = -1
        Me.ps2dCompensationMxMyMz.Location = New System.Drawing.Point(112, 410)
        Me.ps2dCompensationMxMyMz.Name = "ps2dCompensationMxMyMz"
        Me.ps2dCompensationMxMyMz.RightMenu = Nothing
        Me.ps2dCompensationMxMyMz.ShowCoordinates = True
        Me.ps2dCompensationMxMyMz.Size = New System.Drawing.Size(759, 290)
        Me.ps2dCompensationMxMyMz.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.ps2dCompensationMxMyMz.TabIndex = 213
        Me.ps2dCompensationMxMyMz.Text = "PlotSurface2D3"
        Me.ps2dCompensationMxMyMz.Title = ""
        Me.ps2dCompensationMxMyMz.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.ps2dCompensationMxMyMz.XAxis1 = Nothing
        Me.ps2dCompensationMxMyMz.XAxis2 = Nothing
        Me.ps2dCompensationMxMyMz.YAxis1 = Nothing
        Me.ps2dCompensationMxMyMz.YAxis2 = Nothing
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(370, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 12)
        Me.Label4.TabIndex = 252
        Me.Label4.Text = "Measuring Count"
        '
        'tbxMeasuringCount
        '
        Me.tbxMeasuringCount.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.tbxMeasuringCount.Location = New System.Drawing.Point(470, 85)
        Me.tbxMeasuringCount.Name = "tbxMeasuringCount"
        Me.tbxMeasuringCount.ReadOnly = True
        Me.tbxMeasuringCount.Size = New System.Drawing.Size(80, 19)
        Me.tbxMeasuringCount.TabIndex = 251
        Me.tbxMeasuringCount.Text = "0"
        '
        'btnChangeDemo
        '
        Me.btnChangeDemo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChangeDemo.Enabled = False
        Me.btnChangeDemo.Font = New System.Drawing.Font("Franklin Gothic Heavy", 9.0!)
        Me.btnChangeDemo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnChangeDemo.Location = New System.Drawing.Point(898, -1)
        Me.btnChangeDemo.Name = "btnChangeDemo"
        Me.btnChangeDemo.Size = New System.Drawing.Size(77, 24)
        Me.btnChangeDemo.TabIndex = 623
        Me.btnChangeDemo.Text = "Demo"
        Me.btnChangeDemo.UseVisualStyleBackColor = True
        '
        'gpbComSelect
        '
        Me.gpbComSelect.Controls.Add(Me.cbxPortName)
        Me.gpbComSelect.Controls.Add(Me.btnSetComport)
        Me.gpbComSelect.Location = New System.Drawing.Point(12, 2)
        Me.gpbComSelect.Name = "gpbComSelect"
        Me.gpbComSelect.Size = New System.Drawing.Size(90, 54)
        Me.gpbComSelect.TabIndex = 624
        Me.gpbComSelect.TabStop = False
        Me.gpbComSelect.Text = "COM Select"
        '
        'cbxPortName
        '
        Me.cbxPortName.FormattingEnabled = True
        Me.cbxPortName.Location = New System.Drawing.Point(6, 12)
        Me.cbxPortName.Name = "cbxPortName"
        Me.cbxPortName.Size = New System.Drawing.Size(80, 20)
        Me.cbxPortName.TabIndex = 3
        '
        'btnSetComport
        '
        Me.btnSetComport.Location = New System.Drawing.Point(6, 31)
        Me.btnSetComport.Name = "btnSetComport"
        Me.btnSetComport.Size = New System.Drawing.Size(80, 20)
        Me.btnSetComport.TabIndex = 4
        Me.btnSetComport.Text = "Set"
        Me.btnSetComport.UseVisualStyleBackColor = True
        '
        'gbxModelSelect
        '
        Me.gbxModelSelect.Controls.Add(Me.btnModelSet)
        Me.gbxModelSelect.Controls.Add(Me.RadioButton2)
        Me.gbxModelSelect.Controls.Add(Me.RadioButton1)
        Me.gbxModelSelect.Location = New System.Drawing.Point(307, 1)
        Me.gbxModelSelect.Name = "gbxModelSelect"
        Me.gbxModelSelect.Size = New System.Drawing.Size(194, 53)
        Me.gbxModelSelect.TabIndex = 625
        Me.gbxModelSelect.TabStop = False
        Me.gbxModelSelect.Text = "Model"
        Me.gbxModelSelect.Visible = False
        '
        'btnModelSet
        '
        Me.btnModelSet.Location = New System.Drawing.Point(6, 12)
        Me.btnModelSet.Name = "btnModelSet"
        Me.btnModelSet.Size = New System.Drawing.Size(91, 37)
        Me.btnModelSet.TabIndex = 39
        Me.btnModelSet.Text = "SET"
        Me.btnModelSet.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(126, 30)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(43, 16)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "C09"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(126, 14)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(53, 16)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "BXXA"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'LoggerForm
        '
        Me.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(974, 741)
        Me.Controls.Add(Me.gbxModelSelect)
        Me.Controls.Add(Me.gpbComSelect)
        Me.Controls.Add(Me.btnChangeDemo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbxMeasuringCount)
        Me.Controls.Add(Me.gbxSeparator)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.tbxRestartCycles)
        Me.Controls.Add(Me.btnCancelOffset)
        Me.Controls.Add(Me.btnInit)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.tbxInterval)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.tbxMeasuringCycles)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.XwidthTimeLabel)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.MzUnitTextLabel)
        Me.Controls.Add(Me.MzValueTextLabel)
        Me.Controls.Add(Me.tbxMzValue)
        Me.Controls.Add(Me.MyValueTextLabel)
        Me.Controls.Add(Me.tbxMyValue)
        Me.Controls.Add(Me.MxValueTextLabel)
        Me.Controls.Add(Me.tbxMxValue)
        Me.Controls.Add(Me.FzValueTextLabel)
        Me.Controls.Add(Me.tbxFzValue)
        Me.Controls.Add(Me.FyValueTextLabel)
        Me.Controls.Add(Me.tbxFyValue)
        Me.Controls.Add(Me.YMwidthLabel)
        Me.Controls.Add(Me.tbxYMwidth)
        Me.Controls.Add(Me.YFwidthLabel)
        Me.Controls.Add(Me.tbxXwidth)
        Me.Controls.Add(Me.XwidthLabel)
        Me.Controls.Add(Me.tbxYFwidth)
        Me.Controls.Add(Me.FxUnitTextLabel)
        Me.Controls.Add(Me.FxValueTextLabel)
        Me.Controls.Add(Me.tbxFxValue)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.ps2dCompensationFxFyFz)
        Me.Controls.Add(Me.ps2dCompensationMxMyMz)
        Me.Controls.Add(Me.gbxPower)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "LoggerForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Force Sensor Evaluation Program"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.gbxPower.ResumeLayout(False)
        Me.gbxPower.PerformLayout()
        CType(Me.pbxVDD45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxVDD12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxSeparator.ResumeLayout(False)
        Me.gpbComSelect.ResumeLayout(False)
        Me.gbxModelSelect.ResumeLayout(False)
        Me.gbxModelSelect.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblVDD12 As Label
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents lbllVDD45 As Label
    Friend WithEvents tspbProgressBar As ToolStripProgressBar
    Friend WithEvents cbxSeparator As ComboBox
    Friend WithEvents Label16 As Label
    Friend WithEvents tbxRestartCycles As TextBox
    Friend WithEvents btnCancelOffset As Button
    Friend WithEvents Label11 As Label
    Friend WithEvents tbxInterval As TextBox
    Friend WithEvents btnStart As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents tbxMeasuringCycles As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents XwidthTimeLabel As Label
    Friend WithEvents btnStop As Button
    Friend WithEvents MzUnitTextLabel As Label
    Friend WithEvents MzValueTextLabel As Label
    Friend WithEvents tbxMzValue As TextBox
    Friend WithEvents MyValueTextLabel As Label
    Friend WithEvents tbxMyValue As TextBox
    Friend WithEvents MxValueTextLabel As Label
    Friend WithEvents tbxMxValue As TextBox
    Friend WithEvents FzValueTextLabel As Label
    Friend WithEvents tbxFzValue As TextBox
    Friend WithEvents FyValueTextLabel As Label
    Friend WithEvents tbxFyValue As TextBox
    Friend WithEvents YMwidthLabel As Label
    Friend WithEvents tbxYMwidth As TextBox
    Friend WithEvents YFwidthLabel As Label
    Friend WithEvents tbxXwidth As TextBox
    Friend WithEvents XwidthLabel As Label
    Friend WithEvents tbxYFwidth As TextBox
    Friend WithEvents FxUnitTextLabel As Label
    Friend WithEvents FxValueTextLabel As Label
    Friend WithEvents tbxFxValue As TextBox
    Friend WithEvents ps2dCompensationFxFyFz As NPlot.Windows.PlotSurface2D
    Friend WithEvents ps2dCompensationMxMyMz As NPlot.Windows.PlotSurface2D
    Friend WithEvents tssNoTitle As ToolStripStatusLabel
    Friend WithEvents TimerGraphUpdate As Timer
    Friend WithEvents Label4 As Label
    Friend WithEvents tbxMeasuringCount As TextBox
    Public WithEvents StatusStrip1 As StatusStrip
    Public WithEvents tssFirmwareVersion As ToolStripStatusLabel
    Public WithEvents tssApplicationVersion As ToolStripStatusLabel
    Public WithEvents gbxPower As GroupBox
    Public WithEvents pbxVDD12 As PictureBox
    Public WithEvents pbxVDD45 As PictureBox
    Public WithEvents btnPower As Button
    Public WithEvents btnInit As Button
    Public WithEvents btnSave As Button
    Public WithEvents gbxSeparator As GroupBox
    Friend WithEvents btnChangeDemo As Button
    Friend WithEvents gpbComSelect As GroupBox
    Friend WithEvents cbxPortName As ComboBox
    Friend WithEvents btnSetComport As Button
    Public WithEvents gbxModelSelect As GroupBox
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton1 As RadioButton
    Public WithEvents btnModelSet As Button
End Class
