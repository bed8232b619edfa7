Imports System.Runtime.InteropServices

''' <summary>The program run as its own process, on an X display of its own, as a user starts it.</summary>
Public Class BatchTests
    Implements IDisposable

    ''' <summary>
    ''' These Xlib calls let the test list the windows on its own display, read their titles and
    ''' post them a close request straight through the X server.
    ''' </summary>
    Private Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal name As String) As IntPtr
    Private Declare Function XDefaultRootWindow Lib "libX11.so.6" (ByVal display As IntPtr) As IntPtr
    Private Declare Function XQueryTree Lib "libX11.so.6" (ByVal display As IntPtr, ByVal w As IntPtr, ByRef root As IntPtr, ByRef parent As IntPtr, ByRef children As IntPtr, ByRef count As Integer) As Integer
    Private Declare Function XFetchName Lib "libX11.so.6" (ByVal display As IntPtr, ByVal w As IntPtr, ByRef name As IntPtr) As Integer
    Private Declare Function XInternAtom Lib "libX11.so.6" (ByVal display As IntPtr, ByVal name As String, ByVal onlyIfExists As Boolean) As IntPtr
    Private Declare Function XSendEvent Lib "libX11.so.6" (ByVal display As IntPtr, ByVal w As IntPtr, ByVal propagate As Boolean, ByVal mask As IntPtr, ByVal ev() As IntPtr) As Integer
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (ByVal display As IntPtr) As Integer

    Private ReadOnly server As Process
    Private ReadOnly display As String
    Private ReadOnly script As String = Path.Combine(Path.GetTempPath(), "piccusb-batch.txt")
    Private ReadOnly runLog As String = Path.Combine(Path.GetTempPath(), "piccusb-batch.log")

    Public Sub New()
        ' With -displayfd 1, Xvfb picks a free display number and writes it to the redirected
        ' standard output once it accepts connections. ReadLine therefore both waits for the
        ' server and learns its number.
        server = Process.Start(New ProcessStartInfo("Xvfb", "-displayfd 1 -nolisten tcp") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        display = ":" & server.StandardOutput.ReadLine()
        ' xUnit builds a new instance for each test, so each test gets its own server and no
        ' leftover log. Dispose kills the server afterwards.
        File.Delete(runLog)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
    End Sub

    ''' <summary>
    ''' The program receives the script path, the log path and the ui flag as one argument joined by
    ''' commas.
    ''' </summary>
    Private Function Start(ByVal source As String, ByVal ui As String, Optional ByVal unplugged As String = Nothing) As Process
        File.WriteAllText(script, source)
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PICCUSB.exe") & """ " & script & "," & runLog & "," & ui) With {.UseShellExecute = False}
        info.EnvironmentVariables("DISPLAY") = display
        info.EnvironmentVariables("USBGENCOM_UNPLUGGED") = unplugged
        ' Program.Open may have set USBGENCOM_LOG in this process, and the child inherits the
        ' environment. Removing it keeps the child from writing into the board tests' report log.
        info.EnvironmentVariables.Remove("USBGENCOM_LOG")
        Return Process.Start(info)
    End Function

    ''' <summary>
    ''' Finds the window by its title and, with close, asks it to close as a window manager does
    ''' when its close box is clicked.
    ''' </summary>
    Private Function Window(ByVal title As String, ByVal close As Boolean) As Boolean
        Dim x = XOpenDisplay(display)
        Dim root, parent, children As IntPtr, count As Integer, found As Boolean
        ' XQueryTree returns only the root's direct children. With only Xvfb running and no window
        ' manager, these are the program's top-level windows.
        XQueryTree(x, XDefaultRootWindow(x), root, parent, children, count)
        For i = 0 To count - 1
            Dim w = Marshal.ReadIntPtr(children, i * IntPtr.Size), name As IntPtr = IntPtr.Zero
            XFetchName(x, w, name)
            If Marshal.PtrToStringAnsi(name) <> title Then Continue For
            found = True
            If close Then
                ' The 24 slots fill an XEvent. On 32-bit and 64-bit Linux each XClientMessageEvent
                ' field takes one slot: window at 4, message_type at 5, format at 6 and data.l[0]
                ' at 7.
                Dim ev(23) As IntPtr
                ev(0) = New IntPtr(33) ' ClientMessage
                ev(4) = w
                ev(5) = XInternAtom(x, "WM_PROTOCOLS", False)
                ' Format 32 makes the data longs, so data.l[0] carries WM_DELETE_WINDOW, as a
                ' window manager sends it.
                ev(6) = New IntPtr(32)
                ev(7) = XInternAtom(x, "WM_DELETE_WINDOW", False)
                ' With an empty event mask, the event goes to the client that created the window.
                XSendEvent(x, w, False, IntPtr.Zero, ev)
            End If
        Next
        XCloseDisplay(x)
        Return found
    End Function

    <Fact>
    Sub Batch_runs_the_script_without_UI_logs_and_closes_by_itself()
        Dim program = Start("public void main() {" & vbLf & "  LOG(""fatto"");" & vbLf & "}", "False")
        Assert.True(program.WaitForExit(60000))
        Assert.Equal("fatto", File.ReadAllText(runLog).Trim(ChrW(&HFEFF), ChrW(13), ChrW(10)))
        File.Delete(runLog)
        ' With the board unplugged, the log must hold only "Device non trovato" and not the
        ' script's output.
        program = Start("public void main() { LOG(""fatto""); }", "False", "1")
        Assert.True(program.WaitForExit(60000))
        Assert.Equal("Device non trovato", File.ReadAllText(runLog).Trim(ChrW(&HFEFF), ChrW(13), ChrW(10)))
    End Sub

    <Fact>
    Sub Batch_writes_compile_errors_with_their_line_to_the_log()
        Dim program = Start("public void main() {" & vbLf & "  LOG(""fatto"");" & vbLf & "  x = ;" & vbLf & "}", "False")
        Assert.True(program.WaitForExit(60000))
        Dim log = File.ReadAllLines(runLog)
        Assert.Equal("!COMPILE ERROR!", log(0).Trim(ChrW(&HFEFF)))
        Assert.StartsWith("Error: CS", log(1))
        Assert.StartsWith("   Riga: 3 , colonna ", log(2))
    End Sub

    <Fact>
    Sub With_UI_the_script_is_only_loaded_and_closing_the_window_ends_the_program()
        Dim program = Start("public void main() { LOG(""fatto""); }", "True")
        ' This polls up to 60 times at 500 ms (30 s) for the window to appear.
        For i = 1 To 60
            If Window("PICC#USB", False) Then Exit For
            Threading.Thread.Sleep(500)
        Next
        ' With ui "True" the script is only loaded. So after two more seconds the program must
        ' still be running and no log may exist.
        Threading.Thread.Sleep(2000)
        Assert.False(program.HasExited)
        Assert.False(File.Exists(runLog))
        Window("PICC#USB", True)
        Assert.True(program.WaitForExit(20000))
        Assert.Equal(0, program.ExitCode)
    End Sub

End Class
