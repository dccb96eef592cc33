' Declares a designer-generated Windows Forms class: the controls it lays out and the fields its
' methods can share. The controls are buttons, check boxes, text boxes, labels, two NPlot plot
' surfaces and a status strip with five labels. The fields hold a UDP socket, a measurement state
' byte, a count constant, two culture objects and timing values. Every field starts at its default
' value until code assigns it.
Imports System
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.ComponentModel
Imports NPlot.Windows
Imports System.Globalization
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form_Ethernet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' In the designer pattern, this container collects non-control components so they can be
    ''' disposed together with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class handle each control's events through Handles clauses,
    ''' and Friend exposes the controls to the rest of the assembly.
    ''' </summary>
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents tbxIntervalTime As System.Windows.Forms.TextBox
    Friend WithEvents tbxMeasCount As System.Windows.Forms.TextBox
    Friend WithEvents lblCounter As System.Windows.Forms.Label
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnStatus As System.Windows.Forms.Button
    Friend WithEvents btnCalib As System.Windows.Forms.Button
    Friend WithEvents gbxSensorSetting As System.Windows.Forms.GroupBox
    Friend WithEvents ckbI2C As System.Windows.Forms.CheckBox
    Friend WithEvents ckbSPI As System.Windows.Forms.CheckBox
    Friend WithEvents ckbS1 As System.Windows.Forms.CheckBox
    Friend WithEvents btnRelease As System.Windows.Forms.Button
    Friend WithEvents ckbS5 As System.Windows.Forms.CheckBox
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents ckbS4 As System.Windows.Forms.CheckBox
    Friend WithEvents ckbS2 As System.Windows.Forms.CheckBox
    Friend WithEvents ckbS3 As System.Windows.Forms.CheckBox
    Friend WithEvents gbxBoardSetting As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbxSourcePort As System.Windows.Forms.TextBox
    Friend WithEvents tbxDistIP As System.Windows.Forms.TextBox
    Friend WithEvents tbxDistPort As System.Windows.Forms.TextBox
    Friend WithEvents btnBind As System.Windows.Forms.Button
    Friend WithEvents btnFree As System.Windows.Forms.Button
    Friend WithEvents lblDebugTime As System.Windows.Forms.Label
    Friend WithEvents lblMomentYUnit As System.Windows.Forms.Label
    Friend WithEvents lblForceYUnit As System.Windows.Forms.Label
    Friend WithEvents lblMomentYWidth As System.Windows.Forms.Label
    Friend WithEvents tbxYMwidth As System.Windows.Forms.TextBox
    Friend WithEvents lblForceYWidth As System.Windows.Forms.Label
    Friend WithEvents tbxYFwidth As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These are two separate NPlot surfaces, so each draws and scales its own chart independently.
    ''' </summary>
    Friend WithEvents ps2dMxMyMz1 As NPlot.Windows.PlotSurface2D
    Friend WithEvents ps2dFxFyFz1 As NPlot.Windows.PlotSurface2D
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TSSL_nplot As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TSSL_message As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TSSL_AppVersion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TSSL_FWVersion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TSSL_HWVersion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tbxConsole As TextBox

    Public strCurrentDir As String
    ''' <summary>
    ''' As a reference field it is Nothing until a socket is assigned, so code using it must run
    ''' after that assignment.
    ''' </summary>
    Private udpClient As System.Net.Sockets.UdpClient
    ''' <summary>
    ''' Being a Byte, this state ranges from 0 to 255 and starts at 0.
    ''' </summary>
    Private stateOfMeasurement As Byte
    ''' <summary>
    ''' The value 5 matches the five check boxes ckbS1 to ckbS5 declared above.
    ''' </summary>
    Private Const FINGER_NUM As Integer = 5
    Private loggerPastTime As Double
    ''' <summary>
    ''' CultureInfo controls number parsing and formatting, for example whether "1,5" or "1.5" reads
    ''' as one and a half.
    ''' </summary>
    Private cultureBackup As System.Globalization.CultureInfo
    Private cultureInvariant As System.Globalization.CultureInfo
    ''' <summary>
    ''' These 64-bit counters start at 0.
    ''' </summary>
    Private timerFrequency As Long
    Private drawNowTimerCount As Long


End Class
