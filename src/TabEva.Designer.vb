<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TabEva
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
        Me.btn34401Ameas = New System.Windows.Forms.Button
        Me.gpb34401A = New System.Windows.Forms.GroupBox
        Me.tbx34401Ares = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.btnOpenDirectory = New System.Windows.Forms.Button
        Me.tbxFileDirectory = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.gpbR6581 = New System.Windows.Forms.GroupBox
        Me.tbxR6581res = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnR6581meas = New System.Windows.Forms.Button
        Me.gpb34401A.SuspendLayout()
        Me.gpbR6581.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn34401Ameas
        '
        Me.btn34401Ameas.Location = New System.Drawing.Point(24, 26)
        Me.btn34401Ameas.Name = "btn34401Ameas"
        Me.btn34401Ameas.Size = New System.Drawing.Size(123, 25)
        Me.btn34401Ameas.TabIndex = 1
        Me.btn34401Ameas.Text = "測定"
        Me.btn34401Ameas.UseVisualStyleBackColor = True
        '
        'gpb34401A
        '
        Me.gpb34401A.Controls.Add(Me.tbx34401Ares)
        Me.gpb34401A.Controls.Add(Me.Label27)
        Me.gpb34401A.Controls.Add(Me.btn34401Ameas)
        Me.gpb34401A.Location = New System.Drawing.Point(145, 93)
        Me.gpb34401A.Name = "gpb34401A"
        Me.gpb34401A.Size = New System.Drawing.Size(205, 108)
        Me.gpb34401A.TabIndex = 88
        Me.gpb34401A.TabStop = False
        Me.gpb34401A.Text = "34401A"
        '
        'tbx34401Ares
        '
        Me.tbx34401Ares.Location = New System.Drawing.Point(24, 66)
        Me.tbx34401Ares.Name = "tbx34401Ares"
        Me.tbx34401Ares.Size = New System.Drawing.Size(123, 19)
        Me.tbx34401Ares.TabIndex = 89
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(153, 69)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(13, 12)
        Me.Label27.TabIndex = 88
        Me.Label27.Text = "V"
        '
        'btnOpenDirectory
        '
        Me.btnOpenDirectory.Location = New System.Drawing.Point(626, 363)
        Me.btnOpenDirectory.Name = "btnOpenDirectory"
        Me.btnOpenDirectory.Size = New System.Drawing.Size(33, 23)
        Me.btnOpenDirectory.TabIndex = 91
        Me.btnOpenDirectory.Text = "..."
        Me.btnOpenDirectory.UseVisualStyleBackColor = True
        '
        'tbxFileDirectory
        '
        Me.tbxFileDirectory.Location = New System.Drawing.Point(78, 365)
        Me.tbxFileDirectory.Name = "tbxFileDirectory"
        Me.tbxFileDirectory.ReadOnly = True
        Me.tbxFileDirectory.Size = New System.Drawing.Size(550, 19)
        Me.tbxFileDirectory.TabIndex = 90
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 368)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 12)
        Me.Label4.TabIndex = 89
        Me.Label4.Text = "Directory:"
        '
        'gpbR6581
        '
        Me.gpbR6581.Controls.Add(Me.tbxR6581res)
        Me.gpbR6581.Controls.Add(Me.Label1)
        Me.gpbR6581.Controls.Add(Me.btnR6581meas)
        Me.gpbR6581.Location = New System.Drawing.Point(145, 225)
        Me.gpbR6581.Name = "gpbR6581"
        Me.gpbR6581.Size = New System.Drawing.Size(205, 108)
        Me.gpbR6581.TabIndex = 92
        Me.gpbR6581.TabStop = False
        Me.gpbR6581.Text = "R6581"
        '
        'tbxR6581res
        '
        Me.tbxR6581res.Location = New System.Drawing.Point(24, 66)
        Me.tbxR6581res.Name = "tbxR6581res"
        Me.tbxR6581res.Size = New System.Drawing.Size(123, 19)
        Me.tbxR6581res.TabIndex = 89
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(153, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 12)
        Me.Label1.TabIndex = 88
        Me.Label1.Text = "V"
        '
        'btnR6581meas
        '
        Me.btnR6581meas.Location = New System.Drawing.Point(24, 26)
        Me.btnR6581meas.Name = "btnR6581meas"
        Me.btnR6581meas.Size = New System.Drawing.Size(123, 25)
        Me.btnR6581meas.TabIndex = 1
        Me.btnR6581meas.Text = "測定"
        Me.btnR6581meas.UseVisualStyleBackColor = True
        '
        'TabEva
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gpbR6581)
        Me.Controls.Add(Me.btnOpenDirectory)
        Me.Controls.Add(Me.tbxFileDirectory)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.gpb34401A)
        Me.Name = "TabEva"
        Me.Size = New System.Drawing.Size(682, 406)
        Me.gpb34401A.ResumeLayout(False)
        Me.gpb34401A.PerformLayout()
        Me.gpbR6581.ResumeLayout(False)
        Me.gpbR6581.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn34401Ameas As System.Windows.Forms.Button
    Friend WithEvents gpb34401A As System.Windows.Forms.GroupBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents tbx34401Ares As System.Windows.Forms.TextBox
    Friend WithEvents btnOpenDirectory As System.Windows.Forms.Button
    Friend WithEvents tbxFileDirectory As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents gpbR6581 As System.Windows.Forms.GroupBox
    Public WithEvents tbxR6581res As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnR6581meas As System.Windows.Forms.Button

End Class
