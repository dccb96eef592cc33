' Declares the controls and the working state of a Windows Forms user control: group boxes,
' buttons, combo boxes, labels, text boxes, two grids with their columns, two save dialogs, a
' timer and a picture box, plus string arrays, size constants, flags and counters. The constructor
' calls InitializeComponent before anything else. Dispose releases the shared components container
' only on an explicit dispose, and always hands off to the base class.
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TabSequence
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field holds Nothing until it is assigned. Any Handles clause that names it
    ''' is attached on assignment and detached when the field is reassigned, so replacing a control
    ''' here also moves its handlers.
    ''' </summary>
    Friend WithEvents gpbCompensationCoeff As System.Windows.Forms.GroupBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnWriteCoeff As System.Windows.Forms.Button
    Friend WithEvents btnReadCoeff As System.Windows.Forms.Button
    ''' <summary>
    ''' This grid is typed through the Title combo-box column and the Data text column declared
    ''' further down, which fixes what a cell can hold.
    ''' </summary>
    Friend WithEvents dgvMrfWatchList As System.Windows.Forms.DataGridView
    Friend WithEvents btnResetWatchList As System.Windows.Forms.Button
    Friend WithEvents gpbSequenceEditor As System.Windows.Forms.GroupBox
    Friend WithEvents btnDelSeqCmmand As System.Windows.Forms.Button
    Friend WithEvents btnInsSeqCommand As System.Windows.Forms.Button
    Friend WithEvents btnAddSeqCommand As System.Windows.Forms.Button
    Friend WithEvents gpbSequenceFileManager As System.Windows.Forms.GroupBox
    Friend WithEvents btnAddSequenceList As System.Windows.Forms.Button
    Friend WithEvents btnInsertSequenceList As System.Windows.Forms.Button
    Friend WithEvents lblParam4 As System.Windows.Forms.Label
    Friend WithEvents cbxNoParam4 As System.Windows.Forms.ComboBox
    Friend WithEvents lblParam3 As System.Windows.Forms.Label
    Friend WithEvents cbxNoParam3 As System.Windows.Forms.ComboBox
    Friend WithEvents lblParam2 As System.Windows.Forms.Label
    Friend WithEvents cbxNoParam2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbxGroup As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbxCommand As System.Windows.Forms.ComboBox
    Friend WithEvents lblParam1 As System.Windows.Forms.Label
    Friend WithEvents cbxNoParam1 As System.Windows.Forms.ComboBox
    Friend WithEvents btnReadMRF As System.Windows.Forms.Button
    Friend WithEvents btnResultCommand As System.Windows.Forms.Button
    Friend WithEvents pcbRunSequenceIndicator As System.Windows.Forms.PictureBox
    Friend WithEvents btnWriteAFE As System.Windows.Forms.Button
    Friend WithEvents btnLoadSequenceList As System.Windows.Forms.Button
    Friend WithEvents btnSaveSequenceList As System.Windows.Forms.Button
    Friend WithEvents btnClearSequenceList As System.Windows.Forms.Button
    Friend WithEvents btnStopSeq As System.Windows.Forms.Button
    Friend WithEvents btnStepSeq As System.Windows.Forms.Button
    Friend WithEvents btnRunSeq As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSaveCoeff As System.Windows.Forms.Button
    Friend WithEvents btnLoadCoeff As System.Windows.Forms.Button
    Friend WithEvents tbxPhySensOffsOffset As System.Windows.Forms.TextBox
    Friend WithEvents tbxInitialVariable3 As System.Windows.Forms.TextBox
    Friend WithEvents tbxInitialVariable2 As System.Windows.Forms.TextBox
    Friend WithEvents tbxInitialVariable1 As System.Windows.Forms.TextBox
    Friend WithEvents tbxInitialVariable0 As System.Windows.Forms.TextBox
    Friend WithEvents tbxTempSensCoeff2ndOrder As System.Windows.Forms.TextBox
    Friend WithEvents tbxTempSensCoeff1stOrder As System.Windows.Forms.TextBox
    Friend WithEvents tbxTempSensCoeffOffset As System.Windows.Forms.TextBox
    Friend WithEvents tbxPhySens2ndCoeff2ndOrder As System.Windows.Forms.TextBox
    Friend WithEvents tbxPhySens2ndCoeff1stOrder As System.Windows.Forms.TextBox
    Friend WithEvents tbxPhySens2ndCoeffOffset As System.Windows.Forms.TextBox
    Friend WithEvents tbxPhySens1stCoeff2ndOrder As System.Windows.Forms.TextBox
    Friend WithEvents tbxPhySens1stCoeff1stOrder As System.Windows.Forms.TextBox
    Friend WithEvents tbxPhySens1stCoeffOffset As System.Windows.Forms.TextBox
    Friend WithEvents tbxPhySensOffs2ndOrder As System.Windows.Forms.TextBox
    Friend WithEvents tbxPhySensOffs1stOrder As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A DataGridViewComboBoxColumn only accepts cell values found in its Items or its bound data
    ''' source, and the grid raises DataError for any other value.
    ''' </summary>
    Friend WithEvents Title As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gpbMrfWatchList As System.Windows.Forms.GroupBox
    Friend WithEvents gpbSequenceList As System.Windows.Forms.GroupBox
    Friend WithEvents tbxResultResponse As System.Windows.Forms.TextBox
    Friend WithEvents nudResultType As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread, so its handler can touch these
    ''' controls directly. A slow handler delays the next tick instead of overlapping it.
    ''' </summary>
    Friend WithEvents timerStepExecute As System.Windows.Forms.Timer
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Column1 to Column4 above are text-box columns, so every cell in this grid holds and edits
    ''' text.
    ''' </summary>
    Friend WithEvents dgvSequenceList As System.Windows.Forms.DataGridView
    Friend WithEvents gpbSequenceDebug As System.Windows.Forms.GroupBox
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog

    ''' <summary>
    ''' This is a rectangular two-dimensional array and it is Nothing until something allocates it.
    ''' Being Public, code outside the control can read or replace it.
    ''' </summary>
    Public LoadData(,) As String            ' Debug Output
    Public sequenceList() As String         ' Displayed sequenceList
    Private additionalSequenceList() As String
    Private groupList() As String
    ''' <summary>
    ''' Both commandList and parameterList are jagged arrays, so each inner array can have its own
    ''' length. An index into an inner array has to be checked against that array, not against its
    ''' siblings.
    ''' </summary>
    Private commandList()() As String
    Private labelList() As String
    Private parameterList()() As String

    ''' <summary>
    ''' These two arrays are marked for display only, so changing them alone changes what is shown
    ''' and nothing else.
    ''' </summary>
    Private coeffList() As String    ' Only for display purpose of coefficients
    Private macWatchList() As String ' Only for display purpose of macWatchList

    ''' <summary>
    ''' These constants are typed Byte, so each can hold values from 0 to 255 only. Raising a size
    ''' above 255 needs a wider type.
    ''' </summary>
    Private Const SEQUENCE_LIST_SIZE As Byte = 64
    Private Const COEFF_LIST_SIZE As Byte = 18
    Private Const DEBUG_CODE As Byte = &H1

    ''' <summary>
    ''' All of these flags start False and the counters start at zero for every new instance.
    ''' </summary>
    Private tabSequenceError As Boolean = False
    Private sequenceRunFlag As Boolean = False
    Private sequencePauseFlag As Boolean = False
    ''' <summary>
    ''' Both counters are Byte. With integer overflow checks on, which is the Visual Basic default,
    ''' adding 1 at 255 throws an OverflowException instead of wrapping to 0.
    ''' </summary>
    Private sequenceCounter As Byte = 0
    Private sequenceBreakPointCount As Byte = 0

    ''' <summary>
    ''' The controls and the fields declared above are usable only once InitializeComponent has
    ''' returned, so other set-up belongs after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even when components.Dispose throws, so the
        ' base control still frees its own resources.
        Try
            ' If disposing is False, the call comes from finalization, and other managed objects
            ' must not be touched. The Nothing check covers a form whose designer created no
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
