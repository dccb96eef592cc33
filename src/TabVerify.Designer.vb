<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TabVerify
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gbxTheoreticalData = New System.Windows.Forms.GroupBox()
        Me.cbxMz = New System.Windows.Forms.CheckBox()
        Me.cbxMy = New System.Windows.Forms.CheckBox()
        Me.cbxMx = New System.Windows.Forms.CheckBox()
        Me.cbxFz = New System.Windows.Forms.CheckBox()
        Me.cbxFy = New System.Windows.Forms.CheckBox()
        Me.cbxFx = New System.Windows.Forms.CheckBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.btnMeasure = New System.Windows.Forms.Button()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.tbxFyTheory = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.tbxTempTheory = New System.Windows.Forms.TextBox()
        Me.tbxMzTheory = New System.Windows.Forms.TextBox()
        Me.tbxMyTheory = New System.Windows.Forms.TextBox()
        Me.tbxMxTheory = New System.Windows.Forms.TextBox()
        Me.tbxFzTheory = New System.Windows.Forms.TextBox()
        Me.tbxFxTheory = New System.Windows.Forms.TextBox()
        Me.gbxCompensationCoeffData = New System.Windows.Forms.GroupBox()
        Me.btnBootLoad = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tbxMzCoefficient = New System.Windows.Forms.TextBox()
        Me.tbxMyCoefficient = New System.Windows.Forms.TextBox()
        Me.tbxMxCoefficient = New System.Windows.Forms.TextBox()
        Me.tbxFzCoefficient = New System.Windows.Forms.TextBox()
        Me.tbxFyCoefficient = New System.Windows.Forms.TextBox()
        Me.tbxFxCoefficient = New System.Windows.Forms.TextBox()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.btnIdle = New System.Windows.Forms.Button()
        Me.btnStatus = New System.Windows.Forms.Button()
        Me.tbxDisplay = New System.Windows.Forms.TextBox()
        Me.btnResetComm = New System.Windows.Forms.Button()
        Me.gbxTheoreticalData.SuspendLayout()
        Me.gbxCompensationCoeffData.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxTheoreticalData
        '
        Me.gbxTheoreticalData.Controls.Add(Me.cbxMz)
        Me.gbxTheoreticalData.Controls.Add(Me.cbxMy)
        Me.gbxTheoreticalData.Controls.Add(Me.cbxMx)
        Me.gbxTheoreticalData.Controls.Add(Me.cbxFz)
        Me.gbxTheoreticalData.Controls.Add(Me.cbxFy)
        Me.gbxTheoreticalData.Controls.Add(Me.cbxFx)
        Me.gbxTheoreticalData.Controls.Add(Me.Label41)
        Me.gbxTheoreticalData.Controls.Add(Me.btnMeasure)
        Me.gbxTheoreticalData.Controls.Add(Me.Label42)
        Me.gbxTheoreticalData.Controls.Add(Me.Label43)
        Me.gbxTheoreticalData.Controls.Add(Me.Label44)
        Me.gbxTheoreticalData.Controls.Add(Me.Label45)
        Me.gbxTheoreticalData.Controls.Add(Me.Label46)
        Me.gbxTheoreticalData.Controls.Add(Me.Label47)
        Me.gbxTheoreticalData.Controls.Add(Me.Label34)
        Me.gbxTheoreticalData.Controls.Add(Me.tbxFyTheory)
        Me.gbxTheoreticalData.Controls.Add(Me.Label35)
        Me.gbxTheoreticalData.Controls.Add(Me.Label36)
        Me.gbxTheoreticalData.Controls.Add(Me.Label37)
        Me.gbxTheoreticalData.Controls.Add(Me.Label38)
        Me.gbxTheoreticalData.Controls.Add(Me.Label39)
        Me.gbxTheoreticalData.Controls.Add(Me.Label40)
        Me.gbxTheoreticalData.Controls.Add(Me.tbxTempTheory)
        Me.gbxTheoreticalData.Controls.Add(Me.tbxMzTheory)
        Me.gbxTheoreticalData.Controls.Add(Me.tbxMyTheory)
        Me.gbxTheoreticalData.Controls.Add(Me.tbxMxTheory)
        Me.gbxTheoreticalData.Controls.Add(Me.tbxFzTheory)
        Me.gbxTheoreticalData.Controls.Add(Me.tbxFxTheory)
        Me.gbxTheoreticalData.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbxTheoreticalData.Location = New System.Drawing.Point(24, 94)
        Me.gbxTheoreticalData.Name = "gbxTheoreticalData"
        Me.gbxTheoreticalData.Size = New System.Drawing.Size(268, 241)
        Me.gbxTheoreticalData.TabIndex = 106
        Me.gbxTheoreticalData.TabStop = False
        Me.gbxTheoreticalData.Text = "Theoretical Data"
        '
        'cbxMz
        '
        Me.cbxMz.AutoSize = True
        Me.cbxMz.Location = New System.Drawing.Point(63, 151)
        Me.cbxMz.Name = "cbxMz"
        Me.cbxMz.Size = New System.Drawing.Size(15, 14)
        Me.cbxMz.TabIndex = 114
        Me.cbxMz.UseVisualStyleBackColor = True
        '
        'cbxMy
        '
        Me.cbxMy.AutoSize = True
        Me.cbxMy.Location = New System.Drawing.Point(63, 126)
        Me.cbxMy.Name = "cbxMy"
        Me.cbxMy.Size = New System.Drawing.Size(15, 14)
        Me.cbxMy.TabIndex = 113
        Me.cbxMy.UseVisualStyleBackColor = True
        '
        'cbxMx
        '
        Me.cbxMx.AutoSize = True
        Me.cbxMx.Location = New System.Drawing.Point(63, 101)
        Me.cbxMx.Name = "cbxMx"
        Me.cbxMx.Size = New System.Drawing.Size(15, 14)
        Me.cbxMx.TabIndex = 112
        Me.cbxMx.UseVisualStyleBackColor = True
        '
        'cbxFz
        '
        Me.cbxFz.AutoSize = True
        Me.cbxFz.Location = New System.Drawing.Point(63, 76)
        Me.cbxFz.Name = "cbxFz"
        Me.cbxFz.Size = New System.Drawing.Size(15, 14)
        Me.cbxFz.TabIndex = 111
        Me.cbxFz.UseVisualStyleBackColor = True
        '
        'cbxFy
        '
        Me.cbxFy.AutoSize = True
        Me.cbxFy.Location = New System.Drawing.Point(63, 51)
        Me.cbxFy.Name = "cbxFy"
        Me.cbxFy.Size = New System.Drawing.Size(15, 14)
        Me.cbxFy.TabIndex = 110
        Me.cbxFy.UseVisualStyleBackColor = True
        '
        'cbxFx
        '
        Me.cbxFx.AutoSize = True
        Me.cbxFx.Location = New System.Drawing.Point(63, 24)
        Me.cbxFx.Name = "cbxFx"
        Me.cbxFx.Size = New System.Drawing.Size(15, 14)
        Me.cbxFx.TabIndex = 109
        Me.cbxFx.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(12, 25)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(22, 15)
        Me.Label41.TabIndex = 55
        Me.Label41.Text = "Fx"
        '
        'btnMeasure
        '
        Me.btnMeasure.Location = New System.Drawing.Point(15, 206)
        Me.btnMeasure.Name = "btnMeasure"
        Me.btnMeasure.Size = New System.Drawing.Size(80, 23)
        Me.btnMeasure.TabIndex = 107
        Me.btnMeasure.Text = "Measure"
        Me.btnMeasure.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(12, 50)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(22, 15)
        Me.Label42.TabIndex = 56
        Me.Label42.Text = "Fy"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(12, 75)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(22, 15)
        Me.Label43.TabIndex = 57
        Me.Label43.Text = "Fz"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(12, 100)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(25, 15)
        Me.Label44.TabIndex = 58
        Me.Label44.Text = "Mx"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(12, 125)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(25, 15)
        Me.Label45.TabIndex = 59
        Me.Label45.Text = "My"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(12, 150)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(25, 15)
        Me.Label46.TabIndex = 60
        Me.Label46.Text = "Mz"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(12, 175)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(45, 15)
        Me.Label47.TabIndex = 61
        Me.Label47.Text = "Temp."
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(214, 175)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(52, 15)
        Me.Label34.TabIndex = 54
        Me.Label34.Text = "[deg.C]"
        '
        'tbxFyTheory
        '
        Me.tbxFyTheory.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbxFyTheory.Location = New System.Drawing.Point(108, 49)
        Me.tbxFyTheory.Name = "tbxFyTheory"
        Me.tbxFyTheory.Size = New System.Drawing.Size(100, 20)
        Me.tbxFyTheory.TabIndex = 42
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(214, 150)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(38, 15)
        Me.Label35.TabIndex = 53
        Me.Label35.Text = "[Nm]"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(214, 125)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(38, 15)
        Me.Label36.TabIndex = 52
        Me.Label36.Text = "[Nm]"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(214, 100)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(38, 15)
        Me.Label37.TabIndex = 51
        Me.Label37.Text = "[Nm]"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(214, 75)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(27, 15)
        Me.Label38.TabIndex = 50
        Me.Label38.Text = "[N]"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(214, 50)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(27, 15)
        Me.Label39.TabIndex = 49
        Me.Label39.Text = "[N]"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(214, 25)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(27, 15)
        Me.Label40.TabIndex = 48
        Me.Label40.Text = "[N]"
        '
        'tbxTempTheory
        '
        Me.tbxTempTheory.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbxTempTheory.Location = New System.Drawing.Point(108, 174)
        Me.tbxTempTheory.Name = "tbxTempTheory"
        Me.tbxTempTheory.Size = New System.Drawing.Size(100, 20)
        Me.tbxTempTheory.TabIndex = 47
        Me.tbxTempTheory.Text = "---"
        '
        'tbxMzTheory
        '
        Me.tbxMzTheory.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbxMzTheory.Location = New System.Drawing.Point(108, 149)
        Me.tbxMzTheory.Name = "tbxMzTheory"
        Me.tbxMzTheory.Size = New System.Drawing.Size(100, 20)
        Me.tbxMzTheory.TabIndex = 46
        '
        'tbxMyTheory
        '
        Me.tbxMyTheory.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbxMyTheory.Location = New System.Drawing.Point(108, 124)
        Me.tbxMyTheory.Name = "tbxMyTheory"
        Me.tbxMyTheory.Size = New System.Drawing.Size(100, 20)
        Me.tbxMyTheory.TabIndex = 45
        '
        'tbxMxTheory
        '
        Me.tbxMxTheory.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbxMxTheory.Location = New System.Drawing.Point(108, 99)
        Me.tbxMxTheory.Name = "tbxMxTheory"
        Me.tbxMxTheory.Size = New System.Drawing.Size(100, 20)
        Me.tbxMxTheory.TabIndex = 44
        '
        'tbxFzTheory
        '
        Me.tbxFzTheory.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbxFzTheory.Location = New System.Drawing.Point(108, 74)
        Me.tbxFzTheory.Name = "tbxFzTheory"
        Me.tbxFzTheory.Size = New System.Drawing.Size(100, 20)
        Me.tbxFzTheory.TabIndex = 43
        '
        'tbxFxTheory
        '
        Me.tbxFxTheory.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbxFxTheory.Location = New System.Drawing.Point(108, 24)
        Me.tbxFxTheory.Name = "tbxFxTheory"
        Me.tbxFxTheory.Size = New System.Drawing.Size(100, 20)
        Me.tbxFxTheory.TabIndex = 41
        '
        'gbxCompensationCoeffData
        '
        Me.gbxCompensationCoeffData.Controls.Add(Me.btnBootLoad)
        Me.gbxCompensationCoeffData.Controls.Add(Me.Label15)
        Me.gbxCompensationCoeffData.Controls.Add(Me.Label16)
        Me.gbxCompensationCoeffData.Controls.Add(Me.Label17)
        Me.gbxCompensationCoeffData.Controls.Add(Me.Label18)
        Me.gbxCompensationCoeffData.Controls.Add(Me.Label19)
        Me.gbxCompensationCoeffData.Controls.Add(Me.Label20)
        Me.gbxCompensationCoeffData.Controls.Add(Me.tbxMzCoefficient)
        Me.gbxCompensationCoeffData.Controls.Add(Me.tbxMyCoefficient)
        Me.gbxCompensationCoeffData.Controls.Add(Me.tbxMxCoefficient)
        Me.gbxCompensationCoeffData.Controls.Add(Me.tbxFzCoefficient)
        Me.gbxCompensationCoeffData.Controls.Add(Me.tbxFyCoefficient)
        Me.gbxCompensationCoeffData.Controls.Add(Me.tbxFxCoefficient)
        Me.gbxCompensationCoeffData.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbxCompensationCoeffData.Location = New System.Drawing.Point(372, 94)
        Me.gbxCompensationCoeffData.Name = "gbxCompensationCoeffData"
        Me.gbxCompensationCoeffData.Size = New System.Drawing.Size(458, 241)
        Me.gbxCompensationCoeffData.TabIndex = 108
        Me.gbxCompensationCoeffData.TabStop = False
        Me.gbxCompensationCoeffData.Text = "Compensation Coefficient Data"
        '
        'btnBootLoad
        '
        Me.btnBootLoad.Location = New System.Drawing.Point(40, 206)
        Me.btnBootLoad.Name = "btnBootLoad"
        Me.btnBootLoad.Size = New System.Drawing.Size(75, 23)
        Me.btnBootLoad.TabIndex = 104
        Me.btnBootLoad.Text = "Boot"
        Me.btnBootLoad.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(11, 149)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(25, 15)
        Me.Label15.TabIndex = 103
        Me.Label15.Text = "Mz"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(10, 124)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(25, 15)
        Me.Label16.TabIndex = 102
        Me.Label16.Text = "My"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(10, 99)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(25, 15)
        Me.Label17.TabIndex = 101
        Me.Label17.Text = "Mx"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(10, 74)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(22, 15)
        Me.Label18.TabIndex = 100
        Me.Label18.Text = "Fz"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(10, 49)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(22, 15)
        Me.Label19.TabIndex = 99
        Me.Label19.Text = "Fy"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(10, 24)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(22, 15)
        Me.Label20.TabIndex = 98
        Me.Label20.Text = "Fx"
        '
        'tbxMzCoefficient
        '
        Me.tbxMzCoefficient.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbxMzCoefficient.Location = New System.Drawing.Point(40, 148)
        Me.tbxMzCoefficient.Name = "tbxMzCoefficient"
        Me.tbxMzCoefficient.Size = New System.Drawing.Size(400, 20)
        Me.tbxMzCoefficient.TabIndex = 46
        '
        'tbxMyCoefficient
        '
        Me.tbxMyCoefficient.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbxMyCoefficient.Location = New System.Drawing.Point(40, 123)
        Me.tbxMyCoefficient.Name = "tbxMyCoefficient"
        Me.tbxMyCoefficient.Size = New System.Drawing.Size(400, 20)
        Me.tbxMyCoefficient.TabIndex = 45
        '
        'tbxMxCoefficient
        '
        Me.tbxMxCoefficient.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbxMxCoefficient.Location = New System.Drawing.Point(40, 98)
        Me.tbxMxCoefficient.Name = "tbxMxCoefficient"
        Me.tbxMxCoefficient.Size = New System.Drawing.Size(400, 20)
        Me.tbxMxCoefficient.TabIndex = 44
        '
        'tbxFzCoefficient
        '
        Me.tbxFzCoefficient.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbxFzCoefficient.Location = New System.Drawing.Point(40, 73)
        Me.tbxFzCoefficient.Name = "tbxFzCoefficient"
        Me.tbxFzCoefficient.Size = New System.Drawing.Size(400, 20)
        Me.tbxFzCoefficient.TabIndex = 43
        '
        'tbxFyCoefficient
        '
        Me.tbxFyCoefficient.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbxFyCoefficient.Location = New System.Drawing.Point(40, 47)
        Me.tbxFyCoefficient.Name = "tbxFyCoefficient"
        Me.tbxFyCoefficient.Size = New System.Drawing.Size(400, 20)
        Me.tbxFyCoefficient.TabIndex = 42
        '
        'tbxFxCoefficient
        '
        Me.tbxFxCoefficient.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbxFxCoefficient.Location = New System.Drawing.Point(40, 21)
        Me.tbxFxCoefficient.Name = "tbxFxCoefficient"
        Me.tbxFxCoefficient.Size = New System.Drawing.Size(400, 20)
        Me.tbxFxCoefficient.TabIndex = 41
        '
        'btnTest
        '
        Me.btnTest.Location = New System.Drawing.Point(118, 427)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(75, 23)
        Me.btnTest.TabIndex = 109
        Me.btnTest.Text = "Test"
        Me.btnTest.UseVisualStyleBackColor = True
        '
        'btnIdle
        '
        Me.btnIdle.Location = New System.Drawing.Point(37, 427)
        Me.btnIdle.Name = "btnIdle"
        Me.btnIdle.Size = New System.Drawing.Size(75, 23)
        Me.btnIdle.TabIndex = 111
        Me.btnIdle.Text = "IDLE"
        Me.btnIdle.UseVisualStyleBackColor = True
        '
        'btnStatus
        '
        Me.btnStatus.Location = New System.Drawing.Point(118, 456)
        Me.btnStatus.Name = "btnStatus"
        Me.btnStatus.Size = New System.Drawing.Size(75, 23)
        Me.btnStatus.TabIndex = 112
        Me.btnStatus.Text = "STATUS"
        Me.btnStatus.UseVisualStyleBackColor = True
        '
        'tbxDisplay
        '
        Me.tbxDisplay.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbxDisplay.Location = New System.Drawing.Point(37, 521)
        Me.tbxDisplay.Name = "tbxDisplay"
        Me.tbxDisplay.Size = New System.Drawing.Size(400, 20)
        Me.tbxDisplay.TabIndex = 113
        '
        'btnResetComm
        '
        Me.btnResetComm.Location = New System.Drawing.Point(37, 456)
        Me.btnResetComm.Name = "btnResetComm"
        Me.btnResetComm.Size = New System.Drawing.Size(75, 23)
        Me.btnResetComm.TabIndex = 114
        Me.btnResetComm.Text = "ResetComm."
        Me.btnResetComm.UseVisualStyleBackColor = True
        '
        'TabVerify
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnResetComm)
        Me.Controls.Add(Me.tbxDisplay)
        Me.Controls.Add(Me.btnStatus)
        Me.Controls.Add(Me.btnIdle)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.gbxCompensationCoeffData)
        Me.Controls.Add(Me.gbxTheoreticalData)
        Me.Name = "TabVerify"
        Me.Size = New System.Drawing.Size(980, 655)
        Me.gbxTheoreticalData.ResumeLayout(False)
        Me.gbxTheoreticalData.PerformLayout()
        Me.gbxCompensationCoeffData.ResumeLayout(False)
        Me.gbxCompensationCoeffData.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbxTheoreticalData As System.Windows.Forms.GroupBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents tbxFyTheory As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents tbxTempTheory As System.Windows.Forms.TextBox
    Friend WithEvents tbxMzTheory As System.Windows.Forms.TextBox
    Friend WithEvents tbxMyTheory As System.Windows.Forms.TextBox
    Friend WithEvents tbxMxTheory As System.Windows.Forms.TextBox
    Friend WithEvents tbxFzTheory As System.Windows.Forms.TextBox
    Friend WithEvents tbxFxTheory As System.Windows.Forms.TextBox
    Friend WithEvents btnMeasure As System.Windows.Forms.Button
    Friend WithEvents gbxCompensationCoeffData As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents tbxMzCoefficient As System.Windows.Forms.TextBox
    Friend WithEvents tbxMyCoefficient As System.Windows.Forms.TextBox
    Friend WithEvents tbxMxCoefficient As System.Windows.Forms.TextBox
    Friend WithEvents tbxFzCoefficient As System.Windows.Forms.TextBox
    Friend WithEvents tbxFyCoefficient As System.Windows.Forms.TextBox
    Friend WithEvents tbxFxCoefficient As System.Windows.Forms.TextBox
    Friend WithEvents cbxFx As System.Windows.Forms.CheckBox
    Friend WithEvents cbxMz As System.Windows.Forms.CheckBox
    Friend WithEvents cbxMy As System.Windows.Forms.CheckBox
    Friend WithEvents cbxMx As System.Windows.Forms.CheckBox
    Friend WithEvents cbxFz As System.Windows.Forms.CheckBox
    Friend WithEvents cbxFy As System.Windows.Forms.CheckBox
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents btnIdle As System.Windows.Forms.Button
    Friend WithEvents btnStatus As System.Windows.Forms.Button
    Friend WithEvents tbxDisplay As System.Windows.Forms.TextBox
    Friend WithEvents btnResetComm As System.Windows.Forms.Button
    Friend WithEvents btnBootLoad As System.Windows.Forms.Button

End Class
