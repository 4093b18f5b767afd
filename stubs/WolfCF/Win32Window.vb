' Stand-in for Win32Window of the switcher maker's WolfCF library, which can't be had. It holds only
' the members that the dialog calls, and does their work on this machine's X display through libX11.
Imports System.Runtime.InteropServices

Namespace WolfCF

    Public Class Win32Window

        Public Enum WindowMessage
            WM_CLOSE = &H10
        End Enum

        Private Const ClientMessage As Integer = 33

        ' XEvent is a union of 24 longs; only the XClientMessageEvent part is filled.
        <StructLayout(LayoutKind.Sequential, Size:=192)>
        Private Structure XClientMessageEvent
            Public type As Integer
            Public serial As IntPtr
            Public send_event As Integer
            Public display As IntPtr
            Public window As IntPtr
            Public message_type As IntPtr
            Public format As Integer
            Public data0 As IntPtr
        End Structure

        Private Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal name As IntPtr) As IntPtr
        Private Declare Function XCloseDisplay Lib "libX11.so.6" (ByVal display As IntPtr) As Integer
        Private Declare Function XDefaultRootWindow Lib "libX11.so.6" (ByVal display As IntPtr) As IntPtr
        Private Declare Function XQueryTree Lib "libX11.so.6" (ByVal display As IntPtr, ByVal w As IntPtr, ByRef root As IntPtr, ByRef parent As IntPtr, ByRef children As IntPtr, ByRef count As Integer) As Integer
        Private Declare Function XFetchName Lib "libX11.so.6" (ByVal display As IntPtr, ByVal w As IntPtr, ByRef name As IntPtr) As Integer
        Private Declare Function XFree Lib "libX11.so.6" (ByVal data As IntPtr) As Integer
        Private Declare Ansi Function XInternAtom Lib "libX11.so.6" (ByVal display As IntPtr, ByVal name As String, ByVal onlyIfExists As Boolean) As IntPtr
        Private Declare Function XSendEvent Lib "libX11.so.6" (ByVal display As IntPtr, ByVal w As IntPtr, ByVal propagate As Boolean, ByVal eventMask As IntPtr, ByRef ev As XClientMessageEvent) As Integer
        Private Declare Function XFlush Lib "libX11.so.6" (ByVal display As IntPtr) As Integer

        ''' <summary>
        ''' Returns the first window, from the root down, whose title is windowName, else IntPtr.Zero.
        ''' The class name is not matched.
        ''' </summary>
        Public Shared Function FindWindow(ByVal className As String, ByVal windowName As String) As IntPtr
            Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
            If display = IntPtr.Zero Then
                Return IntPtr.Zero
            End If
            Try
                Return Find(display, XDefaultRootWindow(display), windowName)
            Finally
                XCloseDisplay(display)
            End Try
        End Function

        Private Shared Function Find(ByVal display As IntPtr, ByVal w As IntPtr, ByVal windowName As String) As IntPtr
            Dim name As IntPtr
            If XFetchName(display, w, name) <> 0 AndAlso name <> IntPtr.Zero Then
                Dim title As String = Marshal.PtrToStringAnsi(name)
                XFree(name)
                If title = windowName Then
                    Return w
                End If
            End If
            Dim root, parent, children As IntPtr
            Dim count As Integer
            If XQueryTree(display, w, root, parent, children, count) = 0 Then
                Return IntPtr.Zero
            End If
            Dim found As IntPtr = IntPtr.Zero
            For i As Integer = 0 To count - 1
                found = Find(display, Marshal.ReadIntPtr(children, i * IntPtr.Size), windowName)
                If found <> IntPtr.Zero Then
                    Exit For
                End If
            Next
            If children <> IntPtr.Zero Then
                XFree(children)
            End If
            Return found
        End Function

        ''' <summary>
        ''' WM_CLOSE sends the window the WM_PROTOCOLS / WM_DELETE_WINDOW message, the X11 way to ask
        ''' a window to close.
        ''' </summary>
        Public Shared Sub SendMessage(ByVal hWnd As IntPtr, ByVal msg As WindowMessage, ByVal wParam As Integer, ByVal lParam As Integer)
            Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
            If display = IntPtr.Zero Then
                Return
            End If
            Dim ev As New XClientMessageEvent()
            ev.type = ClientMessage
            ev.display = display
            ev.window = hWnd
            ev.message_type = XInternAtom(display, "WM_PROTOCOLS", False)
            ev.format = 32
            ev.data0 = XInternAtom(display, "WM_DELETE_WINDOW", False)
            XSendEvent(display, hWnd, False, IntPtr.Zero, ev)
            XFlush(display)
            XCloseDisplay(display)
        End Sub

    End Class

End Namespace
