' Gathers numbered members into index-addressable arrays when the control loads, fills in a
' default working directory, loads saved settings, then sets a flag. TabEval_Closing saves
' settings only while that flag is set, and the load handler sets it last.
Partial Public Class TabEval
    Inherits System.Windows.Forms.UserControl

    Private Sub TabEval_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Slot i of each array holds the member numbered i+1: TempTgt, interval and point take 17
        ' slots (0 to 16), Lot and Number take 4.
        TempTgt(0) = TempTgt1
        TempTgt(1) = TempTgt2
        TempTgt(2) = TempTgt3
        TempTgt(3) = TempTgt4
        TempTgt(4) = TempTgt5
        TempTgt(5) = TempTgt6
        TempTgt(6) = TempTgt7
        TempTgt(7) = TempTgt8
        TempTgt(8) = TempTgt9
        TempTgt(9) = TempTgt10
        TempTgt(10) = TempTgt11
        TempTgt(11) = TempTgt12
        TempTgt(12) = TempTgt13
        TempTgt(13) = TempTgt14
        TempTgt(14) = TempTgt15
        TempTgt(15) = TempTgt16
        TempTgt(16) = TempTgt17
        interval(0) = interval1
        interval(1) = interval2
        interval(2) = interval3
        interval(3) = interval4
        interval(4) = interval5
        interval(5) = interval6
        interval(6) = interval7
        interval(7) = interval8
        interval(8) = interval9
        interval(9) = interval10
        interval(10) = interval11
        interval(11) = interval12
        interval(12) = interval13
        interval(13) = interval14
        interval(14) = interval15
        interval(15) = interval16
        interval(16) = interval17
        point(0) = point1
        point(1) = point2
        point(2) = point3
        point(3) = point4
        point(4) = point5
        point(5) = point6
        point(6) = point7
        point(7) = point8
        point(8) = point9
        point(9) = point10
        point(10) = point11
        point(11) = point12
        point(12) = point13
        point(13) = point14
        point(14) = point15
        point(15) = point16
        point(16) = point17
        Lot(0) = Lot1
        Lot(1) = Lot2
        Lot(2) = Lot3
        Lot(3) = Lot4
        Number(0) = Number1
        Number(1) = Number2
        Number(2) = Number3
        Number(3) = Number4
        ' An empty directory is replaced by the process's current directory, and a value that is
        ' already set is kept.
        If Utility.strCurrentDir = "" Then
            Utility.strCurrentDir = System.IO.Directory.GetCurrentDirectory()
        End If
        ' Settings are loaded only once the arrays and directory are in place.
        TabEval_LoadSetting()
        ' Because this is the last step, the flag stays False if any step above throws.
        loadExecFlag = True
    End Sub

    Public Sub TabEval_Closing()
        If loadExecFlag Then
            TabEval_SaveSetting()
        End If
    End Sub

End Class
