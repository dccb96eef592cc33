
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TabNVMWrite
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cbChecksumBank_Mx As ComboBox
    Friend WithEvents Label33 As Label
    Friend WithEvents cbChecksumBank_Fz As ComboBox
    Friend WithEvents Label35 As Label
    Friend WithEvents cbChecksumBank_Fy As ComboBox
    Friend WithEvents Label36 As Label
    Friend WithEvents tbChecksumValue_Fz As TextBox
    Friend WithEvents tbChecksumValue_Fy As TextBox
    Friend WithEvents tbChecksumValue_Mz As TextBox
    Friend WithEvents tbChecksumValue_My As TextBox
    Friend WithEvents tbChecksumValue_Mx As TextBox
    Friend WithEvents gbxDeviceWrite As GroupBox
    Friend WithEvents Label40 As Label
    Friend WithEvents cbxNvmWriteDevice As ComboBox
    Friend WithEvents cbxUnityNvmBank As ComboBox
    Friend WithEvents Label41 As Label
    Friend WithEvents cbStateAfterBL As ComboBox
    Friend WithEvents Label43 As Label

    Private Utilities As Utilities

    ' Declare constants
    Const DEV_MAX As Byte = 6
    ''' <summary>
    ''' This is a Byte constant, so a value above 255 will not compile. Widen the type before
    ''' raising it.
    ''' </summary>
    Const NVM_WAIT_TIME As Byte = 40

    Private I2CAddress As Byte

    ' Declare files' variables

    ' magnetic control variables
    Dim sens_bs_select As Byte

    ' Buttons variables
    Dim save_NVM_Bank As Byte
    ''' <summary>
    ''' This is an Integer, unlike I2CAddress and I2CAddressWriteData. Converting a value above 255
    ''' into either Byte throws OverflowException under Visual Basic's default overflow checking.
    ''' </summary>
    Dim I2CAddressData As Integer
    Dim I2CAddressWriteData As Byte
    Dim StateABL As Byte

    Dim flagBankFull As Boolean

    Dim flagCheckJumperSetting As Boolean

    Dim InitialsettingBank As Byte

    ' Debug variables
    ''' <summary>
    ''' This field is Public, so code outside this control can read or replace it. It is not
    ''' WithEvents, so no Handles clause can bind to its events.
    ''' </summary>
    Public CellCurrentData As CellCurretData

#Region "Control array"
#End Region

End Class
