Imports System.Runtime.InteropServices

''' <summary>
''' The Windows calls the program makes directly: the printer driver's own settings window
''' (FormPrintDialog) and the cursor refresh (Hourglass). They exist only on Windows; under Mono
''' they throw DllNotFoundException or EntryPointNotFoundException.
''' </summary>
Module NativeMethods

    <DllImport("kernel32.dll", ExactSpelling:=True)> _
    Public Function GlobalLock(ByVal handle As IntPtr) As IntPtr
    End Function

    <DllImport("kernel32.dll", ExactSpelling:=True)> _
    Public Function GlobalUnlock(ByVal handle As IntPtr) As Integer
    End Function

    <DllImport("kernel32.dll", ExactSpelling:=True)> _
    Public Function GlobalFree(ByVal handle As IntPtr) As IntPtr
    End Function

    <DllImport("winspool.drv", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Function DocumentProperties(ByVal hwnd As IntPtr, ByVal hPrinter As IntPtr, _
        <MarshalAs(UnmanagedType.LPTStr)> ByVal pDeviceName As String, ByVal pDevModeOutput As IntPtr, _
        ByVal pDevModeInput As IntPtr, ByVal fMode As Integer) As Integer
    End Function

    <DllImport("user32.dll", CharSet:=CharSet.Auto)> _
    Public Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As Integer) As IntPtr
    End Function

End Module
