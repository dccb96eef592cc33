Imports System.Reflection

''' <summary>
''' Test helper: plays the user at the windows the program opens (dialogs, message boxes) and
''' waits with the message loop running, all on the test's own thread.
''' </summary>
Friend Module Ui

    ''' <summary>
    ''' Runs action; every window it opens is handed to answer (a message box as well), or closed
    ''' when answer is Nothing. Returns the windows that opened, in order.
    ''' </summary>
    Public Function Run(action As Action, Optional answer As Action(Of Form) = Nothing) As List(Of Form)
        Dim known As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim opened As New List(Of Form)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.Visible AndAlso known.Add(f) Then
                                       opened.Add(f)
                                       If answer Is Nothing Then f.Close() Else answer(f)
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return opened
    End Function

    ''' <summary>The text of a message box window (Mono's MessageBox form), else the window's caption.</summary>
    Public Function MessageText(f As Form) As String
        Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(field Is Nothing, f.Text, CStr(field.GetValue(f)))
    End Function

    ''' <summary>Keeps the message loop running until cond holds or seconds pass.</summary>
    Public Function WaitFor(cond As Func(Of Boolean), Optional seconds As Double = 10) As Boolean
        Dim limit = DateTime.Now.AddSeconds(seconds)
        While Not cond()
            If DateTime.Now > limit Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Return True
    End Function

    ''' <summary>The colour a lamp shows: the centre pixel of its image.</summary>
    Public Function Lamp(image As Image) As Color
        Return DirectCast(image, Bitmap).GetPixel(image.Width \ 2, image.Height \ 2)
    End Function

    ''' <summary>A new empty folder, made the working folder, where the program keeps Settings and UserData.</summary>
    Public Function TempDir() As String
        Dim d = Path.Combine(Path.GetTempPath(), "fsep-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Directory.SetCurrentDirectory(d)
        Return d
    End Function

End Module
