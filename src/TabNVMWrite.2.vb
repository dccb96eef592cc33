' Holds the working state of an NVM write panel as byte buffers, flags and control arrays with
' upper bound 5, giving six slots indexed 0 to 5. Nothing here fills them, so Byte and Boolean
' elements start at zero or False and control elements at Nothing until other code assigns them.
' The constructor builds the designer controls, and Dispose releases the component container
' before the base control.
Partial Public Class TabNVMWrite
    Inherits System.Windows.Forms.UserControl

    'Windows フォーム デザイナで必要です。

    Dim UserSettingData(5, 4) As Byte                  'UserSetting記録用
    ''' <summary>
    ''' Visual Basic bounds are inclusive, so each of the six rows holds 50 bytes, 0 to 49.
    ''' </summary>
    Dim CoefficienceData(5, 49) As Byte                    'Coefficience記録用
    Dim SequenceData(5, 63) As Byte                        'Sequence記録用
    ''' <summary>
    ''' Each row holds two bytes, at indices 0 and 1.
    ''' </summary>
    Dim ChecksumData(5, 1) As Byte                         'チェックサム記録用
    Dim fileselect_flag(5, 3) As Byte                      'ファイル選択済みかのフラグを記録
    Dim coeff_flag(5, 3) As Byte
    Dim sens(5, 1) As Byte
    Dim bitshift(5, 1) As Byte
    Dim ReadBANK(5, 3) As Byte
    Private flagInitialSettingBrank(5) As Boolean           'Initialセッティング書き込みの完了
    Dim I2CAddressFlag(5) As Byte                          'I2Cアドレス書き込みの完了
    Dim I2CAddressChangeFlag(5) As Byte                    'I2Cアドレス書き込み時に設定するワークフラグ
    ''' <summary>
    ''' These four mode arrays have upper bound 3, so they hold four entries and slot index 4 or 5
    ''' would throw IndexOutOfRangeException.
    ''' </summary>
    Dim CICModeTemp(3) As Integer
    Dim CICModePhys(3) As Integer
    Dim CICModeTempFlag(3) As Byte
    Dim CICModePhysFlag(3) As Byte
    Dim USFileloadFlag As Byte = 0
    Dim PDGetFlag As Boolean = False
    Dim TrimData(5, 5) As Byte
    Dim TrimGetFlag As Boolean = False
    Dim checkNvmAreaFlag(5) As Boolean
    Dim areaStatusInitialSetting(5, 3) As Boolean
    Dim areaStatusUserSetting(5, 3) As Boolean
    Dim areaStatusSequencerSetting(5, 3) As Boolean
    Dim areaStatusCoefficientSetting(5, 3) As Boolean
    Dim areaStatusChecksumSetting(5, 3) As Boolean
    Dim pdValue(5) As Integer
    Dim saveDevice(5) As Boolean
    Dim nvmWriteDevice(5) As Boolean
    Private rbtnSelect(5) As System.Windows.Forms.RadioButton
    Private ckbxResetAssert(5) As System.Windows.Forms.CheckBox
    Private cbUserSettingBank(5) As System.Windows.Forms.ComboBox
    Private tbI2CAddress(5) As System.Windows.Forms.TextBox
    Private tbSequenceFileName(5) As System.Windows.Forms.TextBox
    Private cbSequenceBank(5) As System.Windows.Forms.ComboBox
    Private tbCoefficientFileName(5) As System.Windows.Forms.TextBox
    Private cbCoefficientBank(5) As System.Windows.Forms.ComboBox
    Private cbA0(5) As System.Windows.Forms.ComboBox
    Private cbA1(5) As System.Windows.Forms.ComboBox
    Private cbBitshiftPhy(5) As System.Windows.Forms.ComboBox
    Private cbBitshiftTemp(5) As System.Windows.Forms.ComboBox
    Private cbChecksumBank(5) As System.Windows.Forms.ComboBox
    Private tbChecksumValue(5) As System.Windows.Forms.TextBox
    Private cbModeTemp(3) As System.Windows.Forms.ComboBox
    Private cbModePhys(3) As System.Windows.Forms.ComboBox

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl は コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base control dispose even if releasing the components throws.
        Try
            ' components stays Nothing when no designer component was added, and disposing is
            ' False on the finalizer path, where managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
