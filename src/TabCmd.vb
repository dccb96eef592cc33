' Declares the controls and fields of a Windows Forms user control whose layout is built by the
' designer-generated part of this partial class; Visual Basic merges all partial parts into one
' TabCmd type. Each control is a Friend WithEvents field, so any Handles clause in the merged
' class binds to whatever control object the field currently holds. Two parallel sets of eight
' picture boxes share stems and differ only in the _Fx or _Mz suffix. The class also keeps a
' private Utilities field, a public power-mode constant, a public time array, an instrument pair
' reached only through interfaces, and a public TemporaryData field. None of these fields is
' initialised here, so each stays Nothing until other code assigns it.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TabCmd
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents makes handler wiring follow the field: assigning a new TextBox detaches handlers
    ''' from the old one and attaches them to the new one. Friend scope lets any code in the same
    ''' assembly reach the control.
    ''' </summary>
    Friend WithEvents TxbResult As System.Windows.Forms.TextBox
    Friend WithEvents gpbStatus As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' This picture box begins the _Fx indicator set: NVMSW, EXPSW, RSTB, SEQ, EXOSC, INOSC, POR12
    ''' and REG, eight in all. Each stem pairs one-to-one with an _Mz picture box declared further
    ''' down. Keep the two sets matched when adding or renaming a stem, so every stem keeps both
    ''' indicators.
    ''' </summary>
    Friend WithEvents PcbEN_NVMSW_Fx As System.Windows.Forms.PictureBox
    Friend WithEvents PcbEN_EXPSW_Fx As System.Windows.Forms.PictureBox
    Friend WithEvents PcbRSTB_Fx As System.Windows.Forms.PictureBox
    Friend WithEvents PcbEN_SEQ_Fx As System.Windows.Forms.PictureBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PcbEN_EXOSC_Fx As System.Windows.Forms.PictureBox
    Friend WithEvents PcbEN_INOSC_Fx As System.Windows.Forms.PictureBox
    Friend WithEvents PcbEN_POR12_Fx As System.Windows.Forms.PictureBox
    Friend WithEvents PcbEN_REG_Fx As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtState As System.Windows.Forms.TextBox
    Friend WithEvents TxbStatus As System.Windows.Forms.TextBox
    Friend WithEvents BtnStatusRead As System.Windows.Forms.Button
    Friend WithEvents BtnResultRead As System.Windows.Forms.Button
    Friend WithEvents BtnActiveset As System.Windows.Forms.Button
    Friend WithEvents CmbResult As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BtnResetAll As System.Windows.Forms.Button
    Friend WithEvents BtnReset As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnShutdown As System.Windows.Forms.Button
    Friend WithEvents BtnStandby As System.Windows.Forms.Button
    Friend WithEvents BtnIdle As System.Windows.Forms.Button
    ''' <summary>
    ''' The lower-case btnTemp and btnPress keep that casing, and Handles clauses must name them the
    ''' same way. Visual Basic ignores case, so a second field spelled BtnTemp would clash with this
    ''' one.
    ''' </summary>
    Friend WithEvents btnTemp As System.Windows.Forms.Button
    Friend WithEvents btnPress As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ButtonCICRST As System.Windows.Forms.Button
    Friend WithEvents btnTempLog As System.Windows.Forms.Button
    Friend WithEvents tbxFname As System.Windows.Forms.TextBox
    Friend WithEvents btnCICrst2 As System.Windows.Forms.Button
    Friend WithEvents btnPSRR As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents gpbTrim As System.Windows.Forms.GroupBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents btndataget As System.Windows.Forms.Button
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents tbxTest As System.Windows.Forms.TextBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    ''' <summary>
    ''' First of the eight _Mz indicators. They are declared in a different stem order from the _Fx
    ''' set, so match the two sets by stem, not by position.
    ''' </summary>
    Friend WithEvents PcbEN_NVMSW_Mz As System.Windows.Forms.PictureBox
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents PcbEN_EXPSW_Mz As System.Windows.Forms.PictureBox
    Friend WithEvents PcbEN_REG_Mz As System.Windows.Forms.PictureBox
    Friend WithEvents PcbRSTB_Mz As System.Windows.Forms.PictureBox
    Friend WithEvents PcbEN_POR12_Mz As System.Windows.Forms.PictureBox
    Friend WithEvents PcbEN_SEQ_Mz As System.Windows.Forms.PictureBox
    Friend WithEvents PcbEN_INOSC_Mz As System.Windows.Forms.PictureBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents PcbEN_EXOSC_Mz As System.Windows.Forms.PictureBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label

    ''' <summary>
    ''' A class-level Dim is Private. Inside this class the name Utilities resolves to this field,
    ''' not to the type of the same name, until an instance is assigned.
    ''' </summary>
    Dim Utilities As Utilities
    ''' <summary>
    ''' A Public Const is copied as the literal "HPM" into every assembly that reads it. Other
    ''' assemblies keep the old text after a change until they are recompiled too.
    ''' </summary>
    Public Const POWER_MODE As String = "HPM"

    ''' <summary>
    ''' The array is Nothing until a caller assigns one, so Length or an index read before that
    ''' throws NullReferenceException. Because the field is public, outside code can swap the whole
    ''' array.
    ''' </summary>
    Public time As Long()

    ''' <summary>
    ''' Typed by interface, so any implementation can be assigned, including a test double. This
    ''' field and Chamber below stay Nothing until set, and calls through them before that fail.
    ''' </summary>
    Private Thermometer As IAgilent34401A
    Private Chamber As IEspecSH241

    ' @since 2.2.4.0

    ' @since 2.2.4.0
    ''' <summary>
    ''' ModuleTemporaryData
    ''' </summary>
    Public ModuleTemporaryData As TemporaryData

    ' @since 3.0.0.0


    ' @since 3.0.0.0

    ' @since 3.0.0.0

    ' @since 3.0.0.0

    ' @since 3.0.0.0

    ' @since 3.0.0.0

    ' @since 3.0.0.0

    ' @since 3.0.0.0

    ' @since 3.0.0.0




End Class
