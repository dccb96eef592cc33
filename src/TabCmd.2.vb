' Holds the fields and lifetime code of a user control whose class is split across partial files:
' the TEMPERATURE_OSR and PRESSURE_OSR resolution settings, a logger stop flag, tab page storage,
' and one picture box array per GPIO signal. The constructor builds the designer-created controls
' through InitializeComponent, and Dispose frees their component container.
Partial Public Class TabCmd
    Inherits System.Windows.Forms.UserControl

#Region " Private Variable "
    '==================================================
    '1.Common Variables
    '==================================================
    Public COMRTRY As Boolean = False
    Public TEMPERATURE_OSR As Integer = &H800   'Resolution Variable
    Public PRESSURE_OSR As Integer = &H800      'Resolution Variable

    '==================================================
    '2.Acquisition Variables
    '==================================================
    Private loggerStopFlag As Boolean = False

    ''' <summary>
    ''' An upper bound of 5 gives six slots, indices 0 to 5, and each picture box array below is
    ''' also sized to six.
    ''' </summary>
    Private tabPages(5) As TabPage

    '==================================================
    '3.GPIO Cntrl
    '==================================================
    Private PcbEN_REG() As PictureBox = New PictureBox(5) {}
    Private PcbEN_POR12() As PictureBox = New PictureBox(5) {}
    Private PcbEN_INOSC() As PictureBox = New PictureBox(5) {}
    Private PcbEN_EXOSC() As PictureBox = New PictureBox(5) {}
    Private PcbEN_SEQ() As PictureBox = New PictureBox(5) {}
    Private PcbRSTB() As PictureBox = New PictureBox(5) {}
    Private PcbEN_EXPSW() As PictureBox = New PictureBox(5) {}
    Private PcbEN_NVMSW() As PictureBox = New PictureBox(5) {}

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This call sits in Finally so that base disposal still runs if freeing the component
            ' container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
