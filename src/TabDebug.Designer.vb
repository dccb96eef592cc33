<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TabDebug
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
        Me.btnOpenFile = New System.Windows.Forms.Button
        Me.tbxLoadCommand = New System.Windows.Forms.TextBox
        Me.btnClearCommand = New System.Windows.Forms.Button
        Me.pbrResult = New System.Windows.Forms.ProgressBar
        Me.btnStopCommand = New System.Windows.Forms.Button
        Me.btnSaveResult = New System.Windows.Forms.Button
        Me.btnClearResult = New System.Windows.Forms.Button
        Me.btnSendCommand = New System.Windows.Forms.Button
        Me.cbxTimeStamp = New System.Windows.Forms.CheckBox
        Me.tbxFileName = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnOpenDirectory = New System.Windows.Forms.Button
        Me.tbxFileDirectory = New System.Windows.Forms.TextBox
        Me.btnLoadCommand = New System.Windows.Forms.Button
        Me.btnSaveCommand = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbxResult = New System.Windows.Forms.TextBox
        Me.tbxCommand = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'btnOpenFile
        '
        Me.btnOpenFile.Location = New System.Drawing.Point(489, 395)
        Me.btnOpenFile.Name = "btnOpenFile"
        Me.btnOpenFile.Size = New System.Drawing.Size(33, 23)
        Me.btnOpenFile.TabIndex = 56
        Me.btnOpenFile.Text = "..."
        Me.btnOpenFile.UseVisualStyleBackColor = True
        '
        'tbxLoadCommand
        '
        Me.tbxLoadCommand.Location = New System.Drawing.Point(77, 11)
        Me.tbxLoadCommand.Name = "tbxLoadCommand"
        Me.tbxLoadCommand.ReadOnly = True
        Me.tbxLoadCommand.Size = New System.Drawing.Size(302, 19)
        Me.tbxLoadCommand.TabIndex = 55
        '
        'btnClearCommand
        '
        Me.btnClearCommand.Location = New System.Drawing.Point(293, 282)
        Me.btnClearCommand.Name = "btnClearCommand"
        Me.btnClearCommand.Size = New System.Drawing.Size(86, 47)
        Me.btnClearCommand.TabIndex = 54
        Me.btnClearCommand.Text = "Clear"
        Me.btnClearCommand.UseVisualStyleBackColor = True
        '
        'pbrResult
        '
        Me.pbrResult.Location = New System.Drawing.Point(398, 282)
        Me.pbrResult.Name = "pbrResult"
        Me.pbrResult.Size = New System.Drawing.Size(357, 16)
        Me.pbrResult.TabIndex = 53
        '
        'btnStopCommand
        '
        Me.btnStopCommand.Location = New System.Drawing.Point(19, 335)
        Me.btnStopCommand.Name = "btnStopCommand"
        Me.btnStopCommand.Size = New System.Drawing.Size(86, 47)
        Me.btnStopCommand.TabIndex = 52
        Me.btnStopCommand.Text = "Stop"
        Me.btnStopCommand.UseVisualStyleBackColor = True
        '
        'btnSaveResult
        '
        Me.btnSaveResult.Location = New System.Drawing.Point(580, 304)
        Me.btnSaveResult.Name = "btnSaveResult"
        Me.btnSaveResult.Size = New System.Drawing.Size(86, 47)
        Me.btnSaveResult.TabIndex = 51
        Me.btnSaveResult.Text = "Save"
        Me.btnSaveResult.UseVisualStyleBackColor = True
        '
        'btnClearResult
        '
        Me.btnClearResult.Location = New System.Drawing.Point(672, 304)
        Me.btnClearResult.Name = "btnClearResult"
        Me.btnClearResult.Size = New System.Drawing.Size(86, 47)
        Me.btnClearResult.TabIndex = 50
        Me.btnClearResult.Text = "Clear"
        Me.btnClearResult.UseVisualStyleBackColor = True
        '
        'btnSendCommand
        '
        Me.btnSendCommand.Location = New System.Drawing.Point(19, 282)
        Me.btnSendCommand.Name = "btnSendCommand"
        Me.btnSendCommand.Size = New System.Drawing.Size(86, 47)
        Me.btnSendCommand.TabIndex = 49
        Me.btnSendCommand.Text = "Send"
        Me.btnSendCommand.UseVisualStyleBackColor = True
        '
        'cbxTimeStamp
        '
        Me.cbxTimeStamp.AutoSize = True
        Me.cbxTimeStamp.Location = New System.Drawing.Point(14, 399)
        Me.cbxTimeStamp.Name = "cbxTimeStamp"
        Me.cbxTimeStamp.Size = New System.Drawing.Size(85, 16)
        Me.cbxTimeStamp.TabIndex = 48
        Me.cbxTimeStamp.Text = "Time Stamp"
        Me.cbxTimeStamp.UseVisualStyleBackColor = True
        '
        'tbxFileName
        '
        Me.tbxFileName.Location = New System.Drawing.Point(164, 397)
        Me.tbxFileName.Name = "tbxFileName"
        Me.tbxFileName.Size = New System.Drawing.Size(334, 19)
        Me.tbxFileName.TabIndex = 47
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(105, 400)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 12)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "File Name:"
        '
        'btnOpenDirectory
        '
        Me.btnOpenDirectory.Location = New System.Drawing.Point(712, 420)
        Me.btnOpenDirectory.Name = "btnOpenDirectory"
        Me.btnOpenDirectory.Size = New System.Drawing.Size(33, 23)
        Me.btnOpenDirectory.TabIndex = 45
        Me.btnOpenDirectory.Text = "..."
        Me.btnOpenDirectory.UseVisualStyleBackColor = True
        '
        'tbxFileDirectory
        '
        Me.tbxFileDirectory.Location = New System.Drawing.Point(164, 422)
        Me.tbxFileDirectory.Name = "tbxFileDirectory"
        Me.tbxFileDirectory.ReadOnly = True
        Me.tbxFileDirectory.Size = New System.Drawing.Size(550, 19)
        Me.tbxFileDirectory.TabIndex = 44
        '
        'btnLoadCommand
        '
        Me.btnLoadCommand.Location = New System.Drawing.Point(201, 335)
        Me.btnLoadCommand.Name = "btnLoadCommand"
        Me.btnLoadCommand.Size = New System.Drawing.Size(86, 47)
        Me.btnLoadCommand.TabIndex = 43
        Me.btnLoadCommand.Text = "Load"
        Me.btnLoadCommand.UseVisualStyleBackColor = True
        '
        'btnSaveCommand
        '
        Me.btnSaveCommand.Location = New System.Drawing.Point(201, 282)
        Me.btnSaveCommand.Name = "btnSaveCommand"
        Me.btnSaveCommand.Size = New System.Drawing.Size(86, 47)
        Me.btnSaveCommand.TabIndex = 42
        Me.btnSaveCommand.Text = "Save"
        Me.btnSaveCommand.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(104, 425)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 12)
        Me.Label4.TabIndex = 41
        Me.Label4.Text = "Directory:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(396, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 12)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Result"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 12)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Command"
        '
        'tbxResult
        '
        Me.tbxResult.Location = New System.Drawing.Point(398, 36)
        Me.tbxResult.Multiline = True
        Me.tbxResult.Name = "tbxResult"
        Me.tbxResult.ReadOnly = True
        Me.tbxResult.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbxResult.Size = New System.Drawing.Size(360, 240)
        Me.tbxResult.TabIndex = 38
        '
        'tbxCommand
        '
        Me.tbxCommand.Location = New System.Drawing.Point(19, 36)
        Me.tbxCommand.Multiline = True
        Me.tbxCommand.Name = "tbxCommand"
        Me.tbxCommand.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbxCommand.Size = New System.Drawing.Size(360, 240)
        Me.tbxCommand.TabIndex = 37
        '
        'TabDebug
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnOpenFile)
        Me.Controls.Add(Me.tbxLoadCommand)
        Me.Controls.Add(Me.btnClearCommand)
        Me.Controls.Add(Me.pbrResult)
        Me.Controls.Add(Me.btnStopCommand)
        Me.Controls.Add(Me.btnSaveResult)
        Me.Controls.Add(Me.btnClearResult)
        Me.Controls.Add(Me.btnSendCommand)
        Me.Controls.Add(Me.cbxTimeStamp)
        Me.Controls.Add(Me.tbxFileName)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnOpenDirectory)
        Me.Controls.Add(Me.tbxFileDirectory)
        Me.Controls.Add(Me.btnLoadCommand)
        Me.Controls.Add(Me.btnSaveCommand)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbxResult)
        Me.Controls.Add(Me.tbxCommand)
        Me.Name = "TabDebug"
        Me.Size = New System.Drawing.Size(979, 640)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOpenFile As System.Windows.Forms.Button
    Friend WithEvents tbxLoadCommand As System.Windows.Forms.TextBox
    Friend WithEvents btnClearCommand As System.Windows.Forms.Button
    Friend WithEvents pbrResult As System.Windows.Forms.ProgressBar
    Friend WithEvents btnStopCommand As System.Windows.Forms.Button
    Friend WithEvents btnSaveResult As System.Windows.Forms.Button
    Friend WithEvents btnClearResult As System.Windows.Forms.Button
    Friend WithEvents btnSendCommand As System.Windows.Forms.Button
    Friend WithEvents cbxTimeStamp As System.Windows.Forms.CheckBox
    Friend WithEvents tbxFileName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnOpenDirectory As System.Windows.Forms.Button
    Friend WithEvents tbxFileDirectory As System.Windows.Forms.TextBox
    Friend WithEvents btnLoadCommand As System.Windows.Forms.Button
    Friend WithEvents btnSaveCommand As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbxResult As System.Windows.Forms.TextBox
    Friend WithEvents tbxCommand As System.Windows.Forms.TextBox

End Class
