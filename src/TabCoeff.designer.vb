<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TabCoeff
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

    'デザイナに必要です。
    Private components As System.ComponentModel.IContainer

    ''注意: 以下のプロシージャはデザイナに必要です。
    ''デザイナを使用して変更できます。  
    ''コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("T 2nd")
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("T 1st")
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("T ofs")
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Temp", "", "", ""}, -1)
        Me.Label21 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ListView3 = New System.Windows.Forms.ListView
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.nud_temp = New System.Windows.Forms.NumericUpDown
        Me.dgv_target = New System.Windows.Forms.DataGridView
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.TargetDataLoadButton = New System.Windows.Forms.Button
        Me.TargetDataSaveButton = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.dgv_temp = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TempDataLoadButton = New System.Windows.Forms.Button
        Me.RunButton = New System.Windows.Forms.Button
        Me.TempDataSaveButton = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.psTempError = New NPlot.Windows.PlotSurface2D
        Me.psTargetError = New NPlot.Windows.PlotSurface2D
        Me.tb_temp = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_temp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_target, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_temp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(202, 432)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(114, 12)
        Me.Label21.TabIndex = 59
        Me.Label21.Text = "Calcurate Coefficient"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ListView3)
        Me.GroupBox1.Controls.Add(Me.ListView2)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(402, 234)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(355, 216)
        Me.GroupBox1.TabIndex = 58
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Compensation Coefficient"
        '
        'ListView3
        '
        Me.ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12})
        Me.ListView3.GridLines = True
        Me.ListView3.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3})
        Me.ListView3.Location = New System.Drawing.Point(8, 106)
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Scrollable = False
        Me.ListView3.Size = New System.Drawing.Size(168, 100)
        Me.ListView3.TabIndex = 32
        Me.ListView3.UseCompatibleStateImageBehavior = False
        Me.ListView3.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = ""
        Me.ColumnHeader9.Width = 42
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "C 2nd"
        Me.ColumnHeader10.Width = 42
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "C 1st"
        Me.ColumnHeader11.Width = 42
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "C ofs"
        Me.ColumnHeader12.Width = 42
        '
        'ListView2
        '
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.ListView2.GridLines = True
        Me.ListView2.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem4})
        Me.ListView2.Location = New System.Drawing.Point(8, 33)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Scrollable = False
        Me.ListView2.Size = New System.Drawing.Size(168, 50)
        Me.ListView2.TabIndex = 31
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = ""
        Me.ColumnHeader5.Width = 42
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "2nd"
        Me.ColumnHeader6.Width = 42
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "1st"
        Me.ColumnHeader7.Width = 42
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "ofs"
        Me.ColumnHeader8.Width = 42
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 92)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(123, 12)
        Me.Label17.TabIndex = 30
        Me.Label17.Text = "Phy Sensor Coefficient"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 18)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(132, 12)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "Temp Sensor Coefficient"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBox5)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.TextBox4)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.TextBox3)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Location = New System.Drawing.Point(183, 18)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(164, 188)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Bit Shift Value"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(118, 146)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(40, 19)
        Me.TextBox5.TabIndex = 36
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(6, 141)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(120, 24)
        Me.Label20.TabIndex = 35
        Me.Label20.Text = "Result Phy Data to Value bit shift size"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(118, 102)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(40, 19)
        Me.TextBox4.TabIndex = 34
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(6, 97)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 24)
        Me.Label19.TabIndex = 33
        Me.Label19.Text = "Result Temp Data to Value bit shift size"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(118, 58)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(40, 19)
        Me.TextBox3.TabIndex = 32
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(6, 53)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(120, 24)
        Me.Label18.TabIndex = 31
        Me.Label18.Text = "Temp Value bit shift size in Sequence"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 15)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(132, 12)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "(Direction +:Left, -:Right)"
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(697, 205)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(60, 23)
        Me.PictureBox3.TabIndex = 57
        Me.PictureBox3.TabStop = False
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(651, 205)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(40, 19)
        Me.NumericUpDown2.TabIndex = 56
        Me.NumericUpDown2.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Left
        '
        'nud_temp
        '
        Me.nud_temp.Location = New System.Drawing.Point(20, 251)
        Me.nud_temp.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.nud_temp.Name = "nud_temp"
        Me.nud_temp.Size = New System.Drawing.Size(40, 19)
        Me.nud_temp.TabIndex = 55
        Me.nud_temp.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Left
        '
        'dgv_target
        '
        Me.dgv_target.AllowUserToDeleteRows = False
        Me.dgv_target.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_target.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column5, Me.Column6, Me.Column7, Me.Column8})
        Me.dgv_target.Location = New System.Drawing.Point(65, 251)
        Me.dgv_target.Name = "dgv_target"
        Me.dgv_target.RowHeadersVisible = False
        Me.dgv_target.RowTemplate.Height = 21
        Me.dgv_target.Size = New System.Drawing.Size(320, 150)
        Me.dgv_target.TabIndex = 54
        '
        'Column5
        '
        Me.Column5.Frozen = True
        Me.Column5.HeaderText = "Phy Val"
        Me.Column5.Name = "Column5"
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 79
        '
        'Column6
        '
        Me.Column6.Frozen = True
        Me.Column6.HeaderText = "AD Value"
        Me.Column6.Name = "Column6"
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 79
        '
        'Column7
        '
        Me.Column7.Frozen = True
        Me.Column7.HeaderText = "Compensated"
        Me.Column7.Name = "Column7"
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 79
        '
        'Column8
        '
        Me.Column8.Frozen = True
        Me.Column8.HeaderText = ""
        Me.Column8.Name = "Column8"
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.Width = 80
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(371, 406)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(11, 12)
        Me.Label10.TabIndex = 53
        Me.Label10.Text = "%"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(315, 404)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(50, 19)
        Me.TextBox2.TabIndex = 52
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(126, 406)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(190, 12)
        Me.Label11.TabIndex = 51
        Me.Label11.Text = "Target Sensor Overflow margin(+/-)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(323, 231)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 12)
        Me.Label12.TabIndex = 50
        Me.Label12.Text = "Load"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(243, 232)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(30, 12)
        Me.Label13.TabIndex = 49
        Me.Label13.Text = "Save"
        '
        'TargetDataLoadButton
        '
        Me.TargetDataLoadButton.Location = New System.Drawing.Point(352, 225)
        Me.TargetDataLoadButton.Name = "TargetDataLoadButton"
        Me.TargetDataLoadButton.Size = New System.Drawing.Size(30, 23)
        Me.TargetDataLoadButton.TabIndex = 48
        Me.TargetDataLoadButton.Text = "..."
        Me.TargetDataLoadButton.UseVisualStyleBackColor = True
        '
        'TargetDataSaveButton
        '
        Me.TargetDataSaveButton.Location = New System.Drawing.Point(272, 226)
        Me.TargetDataSaveButton.Name = "TargetDataSaveButton"
        Me.TargetDataSaveButton.Size = New System.Drawing.Size(30, 23)
        Me.TargetDataSaveButton.TabIndex = 47
        Me.TargetDataSaveButton.Text = "..."
        Me.TargetDataSaveButton.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(64, 232)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(105, 12)
        Me.Label14.TabIndex = 46
        Me.Label14.Text = "Target Sensor Data"
        '
        'dgv_temp
        '
        Me.dgv_temp.AllowUserToDeleteRows = False
        Me.dgv_temp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_temp.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        Me.dgv_temp.Location = New System.Drawing.Point(66, 49)
        Me.dgv_temp.Name = "dgv_temp"
        Me.dgv_temp.RowHeadersVisible = False
        Me.dgv_temp.RowTemplate.Height = 21
        Me.dgv_temp.Size = New System.Drawing.Size(320, 150)
        Me.dgv_temp.TabIndex = 45
        '
        'Column1
        '
        Me.Column1.Frozen = True
        Me.Column1.HeaderText = "Temp"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 79
        '
        'Column2
        '
        Me.Column2.Frozen = True
        Me.Column2.HeaderText = "AD Value"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 79
        '
        'Column3
        '
        Me.Column3.Frozen = True
        Me.Column3.HeaderText = "Compensated"
        Me.Column3.Name = "Column3"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 79
        '
        'Column4
        '
        Me.Column4.HeaderText = ""
        Me.Column4.Name = "Column4"
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 80
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(370, 203)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(11, 12)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "%"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(314, 200)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(50, 19)
        Me.TextBox1.TabIndex = 43
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(131, 203)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(185, 12)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "Temp Sensor Overflow margin(+/-)"
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(587, 49)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(170, 150)
        Me.PictureBox2.TabIndex = 41
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(402, 49)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(170, 150)
        Me.PictureBox1.TabIndex = 40
        Me.PictureBox1.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(323, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "Load"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(243, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 12)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "Save"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(585, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 12)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "Target Sensor"
        '
        'TempDataLoadButton
        '
        Me.TempDataLoadButton.Location = New System.Drawing.Point(352, 25)
        Me.TempDataLoadButton.Name = "TempDataLoadButton"
        Me.TempDataLoadButton.Size = New System.Drawing.Size(30, 23)
        Me.TempDataLoadButton.TabIndex = 36
        Me.TempDataLoadButton.Text = "..."
        Me.TempDataLoadButton.UseVisualStyleBackColor = True
        '
        'RunButton
        '
        Me.RunButton.Location = New System.Drawing.Point(321, 427)
        Me.RunButton.Name = "RunButton"
        Me.RunButton.Size = New System.Drawing.Size(60, 23)
        Me.RunButton.TabIndex = 35
        Me.RunButton.Text = "Run"
        Me.RunButton.UseVisualStyleBackColor = True
        '
        'TempDataSaveButton
        '
        Me.TempDataSaveButton.Location = New System.Drawing.Point(272, 25)
        Me.TempDataSaveButton.Name = "TempDataSaveButton"
        Me.TempDataSaveButton.Size = New System.Drawing.Size(30, 23)
        Me.TempDataSaveButton.TabIndex = 34
        Me.TempDataSaveButton.Text = "..."
        Me.TempDataSaveButton.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(400, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 12)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Temperature"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(63, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 12)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Temperature Sensor Data"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(400, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(224, 12)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Theoretical compensation error Coefficient"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(322, 12)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Calcurate Compensation Coefficient (Not use AFE Functions)"
        '
        'SaveFileDialog2
        '
        Me.SaveFileDialog2.DefaultExt = "txt"
        Me.SaveFileDialog2.FileName = "TargetSensorData"
        Me.SaveFileDialog2.Filter = "テキストファイル(*.txt)|*.txt"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "txt"
        Me.SaveFileDialog1.FileName = "TempSensorData"
        Me.SaveFileDialog1.Filter = "テキストファイル(*.txt)|*.txt"
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.DefaultExt = "txt"
        Me.OpenFileDialog2.Filter = "テキストファイル(*.txt)|*.txt"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "txt"
        Me.OpenFileDialog1.Filter = "テキストファイル(*.txt)|*.txt"
        '
        'psTempError
        '
        Me.psTempError.AutoScaleAutoGeneratedAxes = False
        Me.psTempError.AutoScaleTitle = False
        Me.psTempError.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.psTempError.DateTimeToolTip = False
        Me.psTempError.Legend = Nothing
        Me.psTempError.LegendZOrder = -1
        Me.psTempError.Location = New System.Drawing.Point(402, 49)
        Me.psTempError.Name = "psTempError"
        Me.psTempError.RightMenu = Nothing
        Me.psTempError.ShowCoordinates = True
        Me.psTempError.Size = New System.Drawing.Size(170, 150)
        Me.psTempError.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.psTempError.TabIndex = 60
        Me.psTempError.Text = "PlotSurface2D1"
        Me.psTempError.Title = ""
        Me.psTempError.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.psTempError.XAxis1 = Nothing
        Me.psTempError.XAxis2 = Nothing
        Me.psTempError.YAxis1 = Nothing
        Me.psTempError.YAxis2 = Nothing
        '
        'psTargetError
        '
        Me.psTargetError.AutoScaleAutoGeneratedAxes = False
        Me.psTargetError.AutoScaleTitle = False
        Me.psTargetError.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.psTargetError.DateTimeToolTip = False
        Me.psTargetError.Legend = Nothing
        Me.psTargetError.LegendZOrder = -1
        Me.psTargetError.Location = New System.Drawing.Point(587, 49)
        Me.psTargetError.Name = "psTargetError"
        Me.psTargetError.RightMenu = Nothing
        Me.psTargetError.ShowCoordinates = True
        Me.psTargetError.Size = New System.Drawing.Size(170, 150)
        Me.psTargetError.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.psTargetError.TabIndex = 61
        Me.psTargetError.Text = "PlotSurface2D2"
        Me.psTargetError.Title = ""
        Me.psTargetError.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.psTargetError.XAxis1 = Nothing
        Me.psTargetError.XAxis2 = Nothing
        Me.psTargetError.YAxis1 = Nothing
        Me.psTargetError.YAxis2 = Nothing
        '
        'tb_temp
        '
        Me.tb_temp.Location = New System.Drawing.Point(175, 226)
        Me.tb_temp.Name = "tb_temp"
        Me.tb_temp.Size = New System.Drawing.Size(50, 19)
        Me.tb_temp.TabIndex = 62
        '
        'TabCoeff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tb_temp)
        Me.Controls.Add(Me.psTargetError)
        Me.Controls.Add(Me.psTempError)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.NumericUpDown2)
        Me.Controls.Add(Me.nud_temp)
        Me.Controls.Add(Me.dgv_target)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TargetDataLoadButton)
        Me.Controls.Add(Me.TargetDataSaveButton)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.dgv_temp)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TempDataLoadButton)
        Me.Controls.Add(Me.RunButton)
        Me.Controls.Add(Me.TempDataSaveButton)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "TabCoeff"
        Me.Size = New System.Drawing.Size(772, 455)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_temp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_target, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_temp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_temp As System.Windows.Forms.NumericUpDown
    Friend WithEvents dgv_target As System.Windows.Forms.DataGridView
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TargetDataLoadButton As System.Windows.Forms.Button
    Friend WithEvents TargetDataSaveButton As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents dgv_temp As System.Windows.Forms.DataGridView
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TempDataLoadButton As System.Windows.Forms.Button
    Friend WithEvents RunButton As System.Windows.Forms.Button
    Friend WithEvents TempDataSaveButton As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents psTempError As NPlot.Windows.PlotSurface2D
    Friend WithEvents psTargetError As NPlot.Windows.PlotSurface2D
    Friend WithEvents tb_temp As System.Windows.Forms.TextBox

End Class
