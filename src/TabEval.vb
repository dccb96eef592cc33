' Holds the state and teardown of a user control for a temperature evaluation run. It has text
' boxes for per-step target temperature, reading interval and point values, a separate group of
' execution information boxes, and references to a chamber object and a thermometer object. Input
' strings and control references are kept in arrays of matching size: 17 slots for per-step values
' and SAMPLE_NUM slots for per-sample values, so one index reaches the matching entry in each.
' Run-state flags are plain fields shared by every method of the class, and the constructor must
' build the controls before anything uses them.
Imports System.Timers
Imports System.IO.Ports
Imports NPlot
Imports System.Drawing.Drawing2D

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TabEval
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the component container throws,
        ' so the base control's own teardown is never skipped.
        Try
            ' The container is released only on an explicit Dispose, where disposing is True. The
            ' Nothing check covers a control that never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These are designer-owned controls. Because they are WithEvents, assigning a new instance to
    ''' one of these fields moves any Handles-clause handlers to that instance.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents TempTgt1 As System.Windows.Forms.TextBox
    Friend WithEvents interval8 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents TempTgt2 As System.Windows.Forms.TextBox
    Friend WithEvents interval7 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents interval6 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents interval5 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents TempTgt3 As System.Windows.Forms.TextBox
    Friend WithEvents interval4 As System.Windows.Forms.TextBox
    Friend WithEvents TempTgt4 As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents TempTgt6 As System.Windows.Forms.TextBox
    Friend WithEvents interval3 As System.Windows.Forms.TextBox
    Friend WithEvents TempTgt7 As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents TempTgt5 As System.Windows.Forms.TextBox
    Friend WithEvents interval2 As System.Windows.Forms.TextBox
    Friend WithEvents TempTgt8 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TempTgt9 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TempTgt10 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents interval1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents point13 As System.Windows.Forms.TextBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents interval13 As System.Windows.Forms.TextBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents TempTgt13 As System.Windows.Forms.TextBox
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents point12 As System.Windows.Forms.TextBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents interval12 As System.Windows.Forms.TextBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents TempTgt12 As System.Windows.Forms.TextBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents point11 As System.Windows.Forms.TextBox
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents interval11 As System.Windows.Forms.TextBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents TempTgt11 As System.Windows.Forms.TextBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents point17 As System.Windows.Forms.TextBox
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents interval17 As System.Windows.Forms.TextBox
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents TempTgt17 As System.Windows.Forms.TextBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents point16 As System.Windows.Forms.TextBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents interval16 As System.Windows.Forms.TextBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents TempTgt16 As System.Windows.Forms.TextBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents point15 As System.Windows.Forms.TextBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents interval15 As System.Windows.Forms.TextBox
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents TempTgt15 As System.Windows.Forms.TextBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents point14 As System.Windows.Forms.TextBox
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents interval14 As System.Windows.Forms.TextBox
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents TempTgt14 As System.Windows.Forms.TextBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    ''' <summary>
    ''' GroupBox4 and the execInfo text boxes form a separate group for execution information, apart
    ''' from the numbered per-step input boxes above.
    ''' </summary>
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents execInfoSample As TextBox
    Friend WithEvents Label105 As Label
    Friend WithEvents Label106 As Label
    Friend WithEvents execInfoNo As TextBox
    Friend WithEvents execInfoCount As TextBox
    Friend WithEvents Label107 As Label

    ''' <summary>
    ''' It is public, so other parts of the program can read or set it directly. Nothing in this
    ''' class assigns it, so it starts False.
    ''' </summary>
    Public RemoteControl As Boolean
    ''' <summary>
    ''' Both instrument references stay Nothing until assigned, so any call on them must come after
    ''' they are created.
    ''' </summary>
    Dim Chamber As EspecSH241
    Dim Thermometer As Agilent34401A
    ''' <summary>
    ''' Starts at 0 for each new instance of the control.
    ''' </summary>
    Dim cycleCounter As Integer

    ''' <summary>
    ''' DEVICE_NUM is 6 and SAMPLE_NUM is 4. An array declared New String((SAMPLE_NUM) - 1)
    ''' therefore has indices 0 to 3, which is four entries.
    ''' </summary>
    Const DEVICE_NUM As Integer = 6
    Const SAMPLE_NUM As Integer = 4

    '測定変数{インプット、「GetSetting(プロジェクト名,セクション名,キー名,デフォルト値)」メソッドで値を取得}
    'レジストリから入力データをまとめて引っ張ってきているため、「TabSetCondition」にて同じ名前の変数が宣言されており、
    '共有変数として扱っているため、それらの変数に対しても値を入れている(インプット、交換データ)

    Dim firstReadFlag As Boolean = True
    ''' <summary>
    ''' These hold the per-sample save directory and port strings. VB array bounds give the upper
    ''' index, so (SAMPLE_NUM) - 1 = 3 yields 4 elements, each Nothing until filled.
    ''' </summary>
    Dim saveSampleDir() As String = New String((SAMPLE_NUM) - 1) {}
    Dim saveCom() As String = New String((SAMPLE_NUM) - 1) {}

    ''' <summary>
    ''' New String(16) yields 17 elements, indices 0 to 16, for each of the three arrays. They hold
    ''' raw text, so numeric conversion and range checks must happen wherever the values are
    ''' consumed.
    ''' </summary>
    Dim inputCount() As String = New String(16) {}            '積算回数
    Dim inputInterval() As String = New String(16) {}            'データ読み込み間隔
    Dim inputTemp() As String = New String(16) {}                '目標温度

    ''' <summary>
    ''' Holds lot and number text per sample, 4 entries each, unlike the 17-entry step arrays.
    ''' </summary>
    Dim inputLot() As String = New String((SAMPLE_NUM) - 1) {}
    Dim inputNumber() As String = New String((SAMPLE_NUM) - 1) {}

    ''' <summary>
    ''' These single settings are also kept as strings, so they need the same conversion as the
    ''' arrays above.
    ''' </summary>
    Dim inputChamberStabilityTime As String                         '槽内安定待ち時間
    Dim inputThermometerStabilityTime As String                     'センサ温度安定待ち時間
    Dim inputJudeRange As String                                    '温度判定範囲

    'デフォルト値
    Dim defaultInterval As Integer = 10                  'データ読み込み間隔
    ''' <summary>
    ''' The defaults are Integers while the input arrays hold Strings. Substituting a default for an
    ''' input therefore needs a conversion in one direction or the other.
    ''' </summary>
    Dim defaultCount As Integer = 16                    '積算回数

    ''' <summary>
    ''' Each new instance starts with both flags False, so a stop request never carries over from an
    ''' earlier control.
    ''' </summary>
    Dim StopBtnPushFlag As Boolean = False          '停止ボタンプッシュ判定
    Dim loadExecFlag As Boolean = False

    ''' <summary>
    ''' These are slots for addressing the numbered text boxes by index, 17 each from 0 to 16. They
    ''' hold Nothing until filled, so accessing a member through an unfilled slot raises a
    ''' NullReferenceException.
    ''' </summary>
    Dim TempTgt() As TextBox = New TextBox(16) {}
    Dim interval() As TextBox = New TextBox(16) {}
    Dim point() As TextBox = New TextBox(16) {}
    Dim Lot() As TextBox = New TextBox(16) {}
    Dim Number() As TextBox = New TextBox(16) {}

    ''' <summary>
    ''' &amp;H10 is hexadecimal for 16, which meets the even requirement in its comment. Any new
    ''' value should also be even.
    ''' </summary>
    Const ADJUST_AVE_NUM As Integer = &H10                          ' 測定平均回数（偶数）

    ''' <summary>
    ''' Like the other flags, it starts False for each instance.
    ''' </summary>
    Dim emergencyStopFlag As Boolean = False                        '緊急停止フラグ




#Region "画面初期化"
    ''' <summary>
    ''' InitializeComponent must run first so the WithEvents control fields exist before any later
    ''' initialization touches them.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub
#End Region

End Class
