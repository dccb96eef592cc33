<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PyramidForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnEnableMenu = New System.Windows.Forms.Button()
        Me.gbxControler = New System.Windows.Forms.GroupBox()
        Me.gbxModelSelect = New System.Windows.Forms.GroupBox()
        Me.btnModelSet = New System.Windows.Forms.Button()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.gbxPower = New System.Windows.Forms.GroupBox()
        Me.btnPower = New System.Windows.Forms.Button()
        Me.pbxVDD45 = New System.Windows.Forms.PictureBox()
        Me.pbxVDD12 = New System.Windows.Forms.PictureBox()
        Me.lblVDD12 = New System.Windows.Forms.Label()
        Me.lbllVDD45 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cbxVertexDirection = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.nudGainMy = New System.Windows.Forms.NumericUpDown()
        Me.nudGainMx = New System.Windows.Forms.NumericUpDown()
        Me.nudGainFz = New System.Windows.Forms.NumericUpDown()
        Me.nudGainFy = New System.Windows.Forms.NumericUpDown()
        Me.nudGainFx = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.nudGainMz = New System.Windows.Forms.NumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.nudOffsetDeltaForceTh = New System.Windows.Forms.NumericUpDown()
        Me.nudOffsetOpenTh = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudOffsetDownTime = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ckbSoftnessDetectEnable = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cbxSoftnessDetectTarget = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.nudCollisionDetectTh = New System.Windows.Forms.NumericUpDown()
        Me.nudSoftnessDetectTh = New System.Windows.Forms.NumericUpDown()
        Me.nudSoftnessDetectTime = New System.Windows.Forms.NumericUpDown()
        Me.nudSoftnessDisplayTime = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnStart2 = New System.Windows.Forms.Button()
        Me.tbxInterval = New System.Windows.Forms.TextBox()
        Me.btnInit = New System.Windows.Forms.Button()
        Me.btnCalibration = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tbxRestartTiming = New System.Windows.Forms.TextBox()
        Me.pnlPyramid = New System.Windows.Forms.Panel()
        Me.tbxSoftnessDisp = New System.Windows.Forms.TextBox()
        Me.glcPyramid = New OpenTK.GLControl()
        Me.TimerGraphUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssNoTitle = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssApplicationVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssFirmwareVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnChangeLogger = New System.Windows.Forms.Button()
        Me.gbxControler.SuspendLayout()
        Me.gbxModelSelect.SuspendLayout()
        Me.gbxPower.SuspendLayout()
        CType(Me.pbxVDD45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxVDD12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudGainMy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGainMx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGainFz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGainFy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGainFx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGainMz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudOffsetDeltaForceTh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOffsetOpenTh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOffsetDownTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudCollisionDetectTh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSoftnessDetectTh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSoftnessDetectTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSoftnessDisplayTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPyramid.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnEnableMenu
        '
        Me.btnEnableMenu.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnEnableMenu.Location = New System.Drawing.Point(3, 26)
        Me.btnEnableMenu.Name = "btnEnableMenu"
        Me.btnEnableMenu.Size = New System.Drawing.Size(31, 23)
        Me.btnEnableMenu.TabIndex = 254
        Me.btnEnableMenu.Text = "<<"
        Me.btnEnableMenu.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnEnableMenu.UseVisualStyleBackColor = True
        '
        'gbxControler
        '
        Me.gbxControler.Controls.Add(Me.gbxModelSelect)
        Me.gbxControler.Controls.Add(Me.gbxPower)
        Me.gbxControler.Controls.Add(Me.GroupBox5)
        Me.gbxControler.Controls.Add(Me.GroupBox4)
        Me.gbxControler.Controls.Add(Me.GroupBox3)
        Me.gbxControler.Controls.Add(Me.ckbSoftnessDetectEnable)
        Me.gbxControler.Controls.Add(Me.GroupBox1)
        Me.gbxControler.Controls.Add(Me.Label11)
        Me.gbxControler.Controls.Add(Me.btnStop)
        Me.gbxControler.Controls.Add(Me.btnStart2)
        Me.gbxControler.Controls.Add(Me.tbxInterval)
        Me.gbxControler.Controls.Add(Me.btnInit)
        Me.gbxControler.Controls.Add(Me.btnCalibration)
        Me.gbxControler.Controls.Add(Me.Label16)
        Me.gbxControler.Controls.Add(Me.tbxRestartTiming)
        Me.gbxControler.Location = New System.Drawing.Point(36, 12)
        Me.gbxControler.Name = "gbxControler"
        Me.gbxControler.Size = New System.Drawing.Size(890, 202)
        Me.gbxControler.TabIndex = 253
        Me.gbxControler.TabStop = False
        '
        'gbxModelSelect
        '
        Me.gbxModelSelect.Controls.Add(Me.btnModelSet)
        Me.gbxModelSelect.Controls.Add(Me.RadioButton2)
        Me.gbxModelSelect.Controls.Add(Me.RadioButton1)
        Me.gbxModelSelect.Location = New System.Drawing.Point(191, 14)
        Me.gbxModelSelect.Name = "gbxModelSelect"
        Me.gbxModelSelect.Size = New System.Drawing.Size(144, 53)
        Me.gbxModelSelect.TabIndex = 626
        Me.gbxModelSelect.TabStop = False
        Me.gbxModelSelect.Text = "Model"
        '
        'btnModelSet
        '
        Me.btnModelSet.Location = New System.Drawing.Point(6, 12)
        Me.btnModelSet.Name = "btnModelSet"
        Me.btnModelSet.Size = New System.Drawing.Size(75, 37)
        Me.btnModelSet.TabIndex = 39
        Me.btnModelSet.Text = "SET"
        Me.btnModelSet.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Location = New System.Drawing.Point(90, 31)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(53, 16)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "BXXA"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(90, 14)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(43, 16)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.Text = "C09"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'gbxPower
        '
        Me.gbxPower.Controls.Add(Me.btnPower)
        Me.gbxPower.Controls.Add(Me.pbxVDD45)
        Me.gbxPower.Controls.Add(Me.pbxVDD12)
        Me.gbxPower.Controls.Add(Me.lblVDD12)
        Me.gbxPower.Controls.Add(Me.lbllVDD45)
        Me.gbxPower.Location = New System.Drawing.Point(22, 14)
        Me.gbxPower.Name = "gbxPower"
        Me.gbxPower.Size = New System.Drawing.Size(158, 53)
        Me.gbxPower.TabIndex = 258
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
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.cbxVertexDirection)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 68)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(99, 64)
        Me.GroupBox5.TabIndex = 259
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Vertex"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 15)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(51, 12)
        Me.Label19.TabIndex = 221
        Me.Label19.Text = "Direction"
        '
        'cbxVertexDirection
        '
        Me.cbxVertexDirection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxVertexDirection.FormattingEnabled = True
        Me.cbxVertexDirection.Items.AddRange(New Object() {"+X Rot", "- X Rot", "+Y Rot", "- Y Rot", "+Z Rot", "- Z Rot"})
        Me.cbxVertexDirection.Location = New System.Drawing.Point(8, 30)
        Me.cbxVertexDirection.Name = "cbxVertexDirection"
        Me.cbxVertexDirection.Size = New System.Drawing.Size(79, 20)
        Me.cbxVertexDirection.TabIndex = 220
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.nudGainMy)
        Me.GroupBox4.Controls.Add(Me.nudGainMx)
        Me.GroupBox4.Controls.Add(Me.nudGainFz)
        Me.GroupBox4.Controls.Add(Me.nudGainFy)
        Me.GroupBox4.Controls.Add(Me.nudGainFx)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.nudGainMz)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Location = New System.Drawing.Point(111, 68)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(468, 64)
        Me.GroupBox4.TabIndex = 258
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Gain"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(6, 15)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(55, 15)
        Me.Label20.TabIndex = 224
        Me.Label20.Text = "Fx Gain"
        '
        'nudGainMy
        '
        Me.nudGainMy.DecimalPlaces = 1
        Me.nudGainMy.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudGainMy.Location = New System.Drawing.Point(329, 33)
        Me.nudGainMy.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudGainMy.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.nudGainMy.Name = "nudGainMy"
        Me.nudGainMy.Size = New System.Drawing.Size(60, 19)
        Me.nudGainMy.TabIndex = 239
        Me.nudGainMy.Value = New Decimal(New Integer() {10, 0, 0, 65536})
        '
        'nudGainMx
        '
        Me.nudGainMx.DecimalPlaces = 1
        Me.nudGainMx.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudGainMx.Location = New System.Drawing.Point(258, 33)
        Me.nudGainMx.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudGainMx.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.nudGainMx.Name = "nudGainMx"
        Me.nudGainMx.Size = New System.Drawing.Size(60, 19)
        Me.nudGainMx.TabIndex = 238
        Me.nudGainMx.Value = New Decimal(New Integer() {10, 0, 0, 65536})
        '
        'nudGainFz
        '
        Me.nudGainFz.DecimalPlaces = 1
        Me.nudGainFz.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudGainFz.Location = New System.Drawing.Point(151, 33)
        Me.nudGainFz.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudGainFz.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.nudGainFz.Name = "nudGainFz"
        Me.nudGainFz.Size = New System.Drawing.Size(60, 19)
        Me.nudGainFz.TabIndex = 237
        Me.nudGainFz.Value = New Decimal(New Integer() {10, 0, 0, -2147418112})
        '
        'nudGainFy
        '
        Me.nudGainFy.DecimalPlaces = 1
        Me.nudGainFy.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudGainFy.Location = New System.Drawing.Point(80, 33)
        Me.nudGainFy.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudGainFy.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.nudGainFy.Name = "nudGainFy"
        Me.nudGainFy.Size = New System.Drawing.Size(60, 19)
        Me.nudGainFy.TabIndex = 236
        Me.nudGainFy.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        '
        'nudGainFx
        '
        Me.nudGainFx.DecimalPlaces = 1
        Me.nudGainFx.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudGainFx.Location = New System.Drawing.Point(9, 33)
        Me.nudGainFx.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudGainFx.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.nudGainFx.Name = "nudGainFx"
        Me.nudGainFx.Size = New System.Drawing.Size(60, 19)
        Me.nudGainFx.TabIndex = 235
        Me.nudGainFx.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(397, 15)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(58, 15)
        Me.Label23.TabIndex = 234
        Me.Label23.Text = "Mz Gain"
        '
        'nudGainMz
        '
        Me.nudGainMz.DecimalPlaces = 1
        Me.nudGainMz.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudGainMz.Location = New System.Drawing.Point(400, 33)
        Me.nudGainMz.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudGainMz.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.nudGainMz.Name = "nudGainMz"
        Me.nudGainMz.Size = New System.Drawing.Size(60, 19)
        Me.nudGainMz.TabIndex = 240
        Me.nudGainMz.Value = New Decimal(New Integer() {10, 0, 0, 65536})
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(148, 15)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(55, 15)
        Me.Label22.TabIndex = 227
        Me.Label22.Text = "Fz Gain"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(326, 15)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(58, 15)
        Me.Label24.TabIndex = 232
        Me.Label24.Text = "My Gain"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(77, 15)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(55, 15)
        Me.Label21.TabIndex = 226
        Me.Label21.Text = "Fy Gain"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(255, 15)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(58, 15)
        Me.Label25.TabIndex = 230
        Me.Label25.Text = "Mx Gain"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.nudOffsetDeltaForceTh)
        Me.GroupBox3.Controls.Add(Me.nudOffsetOpenTh)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.nudOffsetDownTime)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Location = New System.Drawing.Point(587, 68)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(298, 64)
        Me.GroupBox3.TabIndex = 257
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Offset Cancel"
        '
        'nudOffsetDeltaForceTh
        '
        Me.nudOffsetDeltaForceTh.DecimalPlaces = 2
        Me.nudOffsetDeltaForceTh.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudOffsetDeltaForceTh.Location = New System.Drawing.Point(103, 30)
        Me.nudOffsetDeltaForceTh.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudOffsetDeltaForceTh.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.nudOffsetDeltaForceTh.Name = "nudOffsetDeltaForceTh"
        Me.nudOffsetDeltaForceTh.Size = New System.Drawing.Size(82, 19)
        Me.nudOffsetDeltaForceTh.TabIndex = 256
        Me.nudOffsetDeltaForceTh.Value = New Decimal(New Integer() {15, 0, 0, 131072})
        '
        'nudOffsetOpenTh
        '
        Me.nudOffsetOpenTh.DecimalPlaces = 2
        Me.nudOffsetOpenTh.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudOffsetOpenTh.Location = New System.Drawing.Point(8, 30)
        Me.nudOffsetOpenTh.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudOffsetOpenTh.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.nudOffsetOpenTh.Name = "nudOffsetOpenTh"
        Me.nudOffsetOpenTh.Size = New System.Drawing.Size(83, 19)
        Me.nudOffsetOpenTh.TabIndex = 255
        Me.nudOffsetOpenTh.Value = New Decimal(New Integer() {10, 0, 0, 65536})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(195, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 12)
        Me.Label4.TabIndex = 242
        Me.Label4.Text = "Check Time [ms]"
        '
        'nudOffsetDownTime
        '
        Me.nudOffsetDownTime.Location = New System.Drawing.Point(197, 30)
        Me.nudOffsetDownTime.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudOffsetDownTime.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.nudOffsetDownTime.Name = "nudOffsetDownTime"
        Me.nudOffsetDownTime.Size = New System.Drawing.Size(83, 19)
        Me.nudOffsetDownTime.TabIndex = 254
        Me.nudOffsetDownTime.Value = New Decimal(New Integer() {3000, 0, 0, 0})
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 15)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(48, 12)
        Me.Label26.TabIndex = 244
        Me.Label26.Text = "Open Th"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(101, 14)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(42, 12)
        Me.Label27.TabIndex = 246
        Me.Label27.Text = "ΔN Th"
        '
        'ckbSoftnessDetectEnable
        '
        Me.ckbSoftnessDetectEnable.AutoSize = True
        Me.ckbSoftnessDetectEnable.Location = New System.Drawing.Point(6, 137)
        Me.ckbSoftnessDetectEnable.Name = "ckbSoftnessDetectEnable"
        Me.ckbSoftnessDetectEnable.Size = New System.Drawing.Size(107, 16)
        Me.ckbSoftnessDetectEnable.TabIndex = 248
        Me.ckbSoftnessDetectEnable.Text = "Softness Detect"
        Me.ckbSoftnessDetectEnable.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbxSoftnessDetectTarget)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.nudCollisionDetectTh)
        Me.GroupBox1.Controls.Add(Me.nudSoftnessDetectTh)
        Me.GroupBox1.Controls.Add(Me.nudSoftnessDetectTime)
        Me.GroupBox1.Controls.Add(Me.nudSoftnessDisplayTime)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 138)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(875, 55)
        Me.GroupBox1.TabIndex = 249
        Me.GroupBox1.TabStop = False
        '
        'cbxSoftnessDetectTarget
        '
        Me.cbxSoftnessDetectTarget.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSoftnessDetectTarget.FormattingEnabled = True
        Me.cbxSoftnessDetectTarget.Items.AddRange(New Object() {"Fx", "Fy", "Fz", "Mx", "My", "Mz"})
        Me.cbxSoftnessDetectTarget.Location = New System.Drawing.Point(6, 30)
        Me.cbxSoftnessDetectTarget.Name = "cbxSoftnessDetectTarget"
        Me.cbxSoftnessDetectTarget.Size = New System.Drawing.Size(63, 20)
        Me.cbxSoftnessDetectTarget.TabIndex = 250
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 15)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(38, 12)
        Me.Label28.TabIndex = 220
        Me.Label28.Text = "Target"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(384, 14)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(140, 12)
        Me.Label15.TabIndex = 215
        Me.Label15.Text = "Softness Detect Time[ms]"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(529, 15)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(95, 12)
        Me.Label18.TabIndex = 219
        Me.Label18.Text = "Display Time[ms]"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(239, 14)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(121, 12)
        Me.Label17.TabIndex = 217
        Me.Label17.Text = "Softness Detect Th[N]"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(94, 14)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 12)
        Me.Label14.TabIndex = 213
        Me.Label14.Text = "Collision Detect Th[N]"
        '
        'nudCollisionDetectTh
        '
        Me.nudCollisionDetectTh.DecimalPlaces = 1
        Me.nudCollisionDetectTh.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudCollisionDetectTh.Location = New System.Drawing.Point(96, 31)
        Me.nudCollisionDetectTh.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudCollisionDetectTh.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.nudCollisionDetectTh.Name = "nudCollisionDetectTh"
        Me.nudCollisionDetectTh.Size = New System.Drawing.Size(115, 19)
        Me.nudCollisionDetectTh.TabIndex = 250
        Me.nudCollisionDetectTh.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'nudSoftnessDetectTh
        '
        Me.nudSoftnessDetectTh.DecimalPlaces = 1
        Me.nudSoftnessDetectTh.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudSoftnessDetectTh.Location = New System.Drawing.Point(241, 31)
        Me.nudSoftnessDetectTh.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudSoftnessDetectTh.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.nudSoftnessDetectTh.Name = "nudSoftnessDetectTh"
        Me.nudSoftnessDetectTh.Size = New System.Drawing.Size(115, 19)
        Me.nudSoftnessDetectTh.TabIndex = 251
        Me.nudSoftnessDetectTh.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'nudSoftnessDetectTime
        '
        Me.nudSoftnessDetectTime.Location = New System.Drawing.Point(386, 31)
        Me.nudSoftnessDetectTime.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudSoftnessDetectTime.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.nudSoftnessDetectTime.Name = "nudSoftnessDetectTime"
        Me.nudSoftnessDetectTime.Size = New System.Drawing.Size(115, 19)
        Me.nudSoftnessDetectTime.TabIndex = 252
        Me.nudSoftnessDetectTime.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'nudSoftnessDisplayTime
        '
        Me.nudSoftnessDisplayTime.Location = New System.Drawing.Point(531, 31)
        Me.nudSoftnessDisplayTime.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudSoftnessDisplayTime.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.nudSoftnessDisplayTime.Name = "nudSoftnessDisplayTime"
        Me.nudSoftnessDisplayTime.Size = New System.Drawing.Size(115, 19)
        Me.nudSoftnessDisplayTime.TabIndex = 253
        Me.nudSoftnessDisplayTime.Value = New Decimal(New Integer() {4000, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(379, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(78, 12)
        Me.Label11.TabIndex = 172
        Me.Label11.Text = "Interval[msec]"
        '
        'btnStop
        '
        Me.btnStop.Location = New System.Drawing.Point(803, 14)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(80, 48)
        Me.btnStop.TabIndex = 158
        Me.btnStop.Text = "STOP"
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'btnStart2
        '
        Me.btnStart2.Location = New System.Drawing.Point(633, 14)
        Me.btnStart2.Name = "btnStart2"
        Me.btnStart2.Size = New System.Drawing.Size(80, 48)
        Me.btnStart2.TabIndex = 170
        Me.btnStart2.Text = "START"
        Me.btnStart2.UseVisualStyleBackColor = True
        '
        'tbxInterval
        '
        Me.tbxInterval.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.tbxInterval.Location = New System.Drawing.Point(463, 19)
        Me.tbxInterval.Name = "tbxInterval"
        Me.tbxInterval.Size = New System.Drawing.Size(80, 19)
        Me.tbxInterval.TabIndex = 171
        Me.tbxInterval.Text = "10"
        '
        'btnInit
        '
        Me.btnInit.Location = New System.Drawing.Point(547, 14)
        Me.btnInit.Name = "btnInit"
        Me.btnInit.Size = New System.Drawing.Size(80, 48)
        Me.btnInit.TabIndex = 173
        Me.btnInit.Text = "INIT."
        Me.btnInit.UseVisualStyleBackColor = True
        '
        'btnCalibration
        '
        Me.btnCalibration.Location = New System.Drawing.Point(718, 14)
        Me.btnCalibration.Name = "btnCalibration"
        Me.btnCalibration.Size = New System.Drawing.Size(80, 48)
        Me.btnCalibration.TabIndex = 174
        Me.btnCalibration.Text = "OFFSET " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CANCEL"
        Me.btnCalibration.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(379, 43)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(78, 12)
        Me.Label16.TabIndex = 202
        Me.Label16.Text = "Restart Times"
        '
        'tbxRestartTiming
        '
        Me.tbxRestartTiming.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.tbxRestartTiming.Location = New System.Drawing.Point(463, 40)
        Me.tbxRestartTiming.Name = "tbxRestartTiming"
        Me.tbxRestartTiming.Size = New System.Drawing.Size(80, 19)
        Me.tbxRestartTiming.TabIndex = 201
        Me.tbxRestartTiming.Text = "100"
        '
        'pnlPyramid
        '
        Me.pnlPyramid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPyramid.Controls.Add(Me.tbxSoftnessDisp)
        Me.pnlPyramid.Controls.Add(Me.glcPyramid)
        Me.pnlPyramid.Location = New System.Drawing.Point(21, 220)
        Me.pnlPyramid.Name = "pnlPyramid"
        Me.pnlPyramid.Size = New System.Drawing.Size(945, 488)
        Me.pnlPyramid.TabIndex = 255
        '
        'tbxSoftnessDisp
        '
        Me.tbxSoftnessDisp.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbxSoftnessDisp.Location = New System.Drawing.Point(40, 3)
        Me.tbxSoftnessDisp.Name = "tbxSoftnessDisp"
        Me.tbxSoftnessDisp.Size = New System.Drawing.Size(122, 31)
        Me.tbxSoftnessDisp.TabIndex = 246
        Me.tbxSoftnessDisp.Text = "-"
        Me.tbxSoftnessDisp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'glcPyramid
        '
        Me.glcPyramid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.glcPyramid.AutoSize = True
        Me.glcPyramid.BackColor = System.Drawing.Color.Black
        Me.glcPyramid.Location = New System.Drawing.Point(6, 3)
        Me.glcPyramid.Name = "glcPyramid"
        Me.glcPyramid.Size = New System.Drawing.Size(936, 479)
        Me.glcPyramid.TabIndex = 256
        Me.glcPyramid.VSync = False
        '
        'TimerGraphUpdate
        '
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssNoTitle, Me.tssApplicationVersion, Me.tssFirmwareVersion})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 711)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(996, 24)
        Me.StatusStrip1.TabIndex = 256
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssNoTitle
        '
        Me.tssNoTitle.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssNoTitle.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.tssNoTitle.Name = "tssNoTitle"
        Me.tssNoTitle.Size = New System.Drawing.Size(684, 19)
        Me.tssNoTitle.Spring = True
        '
        'tssApplicationVersion
        '
        Me.tssApplicationVersion.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssApplicationVersion.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.tssApplicationVersion.Name = "tssApplicationVersion"
        Me.tssApplicationVersion.Size = New System.Drawing.Size(155, 19)
        Me.tssApplicationVersion.Text = "Application Version : x.x.x.x"
        '
        'tssFirmwareVersion
        '
        Me.tssFirmwareVersion.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssFirmwareVersion.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.tssFirmwareVersion.Name = "tssFirmwareVersion"
        Me.tssFirmwareVersion.Size = New System.Drawing.Size(142, 19)
        Me.tssFirmwareVersion.Text = "Firmware Version : x.x.x.x"
        '
        'btnChangeLogger
        '
        Me.btnChangeLogger.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChangeLogger.Font = New System.Drawing.Font("Franklin Gothic Heavy", 9.0!)
        Me.btnChangeLogger.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnChangeLogger.Location = New System.Drawing.Point(928, -1)
        Me.btnChangeLogger.Name = "btnChangeLogger"
        Me.btnChangeLogger.Size = New System.Drawing.Size(68, 24)
        Me.btnChangeLogger.TabIndex = 1060
        Me.btnChangeLogger.Text = "Logger"
        Me.btnChangeLogger.UseVisualStyleBackColor = True
        '
        'PyramidForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(996, 735)
        Me.Controls.Add(Me.btnChangeLogger)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.pnlPyramid)
        Me.Controls.Add(Me.btnEnableMenu)
        Me.Controls.Add(Me.gbxControler)
        Me.Name = "PyramidForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PyramidForm"
        Me.gbxControler.ResumeLayout(False)
        Me.gbxControler.PerformLayout()
        Me.gbxModelSelect.ResumeLayout(False)
        Me.gbxModelSelect.PerformLayout()
        Me.gbxPower.ResumeLayout(False)
        Me.gbxPower.PerformLayout()
        CType(Me.pbxVDD45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxVDD12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nudGainMy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGainMx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGainFz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGainFy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGainFx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGainMz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudOffsetDeltaForceTh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOffsetOpenTh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOffsetDownTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudCollisionDetectTh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSoftnessDetectTh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSoftnessDetectTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSoftnessDisplayTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPyramid.ResumeLayout(False)
        Me.pnlPyramid.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnEnableMenu As System.Windows.Forms.Button
    Friend WithEvents gbxControler As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cbxVertexDirection As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents nudGainMy As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudGainMx As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudGainFz As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudGainFy As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudGainFx As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents nudOffsetDeltaForceTh As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudOffsetOpenTh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudOffsetDownTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ckbSoftnessDetectEnable As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cbxSoftnessDetectTarget As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents nudCollisionDetectTh As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSoftnessDetectTh As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSoftnessDetectTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSoftnessDisplayTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnStart2 As System.Windows.Forms.Button
    Friend WithEvents tbxInterval As System.Windows.Forms.TextBox
    Friend WithEvents btnCalibration As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents tbxRestartTiming As System.Windows.Forms.TextBox
    Friend WithEvents pnlPyramid As System.Windows.Forms.Panel
    Friend WithEvents glcPyramid As OpenTK.GLControl
    Friend WithEvents TimerGraphUpdate As System.Windows.Forms.Timer
    Public WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssNoTitle As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents tssApplicationVersion As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents tssFirmwareVersion As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents btnInit As System.Windows.Forms.Button
    Public WithEvents gbxPower As System.Windows.Forms.GroupBox
    Public WithEvents btnPower As System.Windows.Forms.Button
    Public WithEvents pbxVDD45 As System.Windows.Forms.PictureBox
    Public WithEvents pbxVDD12 As System.Windows.Forms.PictureBox
    Friend WithEvents lblVDD12 As System.Windows.Forms.Label
    Friend WithEvents lbllVDD45 As System.Windows.Forms.Label
    Public WithEvents tbxSoftnessDisp As System.Windows.Forms.TextBox
    Friend WithEvents btnChangeLogger As System.Windows.Forms.Button
    Friend WithEvents nudGainMz As System.Windows.Forms.NumericUpDown
    Public WithEvents gbxModelSelect As System.Windows.Forms.GroupBox
    Public WithEvents btnModelSet As System.Windows.Forms.Button
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
End Class
