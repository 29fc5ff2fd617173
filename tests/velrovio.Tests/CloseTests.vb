Imports System.Runtime.InteropServices

''' <summary>
''' Job 17 in a program of its own, since closing the window ends the process: the test asks the
''' window to close as a window manager does, with the X11 message WM_DELETE_WINDOW.
''' </summary>
<Collection("Form1")>
Public Class CloseTests
    ''' <summary>
    ''' Xlib is called directly, so this test needs libX11 and an X display; XOpenDisplay with a
    ''' null name opens the one that DISPLAY names.
    ''' </summary>
    <DllImport("libX11.so.6")>
    Private Shared Function XOpenDisplay(ByVal name As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")>
    Private Shared Function XDefaultRootWindow(ByVal display As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")>
    Private Shared Function XInternAtom(ByVal display As IntPtr, ByVal name As String, ByVal onlyIfExists As Boolean) As IntPtr
    End Function
    <DllImport("libX11.so.6")>
    Private Shared Function XQueryTree(ByVal display As IntPtr, ByVal w As IntPtr, ByRef root As IntPtr, ByRef parent As IntPtr, ByRef children As IntPtr, ByRef count As Integer) As Integer
    End Function
    <DllImport("libX11.so.6")>
    Private Shared Function XFetchName(ByVal display As IntPtr, ByVal w As IntPtr, ByRef name As IntPtr) As Integer
    End Function
    <DllImport("libX11.so.6")>
    Private Shared Function XSendEvent(ByVal display As IntPtr, ByVal w As IntPtr, ByVal propagate As Boolean, ByVal mask As IntPtr, ByVal e As IntPtr()) As Integer
    End Function
    <DllImport("libX11.so.6")>
    Private Shared Function XFlush(ByVal display As IntPtr) As Integer
    End Function

    ''' <summary>The top-level windows whose title is the program's.</summary>
    Private Shared Function Windows(ByVal display As IntPtr) As List(Of IntPtr)
        Dim root, parent, children As IntPtr, count As Integer, name As IntPtr
        ' XQueryTree fills children with a native array of count window ids, one pointer-sized
        ' slot each, read below by offset. If it fails, count stays 0 and the list comes back
        ' empty.
        XQueryTree(display, XDefaultRootWindow(display), root, parent, children, count)
        Windows = New List(Of IntPtr)
        For i = 0 To count - 1
            Dim w = Marshal.ReadIntPtr(children, i * IntPtr.Size)
            ' A window with no name makes XFetchName return 0 and is skipped. The title is matched
            ' by its start and read as ANSI text.
            If XFetchName(display, w, name) <> 0 AndAlso Marshal.PtrToStringAnsi(name).StartsWith("下图能手") Then Windows.Add(w)
        Next
    End Function

    <Fact>
    Public Sub Job17_ClosingTheWindowEndsTheProgram()
        Dim display = XOpenDisplay(IntPtr.Zero)
        ' Matching windows that are already open are recorded, so that an older instance is not
        ' taken for the one started here.
        Dim before = Windows(display)
        Dim dir = AppDomain.CurrentDomain.BaseDirectory
        Using program = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(dir, "velrovio.exe") & """") With {.WorkingDirectory = dir, .UseShellExecute = False})
            Dim window = IntPtr.Zero
            ' Polls up to 300 times at 100 ms, about 30 seconds, for a new matching window. If
            ' none appears, window stays IntPtr.Zero and the assert below fails.
            For i = 1 To 300
                window = Windows(display).FirstOrDefault(Function(w) Not before.Contains(w))
                If window <> IntPtr.Zero Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Threading.Thread.Sleep(1000)
            Assert.NotEqual(IntPtr.Zero, window)
            Assert.False(program.HasExited)
            ' A ClientMessage of type WM_PROTOCOLS that carries WM_DELETE_WINDOW, in XEvent's 64-bit layout.
            Dim e(23) As IntPtr
            ' Slots 1 to 3 (serial, send_event, display) stay zero. Slot 4 is the window, slot 5
            ' the message type, and slot 6 the format. Slot 7 is data.l[0]. The 24 slots make up
            ' the whole event.
            e(0) = New IntPtr(33)
            e(4) = window
            e(5) = XInternAtom(display, "WM_PROTOCOLS", False)
            ' Format 32 makes the receiver read data as longs, so the atom in slot 7 is data.l[0].
            e(6) = New IntPtr(32)
            e(7) = XInternAtom(display, "WM_DELETE_WINDOW", False)
            ' With propagate False and an empty mask, the event goes to the client that made the
            ' window: the program itself.
            XSendEvent(display, window, False, IntPtr.Zero, e)
            XFlush(display)
            Dim ended = program.WaitForExit(20000)
            ' A program that has not ended within 20 seconds is killed, so that no stray process
            ' outlives the failing test.
            If Not ended Then program.Kill()
            Assert.True(ended)
        End Using
    End Sub
End Class
