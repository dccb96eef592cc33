''' <summary>
''' The Demo tab of MainForm: LoggerForm shown inside the tab page instead of as a window of its own,
''' running on the Commander MainForm gives it. MainForm opens and closes that Commander's port, so
''' the demo is told the port is connected (ComPortFlag) and its own port selection stays locked.
''' </summary>
Public Class TabDemo
    Inherits UserControl

    Private logger As New LoggerForm

    Public Sub New(ByVal commander As Commander)
        logger.main.mcuController = commander
        logger.ComPortFlag = True
        logger.TopLevel = False
        logger.FormBorderStyle = FormBorderStyle.None
        logger.Dock = DockStyle.Fill
        Me.Dock = DockStyle.Fill
        Me.Controls.Add(logger)
        logger.Show()
    End Sub

    ''' <summary>
    ''' Closes the demo as closing LoggerForm does: logging stops, the rails are switched off, the
    ''' settings are saved and the port is closed.
    ''' </summary>
    Public Sub TabDemo_Closing()
        logger.Close()
    End Sub

End Class
