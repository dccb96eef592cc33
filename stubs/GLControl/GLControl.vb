' Stand-in for OpenTK.GLControl (the OpenTK.GLControl NuGet package / OpenTK.GLControl.dll).
' It replaces the real WinForms OpenGL control with a small UserControl that gives the OpenTK 2.0
' GL.* calls of PyramidForm a current OpenGL context on the control's own native window: under Mono
' (X11 WinForms) through GLX on Mono's X display, on Windows through WGL on the control's HWND.
' Only the members the program uses exist: VSync, AspectRatio and SwapBuffers; Load, Resize and
' Paint are the UserControl's own events, raised with the context current. Resize events from
' before the handle (and so the context) exists are held back; one is raised once it exists.
' If no context can be created (no GL library, no GLX on the display), the control stays usable:
' it paints its BackColor and the reason with GDI+, and Load/Resize/Paint are not raised, because
' OpenTK 2.0 GL.* calls made before any context has loaded the entry points crash the process
' (SIGSEGV under Mono). GL calls the form makes elsewhere would crash the same way.
Imports System.Drawing
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports OpenTK.Graphics
Imports OpenTK.Platform

Namespace OpenTK

    Public Class GLControl
        Inherits UserControl

        Private context As IGraphicsContext
        Private windowInfo As IWindowInfo
        Private vsyncWanted As Boolean = True
        Private failure As String
        Private framebufferSize As Size

        Public Sub New()
            ' The GL context draws the whole client area; WinForms must neither erase it nor
            ' paint it through its own back buffer.
            SetStyle(ControlStyles.Opaque Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint, True)
            SetStyle(ControlStyles.OptimizedDoubleBuffer, False)
            DoubleBuffered = False
        End Sub

        ''' <summary>Waits for the vertical retrace on SwapBuffers when True (GL swap interval 1).</summary>
        Public Property VSync As Boolean
            Get
                Return vsyncWanted
            End Get
            Set(value As Boolean)
                vsyncWanted = value
                If context IsNot Nothing Then ApplyVSync()
            End Set
        End Property

        ''' <summary>Client width divided by client height (1 while the height is 0).</summary>
        Public ReadOnly Property AspectRatio As Single
            Get
                Dim s As Size = ClientSize
                If s.Height = 0 Then Return 1.0F
                Return CSng(s.Width) / CSng(s.Height)
            End Get
        End Property

        ''' <summary>Shows the frame drawn since the last swap.</summary>
        Public Sub SwapBuffers()
            If context Is Nothing Then Return
            MakeCurrent()
            context.SwapBuffers()
        End Sub

        Private Sub MakeCurrent()
            If Not context.IsCurrent Then context.MakeCurrent(windowInfo)
        End Sub

        Private Sub ApplyVSync()
            Try
                MakeCurrent()
                context.SwapInterval = If(vsyncWanted, 1, 0)
            Catch ex As Exception
                ' Some drivers have no swap-control extension; the setting is then only remembered.
            End Try
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            CreateContext()
            MyBase.OnHandleCreated(e)
            ' Resize events raised before the handle existed were held back (no context yet); one now
            ' lets the viewport and projection be set for the current size.
            If context IsNot Nothing Then OnResize(EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnHandleDestroyed(e As EventArgs)
            DestroyContext()
            MyBase.OnHandleDestroyed(e)
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            ' Without a context the handlers' GL calls would crash; the event is then not raised.
            If context Is Nothing Then Return
            MakeCurrent()
            MyBase.OnLoad(e)
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            If context IsNot Nothing Then
                context.Update(windowInfo)
                MakeCurrent()
                MyBase.OnResize(e)
            Else
                ' The control has no children to lay out; just repaint the GDI+ placeholder.
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If context IsNot Nothing Then
                MakeCurrent()
                If ClientSize <> framebufferSize Then
                    ' Mesa's software GLX re-reads the window size only after a buffer swap, so the
                    ' first frame after a resize would be drawn at the old size. Presenting the
                    ' previous frame once more lets this one use the new size.
                    framebufferSize = ClientSize
                    context.SwapBuffers()
                End If
                MyBase.OnPaint(e)
                Return
            End If
            ' No GL: show the control's area and why it is empty.
            e.Graphics.Clear(BackColor)
            If failure IsNot Nothing Then
                Using b As New SolidBrush(If(BackColor.GetBrightness() < 0.5F, Color.White, Color.Black))
                    e.Graphics.DrawString("OpenGL unavailable: " & failure, Font, b, New RectangleF(4, 4, Width - 8, Height - 8))
                End Using
            End If
        End Sub

        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            ' The GL clear (or OnPaint without GL) covers the whole area.
        End Sub

        Private Sub CreateContext()
            If context IsNot Nothing Then Return
            Try
                windowInfo = CreateWindowInfo()
                Dim c As New GraphicsContext(GraphicsMode.Default, windowInfo)
                c.MakeCurrent(windowInfo)
                c.LoadAll()
                context = c
                failure = Nothing
                ApplyVSync()
            Catch ex As Exception
                context = Nothing
                failure = ex.GetType().Name & ": " & ex.Message
                System.Diagnostics.Trace.WriteLine("GLControl: no OpenGL context: " & ex.ToString())
            End Try
        End Sub

        Private Sub DestroyContext()
            If context Is Nothing Then Return
            Try
                context.Dispose()
            Catch ex As Exception
            End Try
            context = Nothing
        End Sub

        ''' <summary>
        ''' Describes this control's native window to OpenTK. Under Mono's X11 WinForms the display
        ''' connection, screen and root window are private statics of XplatUIX11, and Handle maps to
        ''' an Hwnd whose client_window is the X window the control paints in.
        ''' </summary>
        Private Function CreateWindowInfo() As IWindowInfo
            Dim swf As Assembly = GetType(Control).Assembly
            Dim x11 As Type = swf.GetType("System.Windows.Forms.XplatUIX11")
            Dim driverField As FieldInfo = swf.GetType("System.Windows.Forms.XplatUI")?.GetField("driver", BindingFlags.NonPublic Or BindingFlags.Static)
            Dim driver As Object = driverField?.GetValue(Nothing)
            If x11 Is Nothing OrElse driver Is Nothing OrElse Not x11.IsInstanceOfType(driver) Then
                ' Microsoft .NET (or Mono's Win32 driver): the handle is an HWND.
                Return Utilities.CreateWindowsWindowInfo(Handle)
            End If

            Const flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Static
            Dim display As IntPtr = CType(x11.GetField("DisplayHandle", flags).GetValue(Nothing), IntPtr)
            Dim screen As Integer = CInt(x11.GetField("ScreenNo", flags).GetValue(Nothing))
            Dim root As IntPtr = CType(x11.GetField("RootWindow", flags).GetValue(Nothing), IntPtr)

            Dim window As IntPtr = Handle
            Dim hwndType As Type = swf.GetType("System.Windows.Forms.Hwnd")
            Dim hwnd As Object = hwndType.GetMethod("ObjectFromHandle", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, New Object() {Handle})
            If hwnd IsNot Nothing Then
                window = CType(hwndType.GetField("client_window", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(hwnd), IntPtr)
            End If

            Return Utilities.CreateX11WindowInfo(display, screen, window, root, WindowVisualInfo(display, window))
        End Function

        ' --- Xlib, only to find the visual the window was created with ---

        <StructLayout(LayoutKind.Sequential)>
        Private Structure XWindowAttributes
            Public x, y, width, height, border_width, depth As Integer
            Public visual, root As IntPtr
            Public [class], bit_gravity, win_gravity, backing_store As Integer
            Public backing_planes, backing_pixel As IntPtr
            Public save_under As Integer
            Public colormap As IntPtr
            Public map_installed, map_state As Integer
            Public all_event_masks, your_event_mask, do_not_propagate_mask As IntPtr
            Public override_redirect As Integer
            Public screen As IntPtr
        End Structure

        <StructLayout(LayoutKind.Sequential)>
        Private Structure XVisualInfo
            Public visual As IntPtr
            Public visualid As IntPtr
            Public screen, depth, [class] As Integer
            Public red_mask, green_mask, blue_mask As IntPtr
            Public colormap_size, bits_per_rgb As Integer
        End Structure

        Private Const VisualIDMask As Integer = 1

        <DllImport("libX11")>
        Private Shared Function XGetWindowAttributes(display As IntPtr, w As IntPtr, ByRef attributes As XWindowAttributes) As Integer
        End Function

        <DllImport("libX11")>
        Private Shared Function XVisualIDFromVisual(visual As IntPtr) As IntPtr
        End Function

        <DllImport("libX11")>
        Private Shared Function XGetVisualInfo(display As IntPtr, mask As IntPtr, ByRef template As XVisualInfo, ByRef count As Integer) As IntPtr
        End Function

        ''' <summary>XVisualInfo* of the window's visual (Xlib-allocated, kept for the window's life).</summary>
        Private Shared Function WindowVisualInfo(display As IntPtr, window As IntPtr) As IntPtr
            Dim attrs As New XWindowAttributes()
            If XGetWindowAttributes(display, window, attrs) = 0 Then Return IntPtr.Zero
            Dim template As New XVisualInfo()
            template.visualid = XVisualIDFromVisual(attrs.visual)
            Dim count As Integer
            Return XGetVisualInfo(display, New IntPtr(VisualIDMask), template, count)
        End Function

    End Class

End Namespace
