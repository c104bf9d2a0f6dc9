Imports System.Runtime.InteropServices
Imports System.Text

Namespace Core
''' <summary>
''' Win32 declarations (user32/kernel32) the program calls: raw input, the low-level keyboard hook,
''' window lookup, focus and posted messages. Outside Windows the calls throw
''' EntryPointNotFoundException or DllNotFoundException, which the callers' Try blocks meet.
''' </summary>
Public NotInheritable Class Native

#Region "Functions"
    <DllImport("user32.dll")>
    Public Shared Function GetForegroundWindow() As IntPtr
    End Function

    ''' <summary>
    ''' The Bool marshalling maps the 4-byte Win32 BOOL; False means Windows kept the foreground
    ''' elsewhere, a result ConnectionPutty.Focus does not check.
    ''' </summary>
    <DllImport("user32.dll")>
    Public Shared Function SetForegroundWindow(hWnd As IntPtr) As <MarshalAs(UnmanagedType.Bool)> Boolean
    End Function

    ''' <summary>
    ''' By convention it is called twice: with pData IntPtr.Zero it writes the needed byte count
    ''' into pcbSize, then a buffer of that size is passed; cbSizeHeader is the marshalled size of
    ''' RAWINPUTHEADER, and -1 means failure, with the cause in Marshal.GetLastWin32Error.
    ''' </summary>
    <DllImport("user32.dll", SetLastError:=True)>
    Public Shared Function GetRawInputData(hRawInput As IntPtr, uiCommand As RawInputCommand, pData As IntPtr, ByRef pcbSize As Integer, cbSizeHeader As Integer) As Integer
    End Function

    ''' <summary>
    ''' cbSize is the marshalled size of one RAWINPUTDEVICE and uiNumDevices the array's length.
    ''' </summary>
    <DllImport("user32.dll", SetLastError:=True)>
    Public Shared Function RegisterRawInputDevices(pRawInputDevices As RAWINPUTDEVICE(), uiNumDevices As Integer, cbSize As Integer) As <MarshalAs(UnmanagedType.Bool)> Boolean
    End Function

    <DllImport("user32.dll")>
    Public Shared Function GetSystemMetrics(nIndex As Integer) As Integer
    End Function

    ''' <summary>
    ''' The high bit of the result, which makes the Short negative, is set while the key is down at
    ''' the moment of the call.
    ''' </summary>
    <DllImport("user32.dll")>
    Public Shared Function GetAsyncKeyState(vKey As Integer) As Short
    End Function

    <DllImport("user32.dll")>
    Public Shared Function DefWindowProc(hWnd As IntPtr, uMsg As Integer, wParam As IntPtr, lParam As IntPtr) As IntPtr
    End Function

    ''' <summary>
    ''' Point is passed by value; its two Integer fields match the Win32 POINT, in screen
    ''' coordinates.
    ''' </summary>
    <DllImport("user32.dll")>
    Public Shared Function WindowFromPoint(pt As Point) As IntPtr
    End Function

    ''' <summary>
    ''' Queues the message and returns without waiting for the target window to handle it.
    ''' </summary>
    <DllImport("user32.dll", SetLastError:=True)>
    Public Shared Function PostMessage(hWnd As IntPtr, Msg As Integer, wParam As Integer, lParam As Integer) As <MarshalAs(UnmanagedType.Bool)> Boolean
    End Function

    ''' <summary>
    ''' The result counts the events actually inserted; fewer than nInputs, down to 0, means input
    ''' was blocked.
    ''' </summary>
    <DllImport("user32.dll", SetLastError:=True)>
    Public Shared Function SendInput(nInputs As UInteger, pInputs As INPUT(), cbSize As Integer) As UInteger
    End Function

    ''' <summary>
    ''' The delegate passed as lpfn must stay referenced until UnhookWindowsHookEx, because the
    ''' native pointer does not keep it alive; IntPtr.Zero comes back on failure.
    ''' </summary>
    <DllImport("user32.dll", SetLastError:=True)>
    Public Shared Function SetWindowsHookEx(idHook As Integer, lpfn As LowLevelKeyboardProc, hMod As IntPtr, dwThreadId As UInteger) As IntPtr
    End Function

    <DllImport("user32.dll", SetLastError:=True)>
    Public Shared Function UnhookWindowsHookEx(hhk As IntPtr) As <MarshalAs(UnmanagedType.Bool)> Boolean
    End Function

    ''' <summary>
    ''' A hook procedure returns this call's result to pass the event on to the next hook.
    ''' </summary>
    <DllImport("user32.dll")>
    Public Shared Function CallNextHookEx(hhk As IntPtr, nCode As Integer, wParam As IntPtr, lParam As IntPtr) As IntPtr
    End Function

    ''' <summary>
    ''' The StringBuilder needs a capacity of at least nMaxCount characters; the result is the
    ''' number copied, 0 on failure. CharSet.Auto selects the Unicode entry points.
    ''' </summary>
    <DllImport("user32.dll", CharSet:=CharSet.Auto)>
    Public Shared Function GetClassName(hWnd As IntPtr, lpClassName As StringBuilder, nMaxCount As Integer) As Integer
    End Function

    <DllImport("user32.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function GetWindowText(hWnd As IntPtr, lpString As StringBuilder, nMaxCount As Integer) As Integer
    End Function

    ''' <summary>
    ''' The length excludes the terminating null, so a buffer for GetWindowText needs one character
    ''' more.
    ''' </summary>
    <DllImport("user32.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function GetWindowTextLength(hWnd As IntPtr) As Integer
    End Function

    <DllImport("user32.dll", SetLastError:=True)>
    Public Shared Function GetParent(hWnd As IntPtr) As IntPtr
    End Function

    ''' <summary>
    ''' A native thread id, not the managed one; ConnectionPutty passes it to AttachThreadInput as
    ''' idAttachTo.
    ''' </summary>
    <DllImport("kernel32.dll")>
    Public Shared Function GetCurrentThreadId() As Integer
    End Function

    ''' <summary>
    ''' Returns the id of the window's thread and writes its process's id into lpdwProcessId;
    ''' setThreadInput uses only the returned thread id.
    ''' </summary>
    <DllImport("user32.dll", SetLastError:=True)>
    Public Shared Function GetWindowThreadProcessId(hWnd As IntPtr, ByRef lpdwProcessId As Integer) As Integer
    End Function

    ''' <summary>
    ''' False undoes an earlier True for the same pair of threads; the call fails when both ids name
    ''' the same thread.
    ''' </summary>
    <DllImport("user32.dll", SetLastError:=True)>
    Public Shared Function AttachThreadInput(idAttach As UInteger, idAttachTo As UInteger, <MarshalAs(UnmanagedType.Bool)> fAttach As Boolean) As <MarshalAs(UnmanagedType.Bool)> Boolean
    End Function

    ''' <summary>
    ''' As with SetWindowsHookEx, the delegate must stay referenced until UnhookWinEvent; only
    ''' events from eventMin through eventMax are reported.
    ''' </summary>
    <DllImport("user32.dll")>
    Public Shared Function SetWinEventHook(eventMin As UInteger, eventMax As UInteger, hmodWinEventProc As IntPtr, lpfnWinEventProc As WinEventDelegate, idProcess As UInteger, idThread As UInteger, dwFlags As UInteger) As IntPtr
    End Function

    <DllImport("user32.dll")>
    Public Shared Function UnhookWinEvent(hWinEventHook As IntPtr) As <MarshalAs(UnmanagedType.Bool)> Boolean
    End Function

    ''' <summary>
    ''' The same string yields the same message id in every process of the session; 0 means failure.
    ''' </summary>
    <DllImport("user32.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function RegisterWindowMessage(lpString As String) As Integer
    End Function
#End Region

#Region "Delegates"
    ''' <summary>
    ''' lParam points at a KBDLLHOOKSTRUCT; a non-zero return swallows the key, otherwise the result
    ''' of CallNextHookEx is returned.
    ''' </summary>
    Public Delegate Function LowLevelKeyboardProc(nCode As Integer, wParam As IntPtr, lParam As IntPtr) As IntPtr

    Public Delegate Sub WinEventDelegate(hWinEventHook As IntPtr, eventType As UInteger, hwnd As IntPtr, idObject As Integer, idChild As Integer, dwEventThread As UInteger, dwmsEventTime As UInteger)
#End Region

#Region "Structures"
    ''' <summary>
    ''' With Header, GetRawInputData fills only the RAWINPUTHEADER; with Input, the whole RawInput
    ''' record.
    ''' </summary>
    Public Enum RawInputCommand As Integer
        Input = &H10000003
        Header = &H10000005
    End Enum

    ''' <summary>
    ''' hwndTarget IntPtr.Zero sends WM_INPUT to the window that has the keyboard focus.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure RAWINPUTDEVICE
        Public usUsagePage As UShort
        Public usUsage As UShort
        Public dwFlags As Integer
        Public hwndTarget As IntPtr
    End Structure

    ''' <summary>
    ''' dwType tells which RawData member is valid and dwSize is the whole record's size; the two
    ''' IntPtr fields make the header 16 bytes in a 32-bit process and 24 in a 64-bit one.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure RAWINPUTHEADER
        Public dwType As Integer
        Public dwSize As Integer
        Public hDevice As IntPtr
        Public wParam As IntPtr
    End Structure

    ''' <summary>
    ''' ulButtons overlays both halves: usButtonFlags is its low word at offset 0 and usButtonData,
    ''' the wheel delta, its high word at offset 2.
    ''' </summary>
    <StructLayout(LayoutKind.Explicit)>
    Public Structure RawMouseButtons
        <FieldOffset(0)> Public ulButtons As Integer
        <FieldOffset(0)> Public usButtonFlags As UShort
        <FieldOffset(2)> Public usButtonData As UShort
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure RAWMOUSE
        Public usFlags As UShort
        Public Data As RawMouseButtons
        Public ulRawButtons As Integer
        Public lLastX As Integer
        Public lLastY As Integer
        Public ulExtraInformation As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure RAWKEYBOARD
        Public MakeCode As UShort
        Public Flags As UShort
        Public Reserved As UShort
        Public VKey As UShort
        Public Message As Integer
        Public ExtraInformation As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure RAWHID
        Public dwSizHid As Integer
        Public dwCount As Integer
        ''' <summary>
        ''' Only the first byte of the dwSizHid times dwCount bytes of report data; the rest follows
        ''' it in the unmanaged buffer.
        ''' </summary>
        Public bRawData As Byte
    End Structure

    ''' <summary>
    ''' All three members start at offset 0, so reading one that dwType does not name gives another
    ''' member's bytes.
    ''' </summary>
    <StructLayout(LayoutKind.Explicit)>
    Public Structure RawData
        <FieldOffset(0)> Public Mouse As RAWMOUSE
        <FieldOffset(0)> Public Keyboard As RAWKEYBOARD
        <FieldOffset(0)> Public Hid As RAWHID
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure RawInput
        Public Header As RAWINPUTHEADER
        Public Data As RawData
    End Structure

    ''' <summary>
    ''' Read from the hook's lParam with Marshal.PtrToStructure.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure KBDLLHOOKSTRUCT
        Public vkCode As Integer
        Public scanCode As Integer
        Public flags As Integer
        Public time As Integer
        Public dwExtraInfo As IntPtr
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure MOUSEINPUT
        Public dx As Integer
        Public dy As Integer
        Public mouseData As Integer
        Public dwFlags As Integer
        Public time As Integer
        Public dwExtraInfo As IntPtr
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure KEYBDINPUT
        Public wVk As UShort
        Public wScan As UShort
        Public dwFlags As Integer
        Public time As Integer
        Public dwExtraInfo As IntPtr
    End Structure

    ''' <summary>
    ''' mi and ki share offset 0; Windows reads only the member that type names.
    ''' </summary>
    <StructLayout(LayoutKind.Explicit)>
    Public Structure InputUnion
        <FieldOffset(0)> Public mi As MOUSEINPUT
        <FieldOffset(0)> Public ki As KEYBDINPUT
    End Structure

    ''' <summary>
    ''' type 1 is a keyboard input. The union holds the largest member (MOUSEINPUT) and is aligned
    ''' after type as Windows lays it out, so Marshal.SizeOf(INPUT) is the size SendInput expects.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure INPUT
        Public [type] As Integer
        Public u As InputUnion

        ''' <summary>
        ''' Being a property, ki hands out a copy, so a KEYBDINPUT is built whole and then assigned,
        ''' which writes it into u.
        ''' </summary>
        Public Property ki As KEYBDINPUT
            Get
                Return u.ki
            End Get
            Set(value As KEYBDINPUT)
                u.ki = value
            End Set
        End Property
    End Structure
#End Region

End Class
End Namespace
