' What stands outside galteRel in the tests: a window manager's close box, a user's mouse, and
' the web that serves the version list.

Imports System.Net
Imports System.Net.Sockets
Imports System.Runtime.InteropServices

''' <summary>
''' Plays the parts outside galteRel in the tests. CloseWindow finds the main window with xdotool
''' and sends it the window manager's delete request through Xlib. ClickAt moves and clicks the real
''' pointer. VersionListServer answers HTTP on a loopback port with one fixed XML reply. CloseWindow
''' opens its own display connection, uses it for the atoms and the send, and closes it before
''' returning.
''' </summary>
Friend Module WindowManager

    ''' <summary>
    ''' Sequential layout keeps the fields in the order Xlib reads them, and the fixed size gives
    ''' the event its full length, not just the fields listed.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Size:=192)>
    Private Structure XClientMessageEvent
        Public Type As Integer
        Public Serial As IntPtr
        Public SendEvent As Integer
        Public Display As IntPtr
        Public Window As IntPtr
        Public MessageType As IntPtr
        Public Format As Integer
        ''' <summary>
        ''' Only the first data word is set, and it carries the delete-window atom; the rest of the
        ''' event stays zero.
        ''' </summary>
        Public Data0 As IntPtr
    End Structure

    <DllImport("libX11.so.6")>
    Private Function XOpenDisplay(name As IntPtr) As IntPtr
    End Function

    <DllImport("libX11.so.6")>
    Private Function XInternAtom(display As IntPtr, name As String, onlyIfExists As Boolean) As IntPtr
    End Function

    <DllImport("libX11.so.6")>
    Private Function XSendEvent(display As IntPtr, window As IntPtr, propagate As Boolean, mask As IntPtr, ByRef e As XClientMessageEvent) As Integer
    End Function

    <DllImport("libX11.so.6")>
    Private Function XCloseDisplay(display As IntPtr) As Integer
    End Function

    ''' <summary>Asks the main window, titled galteRel and its version, to close, as a click on its close box does.</summary>
    Friend Sub CloseWindow()
        ' xdotool matches window names as a pattern, so the caret and the trailing space only take
        ' names that start with "galteRel " followed by the version.
        Dim search As New ProcessStartInfo("xdotool", "search --name ""^galteRel """) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Dim window As IntPtr
        Using xdotool As Process = Process.Start(search)
            ' Only the first matching window id is read; with no match ReadLine gives Nothing and
            ' Long.Parse throws, which fails the test.
            window = New IntPtr(Long.Parse(xdotool.StandardOutput.ReadLine()))
        End Using
        ' A zero name opens the display named by the DISPLAY environment variable.
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        ' WM_PROTOCOLS as the type with WM_DELETE_WINDOW in the first data word is the standard
        ' close request, which the app handles as it would a close-box click; False makes Xlib
        ' create either atom if it is missing.
        Dim message As New XClientMessageEvent With {.Type = 33, .SendEvent = 1, .Display = display, .Window = window, .Format = 32,
            .MessageType = XInternAtom(display, "WM_PROTOCOLS", False), .Data0 = XInternAtom(display, "WM_DELETE_WINDOW", False)}
        ' With propagate False and a zero mask, the event goes straight to the client that owns
        ' the window.
        XSendEvent(display, window, False, IntPtr.Zero, message)
        ' Closing the display flushes Xlib's output buffer, so the event is really sent before the
        ' connection ends.
        XCloseDisplay(display)
    End Sub

    ''' <summary>Clicks the left mouse button at a point of the screen, as a user does.</summary>
    Friend Sub ClickAt(point As Point)
        ' --sync waits until the pointer has arrived before clicking, and WaitForExit keeps the
        ' test from going on before the click is done.
        Process.Start("xdotool", "mousemove --sync " & point.X & " " & point.Y & " click 1").WaitForExit()
    End Sub

End Module

''' <summary>Answers every request on a loopback port, as a web proxy would for the version list's address.</summary>
Friend Class VersionListServer
    Implements IDisposable

    ''' <summary>
    ''' Port 0 lets the system pick a free port.
    ''' </summary>
    Private ReadOnly Listener As New TcpListener(IPAddress.Loopback, 0)
    Friend ReadOnly Port As Integer

    Friend Sub New(versionList As String)
        Listener.Start()
        ' The endpoint reports the real port only after Start, so these two lines must stay in
        ' this order.
        Port = CType(Listener.LocalEndpoint, IPEndPoint).Port
        Dim body As Byte() = Text.Encoding.UTF8.GetBytes(versionList)
        ' Content-Length counts the UTF-8 bytes of the body, not its characters; for example, "é"
        ' counts 2.
        Dim head As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Type: text/xml" & vbCrLf & "Content-Length: " & body.Length & vbCrLf & vbCrLf)
        ' As a background thread, it does not keep the test process alive.
        Dim answering As New Thread(Sub()
                                        Try
                                            Do
                                                ' Clients are served one at a time, and Using closes
                                                ' each socket after its answer.
                                                Using client As TcpClient = Listener.AcceptTcpClient()
                                                    Dim stream As NetworkStream = client.GetStream()
                                                    Dim request As New StreamReader(stream)
                                                    ' Skips header lines up to the blank line; a closed
                                                    ' stream gives Nothing, which VB compares equal to
                                                    ' "", so that also ends the loop.
                                                    Do While request.ReadLine() <> ""
                                                    Loop
                                                    ' Every request gets the same answer, whatever its
                                                    ' path or method.
                                                    stream.Write(head, 0, head.Length)
                                                    stream.Write(body, 0, body.Length)
                                                End Using
                                            Loop
                                        Catch ex As SocketException
                                        End Try
                                    End Sub) With {.IsBackground = True}
        answering.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stopping the listener makes the pending accept throw a SocketException, which the catch
        ' swallows to end the answering thread.
        Listener.Stop()
    End Sub

End Class
