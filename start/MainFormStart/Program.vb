' Starts MainForm's default instance (the one its tabs reach as MainForm) with AdvancedFlag set
' before Load, so the full tab layout appears.
Module Program
    Sub Main()
        ForceSensor_EvaluationProgram.My.MyProject.Forms.MainForm.AdvancedFlag = True
        System.Windows.Forms.Application.Run(ForceSensor_EvaluationProgram.My.MyProject.Forms.MainForm)
    End Sub
End Module
