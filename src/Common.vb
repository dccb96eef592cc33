''' <summary>
''' Module-level public fields act as shared global state, initialized with these defaults and
''' readable or writable anywhere in the program.
''' </summary>
Public Module Common
    'チャンネルCh
    Public Ch As Integer = 0
    '方式PM(0:スタンドアロン 1:PC)
    Public PM As Integer = 0

    '入力データ変数
    Public AD_OSR As Byte = &H6A
    Public FIR_Dec As Byte = &H78
    Public ADdata As Long = 0
    Public EnVref As Byte = 0
    Public ENIs As Byte = 0
    Public IsValue As Byte = 0
End Module
