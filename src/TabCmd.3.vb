' Declares the child controls of a UserControl-derived partial class, combo boxes and text boxes
' held WithEvents so that handlers with Handles clauses can bind to them; no logic or layout is
' set here.
Partial Public Class TabCmd
    Inherits System.Windows.Forms.UserControl

#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' The combo boxes are Protected, so only this class and its subclasses can reach them, while
    ''' the text boxes are Public, so any code holding the control can read or change them directly.
    ''' </summary>
    Protected WithEvents CmbActive As System.Windows.Forms.ComboBox
    Public WithEvents tbxFileName As System.Windows.Forms.TextBox
    Public WithEvents tbxCount As System.Windows.Forms.TextBox
    Public WithEvents TbxTimes As System.Windows.Forms.TextBox
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents TextBox2 As System.Windows.Forms.TextBox
    Public WithEvents TbxWaitTime As System.Windows.Forms.TextBox
    Protected WithEvents cbmMode As System.Windows.Forms.ComboBox
    Protected WithEvents cmbItem As System.Windows.Forms.ComboBox
    Protected WithEvents CmbTrim As System.Windows.Forms.ComboBox
    Public WithEvents tbx74h As System.Windows.Forms.TextBox
    Public WithEvents tbx73h As System.Windows.Forms.TextBox
    Public WithEvents tbx71h As System.Windows.Forms.TextBox
    Public WithEvents tbxR71h As System.Windows.Forms.TextBox
    Public WithEvents tbxR73h As System.Windows.Forms.TextBox
    Public WithEvents tbxR74h As System.Windows.Forms.TextBox

#End Region

End Class
