Partial Class TabCmd
    Inherits System.Windows.Forms.UserControl

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxbResult = New System.Windows.Forms.TextBox
        Me.gpbStatus = New System.Windows.Forms.GroupBox
        Me.tcStatus = New System.Windows.Forms.TabControl
        Me.tpFx = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PcbEN_NVMSW_Fx = New System.Windows.Forms.PictureBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.PcbEN_EXPSW_Fx = New System.Windows.Forms.PictureBox
        Me.PcbEN_REG_Fx = New System.Windows.Forms.PictureBox
        Me.PcbRSTB_Fx = New System.Windows.Forms.PictureBox
        Me.PcbEN_POR12_Fx = New System.Windows.Forms.PictureBox
        Me.PcbEN_SEQ_Fx = New System.Windows.Forms.PictureBox
        Me.PcbEN_INOSC_Fx = New System.Windows.Forms.PictureBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.PcbEN_EXOSC_Fx = New System.Windows.Forms.PictureBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.tpFy = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PcbEN_NVMSW_Fy = New System.Windows.Forms.PictureBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.PcbEN_EXPSW_Fy = New System.Windows.Forms.PictureBox
        Me.PcbEN_REG_Fy = New System.Windows.Forms.PictureBox
        Me.PcbRSTB_Fy = New System.Windows.Forms.PictureBox
        Me.PcbEN_POR12_Fy = New System.Windows.Forms.PictureBox
        Me.PcbEN_SEQ_Fy = New System.Windows.Forms.PictureBox
        Me.PcbEN_INOSC_Fy = New System.Windows.Forms.PictureBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.PcbEN_EXOSC_Fy = New System.Windows.Forms.PictureBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.tpFz = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.PcbEN_NVMSW_Fz = New System.Windows.Forms.PictureBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.PcbEN_EXPSW_Fz = New System.Windows.Forms.PictureBox
        Me.PcbEN_REG_Fz = New System.Windows.Forms.PictureBox
        Me.PcbRSTB_Fz = New System.Windows.Forms.PictureBox
        Me.PcbEN_POR12_Fz = New System.Windows.Forms.PictureBox
        Me.PcbEN_SEQ_Fz = New System.Windows.Forms.PictureBox
        Me.PcbEN_INOSC_Fz = New System.Windows.Forms.PictureBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.PcbEN_EXOSC_Fz = New System.Windows.Forms.PictureBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.tpMx = New System.Windows.Forms.TabPage
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.PcbEN_NVMSW_Mx = New System.Windows.Forms.PictureBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.PcbEN_EXPSW_Mx = New System.Windows.Forms.PictureBox
        Me.PcbEN_REG_Mx = New System.Windows.Forms.PictureBox
        Me.PcbRSTB_Mx = New System.Windows.Forms.PictureBox
        Me.PcbEN_POR12_Mx = New System.Windows.Forms.PictureBox
        Me.PcbEN_SEQ_Mx = New System.Windows.Forms.PictureBox
        Me.PcbEN_INOSC_Mx = New System.Windows.Forms.PictureBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.PcbEN_EXOSC_Mx = New System.Windows.Forms.PictureBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.tpMy = New System.Windows.Forms.TabPage
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.PcbEN_NVMSW_My = New System.Windows.Forms.PictureBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.PcbEN_EXPSW_My = New System.Windows.Forms.PictureBox
        Me.PcbEN_REG_My = New System.Windows.Forms.PictureBox
        Me.PcbRSTB_My = New System.Windows.Forms.PictureBox
        Me.PcbEN_POR12_My = New System.Windows.Forms.PictureBox
        Me.PcbEN_SEQ_My = New System.Windows.Forms.PictureBox
        Me.PcbEN_INOSC_My = New System.Windows.Forms.PictureBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.PcbEN_EXOSC_My = New System.Windows.Forms.PictureBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.tpMz = New System.Windows.Forms.TabPage
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.PcbEN_NVMSW_Mz = New System.Windows.Forms.PictureBox
        Me.Label77 = New System.Windows.Forms.Label
        Me.PcbEN_EXPSW_Mz = New System.Windows.Forms.PictureBox
        Me.PcbEN_REG_Mz = New System.Windows.Forms.PictureBox
        Me.PcbRSTB_Mz = New System.Windows.Forms.PictureBox
        Me.PcbEN_POR12_Mz = New System.Windows.Forms.PictureBox
        Me.PcbEN_SEQ_Mz = New System.Windows.Forms.PictureBox
        Me.PcbEN_INOSC_Mz = New System.Windows.Forms.PictureBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.PcbEN_EXOSC_Mz = New System.Windows.Forms.PictureBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TxtState = New System.Windows.Forms.TextBox
        Me.TxbStatus = New System.Windows.Forms.TextBox
        Me.BtnStatusRead = New System.Windows.Forms.Button
        Me.BtnResultRead = New System.Windows.Forms.Button
        Me.BtnActiveset = New System.Windows.Forms.Button
        Me.CmbResult = New System.Windows.Forms.ComboBox
        Me.CmbActive = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.BtnResetAll = New System.Windows.Forms.Button
        Me.BtnReset = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.BtnShutdown = New System.Windows.Forms.Button
        Me.BtnStandby = New System.Windows.Forms.Button
        Me.BtnIdle = New System.Windows.Forms.Button
        Me.btnTemp = New System.Windows.Forms.Button
        Me.tbxFileName = New System.Windows.Forms.TextBox
        Me.tbxCount = New System.Windows.Forms.TextBox
        Me.btnPress = New System.Windows.Forms.Button
        Me.TbxTimes = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.TbxWaitTime = New System.Windows.Forms.TextBox
        Me.Button8 = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.ButtonCICRST = New System.Windows.Forms.Button
        Me.btnTempLog = New System.Windows.Forms.Button
        Me.tbxFname = New System.Windows.Forms.TextBox
        Me.btnCICrst2 = New System.Windows.Forms.Button
        Me.btnPSRR = New System.Windows.Forms.Button
        Me.cbmMode = New System.Windows.Forms.ComboBox
        Me.cmbItem = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.CmbTrim = New System.Windows.Forms.ComboBox
        Me.tbx74h = New System.Windows.Forms.TextBox
        Me.tbx73h = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.gpbTrim = New System.Windows.Forms.GroupBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.tbxR71h = New System.Windows.Forms.TextBox
        Me.tbxR73h = New System.Windows.Forms.TextBox
        Me.tbxR74h = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.tbx71h = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.btndataget = New System.Windows.Forms.Button
        Me.btnStop = New System.Windows.Forms.Button
        Me.tbxTest = New System.Windows.Forms.TextBox
        Me.btnStopC = New System.Windows.Forms.Button
        Me.btnSt = New System.Windows.Forms.Button
        Me.btnR = New System.Windows.Forms.Button
        Me.btnCreateTempData = New System.Windows.Forms.Button
        Me.btnCheckI2CAddress = New System.Windows.Forms.Button
        Me.tbxI2CAddress = New System.Windows.Forms.TextBox
        Me.gbxCommand = New System.Windows.Forms.GroupBox
        Me.gbxSelectAfe = New System.Windows.Forms.GroupBox
        Me.cbxSelectAfe = New System.Windows.Forms.ComboBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.gpbStatus.SuspendLayout()
        Me.tcStatus.SuspendLayout()
        Me.tpFx.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PcbEN_NVMSW_Fx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_EXPSW_Fx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_REG_Fx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbRSTB_Fx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_POR12_Fx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_SEQ_Fx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_INOSC_Fx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_EXOSC_Fx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpFy.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PcbEN_NVMSW_Fy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_EXPSW_Fy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_REG_Fy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbRSTB_Fy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_POR12_Fy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_SEQ_Fy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_INOSC_Fy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_EXOSC_Fy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpFz.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PcbEN_NVMSW_Fz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_EXPSW_Fz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_REG_Fz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbRSTB_Fz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_POR12_Fz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_SEQ_Fz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_INOSC_Fz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_EXOSC_Fz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpMx.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.PcbEN_NVMSW_Mx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_EXPSW_Mx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_REG_Mx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbRSTB_Mx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_POR12_Mx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_SEQ_Mx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_INOSC_Mx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_EXOSC_Mx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpMy.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.PcbEN_NVMSW_My, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_EXPSW_My, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_REG_My, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbRSTB_My, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_POR12_My, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_SEQ_My, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_INOSC_My, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_EXOSC_My, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpMz.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.PcbEN_NVMSW_Mz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_EXPSW_Mz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_REG_Mz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbRSTB_Mz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_POR12_Mz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_SEQ_Mz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_INOSC_Mz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbEN_EXOSC_Mz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbTrim.SuspendLayout()
        Me.gbxCommand.SuspendLayout()
        Me.gbxSelectAfe.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxbResult
        '
        Me.TxbResult.Location = New System.Drawing.Point(236, 270)
        Me.TxbResult.Name = "TxbResult"
        Me.TxbResult.ReadOnly = True
        Me.TxbResult.Size = New System.Drawing.Size(373, 19)
        Me.TxbResult.TabIndex = 49
        '
        'gpbStatus
        '
        Me.gpbStatus.Controls.Add(Me.tcStatus)
        Me.gpbStatus.Controls.Add(Me.Label8)
        Me.gpbStatus.Controls.Add(Me.TxtState)
        Me.gpbStatus.Controls.Add(Me.TxbStatus)
        Me.gpbStatus.Controls.Add(Me.BtnStatusRead)
        Me.gpbStatus.Location = New System.Drawing.Point(238, 18)
        Me.gpbStatus.Name = "gpbStatus"
        Me.gpbStatus.Size = New System.Drawing.Size(373, 237)
        Me.gpbStatus.TabIndex = 48
        Me.gpbStatus.TabStop = False
        Me.gpbStatus.Text = "Status"
        '
        'tcStatus
        '
        Me.tcStatus.Controls.Add(Me.tpFx)
        Me.tcStatus.Controls.Add(Me.tpFy)
        Me.tcStatus.Controls.Add(Me.tpFz)
        Me.tcStatus.Controls.Add(Me.tpMx)
        Me.tcStatus.Controls.Add(Me.tpMy)
        Me.tcStatus.Controls.Add(Me.tpMz)
        Me.tcStatus.Location = New System.Drawing.Point(52, 88)
        Me.tcStatus.Name = "tcStatus"
        Me.tcStatus.SelectedIndex = 0
        Me.tcStatus.Size = New System.Drawing.Size(255, 143)
        Me.tcStatus.TabIndex = 21
        '
        'tpFx
        '
        Me.tpFx.BackColor = System.Drawing.SystemColors.Control
        Me.tpFx.Controls.Add(Me.Panel1)
        Me.tpFx.Location = New System.Drawing.Point(4, 22)
        Me.tpFx.Name = "tpFx"
        Me.tpFx.Padding = New System.Windows.Forms.Padding(3)
        Me.tpFx.Size = New System.Drawing.Size(247, 117)
        Me.tpFx.TabIndex = 0
        Me.tpFx.Text = "Fx"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PcbEN_NVMSW_Fx)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.PcbEN_EXPSW_Fx)
        Me.Panel1.Controls.Add(Me.PcbEN_REG_Fx)
        Me.Panel1.Controls.Add(Me.PcbRSTB_Fx)
        Me.Panel1.Controls.Add(Me.PcbEN_POR12_Fx)
        Me.Panel1.Controls.Add(Me.PcbEN_SEQ_Fx)
        Me.Panel1.Controls.Add(Me.PcbEN_INOSC_Fx)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.PcbEN_EXOSC_Fx)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Location = New System.Drawing.Point(17, 9)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(213, 99)
        Me.Panel1.TabIndex = 100
        '
        'PcbEN_NVMSW_Fx
        '
        Me.PcbEN_NVMSW_Fx.Image = My.Resources.Resources.Light_off
        Me.PcbEN_NVMSW_Fx.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_NVMSW_Fx.Location = New System.Drawing.Point(191, 74)
        Me.PcbEN_NVMSW_Fx.Name = "PcbEN_NVMSW_Fx"
        Me.PcbEN_NVMSW_Fx.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_NVMSW_Fx.TabIndex = 36
        Me.PcbEN_NVMSW_Fx.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(21, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(47, 12)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "EN_REG"
        '
        'PcbEN_EXPSW_Fx
        '
        Me.PcbEN_EXPSW_Fx.Image = My.Resources.Resources.Light_off
        Me.PcbEN_EXPSW_Fx.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_EXPSW_Fx.Location = New System.Drawing.Point(191, 52)
        Me.PcbEN_EXPSW_Fx.Name = "PcbEN_EXPSW_Fx"
        Me.PcbEN_EXPSW_Fx.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_EXPSW_Fx.TabIndex = 35
        Me.PcbEN_EXPSW_Fx.TabStop = False
        '
        'PcbEN_REG_Fx
        '
        Me.PcbEN_REG_Fx.ErrorImage = Nothing
        Me.PcbEN_REG_Fx.Image = My.Resources.Resources.Light_off
        Me.PcbEN_REG_Fx.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_REG_Fx.Location = New System.Drawing.Point(73, 7)
        Me.PcbEN_REG_Fx.Name = "PcbEN_REG_Fx"
        Me.PcbEN_REG_Fx.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_REG_Fx.TabIndex = 21
        Me.PcbEN_REG_Fx.TabStop = False
        '
        'PcbRSTB_Fx
        '
        Me.PcbRSTB_Fx.Image = My.Resources.Resources.Light_off
        Me.PcbRSTB_Fx.InitialImage = My.Resources.Resources.Light_off
        Me.PcbRSTB_Fx.Location = New System.Drawing.Point(191, 30)
        Me.PcbRSTB_Fx.Name = "PcbRSTB_Fx"
        Me.PcbRSTB_Fx.Size = New System.Drawing.Size(15, 15)
        Me.PcbRSTB_Fx.TabIndex = 34
        Me.PcbRSTB_Fx.TabStop = False
        '
        'PcbEN_POR12_Fx
        '
        Me.PcbEN_POR12_Fx.Image = My.Resources.Resources.Light_off
        Me.PcbEN_POR12_Fx.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_POR12_Fx.Location = New System.Drawing.Point(73, 30)
        Me.PcbEN_POR12_Fx.Name = "PcbEN_POR12_Fx"
        Me.PcbEN_POR12_Fx.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_POR12_Fx.TabIndex = 22
        Me.PcbEN_POR12_Fx.TabStop = False
        '
        'PcbEN_SEQ_Fx
        '
        Me.PcbEN_SEQ_Fx.Image = My.Resources.Resources.Light_off
        Me.PcbEN_SEQ_Fx.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_SEQ_Fx.Location = New System.Drawing.Point(191, 7)
        Me.PcbEN_SEQ_Fx.Name = "PcbEN_SEQ_Fx"
        Me.PcbEN_SEQ_Fx.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_SEQ_Fx.TabIndex = 33
        Me.PcbEN_SEQ_Fx.TabStop = False
        '
        'PcbEN_INOSC_Fx
        '
        Me.PcbEN_INOSC_Fx.Image = My.Resources.Resources.Light_off
        Me.PcbEN_INOSC_Fx.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_INOSC_Fx.Location = New System.Drawing.Point(73, 51)
        Me.PcbEN_INOSC_Fx.Name = "PcbEN_INOSC_Fx"
        Me.PcbEN_INOSC_Fx.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_INOSC_Fx.TabIndex = 23
        Me.PcbEN_INOSC_Fx.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(123, 77)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 12)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "EN_NVMSW"
        '
        'PcbEN_EXOSC_Fx
        '
        Me.PcbEN_EXOSC_Fx.Image = My.Resources.Resources.Light_off
        Me.PcbEN_EXOSC_Fx.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_EXOSC_Fx.Location = New System.Drawing.Point(73, 74)
        Me.PcbEN_EXOSC_Fx.Name = "PcbEN_EXOSC_Fx"
        Me.PcbEN_EXOSC_Fx.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_EXOSC_Fx.TabIndex = 24
        Me.PcbEN_EXOSC_Fx.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(127, 55)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(61, 12)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "EN_EXPSW"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 33)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 12)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "EN_POR12"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(153, 33)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 12)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "RSTB"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(11, 55)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 12)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "EN_INOSC"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(142, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(46, 12)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "EN_SEQ"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 77)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(61, 12)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "EN_EXOSC"
        '
        'tpFy
        '
        Me.tpFy.BackColor = System.Drawing.SystemColors.Control
        Me.tpFy.Controls.Add(Me.Panel2)
        Me.tpFy.Location = New System.Drawing.Point(4, 22)
        Me.tpFy.Name = "tpFy"
        Me.tpFy.Padding = New System.Windows.Forms.Padding(3)
        Me.tpFy.Size = New System.Drawing.Size(247, 117)
        Me.tpFy.TabIndex = 1
        Me.tpFy.Text = "Fy"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PcbEN_NVMSW_Fy)
        Me.Panel2.Controls.Add(Me.Label45)
        Me.Panel2.Controls.Add(Me.PcbEN_EXPSW_Fy)
        Me.Panel2.Controls.Add(Me.PcbEN_REG_Fy)
        Me.Panel2.Controls.Add(Me.PcbRSTB_Fy)
        Me.Panel2.Controls.Add(Me.PcbEN_POR12_Fy)
        Me.Panel2.Controls.Add(Me.PcbEN_SEQ_Fy)
        Me.Panel2.Controls.Add(Me.PcbEN_INOSC_Fy)
        Me.Panel2.Controls.Add(Me.Label46)
        Me.Panel2.Controls.Add(Me.PcbEN_EXOSC_Fy)
        Me.Panel2.Controls.Add(Me.Label47)
        Me.Panel2.Controls.Add(Me.Label48)
        Me.Panel2.Controls.Add(Me.Label49)
        Me.Panel2.Controls.Add(Me.Label50)
        Me.Panel2.Controls.Add(Me.Label51)
        Me.Panel2.Controls.Add(Me.Label52)
        Me.Panel2.Location = New System.Drawing.Point(17, 9)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(213, 99)
        Me.Panel2.TabIndex = 101
        '
        'PcbEN_NVMSW_Fy
        '
        Me.PcbEN_NVMSW_Fy.Image = My.Resources.Resources.Light_off
        Me.PcbEN_NVMSW_Fy.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_NVMSW_Fy.Location = New System.Drawing.Point(191, 74)
        Me.PcbEN_NVMSW_Fy.Name = "PcbEN_NVMSW_Fy"
        Me.PcbEN_NVMSW_Fy.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_NVMSW_Fy.TabIndex = 36
        Me.PcbEN_NVMSW_Fy.TabStop = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(21, 10)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(47, 12)
        Me.Label45.TabIndex = 25
        Me.Label45.Text = "EN_REG"
        '
        'PcbEN_EXPSW_Fy
        '
        Me.PcbEN_EXPSW_Fy.Image = My.Resources.Resources.Light_off
        Me.PcbEN_EXPSW_Fy.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_EXPSW_Fy.Location = New System.Drawing.Point(191, 52)
        Me.PcbEN_EXPSW_Fy.Name = "PcbEN_EXPSW_Fy"
        Me.PcbEN_EXPSW_Fy.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_EXPSW_Fy.TabIndex = 35
        Me.PcbEN_EXPSW_Fy.TabStop = False
        '
        'PcbEN_REG_Fy
        '
        Me.PcbEN_REG_Fy.ErrorImage = Nothing
        Me.PcbEN_REG_Fy.Image = My.Resources.Resources.Light_off
        Me.PcbEN_REG_Fy.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_REG_Fy.Location = New System.Drawing.Point(73, 7)
        Me.PcbEN_REG_Fy.Name = "PcbEN_REG_Fy"
        Me.PcbEN_REG_Fy.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_REG_Fy.TabIndex = 21
        Me.PcbEN_REG_Fy.TabStop = False
        '
        'PcbRSTB_Fy
        '
        Me.PcbRSTB_Fy.Image = My.Resources.Resources.Light_off
        Me.PcbRSTB_Fy.InitialImage = My.Resources.Resources.Light_off
        Me.PcbRSTB_Fy.Location = New System.Drawing.Point(191, 30)
        Me.PcbRSTB_Fy.Name = "PcbRSTB_Fy"
        Me.PcbRSTB_Fy.Size = New System.Drawing.Size(15, 15)
        Me.PcbRSTB_Fy.TabIndex = 34
        Me.PcbRSTB_Fy.TabStop = False
        '
        'PcbEN_POR12_Fy
        '
        Me.PcbEN_POR12_Fy.Image = My.Resources.Resources.Light_off
        Me.PcbEN_POR12_Fy.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_POR12_Fy.Location = New System.Drawing.Point(73, 30)
        Me.PcbEN_POR12_Fy.Name = "PcbEN_POR12_Fy"
        Me.PcbEN_POR12_Fy.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_POR12_Fy.TabIndex = 22
        Me.PcbEN_POR12_Fy.TabStop = False
        '
        'PcbEN_SEQ_Fy
        '
        Me.PcbEN_SEQ_Fy.Image = My.Resources.Resources.Light_off
        Me.PcbEN_SEQ_Fy.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_SEQ_Fy.Location = New System.Drawing.Point(191, 7)
        Me.PcbEN_SEQ_Fy.Name = "PcbEN_SEQ_Fy"
        Me.PcbEN_SEQ_Fy.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_SEQ_Fy.TabIndex = 33
        Me.PcbEN_SEQ_Fy.TabStop = False
        '
        'PcbEN_INOSC_Fy
        '
        Me.PcbEN_INOSC_Fy.Image = My.Resources.Resources.Light_off
        Me.PcbEN_INOSC_Fy.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_INOSC_Fy.Location = New System.Drawing.Point(73, 51)
        Me.PcbEN_INOSC_Fy.Name = "PcbEN_INOSC_Fy"
        Me.PcbEN_INOSC_Fy.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_INOSC_Fy.TabIndex = 23
        Me.PcbEN_INOSC_Fy.TabStop = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(123, 77)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(65, 12)
        Me.Label46.TabIndex = 32
        Me.Label46.Text = "EN_NVMSW"
        '
        'PcbEN_EXOSC_Fy
        '
        Me.PcbEN_EXOSC_Fy.Image = My.Resources.Resources.Light_off
        Me.PcbEN_EXOSC_Fy.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_EXOSC_Fy.Location = New System.Drawing.Point(73, 74)
        Me.PcbEN_EXOSC_Fy.Name = "PcbEN_EXOSC_Fy"
        Me.PcbEN_EXOSC_Fy.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_EXOSC_Fy.TabIndex = 24
        Me.PcbEN_EXOSC_Fy.TabStop = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(127, 55)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(61, 12)
        Me.Label47.TabIndex = 31
        Me.Label47.Text = "EN_EXPSW"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(10, 33)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(59, 12)
        Me.Label48.TabIndex = 26
        Me.Label48.Text = "EN_POR12"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(153, 33)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(35, 12)
        Me.Label49.TabIndex = 30
        Me.Label49.Text = "RSTB"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(11, 55)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(58, 12)
        Me.Label50.TabIndex = 27
        Me.Label50.Text = "EN_INOSC"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(142, 10)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(46, 12)
        Me.Label51.TabIndex = 29
        Me.Label51.Text = "EN_SEQ"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(8, 77)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(61, 12)
        Me.Label52.TabIndex = 28
        Me.Label52.Text = "EN_EXOSC"
        '
        'tpFz
        '
        Me.tpFz.BackColor = System.Drawing.SystemColors.Control
        Me.tpFz.Controls.Add(Me.Panel3)
        Me.tpFz.Location = New System.Drawing.Point(4, 22)
        Me.tpFz.Name = "tpFz"
        Me.tpFz.Size = New System.Drawing.Size(247, 117)
        Me.tpFz.TabIndex = 2
        Me.tpFz.Text = "Fz"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.PcbEN_NVMSW_Fz)
        Me.Panel3.Controls.Add(Me.Label53)
        Me.Panel3.Controls.Add(Me.PcbEN_EXPSW_Fz)
        Me.Panel3.Controls.Add(Me.PcbEN_REG_Fz)
        Me.Panel3.Controls.Add(Me.PcbRSTB_Fz)
        Me.Panel3.Controls.Add(Me.PcbEN_POR12_Fz)
        Me.Panel3.Controls.Add(Me.PcbEN_SEQ_Fz)
        Me.Panel3.Controls.Add(Me.PcbEN_INOSC_Fz)
        Me.Panel3.Controls.Add(Me.Label54)
        Me.Panel3.Controls.Add(Me.PcbEN_EXOSC_Fz)
        Me.Panel3.Controls.Add(Me.Label55)
        Me.Panel3.Controls.Add(Me.Label56)
        Me.Panel3.Controls.Add(Me.Label57)
        Me.Panel3.Controls.Add(Me.Label58)
        Me.Panel3.Controls.Add(Me.Label59)
        Me.Panel3.Controls.Add(Me.Label60)
        Me.Panel3.Location = New System.Drawing.Point(17, 9)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(213, 99)
        Me.Panel3.TabIndex = 101
        '
        'PcbEN_NVMSW_Fz
        '
        Me.PcbEN_NVMSW_Fz.Image = My.Resources.Resources.Light_off
        Me.PcbEN_NVMSW_Fz.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_NVMSW_Fz.Location = New System.Drawing.Point(191, 74)
        Me.PcbEN_NVMSW_Fz.Name = "PcbEN_NVMSW_Fz"
        Me.PcbEN_NVMSW_Fz.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_NVMSW_Fz.TabIndex = 36
        Me.PcbEN_NVMSW_Fz.TabStop = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(21, 10)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(47, 12)
        Me.Label53.TabIndex = 25
        Me.Label53.Text = "EN_REG"
        '
        'PcbEN_EXPSW_Fz
        '
        Me.PcbEN_EXPSW_Fz.Image = My.Resources.Resources.Light_off
        Me.PcbEN_EXPSW_Fz.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_EXPSW_Fz.Location = New System.Drawing.Point(191, 52)
        Me.PcbEN_EXPSW_Fz.Name = "PcbEN_EXPSW_Fz"
        Me.PcbEN_EXPSW_Fz.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_EXPSW_Fz.TabIndex = 35
        Me.PcbEN_EXPSW_Fz.TabStop = False
        '
        'PcbEN_REG_Fz
        '
        Me.PcbEN_REG_Fz.ErrorImage = Nothing
        Me.PcbEN_REG_Fz.Image = My.Resources.Resources.Light_off
        Me.PcbEN_REG_Fz.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_REG_Fz.Location = New System.Drawing.Point(73, 7)
        Me.PcbEN_REG_Fz.Name = "PcbEN_REG_Fz"
        Me.PcbEN_REG_Fz.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_REG_Fz.TabIndex = 21
        Me.PcbEN_REG_Fz.TabStop = False
        '
        'PcbRSTB_Fz
        '
        Me.PcbRSTB_Fz.Image = My.Resources.Resources.Light_off
        Me.PcbRSTB_Fz.InitialImage = My.Resources.Resources.Light_off
        Me.PcbRSTB_Fz.Location = New System.Drawing.Point(191, 30)
        Me.PcbRSTB_Fz.Name = "PcbRSTB_Fz"
        Me.PcbRSTB_Fz.Size = New System.Drawing.Size(15, 15)
        Me.PcbRSTB_Fz.TabIndex = 34
        Me.PcbRSTB_Fz.TabStop = False
        '
        'PcbEN_POR12_Fz
        '
        Me.PcbEN_POR12_Fz.Image = My.Resources.Resources.Light_off
        Me.PcbEN_POR12_Fz.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_POR12_Fz.Location = New System.Drawing.Point(73, 30)
        Me.PcbEN_POR12_Fz.Name = "PcbEN_POR12_Fz"
        Me.PcbEN_POR12_Fz.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_POR12_Fz.TabIndex = 22
        Me.PcbEN_POR12_Fz.TabStop = False
        '
        'PcbEN_SEQ_Fz
        '
        Me.PcbEN_SEQ_Fz.Image = My.Resources.Resources.Light_off
        Me.PcbEN_SEQ_Fz.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_SEQ_Fz.Location = New System.Drawing.Point(191, 7)
        Me.PcbEN_SEQ_Fz.Name = "PcbEN_SEQ_Fz"
        Me.PcbEN_SEQ_Fz.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_SEQ_Fz.TabIndex = 33
        Me.PcbEN_SEQ_Fz.TabStop = False
        '
        'PcbEN_INOSC_Fz
        '
        Me.PcbEN_INOSC_Fz.Image = My.Resources.Resources.Light_off
        Me.PcbEN_INOSC_Fz.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_INOSC_Fz.Location = New System.Drawing.Point(73, 51)
        Me.PcbEN_INOSC_Fz.Name = "PcbEN_INOSC_Fz"
        Me.PcbEN_INOSC_Fz.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_INOSC_Fz.TabIndex = 23
        Me.PcbEN_INOSC_Fz.TabStop = False
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(123, 77)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(65, 12)
        Me.Label54.TabIndex = 32
        Me.Label54.Text = "EN_NVMSW"
        '
        'PcbEN_EXOSC_Fz
        '
        Me.PcbEN_EXOSC_Fz.Image = My.Resources.Resources.Light_off
        Me.PcbEN_EXOSC_Fz.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_EXOSC_Fz.Location = New System.Drawing.Point(73, 74)
        Me.PcbEN_EXOSC_Fz.Name = "PcbEN_EXOSC_Fz"
        Me.PcbEN_EXOSC_Fz.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_EXOSC_Fz.TabIndex = 24
        Me.PcbEN_EXOSC_Fz.TabStop = False
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(127, 55)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(61, 12)
        Me.Label55.TabIndex = 31
        Me.Label55.Text = "EN_EXPSW"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(10, 33)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(59, 12)
        Me.Label56.TabIndex = 26
        Me.Label56.Text = "EN_POR12"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(153, 33)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(35, 12)
        Me.Label57.TabIndex = 30
        Me.Label57.Text = "RSTB"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(11, 55)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(58, 12)
        Me.Label58.TabIndex = 27
        Me.Label58.Text = "EN_INOSC"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(142, 10)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(46, 12)
        Me.Label59.TabIndex = 29
        Me.Label59.Text = "EN_SEQ"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(8, 77)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(61, 12)
        Me.Label60.TabIndex = 28
        Me.Label60.Text = "EN_EXOSC"
        '
        'tpMx
        '
        Me.tpMx.BackColor = System.Drawing.SystemColors.Control
        Me.tpMx.Controls.Add(Me.Panel4)
        Me.tpMx.Location = New System.Drawing.Point(4, 22)
        Me.tpMx.Name = "tpMx"
        Me.tpMx.Size = New System.Drawing.Size(247, 117)
        Me.tpMx.TabIndex = 3
        Me.tpMx.Text = "Mx"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.PcbEN_NVMSW_Mx)
        Me.Panel4.Controls.Add(Me.Label61)
        Me.Panel4.Controls.Add(Me.PcbEN_EXPSW_Mx)
        Me.Panel4.Controls.Add(Me.PcbEN_REG_Mx)
        Me.Panel4.Controls.Add(Me.PcbRSTB_Mx)
        Me.Panel4.Controls.Add(Me.PcbEN_POR12_Mx)
        Me.Panel4.Controls.Add(Me.PcbEN_SEQ_Mx)
        Me.Panel4.Controls.Add(Me.PcbEN_INOSC_Mx)
        Me.Panel4.Controls.Add(Me.Label62)
        Me.Panel4.Controls.Add(Me.PcbEN_EXOSC_Mx)
        Me.Panel4.Controls.Add(Me.Label63)
        Me.Panel4.Controls.Add(Me.Label64)
        Me.Panel4.Controls.Add(Me.Label65)
        Me.Panel4.Controls.Add(Me.Label66)
        Me.Panel4.Controls.Add(Me.Label67)
        Me.Panel4.Controls.Add(Me.Label68)
        Me.Panel4.Location = New System.Drawing.Point(17, 9)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(213, 99)
        Me.Panel4.TabIndex = 101
        '
        'PcbEN_NVMSW_Mx
        '
        Me.PcbEN_NVMSW_Mx.Image = My.Resources.Resources.Light_off
        Me.PcbEN_NVMSW_Mx.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_NVMSW_Mx.Location = New System.Drawing.Point(191, 74)
        Me.PcbEN_NVMSW_Mx.Name = "PcbEN_NVMSW_Mx"
        Me.PcbEN_NVMSW_Mx.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_NVMSW_Mx.TabIndex = 36
        Me.PcbEN_NVMSW_Mx.TabStop = False
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(21, 10)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(47, 12)
        Me.Label61.TabIndex = 25
        Me.Label61.Text = "EN_REG"
        '
        'PcbEN_EXPSW_Mx
        '
        Me.PcbEN_EXPSW_Mx.Image = My.Resources.Resources.Light_off
        Me.PcbEN_EXPSW_Mx.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_EXPSW_Mx.Location = New System.Drawing.Point(191, 52)
        Me.PcbEN_EXPSW_Mx.Name = "PcbEN_EXPSW_Mx"
        Me.PcbEN_EXPSW_Mx.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_EXPSW_Mx.TabIndex = 35
        Me.PcbEN_EXPSW_Mx.TabStop = False
        '
        'PcbEN_REG_Mx
        '
        Me.PcbEN_REG_Mx.ErrorImage = Nothing
        Me.PcbEN_REG_Mx.Image = My.Resources.Resources.Light_off
        Me.PcbEN_REG_Mx.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_REG_Mx.Location = New System.Drawing.Point(73, 7)
        Me.PcbEN_REG_Mx.Name = "PcbEN_REG_Mx"
        Me.PcbEN_REG_Mx.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_REG_Mx.TabIndex = 21
        Me.PcbEN_REG_Mx.TabStop = False
        '
        'PcbRSTB_Mx
        '
        Me.PcbRSTB_Mx.Image = My.Resources.Resources.Light_off
        Me.PcbRSTB_Mx.InitialImage = My.Resources.Resources.Light_off
        Me.PcbRSTB_Mx.Location = New System.Drawing.Point(191, 30)
        Me.PcbRSTB_Mx.Name = "PcbRSTB_Mx"
        Me.PcbRSTB_Mx.Size = New System.Drawing.Size(15, 15)
        Me.PcbRSTB_Mx.TabIndex = 34
        Me.PcbRSTB_Mx.TabStop = False
        '
        'PcbEN_POR12_Mx
        '
        Me.PcbEN_POR12_Mx.Image = My.Resources.Resources.Light_off
        Me.PcbEN_POR12_Mx.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_POR12_Mx.Location = New System.Drawing.Point(73, 30)
        Me.PcbEN_POR12_Mx.Name = "PcbEN_POR12_Mx"
        Me.PcbEN_POR12_Mx.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_POR12_Mx.TabIndex = 22
        Me.PcbEN_POR12_Mx.TabStop = False
        '
        'PcbEN_SEQ_Mx
        '
        Me.PcbEN_SEQ_Mx.Image = My.Resources.Resources.Light_off
        Me.PcbEN_SEQ_Mx.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_SEQ_Mx.Location = New System.Drawing.Point(191, 7)
        Me.PcbEN_SEQ_Mx.Name = "PcbEN_SEQ_Mx"
        Me.PcbEN_SEQ_Mx.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_SEQ_Mx.TabIndex = 33
        Me.PcbEN_SEQ_Mx.TabStop = False
        '
        'PcbEN_INOSC_Mx
        '
        Me.PcbEN_INOSC_Mx.Image = My.Resources.Resources.Light_off
        Me.PcbEN_INOSC_Mx.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_INOSC_Mx.Location = New System.Drawing.Point(73, 51)
        Me.PcbEN_INOSC_Mx.Name = "PcbEN_INOSC_Mx"
        Me.PcbEN_INOSC_Mx.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_INOSC_Mx.TabIndex = 23
        Me.PcbEN_INOSC_Mx.TabStop = False
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(123, 77)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(65, 12)
        Me.Label62.TabIndex = 32
        Me.Label62.Text = "EN_NVMSW"
        '
        'PcbEN_EXOSC_Mx
        '
        Me.PcbEN_EXOSC_Mx.Image = My.Resources.Resources.Light_off
        Me.PcbEN_EXOSC_Mx.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_EXOSC_Mx.Location = New System.Drawing.Point(73, 74)
        Me.PcbEN_EXOSC_Mx.Name = "PcbEN_EXOSC_Mx"
        Me.PcbEN_EXOSC_Mx.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_EXOSC_Mx.TabIndex = 24
        Me.PcbEN_EXOSC_Mx.TabStop = False
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(127, 55)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(61, 12)
        Me.Label63.TabIndex = 31
        Me.Label63.Text = "EN_EXPSW"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(10, 33)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(59, 12)
        Me.Label64.TabIndex = 26
        Me.Label64.Text = "EN_POR12"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(153, 33)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(35, 12)
        Me.Label65.TabIndex = 30
        Me.Label65.Text = "RSTB"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(11, 55)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(58, 12)
        Me.Label66.TabIndex = 27
        Me.Label66.Text = "EN_INOSC"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(142, 10)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(46, 12)
        Me.Label67.TabIndex = 29
        Me.Label67.Text = "EN_SEQ"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(8, 77)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(61, 12)
        Me.Label68.TabIndex = 28
        Me.Label68.Text = "EN_EXOSC"
        '
        'tpMy
        '
        Me.tpMy.BackColor = System.Drawing.SystemColors.Control
        Me.tpMy.Controls.Add(Me.Panel5)
        Me.tpMy.Location = New System.Drawing.Point(4, 22)
        Me.tpMy.Name = "tpMy"
        Me.tpMy.Size = New System.Drawing.Size(247, 117)
        Me.tpMy.TabIndex = 4
        Me.tpMy.Text = "My"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.PcbEN_NVMSW_My)
        Me.Panel5.Controls.Add(Me.Label69)
        Me.Panel5.Controls.Add(Me.PcbEN_EXPSW_My)
        Me.Panel5.Controls.Add(Me.PcbEN_REG_My)
        Me.Panel5.Controls.Add(Me.PcbRSTB_My)
        Me.Panel5.Controls.Add(Me.PcbEN_POR12_My)
        Me.Panel5.Controls.Add(Me.PcbEN_SEQ_My)
        Me.Panel5.Controls.Add(Me.PcbEN_INOSC_My)
        Me.Panel5.Controls.Add(Me.Label70)
        Me.Panel5.Controls.Add(Me.PcbEN_EXOSC_My)
        Me.Panel5.Controls.Add(Me.Label71)
        Me.Panel5.Controls.Add(Me.Label72)
        Me.Panel5.Controls.Add(Me.Label73)
        Me.Panel5.Controls.Add(Me.Label74)
        Me.Panel5.Controls.Add(Me.Label75)
        Me.Panel5.Controls.Add(Me.Label76)
        Me.Panel5.Location = New System.Drawing.Point(17, 9)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(213, 99)
        Me.Panel5.TabIndex = 101
        '
        'PcbEN_NVMSW_My
        '
        Me.PcbEN_NVMSW_My.Image = My.Resources.Resources.Light_off
        Me.PcbEN_NVMSW_My.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_NVMSW_My.Location = New System.Drawing.Point(191, 74)
        Me.PcbEN_NVMSW_My.Name = "PcbEN_NVMSW_My"
        Me.PcbEN_NVMSW_My.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_NVMSW_My.TabIndex = 36
        Me.PcbEN_NVMSW_My.TabStop = False
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(21, 10)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(47, 12)
        Me.Label69.TabIndex = 25
        Me.Label69.Text = "EN_REG"
        '
        'PcbEN_EXPSW_My
        '
        Me.PcbEN_EXPSW_My.Image = My.Resources.Resources.Light_off
        Me.PcbEN_EXPSW_My.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_EXPSW_My.Location = New System.Drawing.Point(191, 52)
        Me.PcbEN_EXPSW_My.Name = "PcbEN_EXPSW_My"
        Me.PcbEN_EXPSW_My.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_EXPSW_My.TabIndex = 35
        Me.PcbEN_EXPSW_My.TabStop = False
        '
        'PcbEN_REG_My
        '
        Me.PcbEN_REG_My.ErrorImage = Nothing
        Me.PcbEN_REG_My.Image = My.Resources.Resources.Light_off
        Me.PcbEN_REG_My.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_REG_My.Location = New System.Drawing.Point(73, 7)
        Me.PcbEN_REG_My.Name = "PcbEN_REG_My"
        Me.PcbEN_REG_My.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_REG_My.TabIndex = 21
        Me.PcbEN_REG_My.TabStop = False
        '
        'PcbRSTB_My
        '
        Me.PcbRSTB_My.Image = My.Resources.Resources.Light_off
        Me.PcbRSTB_My.InitialImage = My.Resources.Resources.Light_off
        Me.PcbRSTB_My.Location = New System.Drawing.Point(191, 30)
        Me.PcbRSTB_My.Name = "PcbRSTB_My"
        Me.PcbRSTB_My.Size = New System.Drawing.Size(15, 15)
        Me.PcbRSTB_My.TabIndex = 34
        Me.PcbRSTB_My.TabStop = False
        '
        'PcbEN_POR12_My
        '
        Me.PcbEN_POR12_My.Image = My.Resources.Resources.Light_off
        Me.PcbEN_POR12_My.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_POR12_My.Location = New System.Drawing.Point(73, 30)
        Me.PcbEN_POR12_My.Name = "PcbEN_POR12_My"
        Me.PcbEN_POR12_My.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_POR12_My.TabIndex = 22
        Me.PcbEN_POR12_My.TabStop = False
        '
        'PcbEN_SEQ_My
        '
        Me.PcbEN_SEQ_My.Image = My.Resources.Resources.Light_off
        Me.PcbEN_SEQ_My.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_SEQ_My.Location = New System.Drawing.Point(191, 7)
        Me.PcbEN_SEQ_My.Name = "PcbEN_SEQ_My"
        Me.PcbEN_SEQ_My.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_SEQ_My.TabIndex = 33
        Me.PcbEN_SEQ_My.TabStop = False
        '
        'PcbEN_INOSC_My
        '
        Me.PcbEN_INOSC_My.Image = My.Resources.Resources.Light_off
        Me.PcbEN_INOSC_My.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_INOSC_My.Location = New System.Drawing.Point(73, 51)
        Me.PcbEN_INOSC_My.Name = "PcbEN_INOSC_My"
        Me.PcbEN_INOSC_My.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_INOSC_My.TabIndex = 23
        Me.PcbEN_INOSC_My.TabStop = False
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(123, 77)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(65, 12)
        Me.Label70.TabIndex = 32
        Me.Label70.Text = "EN_NVMSW"
        '
        'PcbEN_EXOSC_My
        '
        Me.PcbEN_EXOSC_My.Image = My.Resources.Resources.Light_off
        Me.PcbEN_EXOSC_My.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_EXOSC_My.Location = New System.Drawing.Point(73, 74)
        Me.PcbEN_EXOSC_My.Name = "PcbEN_EXOSC_My"
        Me.PcbEN_EXOSC_My.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_EXOSC_My.TabIndex = 24
        Me.PcbEN_EXOSC_My.TabStop = False
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(127, 55)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(61, 12)
        Me.Label71.TabIndex = 31
        Me.Label71.Text = "EN_EXPSW"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(10, 33)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(59, 12)
        Me.Label72.TabIndex = 26
        Me.Label72.Text = "EN_POR12"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(153, 33)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(35, 12)
        Me.Label73.TabIndex = 30
        Me.Label73.Text = "RSTB"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(11, 55)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(58, 12)
        Me.Label74.TabIndex = 27
        Me.Label74.Text = "EN_INOSC"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(142, 10)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(46, 12)
        Me.Label75.TabIndex = 29
        Me.Label75.Text = "EN_SEQ"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(8, 77)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(61, 12)
        Me.Label76.TabIndex = 28
        Me.Label76.Text = "EN_EXOSC"
        '
        'tpMz
        '
        Me.tpMz.BackColor = System.Drawing.SystemColors.Control
        Me.tpMz.Controls.Add(Me.Panel6)
        Me.tpMz.Location = New System.Drawing.Point(4, 22)
        Me.tpMz.Name = "tpMz"
        Me.tpMz.Size = New System.Drawing.Size(247, 117)
        Me.tpMz.TabIndex = 5
        Me.tpMz.Text = "Mz"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.PcbEN_NVMSW_Mz)
        Me.Panel6.Controls.Add(Me.Label77)
        Me.Panel6.Controls.Add(Me.PcbEN_EXPSW_Mz)
        Me.Panel6.Controls.Add(Me.PcbEN_REG_Mz)
        Me.Panel6.Controls.Add(Me.PcbRSTB_Mz)
        Me.Panel6.Controls.Add(Me.PcbEN_POR12_Mz)
        Me.Panel6.Controls.Add(Me.PcbEN_SEQ_Mz)
        Me.Panel6.Controls.Add(Me.PcbEN_INOSC_Mz)
        Me.Panel6.Controls.Add(Me.Label78)
        Me.Panel6.Controls.Add(Me.PcbEN_EXOSC_Mz)
        Me.Panel6.Controls.Add(Me.Label79)
        Me.Panel6.Controls.Add(Me.Label80)
        Me.Panel6.Controls.Add(Me.Label81)
        Me.Panel6.Controls.Add(Me.Label82)
        Me.Panel6.Controls.Add(Me.Label83)
        Me.Panel6.Controls.Add(Me.Label84)
        Me.Panel6.Location = New System.Drawing.Point(17, 9)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(213, 99)
        Me.Panel6.TabIndex = 101
        '
        'PcbEN_NVMSW_Mz
        '
        Me.PcbEN_NVMSW_Mz.Image = My.Resources.Resources.Light_off
        Me.PcbEN_NVMSW_Mz.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_NVMSW_Mz.Location = New System.Drawing.Point(191, 74)
        Me.PcbEN_NVMSW_Mz.Name = "PcbEN_NVMSW_Mz"
        Me.PcbEN_NVMSW_Mz.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_NVMSW_Mz.TabIndex = 36
        Me.PcbEN_NVMSW_Mz.TabStop = False
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(21, 10)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(47, 12)
        Me.Label77.TabIndex = 25
        Me.Label77.Text = "EN_REG"
        '
        'PcbEN_EXPSW_Mz
        '
        Me.PcbEN_EXPSW_Mz.Image = My.Resources.Resources.Light_off
        Me.PcbEN_EXPSW_Mz.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_EXPSW_Mz.Location = New System.Drawing.Point(191, 52)
        Me.PcbEN_EXPSW_Mz.Name = "PcbEN_EXPSW_Mz"
        Me.PcbEN_EXPSW_Mz.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_EXPSW_Mz.TabIndex = 35
        Me.PcbEN_EXPSW_Mz.TabStop = False
        '
        'PcbEN_REG_Mz
        '
        Me.PcbEN_REG_Mz.ErrorImage = Nothing
        Me.PcbEN_REG_Mz.Image = My.Resources.Resources.Light_off
        Me.PcbEN_REG_Mz.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_REG_Mz.Location = New System.Drawing.Point(73, 7)
        Me.PcbEN_REG_Mz.Name = "PcbEN_REG_Mz"
        Me.PcbEN_REG_Mz.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_REG_Mz.TabIndex = 21
        Me.PcbEN_REG_Mz.TabStop = False
        '
        'PcbRSTB_Mz
        '
        Me.PcbRSTB_Mz.Image = My.Resources.Resources.Light_off
        Me.PcbRSTB_Mz.InitialImage = My.Resources.Resources.Light_off
        Me.PcbRSTB_Mz.Location = New System.Drawing.Point(191, 30)
        Me.PcbRSTB_Mz.Name = "PcbRSTB_Mz"
        Me.PcbRSTB_Mz.Size = New System.Drawing.Size(15, 15)
        Me.PcbRSTB_Mz.TabIndex = 34
        Me.PcbRSTB_Mz.TabStop = False
        '
        'PcbEN_POR12_Mz
        '
        Me.PcbEN_POR12_Mz.Image = My.Resources.Resources.Light_off
        Me.PcbEN_POR12_Mz.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_POR12_Mz.Location = New System.Drawing.Point(73, 30)
        Me.PcbEN_POR12_Mz.Name = "PcbEN_POR12_Mz"
        Me.PcbEN_POR12_Mz.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_POR12_Mz.TabIndex = 22
        Me.PcbEN_POR12_Mz.TabStop = False
        '
        'PcbEN_SEQ_Mz
        '
        Me.PcbEN_SEQ_Mz.Image = My.Resources.Resources.Light_off
        Me.PcbEN_SEQ_Mz.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_SEQ_Mz.Location = New System.Drawing.Point(191, 7)
        Me.PcbEN_SEQ_Mz.Name = "PcbEN_SEQ_Mz"
        Me.PcbEN_SEQ_Mz.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_SEQ_Mz.TabIndex = 33
        Me.PcbEN_SEQ_Mz.TabStop = False
        '
        'PcbEN_INOSC_Mz
        '
        Me.PcbEN_INOSC_Mz.Image = My.Resources.Resources.Light_off
        Me.PcbEN_INOSC_Mz.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_INOSC_Mz.Location = New System.Drawing.Point(73, 51)
        Me.PcbEN_INOSC_Mz.Name = "PcbEN_INOSC_Mz"
        Me.PcbEN_INOSC_Mz.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_INOSC_Mz.TabIndex = 23
        Me.PcbEN_INOSC_Mz.TabStop = False
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(123, 77)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(65, 12)
        Me.Label78.TabIndex = 32
        Me.Label78.Text = "EN_NVMSW"
        '
        'PcbEN_EXOSC_Mz
        '
        Me.PcbEN_EXOSC_Mz.Image = My.Resources.Resources.Light_off
        Me.PcbEN_EXOSC_Mz.InitialImage = My.Resources.Resources.Light_off
        Me.PcbEN_EXOSC_Mz.Location = New System.Drawing.Point(73, 74)
        Me.PcbEN_EXOSC_Mz.Name = "PcbEN_EXOSC_Mz"
        Me.PcbEN_EXOSC_Mz.Size = New System.Drawing.Size(15, 15)
        Me.PcbEN_EXOSC_Mz.TabIndex = 24
        Me.PcbEN_EXOSC_Mz.TabStop = False
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(127, 55)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(61, 12)
        Me.Label79.TabIndex = 31
        Me.Label79.Text = "EN_EXPSW"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(10, 33)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(59, 12)
        Me.Label80.TabIndex = 26
        Me.Label80.Text = "EN_POR12"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(153, 33)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(35, 12)
        Me.Label81.TabIndex = 30
        Me.Label81.Text = "RSTB"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(11, 55)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(58, 12)
        Me.Label82.TabIndex = 27
        Me.Label82.Text = "EN_INOSC"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(142, 10)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(46, 12)
        Me.Label83.TabIndex = 29
        Me.Label83.Text = "EN_SEQ"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(8, 77)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(61, 12)
        Me.Label84.TabIndex = 28
        Me.Label84.Text = "EN_EXOSC"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(26, 65)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 12)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "State"
        '
        'TxtState
        '
        Me.TxtState.Location = New System.Drawing.Point(64, 62)
        Me.TxtState.Name = "TxtState"
        Me.TxtState.ReadOnly = True
        Me.TxtState.Size = New System.Drawing.Size(286, 19)
        Me.TxtState.TabIndex = 19
        '
        'TxbStatus
        '
        Me.TxbStatus.Location = New System.Drawing.Point(64, 25)
        Me.TxbStatus.Name = "TxbStatus"
        Me.TxbStatus.ReadOnly = True
        Me.TxbStatus.Size = New System.Drawing.Size(287, 19)
        Me.TxbStatus.TabIndex = 18
        '
        'BtnStatusRead
        '
        Me.BtnStatusRead.Location = New System.Drawing.Point(13, 23)
        Me.BtnStatusRead.Name = "BtnStatusRead"
        Me.BtnStatusRead.Size = New System.Drawing.Size(45, 23)
        Me.BtnStatusRead.TabIndex = 17
        Me.BtnStatusRead.Text = "Read"
        Me.BtnStatusRead.UseVisualStyleBackColor = True
        '
        'BtnResultRead
        '
        Me.BtnResultRead.Location = New System.Drawing.Point(183, 268)
        Me.BtnResultRead.Name = "BtnResultRead"
        Me.BtnResultRead.Size = New System.Drawing.Size(45, 23)
        Me.BtnResultRead.TabIndex = 47
        Me.BtnResultRead.Text = "Read"
        Me.BtnResultRead.UseVisualStyleBackColor = True
        '
        'BtnActiveset
        '
        Me.BtnActiveset.Location = New System.Drawing.Point(183, 234)
        Me.BtnActiveset.Name = "BtnActiveset"
        Me.BtnActiveset.Size = New System.Drawing.Size(45, 23)
        Me.BtnActiveset.TabIndex = 46
        Me.BtnActiveset.Text = "set"
        Me.BtnActiveset.UseVisualStyleBackColor = True
        '
        'CmbResult
        '
        Me.CmbResult.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbResult.FormattingEnabled = True
        Me.CmbResult.Items.AddRange(New Object() {"Result Phys Value", "Result Temp Value", "Result PhyCal Value", "Result Spare Area"})
        Me.CmbResult.Location = New System.Drawing.Point(94, 269)
        Me.CmbResult.Name = "CmbResult"
        Me.CmbResult.Size = New System.Drawing.Size(83, 20)
        Me.CmbResult.TabIndex = 45
        '
        'CmbActive
        '
        Me.CmbActive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbActive.FormattingEnabled = True
        Me.CmbActive.Items.AddRange(New Object() {"Active0", "Active1", "Active2", "Active3"})
        Me.CmbActive.Location = New System.Drawing.Point(94, 235)
        Me.CmbActive.Name = "CmbActive"
        Me.CmbActive.Size = New System.Drawing.Size(83, 20)
        Me.CmbActive.TabIndex = 44
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(27, 273)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 12)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "Result"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(27, 238)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 12)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "Active"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(27, 194)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 41
        Me.Label5.Text = "Reset All"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(27, 153)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 12)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "Reset"
        '
        'BtnResetAll
        '
        Me.BtnResetAll.Location = New System.Drawing.Point(94, 189)
        Me.BtnResetAll.Name = "BtnResetAll"
        Me.BtnResetAll.Size = New System.Drawing.Size(75, 23)
        Me.BtnResetAll.TabIndex = 39
        Me.BtnResetAll.Text = "Reset All"
        Me.BtnResetAll.UseVisualStyleBackColor = True
        '
        'BtnReset
        '
        Me.BtnReset.Location = New System.Drawing.Point(94, 148)
        Me.BtnReset.Name = "BtnReset"
        Me.BtnReset.Size = New System.Drawing.Size(75, 23)
        Me.BtnReset.TabIndex = 38
        Me.BtnReset.Text = "Reset"
        Me.BtnReset.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 12)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "Shutdown"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(27, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 12)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Standby"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 12)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Idle"
        '
        'BtnShutdown
        '
        Me.BtnShutdown.Location = New System.Drawing.Point(94, 100)
        Me.BtnShutdown.Name = "BtnShutdown"
        Me.BtnShutdown.Size = New System.Drawing.Size(75, 23)
        Me.BtnShutdown.TabIndex = 34
        Me.BtnShutdown.Text = "Shutdown"
        Me.BtnShutdown.UseVisualStyleBackColor = True
        '
        'BtnStandby
        '
        Me.BtnStandby.Location = New System.Drawing.Point(94, 59)
        Me.BtnStandby.Name = "BtnStandby"
        Me.BtnStandby.Size = New System.Drawing.Size(75, 23)
        Me.BtnStandby.TabIndex = 33
        Me.BtnStandby.Text = "Standby"
        Me.BtnStandby.UseVisualStyleBackColor = True
        '
        'BtnIdle
        '
        Me.BtnIdle.Location = New System.Drawing.Point(94, 18)
        Me.BtnIdle.Name = "BtnIdle"
        Me.BtnIdle.Size = New System.Drawing.Size(75, 23)
        Me.BtnIdle.TabIndex = 32
        Me.BtnIdle.Text = "Idle"
        Me.BtnIdle.UseVisualStyleBackColor = True
        '
        'btnTemp
        '
        Me.btnTemp.Location = New System.Drawing.Point(843, 577)
        Me.btnTemp.Name = "btnTemp"
        Me.btnTemp.Size = New System.Drawing.Size(121, 23)
        Me.btnTemp.TabIndex = 50
        Me.btnTemp.Text = "Meassure Temp"
        Me.btnTemp.UseVisualStyleBackColor = True
        Me.btnTemp.Visible = False
        '
        'tbxFileName
        '
        Me.tbxFileName.Location = New System.Drawing.Point(702, 558)
        Me.tbxFileName.Name = "tbxFileName"
        Me.tbxFileName.Size = New System.Drawing.Size(66, 19)
        Me.tbxFileName.TabIndex = 51
        Me.tbxFileName.Text = "Default"
        Me.tbxFileName.Visible = False
        '
        'tbxCount
        '
        Me.tbxCount.Location = New System.Drawing.Point(617, 610)
        Me.tbxCount.Name = "tbxCount"
        Me.tbxCount.ReadOnly = True
        Me.tbxCount.Size = New System.Drawing.Size(154, 19)
        Me.tbxCount.TabIndex = 52
        Me.tbxCount.Visible = False
        '
        'btnPress
        '
        Me.btnPress.Location = New System.Drawing.Point(803, 606)
        Me.btnPress.Name = "btnPress"
        Me.btnPress.Size = New System.Drawing.Size(161, 23)
        Me.btnPress.TabIndex = 55
        Me.btnPress.Text = "Messure AD Phys Temp"
        Me.btnPress.UseVisualStyleBackColor = True
        Me.btnPress.Visible = False
        '
        'TbxTimes
        '
        Me.TbxTimes.Location = New System.Drawing.Point(702, 581)
        Me.TbxTimes.Name = "TbxTimes"
        Me.TbxTimes.Size = New System.Drawing.Size(66, 19)
        Me.TbxTimes.TabIndex = 56
        Me.TbxTimes.Text = "100"
        Me.TbxTimes.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(889, 425)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 57
        Me.Button2.Text = "Mactive"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(889, 550)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 58
        Me.Button3.Text = "M Result"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(889, 242)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 59
        Me.Button4.Text = "BL STOP"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(889, 212)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.TabIndex = 60
        Me.Button5.Text = "BLE check"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(889, 290)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 61
        Me.Button6.Text = "MAC CLR"
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.Visible = False
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(889, 322)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 23)
        Me.Button7.TabIndex = 62
        Me.Button7.Text = "MAC READ"
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(898, 366)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(66, 19)
        Me.TextBox1.TabIndex = 63
        Me.TextBox1.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(898, 391)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(66, 19)
        Me.TextBox2.TabIndex = 64
        Me.TextBox2.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(545, 584)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(140, 12)
        Me.Label17.TabIndex = 65
        Me.Label17.Text = "Messure Number of Times"
        Me.Label17.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(544, 539)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(146, 12)
        Me.Label18.TabIndex = 66
        Me.Label18.Text = "Wait Time(M Resut setting)"
        Me.Label18.Visible = False
        '
        'TbxWaitTime
        '
        Me.TbxWaitTime.Location = New System.Drawing.Point(702, 536)
        Me.TbxWaitTime.Name = "TbxWaitTime"
        Me.TbxWaitTime.Size = New System.Drawing.Size(66, 19)
        Me.TbxWaitTime.TabIndex = 67
        Me.TbxWaitTime.Text = "10000"
        Me.TbxWaitTime.Visible = False
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(435, 396)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(75, 23)
        Me.Button8.TabIndex = 68
        Me.Button8.Text = "Mactive"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(545, 561)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(57, 12)
        Me.Label19.TabIndex = 69
        Me.Label19.Text = "File Name"
        Me.Label19.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(580, 613)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(23, 12)
        Me.Label20.TabIndex = 70
        Me.Label20.Text = "Log"
        Me.Label20.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(791, 369)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(101, 12)
        Me.Label21.TabIndex = 71
        Me.Label21.Text = "MACRAM Address"
        Me.Label21.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(791, 394)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(83, 12)
        Me.Label22.TabIndex = 72
        Me.Label22.Text = "MACRAM Data"
        Me.Label22.Visible = False
        '
        'ButtonCICRST
        '
        Me.ButtonCICRST.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ButtonCICRST.Location = New System.Drawing.Point(435, 548)
        Me.ButtonCICRST.Name = "ButtonCICRST"
        Me.ButtonCICRST.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCICRST.TabIndex = 73
        Me.ButtonCICRST.Text = "CICRST"
        Me.ButtonCICRST.UseVisualStyleBackColor = False
        Me.ButtonCICRST.Visible = False
        '
        'btnTempLog
        '
        Me.btnTempLog.Location = New System.Drawing.Point(258, 577)
        Me.btnTempLog.Name = "btnTempLog"
        Me.btnTempLog.Size = New System.Drawing.Size(140, 23)
        Me.btnTempLog.TabIndex = 74
        Me.btnTempLog.Text = "Temp Sensor Logging"
        Me.btnTempLog.UseVisualStyleBackColor = True
        Me.btnTempLog.Visible = False
        '
        'tbxFname
        '
        Me.tbxFname.Location = New System.Drawing.Point(260, 613)
        Me.tbxFname.Name = "tbxFname"
        Me.tbxFname.ReadOnly = True
        Me.tbxFname.Size = New System.Drawing.Size(164, 19)
        Me.tbxFname.TabIndex = 75
        Me.tbxFname.Visible = False
        '
        'btnCICrst2
        '
        Me.btnCICrst2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnCICrst2.Location = New System.Drawing.Point(435, 577)
        Me.btnCICrst2.Name = "btnCICrst2"
        Me.btnCICrst2.Size = New System.Drawing.Size(75, 23)
        Me.btnCICrst2.TabIndex = 76
        Me.btnCICrst2.Text = "CICRST2"
        Me.btnCICrst2.UseVisualStyleBackColor = False
        Me.btnCICrst2.Visible = False
        '
        'btnPSRR
        '
        Me.btnPSRR.Location = New System.Drawing.Point(731, 219)
        Me.btnPSRR.Name = "btnPSRR"
        Me.btnPSRR.Size = New System.Drawing.Size(138, 23)
        Me.btnPSRR.TabIndex = 77
        Me.btnPSRR.Text = "MMR902 PSRR用"
        Me.btnPSRR.UseVisualStyleBackColor = True
        Me.btnPSRR.Visible = False
        '
        'cbmMode
        '
        Me.cbmMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbmMode.FormattingEnabled = True
        Me.cbmMode.Items.AddRange(New Object() {"Mode1", "Mode2", "Mode3", "Mode4"})
        Me.cbmMode.Location = New System.Drawing.Point(776, 248)
        Me.cbmMode.Name = "cbmMode"
        Me.cbmMode.Size = New System.Drawing.Size(93, 20)
        Me.cbmMode.TabIndex = 78
        Me.cbmMode.Visible = False
        '
        'cmbItem
        '
        Me.cmbItem.AutoCompleteCustomSource.AddRange(New String() {"Pressure", "Temperature"})
        Me.cmbItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItem.FormattingEnabled = True
        Me.cmbItem.Items.AddRange(New Object() {"Pressure", "Temperature"})
        Me.cmbItem.Location = New System.Drawing.Point(776, 274)
        Me.cmbItem.Name = "cmbItem"
        Me.cmbItem.Size = New System.Drawing.Size(93, 20)
        Me.cmbItem.TabIndex = 79
        Me.cmbItem.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(731, 251)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(32, 12)
        Me.Label23.TabIndex = 80
        Me.Label23.Text = "Mode"
        Me.Label23.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(733, 277)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(27, 12)
        Me.Label24.TabIndex = 81
        Me.Label24.Text = "Item"
        Me.Label24.Visible = False
        '
        'CmbTrim
        '
        Me.CmbTrim.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTrim.FormattingEnabled = True
        Me.CmbTrim.Items.AddRange(New Object() {"Default", "Custom"})
        Me.CmbTrim.Location = New System.Drawing.Point(647, 387)
        Me.CmbTrim.Name = "CmbTrim"
        Me.CmbTrim.Size = New System.Drawing.Size(121, 20)
        Me.CmbTrim.TabIndex = 84
        Me.CmbTrim.Visible = False
        '
        'tbx74h
        '
        Me.tbx74h.Location = New System.Drawing.Point(55, 83)
        Me.tbx74h.Name = "tbx74h"
        Me.tbx74h.Size = New System.Drawing.Size(51, 19)
        Me.tbx74h.TabIndex = 82
        '
        'tbx73h
        '
        Me.tbx73h.Location = New System.Drawing.Point(55, 58)
        Me.tbx73h.Name = "tbx73h"
        Me.tbx73h.Size = New System.Drawing.Size(51, 19)
        Me.tbx73h.TabIndex = 83
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(20, 60)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(23, 12)
        Me.Label25.TabIndex = 85
        Me.Label25.Text = "73h"
        '
        'gpbTrim
        '
        Me.gpbTrim.Controls.Add(Me.Label35)
        Me.gpbTrim.Controls.Add(Me.Label34)
        Me.gpbTrim.Controls.Add(Me.Label31)
        Me.gpbTrim.Controls.Add(Me.Label32)
        Me.gpbTrim.Controls.Add(Me.Label33)
        Me.gpbTrim.Controls.Add(Me.Label30)
        Me.gpbTrim.Controls.Add(Me.Label29)
        Me.gpbTrim.Controls.Add(Me.Label28)
        Me.gpbTrim.Controls.Add(Me.tbxR71h)
        Me.gpbTrim.Controls.Add(Me.tbxR73h)
        Me.gpbTrim.Controls.Add(Me.tbxR74h)
        Me.gpbTrim.Controls.Add(Me.Label27)
        Me.gpbTrim.Controls.Add(Me.Label26)
        Me.gpbTrim.Controls.Add(Me.tbx71h)
        Me.gpbTrim.Controls.Add(Me.Label25)
        Me.gpbTrim.Controls.Add(Me.tbx73h)
        Me.gpbTrim.Controls.Add(Me.tbx74h)
        Me.gpbTrim.Location = New System.Drawing.Point(647, 413)
        Me.gpbTrim.Name = "gpbTrim"
        Me.gpbTrim.Size = New System.Drawing.Size(203, 108)
        Me.gpbTrim.TabIndex = 87
        Me.gpbTrim.TabStop = False
        Me.gpbTrim.Text = "ANATRIM Data"
        Me.gpbTrim.Visible = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(136, 17)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(36, 12)
        Me.Label35.TabIndex = 99
        Me.Label35.Text = "READ"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(61, 17)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(39, 12)
        Me.Label34.TabIndex = 98
        Me.Label34.Text = "WRITE"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(183, 86)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(11, 12)
        Me.Label31.TabIndex = 97
        Me.Label31.Text = "h"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(183, 60)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(11, 12)
        Me.Label32.TabIndex = 96
        Me.Label32.Text = "h"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(183, 36)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(11, 12)
        Me.Label33.TabIndex = 95
        Me.Label33.Text = "h"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(108, 86)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(11, 12)
        Me.Label30.TabIndex = 94
        Me.Label30.Text = "h"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(108, 60)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(11, 12)
        Me.Label29.TabIndex = 93
        Me.Label29.Text = "h"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(108, 36)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(11, 12)
        Me.Label28.TabIndex = 92
        Me.Label28.Text = "h"
        '
        'tbxR71h
        '
        Me.tbxR71h.Enabled = False
        Me.tbxR71h.Location = New System.Drawing.Point(129, 33)
        Me.tbxR71h.Name = "tbxR71h"
        Me.tbxR71h.Size = New System.Drawing.Size(51, 19)
        Me.tbxR71h.TabIndex = 91
        '
        'tbxR73h
        '
        Me.tbxR73h.Enabled = False
        Me.tbxR73h.Location = New System.Drawing.Point(129, 58)
        Me.tbxR73h.Name = "tbxR73h"
        Me.tbxR73h.Size = New System.Drawing.Size(51, 19)
        Me.tbxR73h.TabIndex = 90
        '
        'tbxR74h
        '
        Me.tbxR74h.Enabled = False
        Me.tbxR74h.Location = New System.Drawing.Point(129, 83)
        Me.tbxR74h.Name = "tbxR74h"
        Me.tbxR74h.Size = New System.Drawing.Size(51, 19)
        Me.tbxR74h.TabIndex = 89
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(20, 36)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(23, 12)
        Me.Label27.TabIndex = 88
        Me.Label27.Text = "71h"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(20, 86)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(23, 12)
        Me.Label26.TabIndex = 87
        Me.Label26.Text = "74h"
        '
        'tbx71h
        '
        Me.tbx71h.Location = New System.Drawing.Point(55, 33)
        Me.tbx71h.Name = "tbx71h"
        Me.tbx71h.Size = New System.Drawing.Size(51, 19)
        Me.tbx71h.TabIndex = 86
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(573, 391)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(68, 12)
        Me.Label36.TabIndex = 89
        Me.Label36.Text = "Trim Setting"
        Me.Label36.Visible = False
        '
        'btndataget
        '
        Me.btndataget.Location = New System.Drawing.Point(465, 507)
        Me.btndataget.Name = "btndataget"
        Me.btndataget.Size = New System.Drawing.Size(45, 23)
        Me.btndataget.TabIndex = 90
        Me.btndataget.Text = "test"
        Me.btndataget.UseVisualStyleBackColor = True
        Me.btndataget.Visible = False
        '
        'btnStop
        '
        Me.btnStop.Location = New System.Drawing.Point(525, 507)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(45, 23)
        Me.btnStop.TabIndex = 91
        Me.btnStop.Text = "Stop"
        Me.btnStop.UseVisualStyleBackColor = True
        Me.btnStop.Visible = False
        '
        'tbxTest
        '
        Me.tbxTest.Location = New System.Drawing.Point(525, 442)
        Me.tbxTest.Name = "tbxTest"
        Me.tbxTest.ReadOnly = True
        Me.tbxTest.Size = New System.Drawing.Size(100, 19)
        Me.tbxTest.TabIndex = 92
        Me.tbxTest.Visible = False
        '
        'btnStopC
        '
        Me.btnStopC.Location = New System.Drawing.Point(735, 349)
        Me.btnStopC.Name = "btnStopC"
        Me.btnStopC.Size = New System.Drawing.Size(45, 23)
        Me.btnStopC.TabIndex = 93
        Me.btnStopC.Text = "Stop"
        Me.btnStopC.UseVisualStyleBackColor = True
        Me.btnStopC.Visible = False
        '
        'btnSt
        '
        Me.btnSt.Location = New System.Drawing.Point(735, 295)
        Me.btnSt.Name = "btnSt"
        Me.btnSt.Size = New System.Drawing.Size(45, 23)
        Me.btnSt.TabIndex = 94
        Me.btnSt.Text = "Start"
        Me.btnSt.UseVisualStyleBackColor = True
        Me.btnSt.Visible = False
        '
        'btnR
        '
        Me.btnR.Location = New System.Drawing.Point(735, 320)
        Me.btnR.Name = "btnR"
        Me.btnR.Size = New System.Drawing.Size(56, 25)
        Me.btnR.TabIndex = 95
        Me.btnR.Text = "Receive"
        Me.btnR.UseVisualStyleBackColor = True
        Me.btnR.Visible = False
        '
        'btnCreateTempData
        '
        Me.btnCreateTempData.Location = New System.Drawing.Point(258, 519)
        Me.btnCreateTempData.Name = "btnCreateTempData"
        Me.btnCreateTempData.Size = New System.Drawing.Size(171, 23)
        Me.btnCreateTempData.TabIndex = 96
        Me.btnCreateTempData.Text = "Create Temp Data for Debug"
        Me.btnCreateTempData.UseVisualStyleBackColor = True
        Me.btnCreateTempData.Visible = False
        '
        'btnCheckI2CAddress
        '
        Me.btnCheckI2CAddress.Location = New System.Drawing.Point(25, 307)
        Me.btnCheckI2CAddress.Name = "btnCheckI2CAddress"
        Me.btnCheckI2CAddress.Size = New System.Drawing.Size(118, 23)
        Me.btnCheckI2CAddress.TabIndex = 97
        Me.btnCheckI2CAddress.Text = "Check I2C Address"
        Me.btnCheckI2CAddress.UseVisualStyleBackColor = True
        '
        'tbxI2CAddress
        '
        Me.tbxI2CAddress.Location = New System.Drawing.Point(149, 309)
        Me.tbxI2CAddress.Name = "tbxI2CAddress"
        Me.tbxI2CAddress.ReadOnly = True
        Me.tbxI2CAddress.Size = New System.Drawing.Size(162, 19)
        Me.tbxI2CAddress.TabIndex = 37
        '
        'gbxCommand
        '
        Me.gbxCommand.Controls.Add(Me.gpbStatus)
        Me.gbxCommand.Controls.Add(Me.tbxI2CAddress)
        Me.gbxCommand.Controls.Add(Me.btnCheckI2CAddress)
        Me.gbxCommand.Controls.Add(Me.Label1)
        Me.gbxCommand.Controls.Add(Me.BtnIdle)
        Me.gbxCommand.Controls.Add(Me.BtnStandby)
        Me.gbxCommand.Controls.Add(Me.BtnShutdown)
        Me.gbxCommand.Controls.Add(Me.Label2)
        Me.gbxCommand.Controls.Add(Me.Label3)
        Me.gbxCommand.Controls.Add(Me.BtnReset)
        Me.gbxCommand.Controls.Add(Me.BtnResetAll)
        Me.gbxCommand.Controls.Add(Me.Label4)
        Me.gbxCommand.Controls.Add(Me.Label5)
        Me.gbxCommand.Controls.Add(Me.Label6)
        Me.gbxCommand.Controls.Add(Me.Label7)
        Me.gbxCommand.Controls.Add(Me.CmbActive)
        Me.gbxCommand.Controls.Add(Me.CmbResult)
        Me.gbxCommand.Controls.Add(Me.BtnActiveset)
        Me.gbxCommand.Controls.Add(Me.BtnResultRead)
        Me.gbxCommand.Controls.Add(Me.TxbResult)
        Me.gbxCommand.Location = New System.Drawing.Point(16, 52)
        Me.gbxCommand.Name = "gbxCommand"
        Me.gbxCommand.Size = New System.Drawing.Size(625, 358)
        Me.gbxCommand.TabIndex = 98
        Me.gbxCommand.TabStop = False
        '
        'gbxSelectAfe
        '
        Me.gbxSelectAfe.Controls.Add(Me.cbxSelectAfe)
        Me.gbxSelectAfe.Location = New System.Drawing.Point(16, 3)
        Me.gbxSelectAfe.Name = "gbxSelectAfe"
        Me.gbxSelectAfe.Size = New System.Drawing.Size(117, 48)
        Me.gbxSelectAfe.TabIndex = 99
        Me.gbxSelectAfe.TabStop = False
        Me.gbxSelectAfe.Text = "Select Sensor"
        '
        'cbxSelectAfe
        '
        Me.cbxSelectAfe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSelectAfe.FormattingEnabled = True
        Me.cbxSelectAfe.Location = New System.Drawing.Point(22, 18)
        Me.cbxSelectAfe.Name = "cbxSelectAfe"
        Me.cbxSelectAfe.Size = New System.Drawing.Size(72, 20)
        Me.cbxSelectAfe.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Light_off
        Me.PictureBox1.InitialImage = My.Resources.Resources.Light_off
        Me.PictureBox1.Location = New System.Drawing.Point(191, 74)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox1.TabIndex = 36
        Me.PictureBox1.TabStop = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(21, 10)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(47, 12)
        Me.Label37.TabIndex = 25
        Me.Label37.Text = "EN_REG"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.Light_off
        Me.PictureBox2.InitialImage = My.Resources.Resources.Light_off
        Me.PictureBox2.Location = New System.Drawing.Point(191, 52)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox2.TabIndex = 35
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.ErrorImage = Nothing
        Me.PictureBox3.Image = My.Resources.Resources.Light_off
        Me.PictureBox3.InitialImage = My.Resources.Resources.Light_off
        Me.PictureBox3.Location = New System.Drawing.Point(73, 7)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox3.TabIndex = 21
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.Light_off
        Me.PictureBox4.InitialImage = My.Resources.Resources.Light_off
        Me.PictureBox4.Location = New System.Drawing.Point(191, 30)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox4.TabIndex = 34
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = My.Resources.Resources.Light_off
        Me.PictureBox5.InitialImage = My.Resources.Resources.Light_off
        Me.PictureBox5.Location = New System.Drawing.Point(73, 30)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox5.TabIndex = 22
        Me.PictureBox5.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = My.Resources.Resources.Light_off
        Me.PictureBox6.InitialImage = My.Resources.Resources.Light_off
        Me.PictureBox6.Location = New System.Drawing.Point(191, 7)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox6.TabIndex = 33
        Me.PictureBox6.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = My.Resources.Resources.Light_off
        Me.PictureBox7.InitialImage = My.Resources.Resources.Light_off
        Me.PictureBox7.Location = New System.Drawing.Point(73, 51)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox7.TabIndex = 23
        Me.PictureBox7.TabStop = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(123, 77)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(65, 12)
        Me.Label38.TabIndex = 32
        Me.Label38.Text = "EN_NVMSW"
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = My.Resources.Resources.Light_off
        Me.PictureBox8.InitialImage = My.Resources.Resources.Light_off
        Me.PictureBox8.Location = New System.Drawing.Point(73, 74)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox8.TabIndex = 24
        Me.PictureBox8.TabStop = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(127, 55)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(61, 12)
        Me.Label39.TabIndex = 31
        Me.Label39.Text = "EN_EXPSW"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(10, 33)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(59, 12)
        Me.Label40.TabIndex = 26
        Me.Label40.Text = "EN_POR12"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(153, 33)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(35, 12)
        Me.Label41.TabIndex = 30
        Me.Label41.Text = "RSTB"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(11, 55)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(58, 12)
        Me.Label42.TabIndex = 27
        Me.Label42.Text = "EN_INOSC"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(142, 10)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(46, 12)
        Me.Label43.TabIndex = 29
        Me.Label43.Text = "EN_SEQ"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(8, 77)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(61, 12)
        Me.Label44.TabIndex = 28
        Me.Label44.Text = "EN_EXOSC"
        '
        'TabCmd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gbxSelectAfe)
        Me.Controls.Add(Me.gbxCommand)
        Me.Controls.Add(Me.btnCreateTempData)
        Me.Controls.Add(Me.btnR)
        Me.Controls.Add(Me.btnSt)
        Me.Controls.Add(Me.btnStopC)
        Me.Controls.Add(Me.tbxTest)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.btndataget)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.gpbTrim)
        Me.Controls.Add(Me.CmbTrim)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.cmbItem)
        Me.Controls.Add(Me.cbmMode)
        Me.Controls.Add(Me.btnPSRR)
        Me.Controls.Add(Me.btnCICrst2)
        Me.Controls.Add(Me.tbxFname)
        Me.Controls.Add(Me.btnTempLog)
        Me.Controls.Add(Me.ButtonCICRST)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.TbxWaitTime)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TbxTimes)
        Me.Controls.Add(Me.btnPress)
        Me.Controls.Add(Me.tbxCount)
        Me.Controls.Add(Me.tbxFileName)
        Me.Controls.Add(Me.btnTemp)
        Me.Name = "TabCmd"
        Me.Size = New System.Drawing.Size(979, 640)
        Me.gpbStatus.ResumeLayout(False)
        Me.gpbStatus.PerformLayout()
        Me.tcStatus.ResumeLayout(False)
        Me.tpFx.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PcbEN_NVMSW_Fx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_EXPSW_Fx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_REG_Fx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbRSTB_Fx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_POR12_Fx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_SEQ_Fx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_INOSC_Fx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_EXOSC_Fx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpFy.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PcbEN_NVMSW_Fy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_EXPSW_Fy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_REG_Fy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbRSTB_Fy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_POR12_Fy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_SEQ_Fy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_INOSC_Fy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_EXOSC_Fy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpFz.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PcbEN_NVMSW_Fz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_EXPSW_Fz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_REG_Fz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbRSTB_Fz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_POR12_Fz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_SEQ_Fz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_INOSC_Fz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_EXOSC_Fz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpMx.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.PcbEN_NVMSW_Mx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_EXPSW_Mx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_REG_Mx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbRSTB_Mx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_POR12_Mx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_SEQ_Mx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_INOSC_Mx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_EXOSC_Mx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpMy.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.PcbEN_NVMSW_My, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_EXPSW_My, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_REG_My, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbRSTB_My, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_POR12_My, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_SEQ_My, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_INOSC_My, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_EXOSC_My, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpMz.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.PcbEN_NVMSW_Mz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_EXPSW_Mz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_REG_Mz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbRSTB_Mz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_POR12_Mz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_SEQ_Mz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_INOSC_Mz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbEN_EXOSC_Mz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbTrim.ResumeLayout(False)
        Me.gpbTrim.PerformLayout()
        Me.gbxCommand.ResumeLayout(False)
        Me.gbxCommand.PerformLayout()
        Me.gbxSelectAfe.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
