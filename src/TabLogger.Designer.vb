<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TabLogger
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.components = New System.ComponentModel.Container
        Me.ps2dAdcRawData = New NPlot.Windows.PlotSurface2D
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.LoggerDSMInputChTextLabel = New System.Windows.Forms.Label
        Me.cbxAfeModeSetDataOutRate = New System.Windows.Forms.ComboBox
        Me.LoggerADCTime = New System.Windows.Forms.Label
        Me.cbxAfeModeSetFIR = New System.Windows.Forms.ComboBox
        Me.LoggerFIRSettingLabel = New System.Windows.Forms.Label
        Me.LoggerPowerModeLabel = New System.Windows.Forms.Label
        Me.tbxLogIntervalTime = New System.Windows.Forms.TextBox
        Me.LoggerADRawDataTextLabel = New System.Windows.Forms.Label
        Me.LoggerIntervalTimeTextLabel = New System.Windows.Forms.Label
        Me.btnSingleActivate = New System.Windows.Forms.Button
        Me.btnIntervalActivate = New System.Windows.Forms.Button
        Me.LoggerADVrefSettingTextLabel = New System.Windows.Forms.Label
        Me.LoggerHexTextLabel = New System.Windows.Forms.Label
        Me.LoggerDecTextLabel = New System.Windows.Forms.Label
        Me.tbxLogAdcValueHex = New System.Windows.Forms.TextBox
        Me.tbxLogAdcValueDec = New System.Windows.Forms.TextBox
        Me.rdbCompensationValue = New System.Windows.Forms.RadioButton
        Me.gpbLoggerLoggingTarget = New System.Windows.Forms.GroupBox
        Me.rdbADRawValue = New System.Windows.Forms.RadioButton
        Me.gpbLoggerSetting = New System.Windows.Forms.GroupBox
        Me.cbxLogDSMInputCh = New System.Windows.Forms.ComboBox
        Me.cbxLogADVrefSetting = New System.Windows.Forms.ComboBox
        Me.cbxLogCurrent = New System.Windows.Forms.ComboBox
        Me.gpbLoggerAFEModeSetting = New System.Windows.Forms.GroupBox
        Me.cbxAfeModeSetPowerMode = New System.Windows.Forms.ComboBox
        Me.LoggerCurrentLabel = New System.Windows.Forms.Label
        Me.chkLogEnableIS = New System.Windows.Forms.CheckBox
        Me.btnLogSelectSaveFile = New System.Windows.Forms.Button
        Me.ps2dCompensationTemp = New NPlot.Windows.PlotSurface2D
        Me.LoggerCompensationTempTextLabel = New System.Windows.Forms.Label
        Me.tbxLogTemp = New System.Windows.Forms.TextBox
        Me.ps2dCompensationSensor = New NPlot.Windows.PlotSurface2D
        Me.LoggerCompensationSensorTextLabel = New System.Windows.Forms.Label
        Me.tbxLogSensor = New System.Windows.Forms.TextBox
        Me.LoggerShiftValueTTextLabel = New System.Windows.Forms.Label
        Me.tbxLogShiftValueTemp = New System.Windows.Forms.TextBox
        Me.tbxLogShiftValueSensor = New System.Windows.Forms.TextBox
        Me.LoggerShiftValueSTextLabel = New System.Windows.Forms.Label
        Me.timerLogger = New System.Windows.Forms.Timer(Me.components)
        Me.pcbActivateIndicator = New System.Windows.Forms.PictureBox
        Me.timerGraphic = New System.Windows.Forms.Timer(Me.components)
        Me.tbxTimeRange = New System.Windows.Forms.TextBox
        Me.lblTimeRange = New System.Windows.Forms.Label
        Me.tbxADRawMax = New System.Windows.Forms.TextBox
        Me.tbxADRawMin = New System.Windows.Forms.TextBox
        Me.tbxTempMax = New System.Windows.Forms.TextBox
        Me.tbxTempMin = New System.Windows.Forms.TextBox
        Me.tbxSensorMax = New System.Windows.Forms.TextBox
        Me.tbxSensorMin = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.btnContinuousActivate = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.tbxAverageNum = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.tbxAverageValue = New System.Windows.Forms.TextBox
        Me.gpbLoggerLoggingTarget.SuspendLayout()
        Me.gpbLoggerSetting.SuspendLayout()
        Me.gpbLoggerAFEModeSetting.SuspendLayout()
        CType(Me.pcbActivateIndicator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ps2dAdcRawData
        '
        Me.ps2dAdcRawData.AutoScaleAutoGeneratedAxes = False
        Me.ps2dAdcRawData.AutoScaleTitle = False
        Me.ps2dAdcRawData.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ps2dAdcRawData.DateTimeToolTip = False
        Me.ps2dAdcRawData.Enabled = False
        Me.ps2dAdcRawData.Legend = Nothing
        Me.ps2dAdcRawData.LegendZOrder = -1
        Me.ps2dAdcRawData.Location = New System.Drawing.Point(45, 25)
        Me.ps2dAdcRawData.Name = "ps2dAdcRawData"
        Me.ps2dAdcRawData.RightMenu = Nothing
        Me.ps2dAdcRawData.ShowCoordinates = True
        Me.ps2dAdcRawData.Size = New System.Drawing.Size(360, 130)
        Me.ps2dAdcRawData.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.ps2dAdcRawData.TabIndex = 9
        Me.ps2dAdcRawData.Text = "PlotSurface2D1"
        Me.ps2dAdcRawData.Title = ""
        Me.ps2dAdcRawData.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ps2dAdcRawData.XAxis1 = Nothing
        Me.ps2dAdcRawData.XAxis2 = Nothing
        Me.ps2dAdcRawData.YAxis1 = Nothing
        Me.ps2dAdcRawData.YAxis2 = Nothing
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'LoggerDSMInputChTextLabel
        '
        Me.LoggerDSMInputChTextLabel.AutoSize = True
        Me.LoggerDSMInputChTextLabel.Location = New System.Drawing.Point(10, 24)
        Me.LoggerDSMInputChTextLabel.Name = "LoggerDSMInputChTextLabel"
        Me.LoggerDSMInputChTextLabel.Size = New System.Drawing.Size(78, 12)
        Me.LoggerDSMInputChTextLabel.TabIndex = 0
        Me.LoggerDSMInputChTextLabel.Text = "DSM Input Ch."
        '
        'cbxAfeModeSetDataOutRate
        '
        Me.cbxAfeModeSetDataOutRate.FormattingEnabled = True
        Me.cbxAfeModeSetDataOutRate.Location = New System.Drawing.Point(133, 67)
        Me.cbxAfeModeSetDataOutRate.Name = "cbxAfeModeSetDataOutRate"
        Me.cbxAfeModeSetDataOutRate.Size = New System.Drawing.Size(90, 20)
        Me.cbxAfeModeSetDataOutRate.TabIndex = 5
        '
        'LoggerADCTime
        '
        Me.LoggerADCTime.AutoSize = True
        Me.LoggerADCTime.Location = New System.Drawing.Point(5, 71)
        Me.LoggerADCTime.Name = "LoggerADCTime"
        Me.LoggerADCTime.Size = New System.Drawing.Size(85, 12)
        Me.LoggerADCTime.TabIndex = 4
        Me.LoggerADCTime.Text = "DSM Data Rate"
        '
        'cbxAfeModeSetFIR
        '
        Me.cbxAfeModeSetFIR.FormattingEnabled = True
        Me.cbxAfeModeSetFIR.Location = New System.Drawing.Point(133, 41)
        Me.cbxAfeModeSetFIR.Name = "cbxAfeModeSetFIR"
        Me.cbxAfeModeSetFIR.Size = New System.Drawing.Size(90, 20)
        Me.cbxAfeModeSetFIR.TabIndex = 3
        '
        'LoggerFIRSettingLabel
        '
        Me.LoggerFIRSettingLabel.AutoSize = True
        Me.LoggerFIRSettingLabel.Location = New System.Drawing.Point(5, 44)
        Me.LoggerFIRSettingLabel.Name = "LoggerFIRSettingLabel"
        Me.LoggerFIRSettingLabel.Size = New System.Drawing.Size(115, 12)
        Me.LoggerFIRSettingLabel.TabIndex = 2
        Me.LoggerFIRSettingLabel.Text = "FIR Decimation Ratio"
        '
        'LoggerPowerModeLabel
        '
        Me.LoggerPowerModeLabel.AutoSize = True
        Me.LoggerPowerModeLabel.Location = New System.Drawing.Point(5, 18)
        Me.LoggerPowerModeLabel.Name = "LoggerPowerModeLabel"
        Me.LoggerPowerModeLabel.Size = New System.Drawing.Size(67, 12)
        Me.LoggerPowerModeLabel.TabIndex = 1
        Me.LoggerPowerModeLabel.Text = "Power Mode"
        '
        'tbxLogIntervalTime
        '
        Me.tbxLogIntervalTime.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.tbxLogIntervalTime.Location = New System.Drawing.Point(698, 354)
        Me.tbxLogIntervalTime.Name = "tbxLogIntervalTime"
        Me.tbxLogIntervalTime.Size = New System.Drawing.Size(40, 19)
        Me.tbxLogIntervalTime.TabIndex = 39
        Me.tbxLogIntervalTime.Text = "0"
        Me.tbxLogIntervalTime.Visible = False
        '
        'LoggerADRawDataTextLabel
        '
        Me.LoggerADRawDataTextLabel.AutoSize = True
        Me.LoggerADRawDataTextLabel.Location = New System.Drawing.Point(5, 9)
        Me.LoggerADRawDataTextLabel.Name = "LoggerADRawDataTextLabel"
        Me.LoggerADRawDataTextLabel.Size = New System.Drawing.Size(80, 12)
        Me.LoggerADRawDataTextLabel.TabIndex = 35
        Me.LoggerADRawDataTextLabel.Text = "AD Raw Value"
        '
        'LoggerIntervalTimeTextLabel
        '
        Me.LoggerIntervalTimeTextLabel.AutoSize = True
        Me.LoggerIntervalTimeTextLabel.Location = New System.Drawing.Point(600, 357)
        Me.LoggerIntervalTimeTextLabel.Name = "LoggerIntervalTimeTextLabel"
        Me.LoggerIntervalTimeTextLabel.Size = New System.Drawing.Size(99, 12)
        Me.LoggerIntervalTimeTextLabel.TabIndex = 36
        Me.LoggerIntervalTimeTextLabel.Text = "Interval Time [ms]"
        Me.LoggerIntervalTimeTextLabel.Visible = False
        '
        'btnSingleActivate
        '
        Me.btnSingleActivate.Location = New System.Drawing.Point(490, 320)
        Me.btnSingleActivate.Name = "btnSingleActivate"
        Me.btnSingleActivate.Size = New System.Drawing.Size(104, 24)
        Me.btnSingleActivate.TabIndex = 33
        Me.btnSingleActivate.Text = "Single Activate"
        Me.btnSingleActivate.UseVisualStyleBackColor = True
        '
        'btnIntervalActivate
        '
        Me.btnIntervalActivate.Location = New System.Drawing.Point(490, 351)
        Me.btnIntervalActivate.Name = "btnIntervalActivate"
        Me.btnIntervalActivate.Size = New System.Drawing.Size(104, 24)
        Me.btnIntervalActivate.TabIndex = 34
        Me.btnIntervalActivate.Text = "Interval Activate"
        Me.btnIntervalActivate.UseVisualStyleBackColor = True
        '
        'LoggerADVrefSettingTextLabel
        '
        Me.LoggerADVrefSettingTextLabel.AutoSize = True
        Me.LoggerADVrefSettingTextLabel.Location = New System.Drawing.Point(10, 48)
        Me.LoggerADVrefSettingTextLabel.Name = "LoggerADVrefSettingTextLabel"
        Me.LoggerADVrefSettingTextLabel.Size = New System.Drawing.Size(87, 12)
        Me.LoggerADVrefSettingTextLabel.TabIndex = 1
        Me.LoggerADVrefSettingTextLabel.Text = "AD Vref Setting"
        '
        'LoggerHexTextLabel
        '
        Me.LoggerHexTextLabel.AutoSize = True
        Me.LoggerHexTextLabel.Location = New System.Drawing.Point(247, 8)
        Me.LoggerHexTextLabel.Name = "LoggerHexTextLabel"
        Me.LoggerHexTextLabel.Size = New System.Drawing.Size(25, 12)
        Me.LoggerHexTextLabel.TabIndex = 32
        Me.LoggerHexTextLabel.Text = "Hex"
        '
        'LoggerDecTextLabel
        '
        Me.LoggerDecTextLabel.AutoSize = True
        Me.LoggerDecTextLabel.Location = New System.Drawing.Point(140, 8)
        Me.LoggerDecTextLabel.Name = "LoggerDecTextLabel"
        Me.LoggerDecTextLabel.Size = New System.Drawing.Size(25, 12)
        Me.LoggerDecTextLabel.TabIndex = 31
        Me.LoggerDecTextLabel.Text = "Dec"
        '
        'tbxLogAdcValueHex
        '
        Me.tbxLogAdcValueHex.Location = New System.Drawing.Point(272, 5)
        Me.tbxLogAdcValueHex.Name = "tbxLogAdcValueHex"
        Me.tbxLogAdcValueHex.ReadOnly = True
        Me.tbxLogAdcValueHex.Size = New System.Drawing.Size(70, 19)
        Me.tbxLogAdcValueHex.TabIndex = 29
        Me.tbxLogAdcValueHex.TabStop = False
        Me.tbxLogAdcValueHex.Text = "0"
        '
        'tbxLogAdcValueDec
        '
        Me.tbxLogAdcValueDec.Location = New System.Drawing.Point(171, 5)
        Me.tbxLogAdcValueDec.Name = "tbxLogAdcValueDec"
        Me.tbxLogAdcValueDec.ReadOnly = True
        Me.tbxLogAdcValueDec.Size = New System.Drawing.Size(70, 19)
        Me.tbxLogAdcValueDec.TabIndex = 30
        Me.tbxLogAdcValueDec.TabStop = False
        Me.tbxLogAdcValueDec.Text = "0"
        '
        'rdbCompensationValue
        '
        Me.rdbCompensationValue.AutoSize = True
        Me.rdbCompensationValue.Location = New System.Drawing.Point(9, 257)
        Me.rdbCompensationValue.Name = "rdbCompensationValue"
        Me.rdbCompensationValue.Size = New System.Drawing.Size(239, 16)
        Me.rdbCompensationValue.TabIndex = 2
        Me.rdbCompensationValue.Text = "Compensation Value(using Sequence Tab)"
        Me.rdbCompensationValue.UseVisualStyleBackColor = True
        '
        'gpbLoggerLoggingTarget
        '
        Me.gpbLoggerLoggingTarget.Controls.Add(Me.rdbCompensationValue)
        Me.gpbLoggerLoggingTarget.Controls.Add(Me.rdbADRawValue)
        Me.gpbLoggerLoggingTarget.Controls.Add(Me.gpbLoggerSetting)
        Me.gpbLoggerLoggingTarget.Location = New System.Drawing.Point(490, 30)
        Me.gpbLoggerLoggingTarget.Name = "gpbLoggerLoggingTarget"
        Me.gpbLoggerLoggingTarget.Size = New System.Drawing.Size(278, 284)
        Me.gpbLoggerLoggingTarget.TabIndex = 37
        Me.gpbLoggerLoggingTarget.TabStop = False
        Me.gpbLoggerLoggingTarget.Text = "Logging Target"
        '
        'rdbADRawValue
        '
        Me.rdbADRawValue.AutoSize = True
        Me.rdbADRawValue.Checked = True
        Me.rdbADRawValue.Location = New System.Drawing.Point(9, 18)
        Me.rdbADRawValue.Name = "rdbADRawValue"
        Me.rdbADRawValue.Size = New System.Drawing.Size(98, 16)
        Me.rdbADRawValue.TabIndex = 1
        Me.rdbADRawValue.TabStop = True
        Me.rdbADRawValue.Text = "AD Raw Value"
        Me.rdbADRawValue.UseVisualStyleBackColor = True
        '
        'gpbLoggerSetting
        '
        Me.gpbLoggerSetting.Controls.Add(Me.cbxLogDSMInputCh)
        Me.gpbLoggerSetting.Controls.Add(Me.cbxLogADVrefSetting)
        Me.gpbLoggerSetting.Controls.Add(Me.cbxLogCurrent)
        Me.gpbLoggerSetting.Controls.Add(Me.gpbLoggerAFEModeSetting)
        Me.gpbLoggerSetting.Controls.Add(Me.LoggerCurrentLabel)
        Me.gpbLoggerSetting.Controls.Add(Me.chkLogEnableIS)
        Me.gpbLoggerSetting.Controls.Add(Me.LoggerADVrefSettingTextLabel)
        Me.gpbLoggerSetting.Controls.Add(Me.LoggerDSMInputChTextLabel)
        Me.gpbLoggerSetting.Location = New System.Drawing.Point(13, 40)
        Me.gpbLoggerSetting.Name = "gpbLoggerSetting"
        Me.gpbLoggerSetting.Size = New System.Drawing.Size(259, 211)
        Me.gpbLoggerSetting.TabIndex = 0
        Me.gpbLoggerSetting.TabStop = False
        Me.gpbLoggerSetting.Text = "Setting"
        '
        'cbxLogDSMInputCh
        '
        Me.cbxLogDSMInputCh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLogDSMInputCh.FormattingEnabled = True
        Me.cbxLogDSMInputCh.Location = New System.Drawing.Point(117, 14)
        Me.cbxLogDSMInputCh.Name = "cbxLogDSMInputCh"
        Me.cbxLogDSMInputCh.Size = New System.Drawing.Size(118, 20)
        Me.cbxLogDSMInputCh.TabIndex = 10
        '
        'cbxLogADVrefSetting
        '
        Me.cbxLogADVrefSetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLogADVrefSetting.FormattingEnabled = True
        Me.cbxLogADVrefSetting.Location = New System.Drawing.Point(117, 41)
        Me.cbxLogADVrefSetting.Name = "cbxLogADVrefSetting"
        Me.cbxLogADVrefSetting.Size = New System.Drawing.Size(118, 20)
        Me.cbxLogADVrefSetting.TabIndex = 9
        '
        'cbxLogCurrent
        '
        Me.cbxLogCurrent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLogCurrent.Enabled = False
        Me.cbxLogCurrent.FormattingEnabled = True
        Me.cbxLogCurrent.Location = New System.Drawing.Point(117, 79)
        Me.cbxLogCurrent.Name = "cbxLogCurrent"
        Me.cbxLogCurrent.Size = New System.Drawing.Size(118, 20)
        Me.cbxLogCurrent.TabIndex = 7
        '
        'gpbLoggerAFEModeSetting
        '
        Me.gpbLoggerAFEModeSetting.Controls.Add(Me.cbxAfeModeSetDataOutRate)
        Me.gpbLoggerAFEModeSetting.Controls.Add(Me.LoggerADCTime)
        Me.gpbLoggerAFEModeSetting.Controls.Add(Me.cbxAfeModeSetFIR)
        Me.gpbLoggerAFEModeSetting.Controls.Add(Me.LoggerFIRSettingLabel)
        Me.gpbLoggerAFEModeSetting.Controls.Add(Me.LoggerPowerModeLabel)
        Me.gpbLoggerAFEModeSetting.Controls.Add(Me.cbxAfeModeSetPowerMode)
        Me.gpbLoggerAFEModeSetting.Location = New System.Drawing.Point(12, 109)
        Me.gpbLoggerAFEModeSetting.Name = "gpbLoggerAFEModeSetting"
        Me.gpbLoggerAFEModeSetting.Size = New System.Drawing.Size(245, 94)
        Me.gpbLoggerAFEModeSetting.TabIndex = 6
        Me.gpbLoggerAFEModeSetting.TabStop = False
        Me.gpbLoggerAFEModeSetting.Text = "AFE Mode Setting"
        '
        'cbxAfeModeSetPowerMode
        '
        Me.cbxAfeModeSetPowerMode.FormattingEnabled = True
        Me.cbxAfeModeSetPowerMode.Location = New System.Drawing.Point(133, 15)
        Me.cbxAfeModeSetPowerMode.Name = "cbxAfeModeSetPowerMode"
        Me.cbxAfeModeSetPowerMode.Size = New System.Drawing.Size(90, 20)
        Me.cbxAfeModeSetPowerMode.TabIndex = 0
        '
        'LoggerCurrentLabel
        '
        Me.LoggerCurrentLabel.AutoSize = True
        Me.LoggerCurrentLabel.Location = New System.Drawing.Point(115, 64)
        Me.LoggerCurrentLabel.Name = "LoggerCurrentLabel"
        Me.LoggerCurrentLabel.Size = New System.Drawing.Size(43, 12)
        Me.LoggerCurrentLabel.TabIndex = 4
        Me.LoggerCurrentLabel.Text = "Current"
        '
        'chkLogEnableIS
        '
        Me.chkLogEnableIS.AutoSize = True
        Me.chkLogEnableIS.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkLogEnableIS.Location = New System.Drawing.Point(12, 83)
        Me.chkLogEnableIS.Name = "chkLogEnableIS"
        Me.chkLogEnableIS.Size = New System.Drawing.Size(72, 16)
        Me.chkLogEnableIS.TabIndex = 2
        Me.chkLogEnableIS.Text = "Enable IS"
        Me.chkLogEnableIS.UseVisualStyleBackColor = True
        '
        'btnLogSelectSaveFile
        '
        Me.btnLogSelectSaveFile.Location = New System.Drawing.Point(490, 419)
        Me.btnLogSelectSaveFile.Name = "btnLogSelectSaveFile"
        Me.btnLogSelectSaveFile.Size = New System.Drawing.Size(104, 24)
        Me.btnLogSelectSaveFile.TabIndex = 26
        Me.btnLogSelectSaveFile.Text = "Save Log Data"
        Me.btnLogSelectSaveFile.UseVisualStyleBackColor = True
        '
        'ps2dCompensationTemp
        '
        Me.ps2dCompensationTemp.AutoScaleAutoGeneratedAxes = False
        Me.ps2dCompensationTemp.AutoScaleTitle = False
        Me.ps2dCompensationTemp.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ps2dCompensationTemp.DateTimeToolTip = False
        Me.ps2dCompensationTemp.Enabled = False
        Me.ps2dCompensationTemp.Legend = Nothing
        Me.ps2dCompensationTemp.LegendZOrder = -1
        Me.ps2dCompensationTemp.Location = New System.Drawing.Point(45, 175)
        Me.ps2dCompensationTemp.Name = "ps2dCompensationTemp"
        Me.ps2dCompensationTemp.RightMenu = Nothing
        Me.ps2dCompensationTemp.ShowCoordinates = True
        Me.ps2dCompensationTemp.Size = New System.Drawing.Size(360, 130)
        Me.ps2dCompensationTemp.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.ps2dCompensationTemp.TabIndex = 40
        Me.ps2dCompensationTemp.Text = "PlotSurface2D2"
        Me.ps2dCompensationTemp.Title = ""
        Me.ps2dCompensationTemp.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ps2dCompensationTemp.XAxis1 = Nothing
        Me.ps2dCompensationTemp.XAxis2 = Nothing
        Me.ps2dCompensationTemp.YAxis1 = Nothing
        Me.ps2dCompensationTemp.YAxis2 = Nothing
        '
        'LoggerCompensationTempTextLabel
        '
        Me.LoggerCompensationTempTextLabel.AutoSize = True
        Me.LoggerCompensationTempTextLabel.Location = New System.Drawing.Point(5, 159)
        Me.LoggerCompensationTempTextLabel.Name = "LoggerCompensationTempTextLabel"
        Me.LoggerCompensationTempTextLabel.Size = New System.Drawing.Size(145, 12)
        Me.LoggerCompensationTempTextLabel.TabIndex = 35
        Me.LoggerCompensationTempTextLabel.Text = "Compensation Temperature"
        '
        'tbxLogTemp
        '
        Me.tbxLogTemp.Location = New System.Drawing.Point(171, 155)
        Me.tbxLogTemp.Name = "tbxLogTemp"
        Me.tbxLogTemp.ReadOnly = True
        Me.tbxLogTemp.Size = New System.Drawing.Size(80, 19)
        Me.tbxLogTemp.TabIndex = 30
        Me.tbxLogTemp.TabStop = False
        Me.tbxLogTemp.Text = "0"
        '
        'ps2dCompensationSensor
        '
        Me.ps2dCompensationSensor.AutoScaleAutoGeneratedAxes = False
        Me.ps2dCompensationSensor.AutoScaleTitle = False
        Me.ps2dCompensationSensor.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ps2dCompensationSensor.DateTimeToolTip = False
        Me.ps2dCompensationSensor.Enabled = False
        Me.ps2dCompensationSensor.Legend = Nothing
        Me.ps2dCompensationSensor.LegendZOrder = -1
        Me.ps2dCompensationSensor.Location = New System.Drawing.Point(45, 325)
        Me.ps2dCompensationSensor.Name = "ps2dCompensationSensor"
        Me.ps2dCompensationSensor.RightMenu = Nothing
        Me.ps2dCompensationSensor.ShowCoordinates = True
        Me.ps2dCompensationSensor.Size = New System.Drawing.Size(360, 130)
        Me.ps2dCompensationSensor.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.ps2dCompensationSensor.TabIndex = 43
        Me.ps2dCompensationSensor.Text = "PlotSurface2D3"
        Me.ps2dCompensationSensor.Title = ""
        Me.ps2dCompensationSensor.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.ps2dCompensationSensor.XAxis1 = Nothing
        Me.ps2dCompensationSensor.XAxis2 = Nothing
        Me.ps2dCompensationSensor.YAxis1 = Nothing
        Me.ps2dCompensationSensor.YAxis2 = Nothing
        '
        'LoggerCompensationSensorTextLabel
        '
        Me.LoggerCompensationSensorTextLabel.AutoSize = True
        Me.LoggerCompensationSensorTextLabel.Location = New System.Drawing.Point(5, 309)
        Me.LoggerCompensationSensorTextLabel.Name = "LoggerCompensationSensorTextLabel"
        Me.LoggerCompensationSensorTextLabel.Size = New System.Drawing.Size(149, 12)
        Me.LoggerCompensationSensorTextLabel.TabIndex = 42
        Me.LoggerCompensationSensorTextLabel.Text = "Compensation Sensor Value"
        '
        'tbxLogSensor
        '
        Me.tbxLogSensor.Location = New System.Drawing.Point(171, 306)
        Me.tbxLogSensor.Name = "tbxLogSensor"
        Me.tbxLogSensor.ReadOnly = True
        Me.tbxLogSensor.Size = New System.Drawing.Size(80, 19)
        Me.tbxLogSensor.TabIndex = 41
        Me.tbxLogSensor.TabStop = False
        Me.tbxLogSensor.Text = "0"
        '
        'LoggerShiftValueTTextLabel
        '
        Me.LoggerShiftValueTTextLabel.AutoSize = True
        Me.LoggerShiftValueTTextLabel.Location = New System.Drawing.Point(260, 158)
        Me.LoggerShiftValueTTextLabel.Name = "LoggerShiftValueTTextLabel"
        Me.LoggerShiftValueTTextLabel.Size = New System.Drawing.Size(59, 12)
        Me.LoggerShiftValueTTextLabel.TabIndex = 35
        Me.LoggerShiftValueTTextLabel.Text = "shift value"
        '
        'tbxLogShiftValueTemp
        '
        Me.tbxLogShiftValueTemp.Location = New System.Drawing.Point(330, 155)
        Me.tbxLogShiftValueTemp.Name = "tbxLogShiftValueTemp"
        Me.tbxLogShiftValueTemp.Size = New System.Drawing.Size(30, 19)
        Me.tbxLogShiftValueTemp.TabIndex = 30
        Me.tbxLogShiftValueTemp.TabStop = False
        Me.tbxLogShiftValueTemp.Text = "-10"
        '
        'tbxLogShiftValueSensor
        '
        Me.tbxLogShiftValueSensor.Location = New System.Drawing.Point(330, 306)
        Me.tbxLogShiftValueSensor.Name = "tbxLogShiftValueSensor"
        Me.tbxLogShiftValueSensor.Size = New System.Drawing.Size(30, 19)
        Me.tbxLogShiftValueSensor.TabIndex = 30
        Me.tbxLogShiftValueSensor.TabStop = False
        Me.tbxLogShiftValueSensor.Text = "-10"
        '
        'LoggerShiftValueSTextLabel
        '
        Me.LoggerShiftValueSTextLabel.AutoSize = True
        Me.LoggerShiftValueSTextLabel.Location = New System.Drawing.Point(260, 309)
        Me.LoggerShiftValueSTextLabel.Name = "LoggerShiftValueSTextLabel"
        Me.LoggerShiftValueSTextLabel.Size = New System.Drawing.Size(59, 12)
        Me.LoggerShiftValueSTextLabel.TabIndex = 35
        Me.LoggerShiftValueSTextLabel.Text = "shift value"
        '
        'timerLogger
        '
        Me.timerLogger.Interval = 1
        '
        'pcbActivateIndicator
        '
        Me.pcbActivateIndicator.ErrorImage = Nothing
        Me.pcbActivateIndicator.Image = My.Resources.Resources.Light_off
        Me.pcbActivateIndicator.InitialImage = My.Resources.Resources.Light_off
        Me.pcbActivateIndicator.Location = New System.Drawing.Point(602, 325)
        Me.pcbActivateIndicator.Name = "pcbActivateIndicator"
        Me.pcbActivateIndicator.Size = New System.Drawing.Size(15, 15)
        Me.pcbActivateIndicator.TabIndex = 73
        Me.pcbActivateIndicator.TabStop = False
        '
        'timerGraphic
        '
        '
        'tbxTimeRange
        '
        Me.tbxTimeRange.Location = New System.Drawing.Point(363, 129)
        Me.tbxTimeRange.Name = "tbxTimeRange"
        Me.tbxTimeRange.Size = New System.Drawing.Size(40, 19)
        Me.tbxTimeRange.TabIndex = 74
        '
        'lblTimeRange
        '
        Me.lblTimeRange.AutoSize = True
        Me.lblTimeRange.Location = New System.Drawing.Point(316, 133)
        Me.lblTimeRange.Name = "lblTimeRange"
        Me.lblTimeRange.Size = New System.Drawing.Size(44, 12)
        Me.lblTimeRange.TabIndex = 75
        Me.lblTimeRange.Text = "X Width"
        '
        'tbxADRawMax
        '
        Me.tbxADRawMax.Location = New System.Drawing.Point(405, 58)
        Me.tbxADRawMax.Name = "tbxADRawMax"
        Me.tbxADRawMax.Size = New System.Drawing.Size(60, 19)
        Me.tbxADRawMax.TabIndex = 76
        '
        'tbxADRawMin
        '
        Me.tbxADRawMin.Location = New System.Drawing.Point(405, 98)
        Me.tbxADRawMin.Name = "tbxADRawMin"
        Me.tbxADRawMin.Size = New System.Drawing.Size(60, 19)
        Me.tbxADRawMin.TabIndex = 77
        '
        'tbxTempMax
        '
        Me.tbxTempMax.Location = New System.Drawing.Point(405, 221)
        Me.tbxTempMax.Name = "tbxTempMax"
        Me.tbxTempMax.Size = New System.Drawing.Size(60, 19)
        Me.tbxTempMax.TabIndex = 78
        '
        'tbxTempMin
        '
        Me.tbxTempMin.Location = New System.Drawing.Point(405, 262)
        Me.tbxTempMin.Name = "tbxTempMin"
        Me.tbxTempMin.Size = New System.Drawing.Size(60, 19)
        Me.tbxTempMin.TabIndex = 79
        '
        'tbxSensorMax
        '
        Me.tbxSensorMax.Location = New System.Drawing.Point(405, 371)
        Me.tbxSensorMax.Name = "tbxSensorMax"
        Me.tbxSensorMax.Size = New System.Drawing.Size(60, 19)
        Me.tbxSensorMax.TabIndex = 80
        '
        'tbxSensorMin
        '
        Me.tbxSensorMin.Location = New System.Drawing.Point(405, 410)
        Me.tbxSensorMin.Name = "tbxSensorMin"
        Me.tbxSensorMin.Size = New System.Drawing.Size(60, 19)
        Me.tbxSensorMin.TabIndex = 81
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(403, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 12)
        Me.Label1.TabIndex = 82
        Me.Label1.Text = "Y Max"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(403, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 12)
        Me.Label2.TabIndex = 83
        Me.Label2.Text = "Y Min"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(403, 206)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 12)
        Me.Label3.TabIndex = 84
        Me.Label3.Text = "Y Max"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(403, 248)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 12)
        Me.Label4.TabIndex = 85
        Me.Label4.Text = "Y Min"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(403, 357)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 12)
        Me.Label5.TabIndex = 86
        Me.Label5.Text = "Y Max"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(403, 395)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 12)
        Me.Label6.TabIndex = 87
        Me.Label6.Text = "Y Min"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(0, 25)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(28, 130)
        Me.PictureBox1.TabIndex = 88
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(0, 175)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(28, 130)
        Me.PictureBox2.TabIndex = 89
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(0, 325)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(28, 130)
        Me.PictureBox3.TabIndex = 90
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(21, 25)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(28, 130)
        Me.PictureBox4.TabIndex = 91
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(21, 175)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(28, 130)
        Me.PictureBox5.TabIndex = 92
        Me.PictureBox5.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Location = New System.Drawing.Point(21, 325)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(28, 130)
        Me.PictureBox6.TabIndex = 93
        Me.PictureBox6.TabStop = False
        '
        'btnContinuousActivate
        '
        Me.btnContinuousActivate.Location = New System.Drawing.Point(490, 381)
        Me.btnContinuousActivate.Name = "btnContinuousActivate"
        Me.btnContinuousActivate.Size = New System.Drawing.Size(126, 24)
        Me.btnContinuousActivate.TabIndex = 94
        Me.btnContinuousActivate.Text = "Continuous Activate"
        Me.btnContinuousActivate.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(415, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 12)
        Me.Label7.TabIndex = 96
        Me.Label7.Text = "Average of"
        '
        'tbxAverageNum
        '
        Me.tbxAverageNum.Location = New System.Drawing.Point(482, 5)
        Me.tbxAverageNum.Name = "tbxAverageNum"
        Me.tbxAverageNum.Size = New System.Drawing.Size(28, 19)
        Me.tbxAverageNum.TabIndex = 95
        Me.tbxAverageNum.TabStop = False
        Me.tbxAverageNum.Text = "16"
        Me.tbxAverageNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(513, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 12)
        Me.Label8.TabIndex = 97
        Me.Label8.Text = "Times"
        '
        'tbxAverageValue
        '
        Me.tbxAverageValue.Location = New System.Drawing.Point(577, 5)
        Me.tbxAverageValue.Name = "tbxAverageValue"
        Me.tbxAverageValue.ReadOnly = True
        Me.tbxAverageValue.Size = New System.Drawing.Size(70, 19)
        Me.tbxAverageValue.TabIndex = 98
        Me.tbxAverageValue.TabStop = False
        Me.tbxAverageValue.Text = "0"
        '
        'TabLogger
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbxAverageValue)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.tbxAverageNum)
        Me.Controls.Add(Me.btnContinuousActivate)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbxSensorMin)
        Me.Controls.Add(Me.tbxSensorMax)
        Me.Controls.Add(Me.tbxTempMin)
        Me.Controls.Add(Me.tbxTempMax)
        Me.Controls.Add(Me.tbxADRawMin)
        Me.Controls.Add(Me.tbxADRawMax)
        Me.Controls.Add(Me.lblTimeRange)
        Me.Controls.Add(Me.tbxTimeRange)
        Me.Controls.Add(Me.pcbActivateIndicator)
        Me.Controls.Add(Me.ps2dCompensationSensor)
        Me.Controls.Add(Me.LoggerCompensationSensorTextLabel)
        Me.Controls.Add(Me.tbxLogSensor)
        Me.Controls.Add(Me.ps2dCompensationTemp)
        Me.Controls.Add(Me.tbxLogIntervalTime)
        Me.Controls.Add(Me.LoggerShiftValueSTextLabel)
        Me.Controls.Add(Me.LoggerShiftValueTTextLabel)
        Me.Controls.Add(Me.LoggerCompensationTempTextLabel)
        Me.Controls.Add(Me.LoggerADRawDataTextLabel)
        Me.Controls.Add(Me.LoggerIntervalTimeTextLabel)
        Me.Controls.Add(Me.btnSingleActivate)
        Me.Controls.Add(Me.btnIntervalActivate)
        Me.Controls.Add(Me.LoggerHexTextLabel)
        Me.Controls.Add(Me.LoggerDecTextLabel)
        Me.Controls.Add(Me.tbxLogShiftValueSensor)
        Me.Controls.Add(Me.tbxLogAdcValueHex)
        Me.Controls.Add(Me.tbxLogShiftValueTemp)
        Me.Controls.Add(Me.tbxLogTemp)
        Me.Controls.Add(Me.tbxLogAdcValueDec)
        Me.Controls.Add(Me.gpbLoggerLoggingTarget)
        Me.Controls.Add(Me.btnLogSelectSaveFile)
        Me.Controls.Add(Me.ps2dAdcRawData)
        Me.Name = "TabLogger"
        Me.Size = New System.Drawing.Size(772, 455)
        Me.gpbLoggerLoggingTarget.ResumeLayout(False)
        Me.gpbLoggerLoggingTarget.PerformLayout()
        Me.gpbLoggerSetting.ResumeLayout(False)
        Me.gpbLoggerSetting.PerformLayout()
        Me.gpbLoggerAFEModeSetting.ResumeLayout(False)
        Me.gpbLoggerAFEModeSetting.PerformLayout()
        CType(Me.pcbActivateIndicator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ps2dAdcRawData As NPlot.Windows.PlotSurface2D
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents LoggerDSMInputChTextLabel As System.Windows.Forms.Label
    Friend WithEvents cbxAfeModeSetDataOutRate As System.Windows.Forms.ComboBox
    Friend WithEvents LoggerADCTime As System.Windows.Forms.Label
    Friend WithEvents cbxAfeModeSetFIR As System.Windows.Forms.ComboBox
    Friend WithEvents LoggerFIRSettingLabel As System.Windows.Forms.Label
    Friend WithEvents LoggerPowerModeLabel As System.Windows.Forms.Label
    Friend WithEvents tbxLogIntervalTime As System.Windows.Forms.TextBox
    Friend WithEvents LoggerADRawDataTextLabel As System.Windows.Forms.Label
    Friend WithEvents LoggerIntervalTimeTextLabel As System.Windows.Forms.Label
    Friend WithEvents btnSingleActivate As System.Windows.Forms.Button
    Friend WithEvents btnIntervalActivate As System.Windows.Forms.Button
    Friend WithEvents LoggerADVrefSettingTextLabel As System.Windows.Forms.Label
    Friend WithEvents LoggerHexTextLabel As System.Windows.Forms.Label
    Friend WithEvents LoggerDecTextLabel As System.Windows.Forms.Label
    Friend WithEvents tbxLogAdcValueHex As System.Windows.Forms.TextBox
    Friend WithEvents tbxLogAdcValueDec As System.Windows.Forms.TextBox
    Friend WithEvents rdbCompensationValue As System.Windows.Forms.RadioButton
    Friend WithEvents gpbLoggerLoggingTarget As System.Windows.Forms.GroupBox
    Friend WithEvents rdbADRawValue As System.Windows.Forms.RadioButton
    Friend WithEvents gpbLoggerSetting As System.Windows.Forms.GroupBox
    Friend WithEvents cbxLogDSMInputCh As System.Windows.Forms.ComboBox
    Friend WithEvents cbxLogADVrefSetting As System.Windows.Forms.ComboBox
    Friend WithEvents cbxLogCurrent As System.Windows.Forms.ComboBox
    Friend WithEvents gpbLoggerAFEModeSetting As System.Windows.Forms.GroupBox
    Friend WithEvents cbxAfeModeSetPowerMode As System.Windows.Forms.ComboBox
    Friend WithEvents LoggerCurrentLabel As System.Windows.Forms.Label
    Friend WithEvents chkLogEnableIS As System.Windows.Forms.CheckBox
    Friend WithEvents btnLogSelectSaveFile As System.Windows.Forms.Button
    Friend WithEvents ps2dCompensationTemp As NPlot.Windows.PlotSurface2D
    Friend WithEvents LoggerCompensationTempTextLabel As System.Windows.Forms.Label
    Friend WithEvents tbxLogTemp As System.Windows.Forms.TextBox
    Friend WithEvents ps2dCompensationSensor As NPlot.Windows.PlotSurface2D
    Friend WithEvents LoggerCompensationSensorTextLabel As System.Windows.Forms.Label
    Friend WithEvents tbxLogSensor As System.Windows.Forms.TextBox
    Friend WithEvents LoggerShiftValueTTextLabel As System.Windows.Forms.Label
    Friend WithEvents tbxLogShiftValueTemp As System.Windows.Forms.TextBox
    Friend WithEvents tbxLogShiftValueSensor As System.Windows.Forms.TextBox
    Friend WithEvents LoggerShiftValueSTextLabel As System.Windows.Forms.Label
    Friend WithEvents timerLogger As System.Windows.Forms.Timer
    Friend WithEvents pcbActivateIndicator As System.Windows.Forms.PictureBox
    Friend WithEvents timerGraphic As System.Windows.Forms.Timer
    Friend WithEvents tbxTimeRange As System.Windows.Forms.TextBox
    Friend WithEvents lblTimeRange As System.Windows.Forms.Label
    Friend WithEvents tbxADRawMax As System.Windows.Forms.TextBox
    Friend WithEvents tbxADRawMin As System.Windows.Forms.TextBox
    Friend WithEvents tbxTempMax As System.Windows.Forms.TextBox
    Friend WithEvents tbxTempMin As System.Windows.Forms.TextBox
    Friend WithEvents tbxSensorMax As System.Windows.Forms.TextBox
    Friend WithEvents tbxSensorMin As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents btnContinuousActivate As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbxAverageNum As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbxAverageValue As System.Windows.Forms.TextBox

End Class
