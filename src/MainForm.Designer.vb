<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSL_Version = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSL_FirmVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tspbProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.tbcMain = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.gpbAfeReset = New System.Windows.Forms.GroupBox()
        Me.btnAfeReset = New System.Windows.Forms.Button()
        Me.gpbProtocolSelect = New System.Windows.Forms.GroupBox()
        Me.gbxI2cSlaveAddress = New System.Windows.Forms.GroupBox()
        Me.btnInitSlaveAddr = New System.Windows.Forms.Button()
        Me.tbxSlaveAddr_Mz = New System.Windows.Forms.TextBox()
        Me.tbxSlaveAddr_My = New System.Windows.Forms.TextBox()
        Me.tbxSlaveAddr_Mx = New System.Windows.Forms.TextBox()
        Me.tbxSlaveAddr_Fz = New System.Windows.Forms.TextBox()
        Me.tbxSlaveAddr_Fy = New System.Windows.Forms.TextBox()
        Me.tbxSlaveAddr_Fx = New System.Windows.Forms.TextBox()
        Me.btnSetI2CSlaveAddress = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.rdbI2cSelect = New System.Windows.Forms.RadioButton()
        Me.rdbSpiSelect = New System.Windows.Forms.RadioButton()
        Me.gpbComSelect = New System.Windows.Forms.GroupBox()
        Me.tbPortName3 = New System.Windows.Forms.Label()
        Me.tbPortName2 = New System.Windows.Forms.Label()
        Me.tbPortName1 = New System.Windows.Forms.Label()
        Me.tbPortName0 = New System.Windows.Forms.Label()
        Me.cbxPortName3 = New System.Windows.Forms.ComboBox()
        Me.cbxPortName2 = New System.Windows.Forms.ComboBox()
        Me.cbxPortName1 = New System.Windows.Forms.ComboBox()
        Me.cbxPortName0 = New System.Windows.Forms.ComboBox()
        Me.btnSetComport = New System.Windows.Forms.Button()
        Me.gpb_regulator = New System.Windows.Forms.GroupBox()
        Me.cb_reg45 = New System.Windows.Forms.CheckBox()
        Me.pcb_reg45 = New System.Windows.Forms.PictureBox()
        Me.cb_reg33 = New System.Windows.Forms.CheckBox()
        Me.cb_reg12 = New System.Windows.Forms.CheckBox()
        Me.pcb_reg12 = New System.Windows.Forms.PictureBox()
        Me.pcb_reg58 = New System.Windows.Forms.PictureBox()
        Me.pcb_reg33 = New System.Windows.Forms.PictureBox()
        Me.lb_reg12 = New System.Windows.Forms.Label()
        Me.lb_reg33 = New System.Windows.Forms.Label()
        Me.lb_reg45 = New System.Windows.Forms.Label()
        Me.lb_reg58 = New System.Windows.Forms.Label()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.cbShowCoeff = New System.Windows.Forms.CheckBox()
        Me.gbProcess = New System.Windows.Forms.GroupBox()
        Me.btnWritePowerMode = New System.Windows.Forms.Button()
        Me.btnEvaPowerMode = New System.Windows.Forms.Button()
        Me.btnPower = New System.Windows.Forms.Button()
        Me.StatusStrip1.SuspendLayout()
        Me.tbcMain.SuspendLayout()
        Me.gpbAfeReset.SuspendLayout()
        Me.gpbProtocolSelect.SuspendLayout()
        Me.gbxI2cSlaveAddress.SuspendLayout()
        Me.gpbComSelect.SuspendLayout()
        Me.gpb_regulator.SuspendLayout()
        CType(Me.pcb_reg45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcb_reg12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcb_reg58, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcb_reg33, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.gbProcess.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.TSSL_Version, Me.TSSL_FirmVersion, Me.tspbProgressBar})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 737)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1465, 27)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel1.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(1040, 22)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.Text = " "
        '
        'TSSL_Version
        '
        Me.TSSL_Version.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.TSSL_Version.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.TSSL_Version.Name = "TSSL_Version"
        Me.TSSL_Version.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.TSSL_Version.Size = New System.Drawing.Size(165, 22)
        Me.TSSL_Version.Text = "Application Version : x.x.x.x"
        '
        'TSSL_FirmVersion
        '
        Me.TSSL_FirmVersion.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.TSSL_FirmVersion.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.TSSL_FirmVersion.Name = "TSSL_FirmVersion"
        Me.TSSL_FirmVersion.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.TSSL_FirmVersion.Size = New System.Drawing.Size(143, 22)
        Me.TSSL_FirmVersion.Text = "Firmware Version : x.x.x"
        '
        'tspbProgressBar
        '
        Me.tspbProgressBar.Name = "tspbProgressBar"
        Me.tspbProgressBar.Size = New System.Drawing.Size(100, 21)
        '
        'tbcMain
        '
        Me.tbcMain.Controls.Add(Me.TabPage1)
        Me.tbcMain.Controls.Add(Me.TabPage2)
        Me.tbcMain.Controls.Add(Me.TabPage3)
        Me.tbcMain.Controls.Add(Me.TabPage4)
        Me.tbcMain.Controls.Add(Me.TabPage5)
        Me.tbcMain.Controls.Add(Me.TabPage6)
        Me.tbcMain.Controls.Add(Me.TabPage7)
        Me.tbcMain.Controls.Add(Me.TabPage8)
        Me.tbcMain.Controls.Add(Me.TabPage9)
        Me.tbcMain.Location = New System.Drawing.Point(3, 56)
        Me.tbcMain.Name = "tbcMain"
        Me.tbcMain.SelectedIndex = 0
        Me.tbcMain.Size = New System.Drawing.Size(991, 678)
        Me.tbcMain.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(983, 652)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(983, 652)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(983, 652)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(983, 652)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(983, 652)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(983, 652)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "TabPage6"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(983, 652)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "TabPage7"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(983, 652)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "TabPage8"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(983, 652)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "TabPage9"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'gpbAfeReset
        '
        Me.gpbAfeReset.Controls.Add(Me.btnAfeReset)
        Me.gpbAfeReset.Location = New System.Drawing.Point(900, 2)
        Me.gpbAfeReset.Name = "gpbAfeReset"
        Me.gpbAfeReset.Size = New System.Drawing.Size(90, 53)
        Me.gpbAfeReset.TabIndex = 12
        Me.gpbAfeReset.TabStop = False
        Me.gpbAfeReset.Text = "AFE Reset"
        '
        'btnAfeReset
        '
        Me.btnAfeReset.Location = New System.Drawing.Point(6, 18)
        Me.btnAfeReset.Name = "btnAfeReset"
        Me.btnAfeReset.Size = New System.Drawing.Size(80, 20)
        Me.btnAfeReset.TabIndex = 0
        Me.btnAfeReset.Text = "Hard Reset"
        Me.btnAfeReset.UseVisualStyleBackColor = True
        '
        'gpbProtocolSelect
        '
        Me.gpbProtocolSelect.Controls.Add(Me.gbxI2cSlaveAddress)
        Me.gpbProtocolSelect.Controls.Add(Me.rdbI2cSelect)
        Me.gpbProtocolSelect.Controls.Add(Me.rdbSpiSelect)
        Me.gpbProtocolSelect.Location = New System.Drawing.Point(539, 2)
        Me.gpbProtocolSelect.Name = "gpbProtocolSelect"
        Me.gpbProtocolSelect.Size = New System.Drawing.Size(355, 53)
        Me.gpbProtocolSelect.TabIndex = 11
        Me.gpbProtocolSelect.TabStop = False
        Me.gpbProtocolSelect.Text = "I2C/SPI"
        '
        'gbxI2cSlaveAddress
        '
        Me.gbxI2cSlaveAddress.Controls.Add(Me.btnInitSlaveAddr)
        Me.gbxI2cSlaveAddress.Controls.Add(Me.tbxSlaveAddr_Mz)
        Me.gbxI2cSlaveAddress.Controls.Add(Me.tbxSlaveAddr_My)
        Me.gbxI2cSlaveAddress.Controls.Add(Me.tbxSlaveAddr_Mx)
        Me.gbxI2cSlaveAddress.Controls.Add(Me.tbxSlaveAddr_Fz)
        Me.gbxI2cSlaveAddress.Controls.Add(Me.tbxSlaveAddr_Fy)
        Me.gbxI2cSlaveAddress.Controls.Add(Me.tbxSlaveAddr_Fx)
        Me.gbxI2cSlaveAddress.Controls.Add(Me.btnSetI2CSlaveAddress)
        Me.gbxI2cSlaveAddress.Controls.Add(Me.Label1)
        Me.gbxI2cSlaveAddress.Controls.Add(Me.Label2)
        Me.gbxI2cSlaveAddress.Controls.Add(Me.Label3)
        Me.gbxI2cSlaveAddress.Controls.Add(Me.Label4)
        Me.gbxI2cSlaveAddress.Controls.Add(Me.Label6)
        Me.gbxI2cSlaveAddress.Controls.Add(Me.Label5)
        Me.gbxI2cSlaveAddress.Location = New System.Drawing.Point(20, 10)
        Me.gbxI2cSlaveAddress.Name = "gbxI2cSlaveAddress"
        Me.gbxI2cSlaveAddress.Size = New System.Drawing.Size(328, 37)
        Me.gbxI2cSlaveAddress.TabIndex = 11
        Me.gbxI2cSlaveAddress.TabStop = False
        Me.gbxI2cSlaveAddress.Text = "Slave Address"
        '
        'btnInitSlaveAddr
        '
        Me.btnInitSlaveAddr.Location = New System.Drawing.Point(229, 11)
        Me.btnInitSlaveAddr.Name = "btnInitSlaveAddr"
        Me.btnInitSlaveAddr.Size = New System.Drawing.Size(46, 23)
        Me.btnInitSlaveAddr.TabIndex = 25
        Me.btnInitSlaveAddr.Text = "Init 4F"
        Me.btnInitSlaveAddr.UseVisualStyleBackColor = True
        '
        'tbxSlaveAddr_Mz
        '
        Me.tbxSlaveAddr_Mz.Location = New System.Drawing.Point(201, 15)
        Me.tbxSlaveAddr_Mz.Name = "tbxSlaveAddr_Mz"
        Me.tbxSlaveAddr_Mz.Size = New System.Drawing.Size(22, 19)
        Me.tbxSlaveAddr_Mz.TabIndex = 17
        Me.tbxSlaveAddr_Mz.Tag = "5"
        '
        'tbxSlaveAddr_My
        '
        Me.tbxSlaveAddr_My.Location = New System.Drawing.Point(164, 15)
        Me.tbxSlaveAddr_My.Name = "tbxSlaveAddr_My"
        Me.tbxSlaveAddr_My.Size = New System.Drawing.Size(22, 19)
        Me.tbxSlaveAddr_My.TabIndex = 16
        Me.tbxSlaveAddr_My.Tag = "4"
        '
        'tbxSlaveAddr_Mx
        '
        Me.tbxSlaveAddr_Mx.Location = New System.Drawing.Point(126, 15)
        Me.tbxSlaveAddr_Mx.Name = "tbxSlaveAddr_Mx"
        Me.tbxSlaveAddr_Mx.Size = New System.Drawing.Size(22, 19)
        Me.tbxSlaveAddr_Mx.TabIndex = 15
        Me.tbxSlaveAddr_Mx.Tag = "3"
        '
        'tbxSlaveAddr_Fz
        '
        Me.tbxSlaveAddr_Fz.Location = New System.Drawing.Point(90, 15)
        Me.tbxSlaveAddr_Fz.Name = "tbxSlaveAddr_Fz"
        Me.tbxSlaveAddr_Fz.Size = New System.Drawing.Size(22, 19)
        Me.tbxSlaveAddr_Fz.TabIndex = 14
        Me.tbxSlaveAddr_Fz.Tag = "2"
        '
        'tbxSlaveAddr_Fy
        '
        Me.tbxSlaveAddr_Fy.Location = New System.Drawing.Point(53, 15)
        Me.tbxSlaveAddr_Fy.Name = "tbxSlaveAddr_Fy"
        Me.tbxSlaveAddr_Fy.Size = New System.Drawing.Size(22, 19)
        Me.tbxSlaveAddr_Fy.TabIndex = 13
        Me.tbxSlaveAddr_Fy.Tag = "1"
        '
        'tbxSlaveAddr_Fx
        '
        Me.tbxSlaveAddr_Fx.Location = New System.Drawing.Point(15, 15)
        Me.tbxSlaveAddr_Fx.Name = "tbxSlaveAddr_Fx"
        Me.tbxSlaveAddr_Fx.Size = New System.Drawing.Size(22, 19)
        Me.tbxSlaveAddr_Fx.TabIndex = 12
        Me.tbxSlaveAddr_Fx.Tag = "0"
        '
        'btnSetI2CSlaveAddress
        '
        Me.btnSetI2CSlaveAddress.Location = New System.Drawing.Point(281, 11)
        Me.btnSetI2CSlaveAddress.Name = "btnSetI2CSlaveAddress"
        Me.btnSetI2CSlaveAddress.Size = New System.Drawing.Size(41, 23)
        Me.btnSetI2CSlaveAddress.TabIndex = 9
        Me.btnSetI2CSlaveAddress.Text = "Set"
        Me.btnSetI2CSlaveAddress.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(2, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 11)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Fx"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(40, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 11)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Fy"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(78, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 11)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Fz"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(111, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 11)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Mx"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(187, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(18, 11)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Mz"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(149, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 11)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "My"
        '
        'rdbI2cSelect
        '
        Me.rdbI2cSelect.AutoSize = True
        Me.rdbI2cSelect.Location = New System.Drawing.Point(6, 12)
        Me.rdbI2cSelect.Name = "rdbI2cSelect"
        Me.rdbI2cSelect.Size = New System.Drawing.Size(40, 16)
        Me.rdbI2cSelect.TabIndex = 6
        Me.rdbI2cSelect.Text = "I2C"
        Me.rdbI2cSelect.UseVisualStyleBackColor = True
        '
        'rdbSpiSelect
        '
        Me.rdbSpiSelect.AutoSize = True
        Me.rdbSpiSelect.Location = New System.Drawing.Point(6, 32)
        Me.rdbSpiSelect.Name = "rdbSpiSelect"
        Me.rdbSpiSelect.Size = New System.Drawing.Size(40, 16)
        Me.rdbSpiSelect.TabIndex = 5
        Me.rdbSpiSelect.Text = "SPI"
        Me.rdbSpiSelect.UseVisualStyleBackColor = True
        '
        'gpbComSelect
        '
        Me.gpbComSelect.Controls.Add(Me.tbPortName3)
        Me.gpbComSelect.Controls.Add(Me.tbPortName2)
        Me.gpbComSelect.Controls.Add(Me.tbPortName1)
        Me.gpbComSelect.Controls.Add(Me.tbPortName0)
        Me.gpbComSelect.Controls.Add(Me.cbxPortName3)
        Me.gpbComSelect.Controls.Add(Me.cbxPortName2)
        Me.gpbComSelect.Controls.Add(Me.cbxPortName1)
        Me.gpbComSelect.Controls.Add(Me.cbxPortName0)
        Me.gpbComSelect.Controls.Add(Me.btnSetComport)
        Me.gpbComSelect.Location = New System.Drawing.Point(12, 2)
        Me.gpbComSelect.Name = "gpbComSelect"
        Me.gpbComSelect.Size = New System.Drawing.Size(314, 53)
        Me.gpbComSelect.TabIndex = 10
        Me.gpbComSelect.TabStop = False
        Me.gpbComSelect.Text = "COM Select"
        '
        'tbPortName3
        '
        Me.tbPortName3.AutoSize = True
        Me.tbPortName3.Location = New System.Drawing.Point(206, 13)
        Me.tbPortName3.Name = "tbPortName3"
        Me.tbPortName3.Size = New System.Drawing.Size(31, 12)
        Me.tbPortName3.TabIndex = 36
        Me.tbPortName3.Text = "port4"
        '
        'tbPortName2
        '
        Me.tbPortName2.AutoSize = True
        Me.tbPortName2.Location = New System.Drawing.Point(139, 13)
        Me.tbPortName2.Name = "tbPortName2"
        Me.tbPortName2.Size = New System.Drawing.Size(31, 12)
        Me.tbPortName2.TabIndex = 37
        Me.tbPortName2.Text = "port3"
        '
        'tbPortName1
        '
        Me.tbPortName1.AutoSize = True
        Me.tbPortName1.Location = New System.Drawing.Point(72, 13)
        Me.tbPortName1.Name = "tbPortName1"
        Me.tbPortName1.Size = New System.Drawing.Size(31, 12)
        Me.tbPortName1.TabIndex = 33
        Me.tbPortName1.Text = "port2"
        '
        'tbPortName0
        '
        Me.tbPortName0.AutoSize = True
        Me.tbPortName0.Location = New System.Drawing.Point(6, 13)
        Me.tbPortName0.Name = "tbPortName0"
        Me.tbPortName0.Size = New System.Drawing.Size(31, 12)
        Me.tbPortName0.TabIndex = 34
        Me.tbPortName0.Text = "port1"
        '
        'cbxPortName3
        '
        Me.cbxPortName3.FormattingEnabled = True
        Me.cbxPortName3.Location = New System.Drawing.Point(208, 28)
        Me.cbxPortName3.Name = "cbxPortName3"
        Me.cbxPortName3.Size = New System.Drawing.Size(61, 20)
        Me.cbxPortName3.TabIndex = 7
        Me.cbxPortName3.Tag = "3"
        '
        'cbxPortName2
        '
        Me.cbxPortName2.FormattingEnabled = True
        Me.cbxPortName2.Location = New System.Drawing.Point(141, 28)
        Me.cbxPortName2.Name = "cbxPortName2"
        Me.cbxPortName2.Size = New System.Drawing.Size(61, 20)
        Me.cbxPortName2.TabIndex = 6
        Me.cbxPortName2.Tag = "2"
        '
        'cbxPortName1
        '
        Me.cbxPortName1.FormattingEnabled = True
        Me.cbxPortName1.Location = New System.Drawing.Point(74, 28)
        Me.cbxPortName1.Name = "cbxPortName1"
        Me.cbxPortName1.Size = New System.Drawing.Size(61, 20)
        Me.cbxPortName1.TabIndex = 5
        Me.cbxPortName1.Tag = "1"
        '
        'cbxPortName0
        '
        Me.cbxPortName0.FormattingEnabled = True
        Me.cbxPortName0.Location = New System.Drawing.Point(6, 28)
        Me.cbxPortName0.Name = "cbxPortName0"
        Me.cbxPortName0.Size = New System.Drawing.Size(62, 20)
        Me.cbxPortName0.TabIndex = 3
        Me.cbxPortName0.Tag = "0"
        '
        'btnSetComport
        '
        Me.btnSetComport.Location = New System.Drawing.Point(275, 28)
        Me.btnSetComport.Name = "btnSetComport"
        Me.btnSetComport.Size = New System.Drawing.Size(33, 20)
        Me.btnSetComport.TabIndex = 4
        Me.btnSetComport.Text = "Set"
        Me.btnSetComport.UseVisualStyleBackColor = True
        '
        'gpb_regulator
        '
        Me.gpb_regulator.Controls.Add(Me.btnPower)
        Me.gpb_regulator.Controls.Add(Me.cb_reg45)
        Me.gpb_regulator.Controls.Add(Me.pcb_reg45)
        Me.gpb_regulator.Controls.Add(Me.cb_reg33)
        Me.gpb_regulator.Controls.Add(Me.cb_reg12)
        Me.gpb_regulator.Controls.Add(Me.pcb_reg12)
        Me.gpb_regulator.Controls.Add(Me.pcb_reg58)
        Me.gpb_regulator.Controls.Add(Me.pcb_reg33)
        Me.gpb_regulator.Controls.Add(Me.lb_reg12)
        Me.gpb_regulator.Controls.Add(Me.lb_reg33)
        Me.gpb_regulator.Controls.Add(Me.lb_reg45)
        Me.gpb_regulator.Controls.Add(Me.lb_reg58)
        Me.gpb_regulator.Location = New System.Drawing.Point(332, 2)
        Me.gpb_regulator.Name = "gpb_regulator"
        Me.gpb_regulator.Size = New System.Drawing.Size(201, 53)
        Me.gpb_regulator.TabIndex = 11
        Me.gpb_regulator.TabStop = False
        Me.gpb_regulator.Text = "Power"
        '
        'cb_reg45
        '
        Me.cb_reg45.Location = New System.Drawing.Point(106, 31)
        Me.cb_reg45.Name = "cb_reg45"
        Me.cb_reg45.Size = New System.Drawing.Size(51, 20)
        Me.cb_reg45.TabIndex = 37
        Me.cb_reg45.Text = "OFF"
        Me.cb_reg45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cb_reg45.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.cb_reg45.UseVisualStyleBackColor = True
        '
        'pcb_reg45
        '
        Me.pcb_reg45.ErrorImage = Nothing
        Me.pcb_reg45.Image = My.Resources.Resources.reg_lighat_off
        Me.pcb_reg45.InitialImage = My.Resources.Resources.reg_lighat_off
        Me.pcb_reg45.Location = New System.Drawing.Point(106, 12)
        Me.pcb_reg45.Name = "pcb_reg45"
        Me.pcb_reg45.Size = New System.Drawing.Size(15, 15)
        Me.pcb_reg45.TabIndex = 35
        Me.pcb_reg45.TabStop = False
        '
        'cb_reg33
        '
        Me.cb_reg33.Location = New System.Drawing.Point(58, 31)
        Me.cb_reg33.Name = "cb_reg33"
        Me.cb_reg33.Size = New System.Drawing.Size(51, 20)
        Me.cb_reg33.TabIndex = 34
        Me.cb_reg33.Text = "OFF"
        Me.cb_reg33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cb_reg33.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.cb_reg33.UseVisualStyleBackColor = True
        '
        'cb_reg12
        '
        Me.cb_reg12.Location = New System.Drawing.Point(9, 31)
        Me.cb_reg12.Name = "cb_reg12"
        Me.cb_reg12.Size = New System.Drawing.Size(51, 20)
        Me.cb_reg12.TabIndex = 0
        Me.cb_reg12.Text = "OFF"
        Me.cb_reg12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cb_reg12.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.cb_reg12.UseVisualStyleBackColor = True
        '
        'pcb_reg12
        '
        Me.pcb_reg12.ErrorImage = Nothing
        Me.pcb_reg12.Image = My.Resources.Resources.reg_lighat_off
        Me.pcb_reg12.InitialImage = My.Resources.Resources.reg_lighat_off
        Me.pcb_reg12.Location = New System.Drawing.Point(9, 12)
        Me.pcb_reg12.Name = "pcb_reg12"
        Me.pcb_reg12.Size = New System.Drawing.Size(15, 15)
        Me.pcb_reg12.TabIndex = 22
        Me.pcb_reg12.TabStop = False
        '
        'pcb_reg58
        '
        Me.pcb_reg58.ErrorImage = Nothing
        Me.pcb_reg58.Image = My.Resources.Resources.reg_lighat_off
        Me.pcb_reg58.InitialImage = My.Resources.Resources.reg_lighat_off
        Me.pcb_reg58.Location = New System.Drawing.Point(153, 12)
        Me.pcb_reg58.Name = "pcb_reg58"
        Me.pcb_reg58.Size = New System.Drawing.Size(15, 15)
        Me.pcb_reg58.TabIndex = 30
        Me.pcb_reg58.TabStop = False
        '
        'pcb_reg33
        '
        Me.pcb_reg33.ErrorImage = Nothing
        Me.pcb_reg33.Image = My.Resources.Resources.reg_lighat_off
        Me.pcb_reg33.InitialImage = My.Resources.Resources.reg_lighat_off
        Me.pcb_reg33.Location = New System.Drawing.Point(58, 12)
        Me.pcb_reg33.Name = "pcb_reg33"
        Me.pcb_reg33.Size = New System.Drawing.Size(15, 15)
        Me.pcb_reg33.TabIndex = 26
        Me.pcb_reg33.TabStop = False
        '
        'lb_reg12
        '
        Me.lb_reg12.AutoSize = True
        Me.lb_reg12.Location = New System.Drawing.Point(24, 15)
        Me.lb_reg12.Name = "lb_reg12"
        Me.lb_reg12.Size = New System.Drawing.Size(27, 12)
        Me.lb_reg12.TabIndex = 25
        Me.lb_reg12.Text = "1.2V"
        '
        'lb_reg33
        '
        Me.lb_reg33.AutoSize = True
        Me.lb_reg33.Location = New System.Drawing.Point(73, 15)
        Me.lb_reg33.Name = "lb_reg33"
        Me.lb_reg33.Size = New System.Drawing.Size(27, 12)
        Me.lb_reg33.TabIndex = 29
        Me.lb_reg33.Text = "3.3V"
        '
        'lb_reg45
        '
        Me.lb_reg45.AutoSize = True
        Me.lb_reg45.Location = New System.Drawing.Point(121, 15)
        Me.lb_reg45.Name = "lb_reg45"
        Me.lb_reg45.Size = New System.Drawing.Size(27, 12)
        Me.lb_reg45.TabIndex = 36
        Me.lb_reg45.Text = "4.5V"
        '
        'lb_reg58
        '
        Me.lb_reg58.AutoSize = True
        Me.lb_reg58.Location = New System.Drawing.Point(168, 15)
        Me.lb_reg58.Name = "lb_reg58"
        Me.lb_reg58.Size = New System.Drawing.Size(27, 12)
        Me.lb_reg58.TabIndex = 31
        Me.lb_reg58.Text = "5.8V"
        '
        'TabPage10
        '
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(456, 454)
        Me.TabPage10.TabIndex = 0
        Me.TabPage10.Text = "TabPage10"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Location = New System.Drawing.Point(1000, 56)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(464, 480)
        Me.TabControl1.TabIndex = 13
        '
        'cbShowCoeff
        '
        Me.cbShowCoeff.Location = New System.Drawing.Point(904, 52)
        Me.cbShowCoeff.Name = "cbShowCoeff"
        Me.cbShowCoeff.Size = New System.Drawing.Size(90, 20)
        Me.cbShowCoeff.TabIndex = 35
        Me.cbShowCoeff.Text = "show Coeff"
        Me.cbShowCoeff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbShowCoeff.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.cbShowCoeff.UseVisualStyleBackColor = True
        '
        'gbProcess
        '
        Me.gbProcess.Controls.Add(Me.btnWritePowerMode)
        Me.gbProcess.Controls.Add(Me.btnEvaPowerMode)
        Me.gbProcess.Location = New System.Drawing.Point(1004, 2)
        Me.gbProcess.Name = "gbProcess"
        Me.gbProcess.Size = New System.Drawing.Size(115, 53)
        Me.gbProcess.TabIndex = 13
        Me.gbProcess.TabStop = False
        Me.gbProcess.Text = "Process"
        '
        'btnWritePowerMode
        '
        Me.btnWritePowerMode.Location = New System.Drawing.Point(65, 18)
        Me.btnWritePowerMode.Name = "btnWritePowerMode"
        Me.btnWritePowerMode.Size = New System.Drawing.Size(44, 20)
        Me.btnWritePowerMode.TabIndex = 1
        Me.btnWritePowerMode.Text = "Write"
        Me.btnWritePowerMode.UseVisualStyleBackColor = True
        '
        'btnEvaPowerMode
        '
        Me.btnEvaPowerMode.Location = New System.Drawing.Point(6, 18)
        Me.btnEvaPowerMode.Name = "btnEvaPowerMode"
        Me.btnEvaPowerMode.Size = New System.Drawing.Size(44, 20)
        Me.btnEvaPowerMode.TabIndex = 0
        Me.btnEvaPowerMode.Text = "Eva"
        Me.btnEvaPowerMode.UseVisualStyleBackColor = True
        '
        'btnPower
        '
        Me.btnPower.Location = New System.Drawing.Point(9, 11)
        Me.btnPower.Name = "btnPower"
        Me.btnPower.Size = New System.Drawing.Size(91, 37)
        Me.btnPower.TabIndex = 38
        Me.btnPower.Text = "ON/OFF"
        Me.btnPower.UseVisualStyleBackColor = True
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1465, 764)
        Me.Controls.Add(Me.gbProcess)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.gpb_regulator)
        Me.Controls.Add(Me.gpbAfeReset)
        Me.Controls.Add(Me.gpbProtocolSelect)
        Me.Controls.Add(Me.gpbComSelect)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cbShowCoeff)
        Me.Controls.Add(Me.tbcMain)
        Me.Name = "MainForm"
        Me.Text = "Force Sensor Evaluation Program"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.tbcMain.ResumeLayout(False)
        Me.gpbAfeReset.ResumeLayout(False)
        Me.gpbProtocolSelect.ResumeLayout(False)
        Me.gpbProtocolSelect.PerformLayout()
        Me.gbxI2cSlaveAddress.ResumeLayout(False)
        Me.gbxI2cSlaveAddress.PerformLayout()
        Me.gpbComSelect.ResumeLayout(False)
        Me.gpbComSelect.PerformLayout()
        Me.gpb_regulator.ResumeLayout(False)
        Me.gpb_regulator.PerformLayout()
        CType(Me.pcb_reg45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcb_reg12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcb_reg58, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcb_reg33, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.gbProcess.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tbcMain As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents gpbAfeReset As System.Windows.Forms.GroupBox
    Friend WithEvents btnAfeReset As System.Windows.Forms.Button
    Friend WithEvents gpbProtocolSelect As System.Windows.Forms.GroupBox
    Friend WithEvents rdbSpiSelect As System.Windows.Forms.RadioButton
    Friend WithEvents rdbI2cSelect As System.Windows.Forms.RadioButton
    Friend WithEvents gpbComSelect As System.Windows.Forms.GroupBox
    Friend WithEvents btnSetComport As System.Windows.Forms.Button
    Friend WithEvents gpb_regulator As System.Windows.Forms.GroupBox
    Friend WithEvents pcb_reg12 As System.Windows.Forms.PictureBox
    Friend WithEvents lb_reg33 As System.Windows.Forms.Label
    Friend WithEvents pcb_reg33 As System.Windows.Forms.PictureBox
    Friend WithEvents lb_reg12 As System.Windows.Forms.Label
    Friend WithEvents lb_reg58 As System.Windows.Forms.Label
    Friend WithEvents pcb_reg58 As System.Windows.Forms.PictureBox
    Friend WithEvents cb_reg12 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_reg33 As System.Windows.Forms.CheckBox
    Friend WithEvents btnSetI2CSlaveAddress As System.Windows.Forms.Button
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TSSL_Version As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TSSL_FirmVersion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents cbShowCoeff As System.Windows.Forms.CheckBox
    Friend WithEvents gbProcess As System.Windows.Forms.GroupBox
    Friend WithEvents btnWritePowerMode As System.Windows.Forms.Button
    Friend WithEvents btnEvaPowerMode As System.Windows.Forms.Button
    Friend WithEvents cb_reg45 As System.Windows.Forms.CheckBox
    Friend WithEvents lb_reg45 As System.Windows.Forms.Label
    Friend WithEvents pcb_reg45 As System.Windows.Forms.PictureBox
    Friend WithEvents gbxI2cSlaveAddress As System.Windows.Forms.GroupBox
    Friend WithEvents tspbProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tbxSlaveAddr_Mz As System.Windows.Forms.TextBox
    Friend WithEvents tbxSlaveAddr_My As System.Windows.Forms.TextBox
    Friend WithEvents tbxSlaveAddr_Mx As System.Windows.Forms.TextBox
    Friend WithEvents tbxSlaveAddr_Fz As System.Windows.Forms.TextBox
    Friend WithEvents tbxSlaveAddr_Fy As System.Windows.Forms.TextBox
    Friend WithEvents tbxSlaveAddr_Fx As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnInitSlaveAddr As System.Windows.Forms.Button
    Friend WithEvents cbxPortName3 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxPortName2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxPortName1 As System.Windows.Forms.ComboBox
    Friend WithEvents tbPortName3 As System.Windows.Forms.Label
    Friend WithEvents tbPortName2 As System.Windows.Forms.Label
    Friend WithEvents tbPortName1 As System.Windows.Forms.Label
    Friend WithEvents tbPortName0 As System.Windows.Forms.Label
    Friend WithEvents cbxPortName0 As System.Windows.Forms.ComboBox
    Friend WithEvents btnPower As System.Windows.Forms.Button

End Class
