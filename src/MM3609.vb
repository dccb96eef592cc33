''' <summary>
''' A module has one copy for the whole process, so every caller shares these constants and the
''' three lists below. The AFE_COMMAND values name AFE operations and the COMMAND values are
''' firmware command bytes. The lists hold sequence, coefficient and bitshift text for whichever
''' code sets them.
''' </summary>
Module MM3609

#Region "Potentially Common Constants"


' AFE Commands
Public Const AFE_COMMAND_REGOFF As Byte = &H20                        ' AFE Regulator Off
Public Const AFE_COMMAND_POROFF As Byte = &H22                ' AFE Power-on Reset Circuit Off
Public Const AFE_COMMAND_INOSCOFF As Byte = &H24              ' AFE Internal Oscillator Off
Public Const AFE_COMMAND_EXOSCOFF As Byte = &H26              ' AFE External Oscillator Off
Public Const AFE_COMMAND_SEQOFF As Byte = &H28                ' AFE Sequencer Off
Public Const AFE_COMMAND_EXPOWSWOFF As Byte = &H2A    ' AFE External Power Switch Off
Public Const AFE_COMMAND_REGON As Byte = &H30                 ' AFE Regulator ON
Public Const AFE_COMMAND_PORON As Byte = &H32                 ' AFE Power-on Reset Circuit On
Public Const AFE_COMMAND_INOSCON As Byte = &H34               ' AFE Over-sampling Rate from Internal Oscillator
Public Const AFE_COMMAND_EXOSCON As Byte = &H36               ' AFE Over-sampling Rate from External Oscillator
Public Const AFE_COMMAND_SEQON As Byte = &H38                 ' AFE Sequencer On
Public Const AFE_COMMAND_EXPOWSWON As Byte = &H3A     ' AFE External Power Switch ON
Public Const AFE_COMMAND_SELECT_EXOSC As Byte = &H40  ' AFE Select External Oscillator
Public Const AFE_COMMAND_SELECT_EXPOW As Byte = &H42  ' AFE Select External Power
Public Const AFE_COMMAND_STORE_NVM As Byte = &H60             ' AFE Store all registers in the NVM into the Register Array
Public Const AFE_COMMAND_RESET As Byte = &H70                 ' AFE Reset
Public Const AFE_COMMAND_RESET_ALL As Byte = &H72             ' AFE Reset ALL
Public Const AFE_COMMAND_STATUS As Byte = &H80                ' AFE Status Read
Public Const AFE_COMMAND_SHUTDOWN As Byte = &H90              ' AFE Shutdown
Public Const AFE_COMMAND_STANDBY As Byte = &H92               ' AFE Standby
Public Const AFE_COMMAND_IDLE As Byte = &H94                  ' AFE Idle
Public Const AFE_COMMAND_ACTIVE As Byte = &HA0                ' AFE Active
Public Const AFE_COMMAND_BANKSW As Byte = &HB0                ' AFE Bank Switch for 3326
Public Const AFE_COMMAND_RESULT As Byte = &HC0                ' AFE Results
Public Const AFE_COMMAND_READ_REGISTER As Byte = &HD0 ' AFE Read from the Register Array
Public Const AFE_COMMAND_READ_SEQUENCER_RAM As Byte = &HD2    ' AFE Read from the Sequencer RAM
Public Const AFE_COMMAND_READ_MACRAM As Byte = &HD4   ' AFE Read from the MAC RAM
Public Const AFE_COMMAND_READ_NVM As Byte = &HD6              ' AFE Read from NVM
Public Const AFE_COMMAND_WRITE_REGISTER As Byte = &HE0        ' AFE Write into the Register Array
Public Const AFE_COMMAND_WRITE_SEQUENCER_RAM As Byte = &HE2   ' AFE Write into the Sequencer RAM
Public Const AFE_COMMAND_WRITE_MAC_RAM As Byte = &HE4 ' AFE Write into the MAC RAM
Public Const AFE_COMMAND_WRITE_NVM As Byte = &HE6             ' AFE Write into the NVM      

