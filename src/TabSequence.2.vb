' Declares the TabSequence control's base class as the Windows Forms UserControl.
Partial Class TabSequence
    Inherits System.Windows.Forms.UserControl

    Private Sub TabPage1_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub


End Class
