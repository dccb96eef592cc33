Partial Class TabNVMWrite
    Inherits System.Windows.Forms.UserControl

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lbtemp = New System.Windows.Forms.Label()
        Me.lbphys = New System.Windows.Forms.Label()
        Me.lba1 = New System.Windows.Forms.Label()
        Me.cbBitshiftTemp_Fx = New System.Windows.Forms.ComboBox()
        Me.cbBitshiftPhy_Fx = New System.Windows.Forms.ComboBox()
        Me.cbA1_Fx = New System.Windows.Forms.ComboBox()
        Me.cbA0_Fx = New System.Windows.Forms.ComboBox()
        Me.lbsensor = New System.Windows.Forms.Label()
        Me.lbbitshift = New System.Windows.Forms.Label()
        Me.pnlCheckSum = New System.Windows.Forms.Panel()
        Me.tbChecksumValue_Mz = New System.Windows.Forms.TextBox()
        Me.tbChecksumValue_My = New System.Windows.Forms.TextBox()
        Me.tbChecksumValue_Mx = New System.Windows.Forms.TextBox()
        Me.tbChecksumValue_Fz = New System.Windows.Forms.TextBox()
        Me.tbChecksumValue_Fy = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cbChecksumBank_Mz = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cbChecksumBank_My = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cbChecksumBank_Mx = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cbChecksumBank_Fz = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cbChecksumBank_Fy = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnWriteChecksum = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tbChecksumValue_Fx = New System.Windows.Forms.TextBox()
        Me.btnCalculateChecksum = New System.Windows.Forms.Button()
        Me.cbChecksumBank_Fx = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnCheckNVMArea = New System.Windows.Forms.Button()
        Me.btnWriteNVM = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.L_selectfile = New System.Windows.Forms.Label()
        Me.btnSelectCoefficientFile_Fx = New System.Windows.Forms.Button()
        Me.btnSelectSequenceFile_FxFzMx = New System.Windows.Forms.Button()
        Me.btnSelectUserSettingFile = New System.Windows.Forms.Button()
        Me.tbCoefficientFileName_Fx = New System.Windows.Forms.TextBox()
        Me.tbSequenceFileName_FxFzMx = New System.Windows.Forms.TextBox()
        Me.tbUserSettingFileName = New System.Windows.Forms.TextBox()
        Me.cbCoefficientBank_Fx = New System.Windows.Forms.ComboBox()
        Me.cbSequenceBank_Fx = New System.Windows.Forms.ComboBox()
        Me.cbUserSettingBank_Fx = New System.Windows.Forms.ComboBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlFile = New System.Windows.Forms.Panel()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.btnSaveNVMData = New System.Windows.Forms.Button()
        Me.cbFileSelectNVMBank = New System.Windows.Forms.ComboBox()
        Me.cbxSelectDevice = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cbMode0Temp = New System.Windows.Forms.ComboBox()
        Me.cbMode1Temp = New System.Windows.Forms.ComboBox()
        Me.cbMode2Temp = New System.Windows.Forms.ComboBox()
        Me.cbMode3Temp = New System.Windows.Forms.ComboBox()
        Me.cbMode0Phys = New System.Windows.Forms.ComboBox()
        Me.cbMode1Phys = New System.Windows.Forms.ComboBox()
        Me.cbMode2Phys = New System.Windows.Forms.ComboBox()
        Me.cbMode3Phys = New System.Windows.Forms.ComboBox()
        Me.Temp = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.pnlUserSetting = New System.Windows.Forms.Panel()
        Me.tbI2CAddress_Mz = New System.Windows.Forms.TextBox()
        Me.cbUserSettingBank_Mz = New System.Windows.Forms.ComboBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.tbI2CAddress_My = New System.Windows.Forms.TextBox()
        Me.cbUserSettingBank_My = New System.Windows.Forms.ComboBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.tbI2CAddress_Mx = New System.Windows.Forms.TextBox()
        Me.cbUserSettingBank_Mx = New System.Windows.Forms.ComboBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.tbI2CAddress_Fz = New System.Windows.Forms.TextBox()
        Me.cbUserSettingBank_Fz = New System.Windows.Forms.ComboBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.tbI2CAddress_Fy = New System.Windows.Forms.TextBox()
        Me.cbUserSettingBank_Fy = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cb_loadFile = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tbI2CAddress_Fx = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pnlSequenceSetting = New System.Windows.Forms.Panel()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.cbSequenceBank_Mz = New System.Windows.Forms.ComboBox()
        Me.cbSequenceBank_Mx = New System.Windows.Forms.ComboBox()
        Me.cbSequenceBank_My = New System.Windows.Forms.ComboBox()
        Me.cbSequenceBank_Fz = New System.Windows.Forms.ComboBox()
        Me.cbSequenceBank_Fy = New System.Windows.Forms.ComboBox()
        Me.btnSelectSequenceFile_FyMyMz = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tbSequenceFileName_FyMyMz = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.pnlCoefficientSetting = New System.Windows.Forms.Panel()
        Me.cbBitshiftPhy_Mz = New System.Windows.Forms.ComboBox()
        Me.cbBitshiftTemp_Mz = New System.Windows.Forms.ComboBox()
        Me.cbBitshiftPhy_My = New System.Windows.Forms.ComboBox()
        Me.cbBitshiftTemp_My = New System.Windows.Forms.ComboBox()
        Me.cbBitshiftPhy_Mx = New System.Windows.Forms.ComboBox()
        Me.cbBitshiftTemp_Mx = New System.Windows.Forms.ComboBox()
        Me.cbBitshiftPhy_Fz = New System.Windows.Forms.ComboBox()
        Me.cbBitshiftTemp_Fz = New System.Windows.Forms.ComboBox()
        Me.cbBitshiftPhy_Fy = New System.Windows.Forms.ComboBox()
        Me.cbBitshiftTemp_Fy = New System.Windows.Forms.ComboBox()
        Me.tbCoefficientFileName_Mz = New System.Windows.Forms.TextBox()
        Me.tbCoefficientFileName_My = New System.Windows.Forms.TextBox()
        Me.cbCoefficientBank_Mz = New System.Windows.Forms.ComboBox()
        Me.cbCoefficientBank_My = New System.Windows.Forms.ComboBox()
        Me.cbCoefficientBank_Mx = New System.Windows.Forms.ComboBox()
        Me.cbCoefficientBank_Fz = New System.Windows.Forms.ComboBox()
        Me.cbCoefficientBank_Fy = New System.Windows.Forms.ComboBox()
        Me.tbCoefficientFileName_Mx = New System.Windows.Forms.TextBox()
        Me.tbCoefficientFileName_Fz = New System.Windows.Forms.TextBox()
        Me.tbCoefficientFileName_Fy = New System.Windows.Forms.TextBox()
        Me.btnSelectCoefficientFile_Mz = New System.Windows.Forms.Button()
        Me.btnSelectCoefficientFile_My = New System.Windows.Forms.Button()
        Me.btnSelectCoefficientFile_Mx = New System.Windows.Forms.Button()
        Me.btnSelectCoefficientFile_Fz = New System.Windows.Forms.Button()
        Me.cbA1_Mz = New System.Windows.Forms.ComboBox()
        Me.btnSelectCoefficientFile_Fy = New System.Windows.Forms.Button()
        Me.cbA1_My = New System.Windows.Forms.ComboBox()
        Me.cbA1_Mx = New System.Windows.Forms.ComboBox()
        Me.cbA1_Fz = New System.Windows.Forms.ComboBox()
        Me.cbA1_Fy = New System.Windows.Forms.ComboBox()
        Me.cbA0_Mz = New System.Windows.Forms.ComboBox()
        Me.cbA0_My = New System.Windows.Forms.ComboBox()
        Me.cbA0_Mx = New System.Windows.Forms.ComboBox()
        Me.cbA0_Fz = New System.Windows.Forms.ComboBox()
        Me.cbA0_Fy = New System.Windows.Forms.ComboBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lba0 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.pnlInitialSetting = New System.Windows.Forms.Panel()
        Me.cbStateAfterBL = New System.Windows.Forms.ComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.btnWriteDebugSetupValue = New System.Windows.Forms.Button()
        Me.btnGetTCoefR = New System.Windows.Forms.Button()
        Me.btnGetTCoef = New System.Windows.Forms.Button()
        Me.btnPdGet = New System.Windows.Forms.Button()
        Me.btnGetTRIMR = New System.Windows.Forms.Button()
        Me.btnPDT = New System.Windows.Forms.Button()
        Me.tb_message = New System.Windows.Forms.TextBox()
        Me.btnGetTRIM = New System.Windows.Forms.Button()
        Me.btnWriteInitialSetupValue = New System.Windows.Forms.Button()
        Me.tb_InitialValue = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnGetInitialSetupValue = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.gbxNvmStatusDevSel = New System.Windows.Forms.GroupBox()
        Me.rbtnSelect_Mz = New System.Windows.Forms.RadioButton()
        Me.rbtnSelect_My = New System.Windows.Forms.RadioButton()
        Me.rbtnSelect_Mx = New System.Windows.Forms.RadioButton()
        Me.rbtnSelect_Fz = New System.Windows.Forms.RadioButton()
        Me.rbtnSelect_Fy = New System.Windows.Forms.RadioButton()
        Me.rbtnSelect_Fx = New System.Windows.Forms.RadioButton()
        Me.btnSetResetAssertion = New System.Windows.Forms.Button()
        Me.ckbxResetAssert_Mz = New System.Windows.Forms.CheckBox()
        Me.ckbxResetAssert_My = New System.Windows.Forms.CheckBox()
        Me.ckbxResetAssert_Mx = New System.Windows.Forms.CheckBox()
        Me.ckbxResetAssert_Fz = New System.Windows.Forms.CheckBox()
        Me.ckbxResetAssert_Fy = New System.Windows.Forms.CheckBox()
        Me.ckbxResetAssert_Fx = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.pnlResetAssertion = New System.Windows.Forms.Panel()
        Me.gbxDeviceWrite = New System.Windows.Forms.GroupBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cbxNvmWriteDevice = New System.Windows.Forms.ComboBox()
        Me.cbxUnityNvmBank = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.pnlCheckSum.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFile.SuspendLayout()
        Me.pnlUserSetting.SuspendLayout()
        Me.pnlSequenceSetting.SuspendLayout()
        Me.pnlCoefficientSetting.SuspendLayout()
        Me.pnlInitialSetting.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.gbxNvmStatusDevSel.SuspendLayout()
        Me.pnlResetAssertion.SuspendLayout()
        Me.gbxDeviceWrite.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbtemp
        '
        Me.lbtemp.AutoSize = True
        Me.lbtemp.Location = New System.Drawing.Point(389, 43)
        Me.lbtemp.Name = "lbtemp"
        Me.lbtemp.Size = New System.Drawing.Size(33, 12)
        Me.lbtemp.TabIndex = 95
        Me.lbtemp.Text = "Temp"
        '
        'lbphys
        '
        Me.lbphys.AutoSize = True
        Me.lbphys.Location = New System.Drawing.Point(392, 23)
        Me.lbphys.Name = "lbphys"
        Me.lbphys.Size = New System.Drawing.Size(30, 12)
        Me.lbphys.TabIndex = 94
        Me.lbphys.Text = "Phys"
        '
        'lba1
        '
        Me.lba1.AutoSize = True
        Me.lba1.Location = New System.Drawing.Point(256, 43)
        Me.lba1.Name = "lba1"
        Me.lba1.Size = New System.Drawing.Size(19, 12)
        Me.lba1.TabIndex = 93
        Me.lba1.Text = "A1"
        '
        'cbBitshiftTemp_Fx
        '
        Me.cbBitshiftTemp_Fx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBitshiftTemp_Fx.FormattingEnabled = True
        Me.cbBitshiftTemp_Fx.Location = New System.Drawing.Point(421, 40)
        Me.cbBitshiftTemp_Fx.Name = "cbBitshiftTemp_Fx"
        Me.cbBitshiftTemp_Fx.Size = New System.Drawing.Size(115, 20)
        Me.cbBitshiftTemp_Fx.TabIndex = 91
        Me.cbBitshiftTemp_Fx.Tag = "0"
        '
        'cbBitshiftPhy_Fx
        '
        Me.cbBitshiftPhy_Fx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBitshiftPhy_Fx.FormattingEnabled = True
        Me.cbBitshiftPhy_Fx.Location = New System.Drawing.Point(421, 20)
        Me.cbBitshiftPhy_Fx.Name = "cbBitshiftPhy_Fx"
        Me.cbBitshiftPhy_Fx.Size = New System.Drawing.Size(115, 20)
        Me.cbBitshiftPhy_Fx.TabIndex = 90
        Me.cbBitshiftPhy_Fx.Tag = "0"
        '
        'cbA1_Fx
        '
        Me.cbA1_Fx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbA1_Fx.FormattingEnabled = True
        Me.cbA1_Fx.Location = New System.Drawing.Point(276, 40)
        Me.cbA1_Fx.Name = "cbA1_Fx"
        Me.cbA1_Fx.Size = New System.Drawing.Size(110, 20)
        Me.cbA1_Fx.TabIndex = 89
        Me.cbA1_Fx.Tag = "0"
        '
        'cbA0_Fx
        '
        Me.cbA0_Fx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbA0_Fx.FormattingEnabled = True
        Me.cbA0_Fx.Location = New System.Drawing.Point(276, 20)
        Me.cbA0_Fx.Name = "cbA0_Fx"
        Me.cbA0_Fx.Size = New System.Drawing.Size(110, 20)
        Me.cbA0_Fx.TabIndex = 88
        Me.cbA0_Fx.Tag = "0"
        '
        'lbsensor
        '
        Me.lbsensor.AutoSize = True
        Me.lbsensor.Location = New System.Drawing.Point(279, 7)
        Me.lbsensor.Name = "lbsensor"
        Me.lbsensor.Size = New System.Drawing.Size(40, 12)
        Me.lbsensor.TabIndex = 87
        Me.lbsensor.Text = "Sensor"
        '
        'lbbitshift
        '
        Me.lbbitshift.AutoSize = True
        Me.lbbitshift.Location = New System.Drawing.Point(424, 7)
        Me.lbbitshift.Name = "lbbitshift"
        Me.lbbitshift.Size = New System.Drawing.Size(35, 12)
        Me.lbbitshift.TabIndex = 86
        Me.lbbitshift.Text = "bitsift"
        '
        'pnlCheckSum
        '
        Me.pnlCheckSum.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlCheckSum.Controls.Add(Me.tbChecksumValue_Mz)
        Me.pnlCheckSum.Controls.Add(Me.tbChecksumValue_My)
        Me.pnlCheckSum.Controls.Add(Me.tbChecksumValue_Mx)
        Me.pnlCheckSum.Controls.Add(Me.tbChecksumValue_Fz)
        Me.pnlCheckSum.Controls.Add(Me.tbChecksumValue_Fy)
        Me.pnlCheckSum.Controls.Add(Me.Label27)
        Me.pnlCheckSum.Controls.Add(Me.cbChecksumBank_Mz)
        Me.pnlCheckSum.Controls.Add(Me.Label28)
        Me.pnlCheckSum.Controls.Add(Me.cbChecksumBank_My)
        Me.pnlCheckSum.Controls.Add(Me.Label32)
        Me.pnlCheckSum.Controls.Add(Me.cbChecksumBank_Mx)
        Me.pnlCheckSum.Controls.Add(Me.Label33)
        Me.pnlCheckSum.Controls.Add(Me.cbChecksumBank_Fz)
        Me.pnlCheckSum.Controls.Add(Me.Label35)
        Me.pnlCheckSum.Controls.Add(Me.cbChecksumBank_Fy)
        Me.pnlCheckSum.Controls.Add(Me.Label36)
        Me.pnlCheckSum.Controls.Add(Me.Label6)
        Me.pnlCheckSum.Controls.Add(Me.btnWriteChecksum)
        Me.pnlCheckSum.Controls.Add(Me.Label24)
        Me.pnlCheckSum.Controls.Add(Me.tbChecksumValue_Fx)
        Me.pnlCheckSum.Controls.Add(Me.btnCalculateChecksum)
        Me.pnlCheckSum.Controls.Add(Me.cbChecksumBank_Fx)
        Me.pnlCheckSum.Controls.Add(Me.Label1)
        Me.pnlCheckSum.Location = New System.Drawing.Point(427, 443)
        Me.pnlCheckSum.Name = "pnlCheckSum"
        Me.pnlCheckSum.Size = New System.Drawing.Size(308, 190)
        Me.pnlCheckSum.TabIndex = 85
        '
        'tbChecksumValue_Mz
        '
        Me.tbChecksumValue_Mz.Location = New System.Drawing.Point(120, 142)
        Me.tbChecksumValue_Mz.Name = "tbChecksumValue_Mz"
        Me.tbChecksumValue_Mz.Size = New System.Drawing.Size(89, 19)
        Me.tbChecksumValue_Mz.TabIndex = 143
        Me.tbChecksumValue_Mz.Tag = "5"
        '
        'tbChecksumValue_My
        '
        Me.tbChecksumValue_My.Location = New System.Drawing.Point(120, 122)
        Me.tbChecksumValue_My.Name = "tbChecksumValue_My"
        Me.tbChecksumValue_My.Size = New System.Drawing.Size(89, 19)
        Me.tbChecksumValue_My.TabIndex = 142
        Me.tbChecksumValue_My.Tag = "4"
        '
        'tbChecksumValue_Mx
        '
        Me.tbChecksumValue_Mx.Location = New System.Drawing.Point(120, 102)
        Me.tbChecksumValue_Mx.Name = "tbChecksumValue_Mx"
        Me.tbChecksumValue_Mx.Size = New System.Drawing.Size(89, 19)
        Me.tbChecksumValue_Mx.TabIndex = 141
        Me.tbChecksumValue_Mx.Tag = "3"
        '
        'tbChecksumValue_Fz
        '
        Me.tbChecksumValue_Fz.Location = New System.Drawing.Point(120, 82)
        Me.tbChecksumValue_Fz.Name = "tbChecksumValue_Fz"
        Me.tbChecksumValue_Fz.Size = New System.Drawing.Size(89, 19)
        Me.tbChecksumValue_Fz.TabIndex = 140
        Me.tbChecksumValue_Fz.Tag = "2"
        '
        'tbChecksumValue_Fy
        '
        Me.tbChecksumValue_Fy.Location = New System.Drawing.Point(120, 62)
        Me.tbChecksumValue_Fy.Name = "tbChecksumValue_Fy"
        Me.tbChecksumValue_Fy.Size = New System.Drawing.Size(89, 19)
        Me.tbChecksumValue_Fy.TabIndex = 139
        Me.tbChecksumValue_Fy.Tag = "1"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(10, 146)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(19, 12)
        Me.Label27.TabIndex = 138
        Me.Label27.Text = "Mz"
        '
        'cbChecksumBank_Mz
        '
        Me.cbChecksumBank_Mz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbChecksumBank_Mz.FormattingEnabled = True
        Me.cbChecksumBank_Mz.Location = New System.Drawing.Point(30, 142)
        Me.cbChecksumBank_Mz.Name = "cbChecksumBank_Mz"
        Me.cbChecksumBank_Mz.Size = New System.Drawing.Size(80, 20)
        Me.cbChecksumBank_Mz.TabIndex = 62
        Me.cbChecksumBank_Mz.Tag = "5"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(10, 125)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(20, 12)
        Me.Label28.TabIndex = 137
        Me.Label28.Text = "My"
        '
        'cbChecksumBank_My
        '
        Me.cbChecksumBank_My.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbChecksumBank_My.FormattingEnabled = True
        Me.cbChecksumBank_My.Location = New System.Drawing.Point(30, 122)
        Me.cbChecksumBank_My.Name = "cbChecksumBank_My"
        Me.cbChecksumBank_My.Size = New System.Drawing.Size(80, 20)
        Me.cbChecksumBank_My.TabIndex = 61
        Me.cbChecksumBank_My.Tag = "4"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(10, 105)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(20, 12)
        Me.Label32.TabIndex = 136
        Me.Label32.Text = "Mx"
        '
        'cbChecksumBank_Mx
        '
        Me.cbChecksumBank_Mx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbChecksumBank_Mx.FormattingEnabled = True
        Me.cbChecksumBank_Mx.Location = New System.Drawing.Point(30, 102)
        Me.cbChecksumBank_Mx.Name = "cbChecksumBank_Mx"
        Me.cbChecksumBank_Mx.Size = New System.Drawing.Size(80, 20)
        Me.cbChecksumBank_Mx.TabIndex = 60
        Me.cbChecksumBank_Mx.Tag = "3"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(9, 85)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(17, 12)
        Me.Label33.TabIndex = 135
        Me.Label33.Text = "Fz"
        '
        'cbChecksumBank_Fz
        '
        Me.cbChecksumBank_Fz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbChecksumBank_Fz.FormattingEnabled = True
        Me.cbChecksumBank_Fz.Location = New System.Drawing.Point(30, 82)
        Me.cbChecksumBank_Fz.Name = "cbChecksumBank_Fz"
        Me.cbChecksumBank_Fz.Size = New System.Drawing.Size(80, 20)
        Me.cbChecksumBank_Fz.TabIndex = 59
        Me.cbChecksumBank_Fz.Tag = "2"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(9, 65)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(18, 12)
        Me.Label35.TabIndex = 134
        Me.Label35.Text = "Fy"
        '
        'cbChecksumBank_Fy
        '
        Me.cbChecksumBank_Fy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbChecksumBank_Fy.FormattingEnabled = True
        Me.cbChecksumBank_Fy.Location = New System.Drawing.Point(30, 62)
        Me.cbChecksumBank_Fy.Name = "cbChecksumBank_Fy"
        Me.cbChecksumBank_Fy.Size = New System.Drawing.Size(80, 20)
        Me.cbChecksumBank_Fy.TabIndex = 58
        Me.cbChecksumBank_Fy.Tag = "1"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(9, 45)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(18, 12)
        Me.Label36.TabIndex = 133
        Me.Label36.Text = "Fx"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(118, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 12)
        Me.Label6.TabIndex = 57
        Me.Label6.Text = "ChecksumResult"
        '
        'btnWriteChecksum
        '
        Me.btnWriteChecksum.Location = New System.Drawing.Point(215, 142)
        Me.btnWriteChecksum.Name = "btnWriteChecksum"
        Me.btnWriteChecksum.Size = New System.Drawing.Size(89, 23)
        Me.btnWriteChecksum.TabIndex = 56
        Me.btnWriteChecksum.Text = "ChkSum write"
        Me.btnWriteChecksum.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(43, 27)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(60, 12)
        Me.Label24.TabIndex = 55
        Me.Label24.Text = "NVM Bank"
        '
        'tbChecksumValue_Fx
        '
        Me.tbChecksumValue_Fx.Location = New System.Drawing.Point(120, 42)
        Me.tbChecksumValue_Fx.Name = "tbChecksumValue_Fx"
        Me.tbChecksumValue_Fx.Size = New System.Drawing.Size(89, 19)
        Me.tbChecksumValue_Fx.TabIndex = 53
        Me.tbChecksumValue_Fx.Tag = "0"
        '
        'btnCalculateChecksum
        '
        Me.btnCalculateChecksum.Location = New System.Drawing.Point(215, 118)
        Me.btnCalculateChecksum.Name = "btnCalculateChecksum"
        Me.btnCalculateChecksum.Size = New System.Drawing.Size(89, 23)
        Me.btnCalculateChecksum.TabIndex = 34
        Me.btnCalculateChecksum.Text = "calculate"
        Me.btnCalculateChecksum.UseVisualStyleBackColor = True
        '
        'cbChecksumBank_Fx
        '
        Me.cbChecksumBank_Fx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbChecksumBank_Fx.FormattingEnabled = True
        Me.cbChecksumBank_Fx.Location = New System.Drawing.Point(30, 42)
        Me.cbChecksumBank_Fx.Name = "cbChecksumBank_Fx"
        Me.cbChecksumBank_Fx.Size = New System.Drawing.Size(80, 20)
        Me.cbChecksumBank_Fx.TabIndex = 32
        Me.cbChecksumBank_Fx.Tag = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 12)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "【Checksum】"
        '
        'btnCheckNVMArea
        '
        Me.btnCheckNVMArea.Location = New System.Drawing.Point(277, 26)
        Me.btnCheckNVMArea.Name = "btnCheckNVMArea"
        Me.btnCheckNVMArea.Size = New System.Drawing.Size(108, 23)
        Me.btnCheckNVMArea.TabIndex = 84
        Me.btnCheckNVMArea.Text = "NVM Area Check"
        Me.btnCheckNVMArea.UseVisualStyleBackColor = True
        '
        'btnWriteNVM
        '
        Me.btnWriteNVM.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.btnWriteNVM.Location = New System.Drawing.Point(47, 33)
        Me.btnWriteNVM.Name = "btnWriteNVM"
        Me.btnWriteNVM.Size = New System.Drawing.Size(133, 49)
        Me.btnWriteNVM.TabIndex = 83
        Me.btnWriteNVM.Text = "NVM write"
        Me.btnWriteNVM.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(91, 12)
        Me.Label7.TabIndex = 82
        Me.Label7.Text = "【NVM Status】"
        '
        'L_selectfile
        '
        Me.L_selectfile.AutoSize = True
        Me.L_selectfile.Location = New System.Drawing.Point(253, 142)
        Me.L_selectfile.Name = "L_selectfile"
        Me.L_selectfile.Size = New System.Drawing.Size(56, 12)
        Me.L_selectfile.TabIndex = 81
        Me.L_selectfile.Text = "select file"
        Me.L_selectfile.Visible = False
        '
        'btnSelectCoefficientFile_Fx
        '
        Me.btnSelectCoefficientFile_Fx.Location = New System.Drawing.Point(144, 28)
        Me.btnSelectCoefficientFile_Fx.Name = "btnSelectCoefficientFile_Fx"
        Me.btnSelectCoefficientFile_Fx.Size = New System.Drawing.Size(21, 23)
        Me.btnSelectCoefficientFile_Fx.TabIndex = 80
        Me.btnSelectCoefficientFile_Fx.Tag = "0"
        Me.btnSelectCoefficientFile_Fx.Text = "..."
        Me.btnSelectCoefficientFile_Fx.UseVisualStyleBackColor = True
        '
        'btnSelectSequenceFile_FxFzMx
        '
        Me.btnSelectSequenceFile_FxFzMx.Location = New System.Drawing.Point(180, 31)
        Me.btnSelectSequenceFile_FxFzMx.Name = "btnSelectSequenceFile_FxFzMx"
        Me.btnSelectSequenceFile_FxFzMx.Size = New System.Drawing.Size(21, 23)
        Me.btnSelectSequenceFile_FxFzMx.TabIndex = 79
        Me.btnSelectSequenceFile_FxFzMx.Tag = "0"
        Me.btnSelectSequenceFile_FxFzMx.Text = "..."
        Me.btnSelectSequenceFile_FxFzMx.UseVisualStyleBackColor = True
        '
        'btnSelectUserSettingFile
        '
        Me.btnSelectUserSettingFile.Location = New System.Drawing.Point(381, 156)
        Me.btnSelectUserSettingFile.Name = "btnSelectUserSettingFile"
        Me.btnSelectUserSettingFile.Size = New System.Drawing.Size(21, 23)
        Me.btnSelectUserSettingFile.TabIndex = 78
        Me.btnSelectUserSettingFile.Text = "..."
        Me.btnSelectUserSettingFile.UseVisualStyleBackColor = True
        Me.btnSelectUserSettingFile.Visible = False
        '
        'tbCoefficientFileName_Fx
        '
        Me.tbCoefficientFileName_Fx.Location = New System.Drawing.Point(30, 30)
        Me.tbCoefficientFileName_Fx.Name = "tbCoefficientFileName_Fx"
        Me.tbCoefficientFileName_Fx.Size = New System.Drawing.Size(115, 19)
        Me.tbCoefficientFileName_Fx.TabIndex = 77
        Me.tbCoefficientFileName_Fx.Tag = "0"
        '
        'tbSequenceFileName_FxFzMx
        '
        Me.tbSequenceFileName_FxFzMx.Location = New System.Drawing.Point(66, 33)
        Me.tbSequenceFileName_FxFzMx.Name = "tbSequenceFileName_FxFzMx"
        Me.tbSequenceFileName_FxFzMx.Size = New System.Drawing.Size(115, 19)
        Me.tbSequenceFileName_FxFzMx.TabIndex = 76
        Me.tbSequenceFileName_FxFzMx.Tag = "0"
        '
        'tbUserSettingFileName
        '
        Me.tbUserSettingFileName.Location = New System.Drawing.Point(240, 158)
        Me.tbUserSettingFileName.Name = "tbUserSettingFileName"
        Me.tbUserSettingFileName.Size = New System.Drawing.Size(141, 19)
        Me.tbUserSettingFileName.TabIndex = 75
        Me.tbUserSettingFileName.Visible = False
        '
        'cbCoefficientBank_Fx
        '
        Me.cbCoefficientBank_Fx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCoefficientBank_Fx.FormattingEnabled = True
        Me.cbCoefficientBank_Fx.Location = New System.Drawing.Point(171, 30)
        Me.cbCoefficientBank_Fx.Name = "cbCoefficientBank_Fx"
        Me.cbCoefficientBank_Fx.Size = New System.Drawing.Size(80, 20)
        Me.cbCoefficientBank_Fx.TabIndex = 74
        Me.cbCoefficientBank_Fx.Tag = "0"
        '
        'cbSequenceBank_Fx
        '
        Me.cbSequenceBank_Fx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSequenceBank_Fx.FormattingEnabled = True
        Me.cbSequenceBank_Fx.Location = New System.Drawing.Point(239, 33)
        Me.cbSequenceBank_Fx.Name = "cbSequenceBank_Fx"
        Me.cbSequenceBank_Fx.Size = New System.Drawing.Size(80, 20)
        Me.cbSequenceBank_Fx.TabIndex = 73
        Me.cbSequenceBank_Fx.Tag = "0"
        '
        'cbUserSettingBank_Fx
        '
        Me.cbUserSettingBank_Fx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbUserSettingBank_Fx.FormattingEnabled = True
        Me.cbUserSettingBank_Fx.Location = New System.Drawing.Point(37, 42)
        Me.cbUserSettingBank_Fx.Name = "cbUserSettingBank_Fx"
        Me.cbUserSettingBank_Fx.Size = New System.Drawing.Size(80, 20)
        Me.cbUserSettingBank_Fx.TabIndex = 72
        Me.cbUserSettingBank_Fx.Tag = "0"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.Enabled = False
        Me.DataGridView1.Location = New System.Drawing.Point(7, 61)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersWidth = 196
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView1.Size = New System.Drawing.Size(398, 170)
        Me.DataGridView1.TabIndex = 71
        '
        'Column1
        '
        Me.Column1.HeaderText = "Bank0"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.Width = 50
        '
        'Column2
        '
        Me.Column2.HeaderText = "Bank1"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.Width = 50
        '
        'Column3
        '
        Me.Column3.HeaderText = "Bank2"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.Width = 50
        '
        'Column4
        '
        Me.Column4.HeaderText = "Bank3"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column4.Width = 50
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(134, 12)
        Me.Label5.TabIndex = 70
        Me.Label5.Text = "【Coefficient Setting】"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(124, 12)
        Me.Label4.TabIndex = 69
        Me.Label4.Text = "【Sequence Setting】"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 12)
        Me.Label3.TabIndex = 68
        Me.Label3.Text = "【User Setting】"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(39, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 12)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "NVM Bank"
        '
        'pnlFile
        '
        Me.pnlFile.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlFile.Controls.Add(Me.Label67)
        Me.pnlFile.Controls.Add(Me.btnSaveNVMData)
        Me.pnlFile.Controls.Add(Me.cbFileSelectNVMBank)
        Me.pnlFile.Controls.Add(Me.cbxSelectDevice)
        Me.pnlFile.Controls.Add(Me.Label8)
        Me.pnlFile.Controls.Add(Me.Label23)
        Me.pnlFile.Location = New System.Drawing.Point(741, 443)
        Me.pnlFile.Name = "pnlFile"
        Me.pnlFile.Size = New System.Drawing.Size(230, 97)
        Me.pnlFile.TabIndex = 86
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(52, 15)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(40, 12)
        Me.Label67.TabIndex = 123
        Me.Label67.Text = "Device"
        '
        'btnSaveNVMData
        '
        Me.btnSaveNVMData.Location = New System.Drawing.Point(71, 64)
        Me.btnSaveNVMData.Name = "btnSaveNVMData"
        Me.btnSaveNVMData.Size = New System.Drawing.Size(84, 23)
        Me.btnSaveNVMData.TabIndex = 56
        Me.btnSaveNVMData.Text = "Save"
        Me.btnSaveNVMData.UseVisualStyleBackColor = True
        '
        'cbFileSelectNVMBank
        '
        Me.cbFileSelectNVMBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFileSelectNVMBank.FormattingEnabled = True
        Me.cbFileSelectNVMBank.Location = New System.Drawing.Point(113, 38)
        Me.cbFileSelectNVMBank.Name = "cbFileSelectNVMBank"
        Me.cbFileSelectNVMBank.Size = New System.Drawing.Size(74, 20)
        Me.cbFileSelectNVMBank.TabIndex = 32
        '
        'cbxSelectDevice
        '
        Me.cbxSelectDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSelectDevice.FormattingEnabled = True
        Me.cbxSelectDevice.Location = New System.Drawing.Point(113, 12)
        Me.cbxSelectDevice.Name = "cbxSelectDevice"
        Me.cbxSelectDevice.Size = New System.Drawing.Size(74, 20)
        Me.cbxSelectDevice.TabIndex = 122
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(52, 41)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 12)
        Me.Label8.TabIndex = 55
        Me.Label8.Text = "NVM Bank"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.Location = New System.Drawing.Point(5, 5)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(42, 12)
        Me.Label23.TabIndex = 121
        Me.Label23.Text = "【File】"
        '
        'cbMode0Temp
        '
        Me.cbMode0Temp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMode0Temp.FormattingEnabled = True
        Me.cbMode0Temp.Location = New System.Drawing.Point(240, 42)
        Me.cbMode0Temp.MaxDropDownItems = 10
        Me.cbMode0Temp.Name = "cbMode0Temp"
        Me.cbMode0Temp.Size = New System.Drawing.Size(80, 20)
        Me.cbMode0Temp.TabIndex = 96
        Me.cbMode0Temp.Tag = "0"
        '
        'cbMode1Temp
        '
        Me.cbMode1Temp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMode1Temp.FormattingEnabled = True
        Me.cbMode1Temp.Location = New System.Drawing.Point(240, 62)
        Me.cbMode1Temp.MaxDropDownItems = 10
        Me.cbMode1Temp.Name = "cbMode1Temp"
        Me.cbMode1Temp.Size = New System.Drawing.Size(80, 20)
        Me.cbMode1Temp.TabIndex = 97
        Me.cbMode1Temp.Tag = "1"
        '
        'cbMode2Temp
        '
        Me.cbMode2Temp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMode2Temp.FormattingEnabled = True
        Me.cbMode2Temp.Location = New System.Drawing.Point(240, 82)
        Me.cbMode2Temp.MaxDropDownItems = 10
        Me.cbMode2Temp.Name = "cbMode2Temp"
        Me.cbMode2Temp.Size = New System.Drawing.Size(80, 20)
        Me.cbMode2Temp.TabIndex = 98
        Me.cbMode2Temp.Tag = "2"
        '
        'cbMode3Temp
        '
        Me.cbMode3Temp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMode3Temp.FormattingEnabled = True
        Me.cbMode3Temp.Location = New System.Drawing.Point(240, 102)
        Me.cbMode3Temp.MaxDropDownItems = 10
        Me.cbMode3Temp.Name = "cbMode3Temp"
        Me.cbMode3Temp.Size = New System.Drawing.Size(80, 20)
        Me.cbMode3Temp.TabIndex = 99
        Me.cbMode3Temp.Tag = "3"
        '
        'cbMode0Phys
        '
        Me.cbMode0Phys.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMode0Phys.FormattingEnabled = True
        Me.cbMode0Phys.Location = New System.Drawing.Point(323, 42)
        Me.cbMode0Phys.MaxDropDownItems = 10
        Me.cbMode0Phys.Name = "cbMode0Phys"
        Me.cbMode0Phys.Size = New System.Drawing.Size(80, 20)
        Me.cbMode0Phys.TabIndex = 100
        Me.cbMode0Phys.Tag = "0"
        '
        'cbMode1Phys
        '
        Me.cbMode1Phys.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMode1Phys.FormattingEnabled = True
        Me.cbMode1Phys.Location = New System.Drawing.Point(323, 62)
        Me.cbMode1Phys.MaxDropDownItems = 10
        Me.cbMode1Phys.Name = "cbMode1Phys"
        Me.cbMode1Phys.Size = New System.Drawing.Size(80, 20)
        Me.cbMode1Phys.TabIndex = 101
        Me.cbMode1Phys.Tag = "1"
        '
        'cbMode2Phys
        '
        Me.cbMode2Phys.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMode2Phys.FormattingEnabled = True
        Me.cbMode2Phys.Location = New System.Drawing.Point(323, 82)
        Me.cbMode2Phys.MaxDropDownItems = 10
        Me.cbMode2Phys.Name = "cbMode2Phys"
        Me.cbMode2Phys.Size = New System.Drawing.Size(80, 20)
        Me.cbMode2Phys.TabIndex = 102
        Me.cbMode2Phys.Tag = "2"
        '
        'cbMode3Phys
        '
        Me.cbMode3Phys.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMode3Phys.FormattingEnabled = True
        Me.cbMode3Phys.Location = New System.Drawing.Point(323, 102)
        Me.cbMode3Phys.MaxDropDownItems = 10
        Me.cbMode3Phys.Name = "cbMode3Phys"
        Me.cbMode3Phys.Size = New System.Drawing.Size(80, 20)
        Me.cbMode3Phys.TabIndex = 103
        Me.cbMode3Phys.Tag = "3"
        '
        'Temp
        '
        Me.Temp.AutoSize = True
        Me.Temp.Location = New System.Drawing.Point(241, 25)
        Me.Temp.Name = "Temp"
        Me.Temp.Size = New System.Drawing.Size(58, 12)
        Me.Temp.TabIndex = 104
        Me.Temp.Text = "Temp [Hz]"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(324, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(55, 12)
        Me.Label11.TabIndex = 105
        Me.Label11.Text = "Phys [Hz]"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(199, 45)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 12)
        Me.Label10.TabIndex = 106
        Me.Label10.Text = "Mode0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(199, 65)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(38, 12)
        Me.Label12.TabIndex = 107
        Me.Label12.Text = "Mode1"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(199, 85)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(38, 12)
        Me.Label13.TabIndex = 108
        Me.Label13.Text = "Mode2"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(199, 105)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(38, 12)
        Me.Label14.TabIndex = 109
        Me.Label14.Text = "Mode3"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(118, 26)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 12)
        Me.Label16.TabIndex = 111
        Me.Label16.Text = "I2CAddress"
        '
        'pnlUserSetting
        '
        Me.pnlUserSetting.BackColor = System.Drawing.Color.Aqua
        Me.pnlUserSetting.Controls.Add(Me.tbI2CAddress_Mz)
        Me.pnlUserSetting.Controls.Add(Me.cbUserSettingBank_Mz)
        Me.pnlUserSetting.Controls.Add(Me.Label79)
        Me.pnlUserSetting.Controls.Add(Me.tbI2CAddress_My)
        Me.pnlUserSetting.Controls.Add(Me.cbUserSettingBank_My)
        Me.pnlUserSetting.Controls.Add(Me.Label78)
        Me.pnlUserSetting.Controls.Add(Me.tbI2CAddress_Mx)
        Me.pnlUserSetting.Controls.Add(Me.cbUserSettingBank_Mx)
        Me.pnlUserSetting.Controls.Add(Me.Label77)
        Me.pnlUserSetting.Controls.Add(Me.tbI2CAddress_Fz)
        Me.pnlUserSetting.Controls.Add(Me.cbUserSettingBank_Fz)
        Me.pnlUserSetting.Controls.Add(Me.Label69)
        Me.pnlUserSetting.Controls.Add(Me.tbI2CAddress_Fy)
        Me.pnlUserSetting.Controls.Add(Me.cbUserSettingBank_Fy)
        Me.pnlUserSetting.Controls.Add(Me.Label26)
        Me.pnlUserSetting.Controls.Add(Me.Label22)
        Me.pnlUserSetting.Controls.Add(Me.cb_loadFile)
        Me.pnlUserSetting.Controls.Add(Me.Label17)
        Me.pnlUserSetting.Controls.Add(Me.tbI2CAddress_Fx)
        Me.pnlUserSetting.Controls.Add(Me.Label16)
        Me.pnlUserSetting.Controls.Add(Me.Label14)
        Me.pnlUserSetting.Controls.Add(Me.Label13)
        Me.pnlUserSetting.Controls.Add(Me.Label12)
        Me.pnlUserSetting.Controls.Add(Me.Label10)
        Me.pnlUserSetting.Controls.Add(Me.Label11)
        Me.pnlUserSetting.Controls.Add(Me.Label3)
        Me.pnlUserSetting.Controls.Add(Me.tbUserSettingFileName)
        Me.pnlUserSetting.Controls.Add(Me.btnSelectUserSettingFile)
        Me.pnlUserSetting.Controls.Add(Me.Temp)
        Me.pnlUserSetting.Controls.Add(Me.L_selectfile)
        Me.pnlUserSetting.Controls.Add(Me.cbMode3Phys)
        Me.pnlUserSetting.Controls.Add(Me.cbMode2Phys)
        Me.pnlUserSetting.Controls.Add(Me.cbMode1Phys)
        Me.pnlUserSetting.Controls.Add(Me.cbMode0Phys)
        Me.pnlUserSetting.Controls.Add(Me.cbMode3Temp)
        Me.pnlUserSetting.Controls.Add(Me.cbMode2Temp)
        Me.pnlUserSetting.Controls.Add(Me.cbMode1Temp)
        Me.pnlUserSetting.Controls.Add(Me.cbMode0Temp)
        Me.pnlUserSetting.Controls.Add(Me.cbUserSettingBank_Fx)
        Me.pnlUserSetting.Controls.Add(Me.Label2)
        Me.pnlUserSetting.Controls.Add(Me.Label9)
        Me.pnlUserSetting.Location = New System.Drawing.Point(9, 443)
        Me.pnlUserSetting.Name = "pnlUserSetting"
        Me.pnlUserSetting.Size = New System.Drawing.Size(412, 190)
        Me.pnlUserSetting.TabIndex = 112
        '
        'tbI2CAddress_Mz
        '
        Me.tbI2CAddress_Mz.Location = New System.Drawing.Point(120, 142)
        Me.tbI2CAddress_Mz.Name = "tbI2CAddress_Mz"
        Me.tbI2CAddress_Mz.Size = New System.Drawing.Size(62, 19)
        Me.tbI2CAddress_Mz.TabIndex = 131
        Me.tbI2CAddress_Mz.Tag = "5"
        '
        'cbUserSettingBank_Mz
        '
        Me.cbUserSettingBank_Mz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbUserSettingBank_Mz.FormattingEnabled = True
        Me.cbUserSettingBank_Mz.Location = New System.Drawing.Point(37, 142)
        Me.cbUserSettingBank_Mz.Name = "cbUserSettingBank_Mz"
        Me.cbUserSettingBank_Mz.Size = New System.Drawing.Size(80, 20)
        Me.cbUserSettingBank_Mz.TabIndex = 130
        Me.cbUserSettingBank_Mz.Tag = "5"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(16, 145)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(19, 12)
        Me.Label79.TabIndex = 132
        Me.Label79.Text = "Mz"
        '
        'tbI2CAddress_My
        '
        Me.tbI2CAddress_My.Location = New System.Drawing.Point(120, 122)
        Me.tbI2CAddress_My.Name = "tbI2CAddress_My"
        Me.tbI2CAddress_My.Size = New System.Drawing.Size(62, 19)
        Me.tbI2CAddress_My.TabIndex = 128
        Me.tbI2CAddress_My.Tag = "4"
        '
        'cbUserSettingBank_My
        '
        Me.cbUserSettingBank_My.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbUserSettingBank_My.FormattingEnabled = True
        Me.cbUserSettingBank_My.Location = New System.Drawing.Point(37, 122)
        Me.cbUserSettingBank_My.Name = "cbUserSettingBank_My"
        Me.cbUserSettingBank_My.Size = New System.Drawing.Size(80, 20)
        Me.cbUserSettingBank_My.TabIndex = 127
        Me.cbUserSettingBank_My.Tag = "4"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(16, 125)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(20, 12)
        Me.Label78.TabIndex = 129
        Me.Label78.Text = "My"
        '
        'tbI2CAddress_Mx
        '
        Me.tbI2CAddress_Mx.Location = New System.Drawing.Point(120, 102)
        Me.tbI2CAddress_Mx.Name = "tbI2CAddress_Mx"
        Me.tbI2CAddress_Mx.Size = New System.Drawing.Size(62, 19)
        Me.tbI2CAddress_Mx.TabIndex = 125
        Me.tbI2CAddress_Mx.Tag = "3"
        '
        'cbUserSettingBank_Mx
        '
        Me.cbUserSettingBank_Mx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbUserSettingBank_Mx.FormattingEnabled = True
        Me.cbUserSettingBank_Mx.Location = New System.Drawing.Point(37, 102)
        Me.cbUserSettingBank_Mx.Name = "cbUserSettingBank_Mx"
        Me.cbUserSettingBank_Mx.Size = New System.Drawing.Size(80, 20)
        Me.cbUserSettingBank_Mx.TabIndex = 124
        Me.cbUserSettingBank_Mx.Tag = "3"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(16, 105)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(20, 12)
        Me.Label77.TabIndex = 126
        Me.Label77.Text = "Mx"
        '
        'tbI2CAddress_Fz
        '
        Me.tbI2CAddress_Fz.Location = New System.Drawing.Point(120, 82)
        Me.tbI2CAddress_Fz.Name = "tbI2CAddress_Fz"
        Me.tbI2CAddress_Fz.Size = New System.Drawing.Size(62, 19)
        Me.tbI2CAddress_Fz.TabIndex = 122
        Me.tbI2CAddress_Fz.Tag = "2"
        '
        'cbUserSettingBank_Fz
        '
        Me.cbUserSettingBank_Fz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbUserSettingBank_Fz.FormattingEnabled = True
        Me.cbUserSettingBank_Fz.Location = New System.Drawing.Point(37, 82)
        Me.cbUserSettingBank_Fz.Name = "cbUserSettingBank_Fz"
        Me.cbUserSettingBank_Fz.Size = New System.Drawing.Size(80, 20)
        Me.cbUserSettingBank_Fz.TabIndex = 121
        Me.cbUserSettingBank_Fz.Tag = "2"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(16, 85)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(17, 12)
        Me.Label69.TabIndex = 123
        Me.Label69.Text = "Fz"
        '
        'tbI2CAddress_Fy
        '
        Me.tbI2CAddress_Fy.Location = New System.Drawing.Point(120, 62)
        Me.tbI2CAddress_Fy.Name = "tbI2CAddress_Fy"
        Me.tbI2CAddress_Fy.Size = New System.Drawing.Size(62, 19)
        Me.tbI2CAddress_Fy.TabIndex = 119
        Me.tbI2CAddress_Fy.Tag = "1"
        '
        'cbUserSettingBank_Fy
        '
        Me.cbUserSettingBank_Fy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbUserSettingBank_Fy.FormattingEnabled = True
        Me.cbUserSettingBank_Fy.Location = New System.Drawing.Point(37, 62)
        Me.cbUserSettingBank_Fy.Name = "cbUserSettingBank_Fy"
        Me.cbUserSettingBank_Fy.Size = New System.Drawing.Size(80, 20)
        Me.cbUserSettingBank_Fy.TabIndex = 118
        Me.cbUserSettingBank_Fy.Tag = "1"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(16, 65)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(18, 12)
        Me.Label26.TabIndex = 120
        Me.Label26.Text = "Fy"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(338, 125)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(65, 12)
        Me.Label22.TabIndex = 116
        Me.Label22.Text = "[HPM/LPM]"
        '
        'cb_loadFile
        '
        Me.cb_loadFile.AutoSize = True
        Me.cb_loadFile.Location = New System.Drawing.Point(209, 161)
        Me.cb_loadFile.Name = "cb_loadFile"
        Me.cb_loadFile.Size = New System.Drawing.Size(15, 14)
        Me.cb_loadFile.TabIndex = 115
        Me.cb_loadFile.UseVisualStyleBackColor = True
        Me.cb_loadFile.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(191, 142)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(52, 12)
        Me.Label17.TabIndex = 112
        Me.Label17.Text = "Load File"
        Me.Label17.Visible = False
        '
        'tbI2CAddress_Fx
        '
        Me.tbI2CAddress_Fx.Location = New System.Drawing.Point(120, 42)
        Me.tbI2CAddress_Fx.Name = "tbI2CAddress_Fx"
        Me.tbI2CAddress_Fx.Size = New System.Drawing.Size(62, 19)
        Me.tbI2CAddress_Fx.TabIndex = 80
        Me.tbI2CAddress_Fx.Tag = "0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(16, 45)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(18, 12)
        Me.Label9.TabIndex = 117
        Me.Label9.Text = "Fx"
        '
        'pnlSequenceSetting
        '
        Me.pnlSequenceSetting.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlSequenceSetting.Controls.Add(Me.Label86)
        Me.pnlSequenceSetting.Controls.Add(Me.cbSequenceBank_Mz)
        Me.pnlSequenceSetting.Controls.Add(Me.cbSequenceBank_Mx)
        Me.pnlSequenceSetting.Controls.Add(Me.cbSequenceBank_My)
        Me.pnlSequenceSetting.Controls.Add(Me.cbSequenceBank_Fz)
        Me.pnlSequenceSetting.Controls.Add(Me.Label4)
        Me.pnlSequenceSetting.Controls.Add(Me.cbSequenceBank_Fy)
        Me.pnlSequenceSetting.Controls.Add(Me.btnSelectSequenceFile_FyMyMz)
        Me.pnlSequenceSetting.Controls.Add(Me.Label20)
        Me.pnlSequenceSetting.Controls.Add(Me.tbSequenceFileName_FyMyMz)
        Me.pnlSequenceSetting.Controls.Add(Me.btnSelectSequenceFile_FxFzMx)
        Me.pnlSequenceSetting.Controls.Add(Me.tbSequenceFileName_FxFzMx)
        Me.pnlSequenceSetting.Controls.Add(Me.cbSequenceBank_Fx)
        Me.pnlSequenceSetting.Controls.Add(Me.Label18)
        Me.pnlSequenceSetting.Controls.Add(Me.Label68)
        Me.pnlSequenceSetting.Controls.Add(Me.Label70)
        Me.pnlSequenceSetting.Controls.Add(Me.Label75)
        Me.pnlSequenceSetting.Controls.Add(Me.Label74)
        Me.pnlSequenceSetting.Controls.Add(Me.Label72)
        Me.pnlSequenceSetting.Controls.Add(Me.Label73)
        Me.pnlSequenceSetting.Controls.Add(Me.Label71)
        Me.pnlSequenceSetting.Location = New System.Drawing.Point(427, 64)
        Me.pnlSequenceSetting.Name = "pnlSequenceSetting"
        Me.pnlSequenceSetting.Size = New System.Drawing.Size(544, 79)
        Me.pnlSequenceSetting.TabIndex = 113
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(4, 37)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(57, 12)
        Me.Label86.TabIndex = 134
        Me.Label86.Text = "Fx/Fz/Mx"
        '
        'cbSequenceBank_Mz
        '
        Me.cbSequenceBank_Mz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSequenceBank_Mz.FormattingEnabled = True
        Me.cbSequenceBank_Mz.Location = New System.Drawing.Point(449, 55)
        Me.cbSequenceBank_Mz.Name = "cbSequenceBank_Mz"
        Me.cbSequenceBank_Mz.Size = New System.Drawing.Size(80, 20)
        Me.cbSequenceBank_Mz.TabIndex = 133
        Me.cbSequenceBank_Mz.Tag = "5"
        '
        'cbSequenceBank_Mx
        '
        Me.cbSequenceBank_Mx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSequenceBank_Mx.FormattingEnabled = True
        Me.cbSequenceBank_Mx.Location = New System.Drawing.Point(449, 33)
        Me.cbSequenceBank_Mx.Name = "cbSequenceBank_Mx"
        Me.cbSequenceBank_Mx.Size = New System.Drawing.Size(80, 20)
        Me.cbSequenceBank_Mx.TabIndex = 126
        Me.cbSequenceBank_Mx.Tag = "3"
        '
        'cbSequenceBank_My
        '
        Me.cbSequenceBank_My.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSequenceBank_My.FormattingEnabled = True
        Me.cbSequenceBank_My.Location = New System.Drawing.Point(343, 55)
        Me.cbSequenceBank_My.Name = "cbSequenceBank_My"
        Me.cbSequenceBank_My.Size = New System.Drawing.Size(80, 20)
        Me.cbSequenceBank_My.TabIndex = 132
        Me.cbSequenceBank_My.Tag = "4"
        '
        'cbSequenceBank_Fz
        '
        Me.cbSequenceBank_Fz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSequenceBank_Fz.FormattingEnabled = True
        Me.cbSequenceBank_Fz.Location = New System.Drawing.Point(343, 33)
        Me.cbSequenceBank_Fz.Name = "cbSequenceBank_Fz"
        Me.cbSequenceBank_Fz.Size = New System.Drawing.Size(80, 20)
        Me.cbSequenceBank_Fz.TabIndex = 125
        Me.cbSequenceBank_Fz.Tag = "2"
        '
        'cbSequenceBank_Fy
        '
        Me.cbSequenceBank_Fy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSequenceBank_Fy.FormattingEnabled = True
        Me.cbSequenceBank_Fy.Location = New System.Drawing.Point(239, 55)
        Me.cbSequenceBank_Fy.Name = "cbSequenceBank_Fy"
        Me.cbSequenceBank_Fy.Size = New System.Drawing.Size(80, 20)
        Me.cbSequenceBank_Fy.TabIndex = 117
        Me.cbSequenceBank_Fy.Tag = "1"
        '
        'btnSelectSequenceFile_FyMyMz
        '
        Me.btnSelectSequenceFile_FyMyMz.Location = New System.Drawing.Point(180, 53)
        Me.btnSelectSequenceFile_FyMyMz.Name = "btnSelectSequenceFile_FyMyMz"
        Me.btnSelectSequenceFile_FyMyMz.Size = New System.Drawing.Size(21, 23)
        Me.btnSelectSequenceFile_FyMyMz.TabIndex = 119
        Me.btnSelectSequenceFile_FyMyMz.Tag = "1"
        Me.btnSelectSequenceFile_FyMyMz.Text = "..."
        Me.btnSelectSequenceFile_FyMyMz.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(64, 17)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(56, 12)
        Me.Label20.TabIndex = 116
        Me.Label20.Text = "select file"
        '
        'tbSequenceFileName_FyMyMz
        '
        Me.tbSequenceFileName_FyMyMz.Location = New System.Drawing.Point(66, 55)
        Me.tbSequenceFileName_FyMyMz.Name = "tbSequenceFileName_FyMyMz"
        Me.tbSequenceFileName_FyMyMz.Size = New System.Drawing.Size(115, 19)
        Me.tbSequenceFileName_FyMyMz.TabIndex = 118
        Me.tbSequenceFileName_FyMyMz.Tag = "1"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(350, 17)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(60, 12)
        Me.Label18.TabIndex = 116
        Me.Label18.Text = "NVM Bank"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(4, 57)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(59, 12)
        Me.Label68.TabIndex = 122
        Me.Label68.Text = "Fy/My/Mz"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(222, 36)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(18, 12)
        Me.Label70.TabIndex = 122
        Me.Label70.Text = "Fx"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(222, 58)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(18, 12)
        Me.Label75.TabIndex = 129
        Me.Label75.Text = "Fy"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(325, 58)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(20, 12)
        Me.Label74.TabIndex = 130
        Me.Label74.Text = "My"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(429, 36)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(20, 12)
        Me.Label72.TabIndex = 124
        Me.Label72.Text = "Mx"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(429, 58)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(19, 12)
        Me.Label73.TabIndex = 131
        Me.Label73.Text = "Mz"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(325, 36)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(17, 12)
        Me.Label71.TabIndex = 123
        Me.Label71.Text = "Fz"
        '
        'pnlCoefficientSetting
        '
        Me.pnlCoefficientSetting.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlCoefficientSetting.Controls.Add(Me.cbBitshiftPhy_Mz)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbBitshiftTemp_Mz)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbBitshiftPhy_My)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbBitshiftTemp_My)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbBitshiftPhy_Mx)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbBitshiftTemp_Mx)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbBitshiftPhy_Fz)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbBitshiftTemp_Fz)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbBitshiftPhy_Fy)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbBitshiftTemp_Fy)
        Me.pnlCoefficientSetting.Controls.Add(Me.tbCoefficientFileName_Mz)
        Me.pnlCoefficientSetting.Controls.Add(Me.tbCoefficientFileName_My)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbCoefficientBank_Mz)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbCoefficientBank_My)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbCoefficientBank_Mx)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbCoefficientBank_Fz)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbCoefficientBank_Fy)
        Me.pnlCoefficientSetting.Controls.Add(Me.tbCoefficientFileName_Mx)
        Me.pnlCoefficientSetting.Controls.Add(Me.tbCoefficientFileName_Fz)
        Me.pnlCoefficientSetting.Controls.Add(Me.tbCoefficientFileName_Fy)
        Me.pnlCoefficientSetting.Controls.Add(Me.btnSelectCoefficientFile_Mz)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbBitshiftTemp_Fx)
        Me.pnlCoefficientSetting.Controls.Add(Me.btnSelectCoefficientFile_My)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbBitshiftPhy_Fx)
        Me.pnlCoefficientSetting.Controls.Add(Me.btnSelectCoefficientFile_Mx)
        Me.pnlCoefficientSetting.Controls.Add(Me.btnSelectCoefficientFile_Fz)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbA1_Mz)
        Me.pnlCoefficientSetting.Controls.Add(Me.btnSelectCoefficientFile_Fy)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbA1_My)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbA1_Mx)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbA1_Fz)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbA1_Fy)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbA0_Mz)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbA0_My)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbA0_Mx)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbA1_Fx)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbA0_Fz)
        Me.pnlCoefficientSetting.Controls.Add(Me.tbCoefficientFileName_Fx)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbA0_Fy)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label5)
        Me.pnlCoefficientSetting.Controls.Add(Me.btnSelectCoefficientFile_Fx)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbA0_Fx)
        Me.pnlCoefficientSetting.Controls.Add(Me.cbCoefficientBank_Fx)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label80)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label81)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label82)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label83)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label84)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label85)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label21)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label61)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label63)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label53)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label55)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label45)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label47)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label37)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label39)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label29)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label31)
        Me.pnlCoefficientSetting.Controls.Add(Me.lbtemp)
        Me.pnlCoefficientSetting.Controls.Add(Me.lbphys)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label19)
        Me.pnlCoefficientSetting.Controls.Add(Me.lbsensor)
        Me.pnlCoefficientSetting.Controls.Add(Me.lbbitshift)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label62)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label66)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label54)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label58)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label46)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label50)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label38)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label42)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label30)
        Me.pnlCoefficientSetting.Controls.Add(Me.lba1)
        Me.pnlCoefficientSetting.Controls.Add(Me.lba0)
        Me.pnlCoefficientSetting.Controls.Add(Me.Label34)
        Me.pnlCoefficientSetting.Location = New System.Drawing.Point(427, 149)
        Me.pnlCoefficientSetting.Name = "pnlCoefficientSetting"
        Me.pnlCoefficientSetting.Size = New System.Drawing.Size(544, 288)
        Me.pnlCoefficientSetting.TabIndex = 114
        '
        'cbBitshiftPhy_Mz
        '
        Me.cbBitshiftPhy_Mz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBitshiftPhy_Mz.FormattingEnabled = True
        Me.cbBitshiftPhy_Mz.Location = New System.Drawing.Point(421, 245)
        Me.cbBitshiftPhy_Mz.Name = "cbBitshiftPhy_Mz"
        Me.cbBitshiftPhy_Mz.Size = New System.Drawing.Size(115, 20)
        Me.cbBitshiftPhy_Mz.TabIndex = 125
        Me.cbBitshiftPhy_Mz.Tag = "5"
        '
        'cbBitshiftTemp_Mz
        '
        Me.cbBitshiftTemp_Mz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBitshiftTemp_Mz.FormattingEnabled = True
        Me.cbBitshiftTemp_Mz.Location = New System.Drawing.Point(421, 265)
        Me.cbBitshiftTemp_Mz.Name = "cbBitshiftTemp_Mz"
        Me.cbBitshiftTemp_Mz.Size = New System.Drawing.Size(115, 20)
        Me.cbBitshiftTemp_Mz.TabIndex = 126
        Me.cbBitshiftTemp_Mz.Tag = "5"
        '
        'cbBitshiftPhy_My
        '
        Me.cbBitshiftPhy_My.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBitshiftPhy_My.FormattingEnabled = True
        Me.cbBitshiftPhy_My.Location = New System.Drawing.Point(421, 200)
        Me.cbBitshiftPhy_My.Name = "cbBitshiftPhy_My"
        Me.cbBitshiftPhy_My.Size = New System.Drawing.Size(115, 20)
        Me.cbBitshiftPhy_My.TabIndex = 125
        Me.cbBitshiftPhy_My.Tag = "4"
        '
        'cbBitshiftTemp_My
        '
        Me.cbBitshiftTemp_My.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBitshiftTemp_My.FormattingEnabled = True
        Me.cbBitshiftTemp_My.Location = New System.Drawing.Point(421, 220)
        Me.cbBitshiftTemp_My.Name = "cbBitshiftTemp_My"
        Me.cbBitshiftTemp_My.Size = New System.Drawing.Size(115, 20)
        Me.cbBitshiftTemp_My.TabIndex = 126
        Me.cbBitshiftTemp_My.Tag = "4"
        '
        'cbBitshiftPhy_Mx
        '
        Me.cbBitshiftPhy_Mx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBitshiftPhy_Mx.FormattingEnabled = True
        Me.cbBitshiftPhy_Mx.Location = New System.Drawing.Point(421, 155)
        Me.cbBitshiftPhy_Mx.Name = "cbBitshiftPhy_Mx"
        Me.cbBitshiftPhy_Mx.Size = New System.Drawing.Size(115, 20)
        Me.cbBitshiftPhy_Mx.TabIndex = 125
        Me.cbBitshiftPhy_Mx.Tag = "3"
        '
        'cbBitshiftTemp_Mx
        '
        Me.cbBitshiftTemp_Mx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBitshiftTemp_Mx.FormattingEnabled = True
        Me.cbBitshiftTemp_Mx.Location = New System.Drawing.Point(421, 175)
        Me.cbBitshiftTemp_Mx.Name = "cbBitshiftTemp_Mx"
        Me.cbBitshiftTemp_Mx.Size = New System.Drawing.Size(115, 20)
        Me.cbBitshiftTemp_Mx.TabIndex = 126
        Me.cbBitshiftTemp_Mx.Tag = "3"
        '
        'cbBitshiftPhy_Fz
        '
        Me.cbBitshiftPhy_Fz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBitshiftPhy_Fz.FormattingEnabled = True
        Me.cbBitshiftPhy_Fz.Location = New System.Drawing.Point(421, 110)
        Me.cbBitshiftPhy_Fz.Name = "cbBitshiftPhy_Fz"
        Me.cbBitshiftPhy_Fz.Size = New System.Drawing.Size(115, 20)
        Me.cbBitshiftPhy_Fz.TabIndex = 125
        Me.cbBitshiftPhy_Fz.Tag = "2"
        '
        'cbBitshiftTemp_Fz
        '
        Me.cbBitshiftTemp_Fz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBitshiftTemp_Fz.FormattingEnabled = True
        Me.cbBitshiftTemp_Fz.Location = New System.Drawing.Point(421, 130)
        Me.cbBitshiftTemp_Fz.Name = "cbBitshiftTemp_Fz"
        Me.cbBitshiftTemp_Fz.Size = New System.Drawing.Size(115, 20)
        Me.cbBitshiftTemp_Fz.TabIndex = 126
        Me.cbBitshiftTemp_Fz.Tag = "2"
        '
        'cbBitshiftPhy_Fy
        '
        Me.cbBitshiftPhy_Fy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBitshiftPhy_Fy.FormattingEnabled = True
        Me.cbBitshiftPhy_Fy.Location = New System.Drawing.Point(421, 65)
        Me.cbBitshiftPhy_Fy.Name = "cbBitshiftPhy_Fy"
        Me.cbBitshiftPhy_Fy.Size = New System.Drawing.Size(115, 20)
        Me.cbBitshiftPhy_Fy.TabIndex = 125
        Me.cbBitshiftPhy_Fy.Tag = "1"
        '
        'cbBitshiftTemp_Fy
        '
        Me.cbBitshiftTemp_Fy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBitshiftTemp_Fy.FormattingEnabled = True
        Me.cbBitshiftTemp_Fy.Location = New System.Drawing.Point(421, 85)
        Me.cbBitshiftTemp_Fy.Name = "cbBitshiftTemp_Fy"
        Me.cbBitshiftTemp_Fy.Size = New System.Drawing.Size(115, 20)
        Me.cbBitshiftTemp_Fy.TabIndex = 126
        Me.cbBitshiftTemp_Fy.Tag = "1"
        '
        'tbCoefficientFileName_Mz
        '
        Me.tbCoefficientFileName_Mz.Location = New System.Drawing.Point(31, 253)
        Me.tbCoefficientFileName_Mz.Name = "tbCoefficientFileName_Mz"
        Me.tbCoefficientFileName_Mz.Size = New System.Drawing.Size(115, 19)
        Me.tbCoefficientFileName_Mz.TabIndex = 119
        Me.tbCoefficientFileName_Mz.Tag = "5"
        '
        'tbCoefficientFileName_My
        '
        Me.tbCoefficientFileName_My.Location = New System.Drawing.Point(30, 209)
        Me.tbCoefficientFileName_My.Name = "tbCoefficientFileName_My"
        Me.tbCoefficientFileName_My.Size = New System.Drawing.Size(115, 19)
        Me.tbCoefficientFileName_My.TabIndex = 119
        Me.tbCoefficientFileName_My.Tag = "4"
        '
        'cbCoefficientBank_Mz
        '
        Me.cbCoefficientBank_Mz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCoefficientBank_Mz.FormattingEnabled = True
        Me.cbCoefficientBank_Mz.Location = New System.Drawing.Point(172, 254)
        Me.cbCoefficientBank_Mz.Name = "cbCoefficientBank_Mz"
        Me.cbCoefficientBank_Mz.Size = New System.Drawing.Size(80, 20)
        Me.cbCoefficientBank_Mz.TabIndex = 118
        Me.cbCoefficientBank_Mz.Tag = "5"
        '
        'cbCoefficientBank_My
        '
        Me.cbCoefficientBank_My.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCoefficientBank_My.FormattingEnabled = True
        Me.cbCoefficientBank_My.Location = New System.Drawing.Point(171, 209)
        Me.cbCoefficientBank_My.Name = "cbCoefficientBank_My"
        Me.cbCoefficientBank_My.Size = New System.Drawing.Size(80, 20)
        Me.cbCoefficientBank_My.TabIndex = 118
        Me.cbCoefficientBank_My.Tag = "4"
        '
        'cbCoefficientBank_Mx
        '
        Me.cbCoefficientBank_Mx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCoefficientBank_Mx.FormattingEnabled = True
        Me.cbCoefficientBank_Mx.Location = New System.Drawing.Point(171, 163)
        Me.cbCoefficientBank_Mx.Name = "cbCoefficientBank_Mx"
        Me.cbCoefficientBank_Mx.Size = New System.Drawing.Size(80, 20)
        Me.cbCoefficientBank_Mx.TabIndex = 118
        Me.cbCoefficientBank_Mx.Tag = "3"
        '
        'cbCoefficientBank_Fz
        '
        Me.cbCoefficientBank_Fz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCoefficientBank_Fz.FormattingEnabled = True
        Me.cbCoefficientBank_Fz.Location = New System.Drawing.Point(171, 118)
        Me.cbCoefficientBank_Fz.Name = "cbCoefficientBank_Fz"
        Me.cbCoefficientBank_Fz.Size = New System.Drawing.Size(80, 20)
        Me.cbCoefficientBank_Fz.TabIndex = 118
        Me.cbCoefficientBank_Fz.Tag = "2"
        '
        'cbCoefficientBank_Fy
        '
        Me.cbCoefficientBank_Fy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCoefficientBank_Fy.FormattingEnabled = True
        Me.cbCoefficientBank_Fy.Location = New System.Drawing.Point(171, 74)
        Me.cbCoefficientBank_Fy.Name = "cbCoefficientBank_Fy"
        Me.cbCoefficientBank_Fy.Size = New System.Drawing.Size(80, 20)
        Me.cbCoefficientBank_Fy.TabIndex = 118
        Me.cbCoefficientBank_Fy.Tag = "1"
        '
        'tbCoefficientFileName_Mx
        '
        Me.tbCoefficientFileName_Mx.Location = New System.Drawing.Point(30, 163)
        Me.tbCoefficientFileName_Mx.Name = "tbCoefficientFileName_Mx"
        Me.tbCoefficientFileName_Mx.Size = New System.Drawing.Size(115, 19)
        Me.tbCoefficientFileName_Mx.TabIndex = 119
        Me.tbCoefficientFileName_Mx.Tag = "3"
        '
        'tbCoefficientFileName_Fz
        '
        Me.tbCoefficientFileName_Fz.Location = New System.Drawing.Point(30, 119)
        Me.tbCoefficientFileName_Fz.Name = "tbCoefficientFileName_Fz"
        Me.tbCoefficientFileName_Fz.Size = New System.Drawing.Size(115, 19)
        Me.tbCoefficientFileName_Fz.TabIndex = 119
        Me.tbCoefficientFileName_Fz.Tag = "2"
        '
        'tbCoefficientFileName_Fy
        '
        Me.tbCoefficientFileName_Fy.Location = New System.Drawing.Point(30, 75)
        Me.tbCoefficientFileName_Fy.Name = "tbCoefficientFileName_Fy"
        Me.tbCoefficientFileName_Fy.Size = New System.Drawing.Size(115, 19)
        Me.tbCoefficientFileName_Fy.TabIndex = 119
        Me.tbCoefficientFileName_Fy.Tag = "1"
        '
        'btnSelectCoefficientFile_Mz
        '
        Me.btnSelectCoefficientFile_Mz.Location = New System.Drawing.Point(145, 251)
        Me.btnSelectCoefficientFile_Mz.Name = "btnSelectCoefficientFile_Mz"
        Me.btnSelectCoefficientFile_Mz.Size = New System.Drawing.Size(21, 23)
        Me.btnSelectCoefficientFile_Mz.TabIndex = 120
        Me.btnSelectCoefficientFile_Mz.Tag = "5"
        Me.btnSelectCoefficientFile_Mz.Text = "..."
        Me.btnSelectCoefficientFile_Mz.UseVisualStyleBackColor = True
        '
        'btnSelectCoefficientFile_My
        '
        Me.btnSelectCoefficientFile_My.Location = New System.Drawing.Point(144, 207)
        Me.btnSelectCoefficientFile_My.Name = "btnSelectCoefficientFile_My"
        Me.btnSelectCoefficientFile_My.Size = New System.Drawing.Size(21, 23)
        Me.btnSelectCoefficientFile_My.TabIndex = 120
        Me.btnSelectCoefficientFile_My.Tag = "4"
        Me.btnSelectCoefficientFile_My.Text = "..."
        Me.btnSelectCoefficientFile_My.UseVisualStyleBackColor = True
        '
        'btnSelectCoefficientFile_Mx
        '
        Me.btnSelectCoefficientFile_Mx.Location = New System.Drawing.Point(144, 161)
        Me.btnSelectCoefficientFile_Mx.Name = "btnSelectCoefficientFile_Mx"
        Me.btnSelectCoefficientFile_Mx.Size = New System.Drawing.Size(21, 23)
        Me.btnSelectCoefficientFile_Mx.TabIndex = 120
        Me.btnSelectCoefficientFile_Mx.Tag = "3"
        Me.btnSelectCoefficientFile_Mx.Text = "..."
        Me.btnSelectCoefficientFile_Mx.UseVisualStyleBackColor = True
        '
        'btnSelectCoefficientFile_Fz
        '
        Me.btnSelectCoefficientFile_Fz.Location = New System.Drawing.Point(144, 117)
        Me.btnSelectCoefficientFile_Fz.Name = "btnSelectCoefficientFile_Fz"
        Me.btnSelectCoefficientFile_Fz.Size = New System.Drawing.Size(21, 23)
        Me.btnSelectCoefficientFile_Fz.TabIndex = 120
        Me.btnSelectCoefficientFile_Fz.Tag = "2"
        Me.btnSelectCoefficientFile_Fz.Text = "..."
        Me.btnSelectCoefficientFile_Fz.UseVisualStyleBackColor = True
        '
        'cbA1_Mz
        '
        Me.cbA1_Mz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbA1_Mz.FormattingEnabled = True
        Me.cbA1_Mz.Location = New System.Drawing.Point(276, 265)
        Me.cbA1_Mz.Name = "cbA1_Mz"
        Me.cbA1_Mz.Size = New System.Drawing.Size(110, 20)
        Me.cbA1_Mz.TabIndex = 124
        Me.cbA1_Mz.Tag = "5"
        '
        'btnSelectCoefficientFile_Fy
        '
        Me.btnSelectCoefficientFile_Fy.Location = New System.Drawing.Point(144, 73)
        Me.btnSelectCoefficientFile_Fy.Name = "btnSelectCoefficientFile_Fy"
        Me.btnSelectCoefficientFile_Fy.Size = New System.Drawing.Size(21, 23)
        Me.btnSelectCoefficientFile_Fy.TabIndex = 120
        Me.btnSelectCoefficientFile_Fy.Tag = "1"
        Me.btnSelectCoefficientFile_Fy.Text = "..."
        Me.btnSelectCoefficientFile_Fy.UseVisualStyleBackColor = True
        '
        'cbA1_My
        '
        Me.cbA1_My.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbA1_My.FormattingEnabled = True
        Me.cbA1_My.Location = New System.Drawing.Point(276, 220)
        Me.cbA1_My.Name = "cbA1_My"
        Me.cbA1_My.Size = New System.Drawing.Size(110, 20)
        Me.cbA1_My.TabIndex = 124
        Me.cbA1_My.Tag = "4"
        '
        'cbA1_Mx
        '
        Me.cbA1_Mx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbA1_Mx.FormattingEnabled = True
        Me.cbA1_Mx.Location = New System.Drawing.Point(276, 175)
        Me.cbA1_Mx.Name = "cbA1_Mx"
        Me.cbA1_Mx.Size = New System.Drawing.Size(110, 20)
        Me.cbA1_Mx.TabIndex = 124
        Me.cbA1_Mx.Tag = "3"
        '
        'cbA1_Fz
        '
        Me.cbA1_Fz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbA1_Fz.FormattingEnabled = True
        Me.cbA1_Fz.Location = New System.Drawing.Point(276, 130)
        Me.cbA1_Fz.Name = "cbA1_Fz"
        Me.cbA1_Fz.Size = New System.Drawing.Size(110, 20)
        Me.cbA1_Fz.TabIndex = 124
        Me.cbA1_Fz.Tag = "2"
        '
        'cbA1_Fy
        '
        Me.cbA1_Fy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbA1_Fy.FormattingEnabled = True
        Me.cbA1_Fy.Location = New System.Drawing.Point(276, 85)
        Me.cbA1_Fy.Name = "cbA1_Fy"
        Me.cbA1_Fy.Size = New System.Drawing.Size(110, 20)
        Me.cbA1_Fy.TabIndex = 124
        Me.cbA1_Fy.Tag = "1"
        '
        'cbA0_Mz
        '
        Me.cbA0_Mz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbA0_Mz.FormattingEnabled = True
        Me.cbA0_Mz.Location = New System.Drawing.Point(276, 245)
        Me.cbA0_Mz.Name = "cbA0_Mz"
        Me.cbA0_Mz.Size = New System.Drawing.Size(110, 20)
        Me.cbA0_Mz.TabIndex = 123
        Me.cbA0_Mz.Tag = "5"
        '
        'cbA0_My
        '
        Me.cbA0_My.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbA0_My.FormattingEnabled = True
        Me.cbA0_My.Location = New System.Drawing.Point(276, 200)
        Me.cbA0_My.Name = "cbA0_My"
        Me.cbA0_My.Size = New System.Drawing.Size(110, 20)
        Me.cbA0_My.TabIndex = 123
        Me.cbA0_My.Tag = "4"
        '
        'cbA0_Mx
        '
        Me.cbA0_Mx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbA0_Mx.FormattingEnabled = True
        Me.cbA0_Mx.Location = New System.Drawing.Point(276, 155)
        Me.cbA0_Mx.Name = "cbA0_Mx"
        Me.cbA0_Mx.Size = New System.Drawing.Size(110, 20)
        Me.cbA0_Mx.TabIndex = 123
        Me.cbA0_Mx.Tag = "3"
        '
        'cbA0_Fz
        '
        Me.cbA0_Fz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbA0_Fz.FormattingEnabled = True
        Me.cbA0_Fz.Location = New System.Drawing.Point(276, 110)
        Me.cbA0_Fz.Name = "cbA0_Fz"
        Me.cbA0_Fz.Size = New System.Drawing.Size(110, 20)
        Me.cbA0_Fz.TabIndex = 123
        Me.cbA0_Fz.Tag = "2"
        '
        'cbA0_Fy
        '
        Me.cbA0_Fy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbA0_Fy.FormattingEnabled = True
        Me.cbA0_Fy.Location = New System.Drawing.Point(276, 65)
        Me.cbA0_Fy.Name = "cbA0_Fy"
        Me.cbA0_Fy.Size = New System.Drawing.Size(110, 20)
        Me.cbA0_Fy.TabIndex = 123
        Me.cbA0_Fy.Tag = "1"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(11, 257)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(19, 12)
        Me.Label80.TabIndex = 138
        Me.Label80.Text = "Mz"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(9, 212)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(20, 12)
        Me.Label81.TabIndex = 137
        Me.Label81.Text = "My"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(10, 166)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(20, 12)
        Me.Label82.TabIndex = 136
        Me.Label82.Text = "Mx"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(11, 122)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(17, 12)
        Me.Label83.TabIndex = 135
        Me.Label83.Text = "Fz"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(10, 78)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(18, 12)
        Me.Label84.TabIndex = 134
        Me.Label84.Text = "Fy"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(10, 33)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(18, 12)
        Me.Label85.TabIndex = 133
        Me.Label85.Text = "Fx"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(28, 15)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(56, 12)
        Me.Label21.TabIndex = 117
        Me.Label21.Text = "select file"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(389, 268)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(33, 12)
        Me.Label61.TabIndex = 130
        Me.Label61.Text = "Temp"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(392, 248)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(30, 12)
        Me.Label63.TabIndex = 129
        Me.Label63.Text = "Phys"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(389, 223)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(33, 12)
        Me.Label53.TabIndex = 130
        Me.Label53.Text = "Temp"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(392, 203)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(30, 12)
        Me.Label55.TabIndex = 129
        Me.Label55.Text = "Phys"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(389, 178)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(33, 12)
        Me.Label45.TabIndex = 130
        Me.Label45.Text = "Temp"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(392, 158)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(30, 12)
        Me.Label47.TabIndex = 129
        Me.Label47.Text = "Phys"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(389, 133)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(33, 12)
        Me.Label37.TabIndex = 130
        Me.Label37.Text = "Temp"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(392, 113)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(30, 12)
        Me.Label39.TabIndex = 129
        Me.Label39.Text = "Phys"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(389, 88)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(33, 12)
        Me.Label29.TabIndex = 130
        Me.Label29.Text = "Temp"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(392, 68)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(30, 12)
        Me.Label31.TabIndex = 129
        Me.Label31.Text = "Phys"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(170, 15)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 12)
        Me.Label19.TabIndex = 117
        Me.Label19.Text = "NVM Bank"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(256, 248)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(19, 12)
        Me.Label62.TabIndex = 127
        Me.Label62.Text = "A0"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(256, 268)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(19, 12)
        Me.Label66.TabIndex = 128
        Me.Label66.Text = "A1"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(256, 203)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(19, 12)
        Me.Label54.TabIndex = 127
        Me.Label54.Text = "A0"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(256, 223)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(19, 12)
        Me.Label58.TabIndex = 128
        Me.Label58.Text = "A1"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(256, 158)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(19, 12)
        Me.Label46.TabIndex = 127
        Me.Label46.Text = "A0"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(256, 178)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(19, 12)
        Me.Label50.TabIndex = 128
        Me.Label50.Text = "A1"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(256, 113)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(19, 12)
        Me.Label38.TabIndex = 127
        Me.Label38.Text = "A0"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(256, 133)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(19, 12)
        Me.Label42.TabIndex = 128
        Me.Label42.Text = "A1"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(256, 68)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(19, 12)
        Me.Label30.TabIndex = 127
        Me.Label30.Text = "A0"
        '
        'lba0
        '
        Me.lba0.AutoSize = True
        Me.lba0.Location = New System.Drawing.Point(256, 23)
        Me.lba0.Name = "lba0"
        Me.lba0.Size = New System.Drawing.Size(19, 12)
        Me.lba0.TabIndex = 92
        Me.lba0.Text = "A0"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(256, 88)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(19, 12)
        Me.Label34.TabIndex = 128
        Me.Label34.Text = "A1"
        '
        'pnlInitialSetting
        '
        Me.pnlInitialSetting.BackColor = System.Drawing.Color.Aqua
        Me.pnlInitialSetting.Controls.Add(Me.cbStateAfterBL)
        Me.pnlInitialSetting.Controls.Add(Me.Label43)
        Me.pnlInitialSetting.Controls.Add(Me.btnWriteDebugSetupValue)
        Me.pnlInitialSetting.Controls.Add(Me.btnGetTCoefR)
        Me.pnlInitialSetting.Controls.Add(Me.btnGetTCoef)
        Me.pnlInitialSetting.Controls.Add(Me.btnPdGet)
        Me.pnlInitialSetting.Controls.Add(Me.btnGetTRIMR)
        Me.pnlInitialSetting.Controls.Add(Me.btnPDT)
        Me.pnlInitialSetting.Controls.Add(Me.tb_message)
        Me.pnlInitialSetting.Controls.Add(Me.btnGetTRIM)
        Me.pnlInitialSetting.Controls.Add(Me.btnWriteInitialSetupValue)
        Me.pnlInitialSetting.Controls.Add(Me.tb_InitialValue)
        Me.pnlInitialSetting.Controls.Add(Me.Label15)
        Me.pnlInitialSetting.Location = New System.Drawing.Point(9, 312)
        Me.pnlInitialSetting.Name = "pnlInitialSetting"
        Me.pnlInitialSetting.Size = New System.Drawing.Size(412, 125)
        Me.pnlInitialSetting.TabIndex = 115
        '
        'cbStateAfterBL
        '
        Me.cbStateAfterBL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbStateAfterBL.FormattingEnabled = True
        Me.cbStateAfterBL.Location = New System.Drawing.Point(287, 19)
        Me.cbStateAfterBL.Name = "cbStateAfterBL"
        Me.cbStateAfterBL.Size = New System.Drawing.Size(115, 20)
        Me.cbStateAfterBL.TabIndex = 139
        Me.cbStateAfterBL.Tag = "0"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(285, 8)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(117, 12)
        Me.Label43.TabIndex = 139
        Me.Label43.Text = "After Bootload Status"
        '
        'btnWriteDebugSetupValue
        '
        Me.btnWriteDebugSetupValue.Location = New System.Drawing.Point(336, 70)
        Me.btnWriteDebugSetupValue.Name = "btnWriteDebugSetupValue"
        Me.btnWriteDebugSetupValue.Size = New System.Drawing.Size(67, 23)
        Me.btnWriteDebugSetupValue.TabIndex = 120
        Me.btnWriteDebugSetupValue.Text = "Deb write"
        Me.btnWriteDebugSetupValue.UseVisualStyleBackColor = True
        Me.btnWriteDebugSetupValue.Visible = False
        '
        'btnGetTCoefR
        '
        Me.btnGetTCoefR.Location = New System.Drawing.Point(18, 99)
        Me.btnGetTCoefR.Name = "btnGetTCoefR"
        Me.btnGetTCoefR.Size = New System.Drawing.Size(122, 23)
        Me.btnGetTCoefR.TabIndex = 119
        Me.btnGetTCoefR.Text = "T_CoefGet from REG"
        Me.btnGetTCoefR.UseVisualStyleBackColor = True
        '
        'btnGetTCoef
        '
        Me.btnGetTCoef.Location = New System.Drawing.Point(18, 70)
        Me.btnGetTCoef.Name = "btnGetTCoef"
        Me.btnGetTCoef.Size = New System.Drawing.Size(122, 23)
        Me.btnGetTCoef.TabIndex = 116
        Me.btnGetTCoef.Text = "T_CoefGet from NVM"
        Me.btnGetTCoef.UseVisualStyleBackColor = True
        '
        'btnPdGet
        '
        Me.btnPdGet.Location = New System.Drawing.Point(18, 41)
        Me.btnPdGet.Name = "btnPdGet"
        Me.btnPdGet.Size = New System.Drawing.Size(60, 23)
        Me.btnPdGet.TabIndex = 97
        Me.btnPdGet.Text = "PDGet"
        Me.btnPdGet.UseVisualStyleBackColor = True
        '
        'btnGetTRIMR
        '
        Me.btnGetTRIMR.Location = New System.Drawing.Point(146, 99)
        Me.btnGetTRIMR.Name = "btnGetTRIMR"
        Me.btnGetTRIMR.Size = New System.Drawing.Size(122, 23)
        Me.btnGetTRIMR.TabIndex = 118
        Me.btnGetTRIMR.Text = "TrimGet from REG"
        Me.btnGetTRIMR.UseVisualStyleBackColor = True
        '
        'btnPDT
        '
        Me.btnPDT.Location = New System.Drawing.Point(80, 41)
        Me.btnPDT.Name = "btnPDT"
        Me.btnPDT.Size = New System.Drawing.Size(60, 23)
        Me.btnPDT.TabIndex = 117
        Me.btnPDT.Text = "PD Test"
        Me.btnPDT.UseVisualStyleBackColor = True
        Me.btnPDT.Visible = False
        '
        'tb_message
        '
        Me.tb_message.Location = New System.Drawing.Point(18, 19)
        Me.tb_message.Name = "tb_message"
        Me.tb_message.ReadOnly = True
        Me.tb_message.Size = New System.Drawing.Size(122, 19)
        Me.tb_message.TabIndex = 99
        Me.tb_message.Visible = False
        '
        'btnGetTRIM
        '
        Me.btnGetTRIM.Location = New System.Drawing.Point(146, 70)
        Me.btnGetTRIM.Name = "btnGetTRIM"
        Me.btnGetTRIM.Size = New System.Drawing.Size(122, 23)
        Me.btnGetTRIM.TabIndex = 100
        Me.btnGetTRIM.Text = "TrimGet from NVM"
        Me.btnGetTRIM.UseVisualStyleBackColor = True
        '
        'btnWriteInitialSetupValue
        '
        Me.btnWriteInitialSetupValue.Location = New System.Drawing.Point(336, 99)
        Me.btnWriteInitialSetupValue.Name = "btnWriteInitialSetupValue"
        Me.btnWriteInitialSetupValue.Size = New System.Drawing.Size(66, 23)
        Me.btnWriteInitialSetupValue.TabIndex = 98
        Me.btnWriteInitialSetupValue.Text = "Ini write"
        Me.btnWriteInitialSetupValue.UseVisualStyleBackColor = True
        '
        'tb_InitialValue
        '
        Me.tb_InitialValue.Location = New System.Drawing.Point(147, 43)
        Me.tb_InitialValue.Name = "tb_InitialValue"
        Me.tb_InitialValue.ReadOnly = True
        Me.tb_InitialValue.Size = New System.Drawing.Size(121, 19)
        Me.tb_InitialValue.TabIndex = 97
        Me.tb_InitialValue.Text = "2"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(4, 4)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(102, 12)
        Me.Label15.TabIndex = 97
        Me.Label15.Text = "【Initial Setting】"
        '
        'btnGetInitialSetupValue
        '
        Me.btnGetInitialSetupValue.Enabled = False
        Me.btnGetInitialSetupValue.Location = New System.Drawing.Point(277, 4)
        Me.btnGetInitialSetupValue.Name = "btnGetInitialSetupValue"
        Me.btnGetInitialSetupValue.Size = New System.Drawing.Size(74, 23)
        Me.btnGetInitialSetupValue.TabIndex = 97
        Me.btnGetInitialSetupValue.Text = "get value"
        Me.btnGetInitialSetupValue.UseVisualStyleBackColor = True
        Me.btnGetInitialSetupValue.Visible = False
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel7.Controls.Add(Me.gbxNvmStatusDevSel)
        Me.Panel7.Controls.Add(Me.DataGridView1)
        Me.Panel7.Controls.Add(Me.Label7)
        Me.Panel7.Controls.Add(Me.btnCheckNVMArea)
        Me.Panel7.Controls.Add(Me.btnGetInitialSetupValue)
        Me.Panel7.Location = New System.Drawing.Point(9, 64)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(412, 242)
        Me.Panel7.TabIndex = 116
        '
        'gbxNvmStatusDevSel
        '
        Me.gbxNvmStatusDevSel.Controls.Add(Me.rbtnSelect_Mz)
        Me.gbxNvmStatusDevSel.Controls.Add(Me.rbtnSelect_My)
        Me.gbxNvmStatusDevSel.Controls.Add(Me.rbtnSelect_Mx)
        Me.gbxNvmStatusDevSel.Controls.Add(Me.rbtnSelect_Fz)
        Me.gbxNvmStatusDevSel.Controls.Add(Me.rbtnSelect_Fy)
        Me.gbxNvmStatusDevSel.Controls.Add(Me.rbtnSelect_Fx)
        Me.gbxNvmStatusDevSel.Location = New System.Drawing.Point(6, 20)
        Me.gbxNvmStatusDevSel.Name = "gbxNvmStatusDevSel"
        Me.gbxNvmStatusDevSel.Size = New System.Drawing.Size(266, 29)
        Me.gbxNvmStatusDevSel.TabIndex = 117
        Me.gbxNvmStatusDevSel.TabStop = False
        '
        'rbtnSelect_Mz
        '
        Me.rbtnSelect_Mz.AutoSize = True
        Me.rbtnSelect_Mz.Location = New System.Drawing.Point(216, 10)
        Me.rbtnSelect_Mz.Name = "rbtnSelect_Mz"
        Me.rbtnSelect_Mz.Size = New System.Drawing.Size(37, 16)
        Me.rbtnSelect_Mz.TabIndex = 5
        Me.rbtnSelect_Mz.TabStop = True
        Me.rbtnSelect_Mz.Tag = "5"
        Me.rbtnSelect_Mz.Text = "Mz"
        Me.rbtnSelect_Mz.UseVisualStyleBackColor = True
        '
        'rbtnSelect_My
        '
        Me.rbtnSelect_My.AutoSize = True
        Me.rbtnSelect_My.Location = New System.Drawing.Point(174, 10)
        Me.rbtnSelect_My.Name = "rbtnSelect_My"
        Me.rbtnSelect_My.Size = New System.Drawing.Size(38, 16)
        Me.rbtnSelect_My.TabIndex = 4
        Me.rbtnSelect_My.TabStop = True
        Me.rbtnSelect_My.Tag = "4"
        Me.rbtnSelect_My.Text = "My"
        Me.rbtnSelect_My.UseVisualStyleBackColor = True
        '
        'rbtnSelect_Mx
        '
        Me.rbtnSelect_Mx.AutoSize = True
        Me.rbtnSelect_Mx.Location = New System.Drawing.Point(132, 10)
        Me.rbtnSelect_Mx.Name = "rbtnSelect_Mx"
        Me.rbtnSelect_Mx.Size = New System.Drawing.Size(38, 16)
        Me.rbtnSelect_Mx.TabIndex = 3
        Me.rbtnSelect_Mx.TabStop = True
        Me.rbtnSelect_Mx.Tag = "3"
        Me.rbtnSelect_Mx.Text = "Mx"
        Me.rbtnSelect_Mx.UseVisualStyleBackColor = True
        '
        'rbtnSelect_Fz
        '
        Me.rbtnSelect_Fz.AutoSize = True
        Me.rbtnSelect_Fz.Location = New System.Drawing.Point(91, 10)
        Me.rbtnSelect_Fz.Name = "rbtnSelect_Fz"
        Me.rbtnSelect_Fz.Size = New System.Drawing.Size(35, 16)
        Me.rbtnSelect_Fz.TabIndex = 2
        Me.rbtnSelect_Fz.TabStop = True
        Me.rbtnSelect_Fz.Tag = "2"
        Me.rbtnSelect_Fz.Text = "Fz"
        Me.rbtnSelect_Fz.UseVisualStyleBackColor = True
        '
        'rbtnSelect_Fy
        '
        Me.rbtnSelect_Fy.AutoSize = True
        Me.rbtnSelect_Fy.Location = New System.Drawing.Point(49, 10)
        Me.rbtnSelect_Fy.Name = "rbtnSelect_Fy"
        Me.rbtnSelect_Fy.Size = New System.Drawing.Size(36, 16)
        Me.rbtnSelect_Fy.TabIndex = 1
        Me.rbtnSelect_Fy.TabStop = True
        Me.rbtnSelect_Fy.Tag = "1"
        Me.rbtnSelect_Fy.Text = "Fy"
        Me.rbtnSelect_Fy.UseVisualStyleBackColor = True
        '
        'rbtnSelect_Fx
        '
        Me.rbtnSelect_Fx.AutoSize = True
        Me.rbtnSelect_Fx.Location = New System.Drawing.Point(7, 10)
        Me.rbtnSelect_Fx.Name = "rbtnSelect_Fx"
        Me.rbtnSelect_Fx.Size = New System.Drawing.Size(36, 16)
        Me.rbtnSelect_Fx.TabIndex = 0
        Me.rbtnSelect_Fx.TabStop = True
        Me.rbtnSelect_Fx.Tag = "0"
        Me.rbtnSelect_Fx.Text = "Fx"
        Me.rbtnSelect_Fx.UseVisualStyleBackColor = True
        '
        'btnSetResetAssertion
        '
        Me.btnSetResetAssertion.Location = New System.Drawing.Point(281, 16)
        Me.btnSetResetAssertion.Name = "btnSetResetAssertion"
        Me.btnSetResetAssertion.Size = New System.Drawing.Size(38, 23)
        Me.btnSetResetAssertion.TabIndex = 121
        Me.btnSetResetAssertion.Text = "Set"
        Me.btnSetResetAssertion.UseVisualStyleBackColor = True
        '
        'ckbxResetAssert_Mz
        '
        Me.ckbxResetAssert_Mz.AutoSize = True
        Me.ckbxResetAssert_Mz.Location = New System.Drawing.Point(237, 20)
        Me.ckbxResetAssert_Mz.Name = "ckbxResetAssert_Mz"
        Me.ckbxResetAssert_Mz.Size = New System.Drawing.Size(38, 16)
        Me.ckbxResetAssert_Mz.TabIndex = 89
        Me.ckbxResetAssert_Mz.Tag = "5"
        Me.ckbxResetAssert_Mz.Text = "Mz"
        Me.ckbxResetAssert_Mz.UseVisualStyleBackColor = True
        '
        'ckbxResetAssert_My
        '
        Me.ckbxResetAssert_My.AutoSize = True
        Me.ckbxResetAssert_My.Location = New System.Drawing.Point(194, 20)
        Me.ckbxResetAssert_My.Name = "ckbxResetAssert_My"
        Me.ckbxResetAssert_My.Size = New System.Drawing.Size(39, 16)
        Me.ckbxResetAssert_My.TabIndex = 88
        Me.ckbxResetAssert_My.Tag = "4"
        Me.ckbxResetAssert_My.Text = "My"
        Me.ckbxResetAssert_My.UseVisualStyleBackColor = True
        '
        'ckbxResetAssert_Mx
        '
        Me.ckbxResetAssert_Mx.AutoSize = True
        Me.ckbxResetAssert_Mx.Location = New System.Drawing.Point(151, 20)
        Me.ckbxResetAssert_Mx.Name = "ckbxResetAssert_Mx"
        Me.ckbxResetAssert_Mx.Size = New System.Drawing.Size(39, 16)
        Me.ckbxResetAssert_Mx.TabIndex = 87
        Me.ckbxResetAssert_Mx.Tag = "3"
        Me.ckbxResetAssert_Mx.Text = "Mx"
        Me.ckbxResetAssert_Mx.UseVisualStyleBackColor = True
        '
        'ckbxResetAssert_Fz
        '
        Me.ckbxResetAssert_Fz.AutoSize = True
        Me.ckbxResetAssert_Fz.Location = New System.Drawing.Point(109, 20)
        Me.ckbxResetAssert_Fz.Name = "ckbxResetAssert_Fz"
        Me.ckbxResetAssert_Fz.Size = New System.Drawing.Size(36, 16)
        Me.ckbxResetAssert_Fz.TabIndex = 86
        Me.ckbxResetAssert_Fz.Tag = "2"
        Me.ckbxResetAssert_Fz.Text = "Fz"
        Me.ckbxResetAssert_Fz.UseVisualStyleBackColor = True
        '
        'ckbxResetAssert_Fy
        '
        Me.ckbxResetAssert_Fy.AutoSize = True
        Me.ckbxResetAssert_Fy.Location = New System.Drawing.Point(66, 20)
        Me.ckbxResetAssert_Fy.Name = "ckbxResetAssert_Fy"
        Me.ckbxResetAssert_Fy.Size = New System.Drawing.Size(37, 16)
        Me.ckbxResetAssert_Fy.TabIndex = 85
        Me.ckbxResetAssert_Fy.Tag = "1"
        Me.ckbxResetAssert_Fy.Text = "Fy"
        Me.ckbxResetAssert_Fy.UseVisualStyleBackColor = True
        '
        'ckbxResetAssert_Fx
        '
        Me.ckbxResetAssert_Fx.AutoSize = True
        Me.ckbxResetAssert_Fx.Location = New System.Drawing.Point(23, 20)
        Me.ckbxResetAssert_Fx.Name = "ckbxResetAssert_Fx"
        Me.ckbxResetAssert_Fx.Size = New System.Drawing.Size(37, 16)
        Me.ckbxResetAssert_Fx.TabIndex = 84
        Me.ckbxResetAssert_Fx.Tag = "0"
        Me.ckbxResetAssert_Fx.Text = "Fx"
        Me.ckbxResetAssert_Fx.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(3, 5)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(117, 12)
        Me.Label25.TabIndex = 83
        Me.Label25.Text = "【Reset Assertion】"
        '
        'pnlResetAssertion
        '
        Me.pnlResetAssertion.BackColor = System.Drawing.Color.Tan
        Me.pnlResetAssertion.Controls.Add(Me.btnSetResetAssertion)
        Me.pnlResetAssertion.Controls.Add(Me.Label25)
        Me.pnlResetAssertion.Controls.Add(Me.ckbxResetAssert_Mz)
        Me.pnlResetAssertion.Controls.Add(Me.ckbxResetAssert_Fx)
        Me.pnlResetAssertion.Controls.Add(Me.ckbxResetAssert_My)
        Me.pnlResetAssertion.Controls.Add(Me.ckbxResetAssert_Fy)
        Me.pnlResetAssertion.Controls.Add(Me.ckbxResetAssert_Mx)
        Me.pnlResetAssertion.Controls.Add(Me.ckbxResetAssert_Fz)
        Me.pnlResetAssertion.Location = New System.Drawing.Point(9, 13)
        Me.pnlResetAssertion.Name = "pnlResetAssertion"
        Me.pnlResetAssertion.Size = New System.Drawing.Size(412, 45)
        Me.pnlResetAssertion.TabIndex = 120
        Me.pnlResetAssertion.Visible = False
        '
        'gbxDeviceWrite
        '
        Me.gbxDeviceWrite.Controls.Add(Me.Label40)
        Me.gbxDeviceWrite.Controls.Add(Me.cbxNvmWriteDevice)
        Me.gbxDeviceWrite.Controls.Add(Me.btnWriteNVM)
        Me.gbxDeviceWrite.Location = New System.Drawing.Point(741, 545)
        Me.gbxDeviceWrite.Name = "gbxDeviceWrite"
        Me.gbxDeviceWrite.Size = New System.Drawing.Size(230, 88)
        Me.gbxDeviceWrite.TabIndex = 121
        Me.gbxDeviceWrite.TabStop = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(56, 15)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(40, 12)
        Me.Label40.TabIndex = 125
        Me.Label40.Text = "Device"
        '
        'cbxNvmWriteDevice
        '
        Me.cbxNvmWriteDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxNvmWriteDevice.FormattingEnabled = True
        Me.cbxNvmWriteDevice.Location = New System.Drawing.Point(99, 11)
        Me.cbxNvmWriteDevice.Name = "cbxNvmWriteDevice"
        Me.cbxNvmWriteDevice.Size = New System.Drawing.Size(74, 20)
        Me.cbxNvmWriteDevice.TabIndex = 124
        '
        'cbxUnityNvmBank
        '
        Me.cbxUnityNvmBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxUnityNvmBank.FormattingEnabled = True
        Me.cbxUnityNvmBank.Location = New System.Drawing.Point(891, 29)
        Me.cbxUnityNvmBank.Name = "cbxUnityNvmBank"
        Me.cbxUnityNvmBank.Size = New System.Drawing.Size(80, 20)
        Me.cbxUnityNvmBank.TabIndex = 122
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(793, 32)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(95, 12)
        Me.Label41.TabIndex = 123
        Me.Label41.Text = "NVM Bank(Unity)"
        '
        'TabNVMWrite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.cbxUnityNvmBank)
        Me.Controls.Add(Me.gbxDeviceWrite)
        Me.Controls.Add(Me.pnlSequenceSetting)
        Me.Controls.Add(Me.pnlUserSetting)
        Me.Controls.Add(Me.pnlCoefficientSetting)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.pnlInitialSetting)
        Me.Controls.Add(Me.pnlResetAssertion)
        Me.Controls.Add(Me.pnlFile)
        Me.Controls.Add(Me.pnlCheckSum)
        Me.Name = "TabNVMWrite"
        Me.Size = New System.Drawing.Size(979, 640)
        Me.pnlCheckSum.ResumeLayout(False)
        Me.pnlCheckSum.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFile.ResumeLayout(False)
        Me.pnlFile.PerformLayout()
        Me.pnlUserSetting.ResumeLayout(False)
        Me.pnlUserSetting.PerformLayout()
        Me.pnlSequenceSetting.ResumeLayout(False)
        Me.pnlSequenceSetting.PerformLayout()
        Me.pnlCoefficientSetting.ResumeLayout(False)
        Me.pnlCoefficientSetting.PerformLayout()
        Me.pnlInitialSetting.ResumeLayout(False)
        Me.pnlInitialSetting.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.gbxNvmStatusDevSel.ResumeLayout(False)
        Me.gbxNvmStatusDevSel.PerformLayout()
        Me.pnlResetAssertion.ResumeLayout(False)
        Me.pnlResetAssertion.PerformLayout()
        Me.gbxDeviceWrite.ResumeLayout(False)
        Me.gbxDeviceWrite.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