'Command Byte of Firmware (commandLine) 
Public Const COMMAND_SELECT_MCU_BOARD As Byte = &H10     'Commmand Select MCU Board (MMBS700Q or MegaQ+)
Public Const COMMAND_SELECT_SAMPLE As Byte = &H11        'Command Select Sample (MLX90616 or MLX90620)
Public Const COMMAND_SELECT_PROTOCOL As Byte = &H12      'Command Select Protocol Type (SPI or I2C)
Public Const COMMAND_SET_SLAVE_ADDRESS As Byte = &H13    'Command Set Slave Address for command select I2C
Public Const COMMAND_RESET_SAMPLE As Byte = &H14         'Command Reset Sample        
Public Const COMMAND_READ_FW_VERSION As Byte = &H15      'Command Read Firmware Version
Public Const COMMAND_READ_POWER_SUPPLY As Byte = &H16    'Command Read External Power Supply
Public Const COMMAND_SET_MULTI_SLAVE_ADDRESS As Byte = &H1B 'Command Set Multi Slave Address
Public Const COMMAND_SET_DEVICE_NUMBER As Byte = &H1C    'Command Set Device Number for Signal Generator board slave
Public Const COMMAND_MEASURE_CONVERSION_TIME As Byte = &H20 'Command Measure Frame Time
Public Const COMMAND_CHECK_DRDYB As Byte = &H21          'Command Check DRDYB Signal
Public Const COMMAND_READ_RESULT_ALL As Byte = &H22      'Command Read Result All
Public Const COMMAND_CONTINUOUS_GET_DATA As Byte = &H23     'Command Continous Get Data
Public Const COMMAND_READ_COEFFICIENT As Byte = &H27     'Command Read Coefficient Values
Public Const COMMAND_READ_PROTOCOL As Byte = &H32        'Command Read Protocol Buff
Public Const COMMAND_STOP As Byte = &H33                 'Command Stop Data Read Operation
Public Const COMMAND_SWITCH_REGULATOR As Byte = &H36     'Command Switch Usage of Regulator
Public Const COMMAND_START_RESULT_ALL As Byte = &H42     'Command Start Result All Measurement
Public Const COMMAND_INTERVAL_RESULT As Byte = &H43      'Command Interval Result Measuerements 
Public Const COMMAND_INTERVAL_RESTART As Byte = &H44    'Command Interval Restart Measurements
Public Const COMMAND_START_ADC_READ As Byte = &H50       'Command Start ADC Read
Public Const COMMAND_EXECUTE_ADC_READ As Byte = &H51     'Command Execute ADC Read
Public Const COMMAND_SET_ANALOGTRIM As Byte = &H52       'Command Set Analog Trimming Resistor
Public Const COMMAND_BOOTLOAD As Byte = &HB0             'Command Bootload Command
Public Const COMMAND_HEADER_SIZE As Integer = 2

' AFE Statuses (MLX90614, MLX90615, MLX90616)
'OBS: 90616 FW no longer supports shutdown cmd
Public Const AFE_STATUS_SHUTDOWN As Byte = 0    ' AFE Status Shutdown - 90614 0x00 , rest 0x00
''' <summary>
''' The standby, idle and active values match the codes the trailing comments list for parts other
''' than 90614. The 90614 codes in those comments differ, so a 90614 status compared against these
''' constants matches only shutdown.
''' </summary>
Public Const AFE_STATUS_STANDBY As Byte = &HC5  ' AFE Status Standby - 90614 0xC0 , rest 0xC5
Public Const AFE_STATUS_IDLE As Byte = &HE5   ' AFE Status Idle - 90614 0xE0 , rest 0xE5
Public Const AFE_STATUS_ACTIVE As Byte = &HED   ' AFE Status Active - 90614 0xE8 , rest 0xED

' AFE Command error code (CommandError)
Public Enum ErrorCode As Byte
    IIC_OK = 0
End Enum

' AFE Register addresses
Public Enum Register As Byte
    REG21 = &H21
    REG3C = &H3C
    PCONG = &H54
End Enum

''' <summary>
''' Nothing until assigned. Readers must handle a missing list.
''' </summary>
Private _globalSequenceList As String()
Private _globalCoefficientList As String()
Private _globalBitshiftList As String()

''' <summary>
''' The getter returns the stored array itself and the setter keeps the caller's array. Changing an
''' element through either reference changes what every other caller sees.
''' </summary>
Public Property GlobalSequenceList As String()
    Get
        Return _globalSequenceList
    End Get
    Set(ByVal value As String())
        _globalSequenceList = value
    End Set
End Property

Public Property GlobalCoefficientList As String()
    Get
        Return _globalCoefficientList
    End Get
    Set(ByVal value As String())
        _globalCoefficientList = value
    End Set
End Property

Public Property GlobalBitshiftList As String()
    Get
        Return _globalBitshiftList
    End Get
    Set(ByVal value As String())
        _globalBitshiftList = value
    End Set
End Property
#End Region

End Module
