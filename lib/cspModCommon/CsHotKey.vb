Imports System.Runtime.InteropServices

Namespace cspModCommon
    Public Class CsHotKey
        <DllImport("user32.dll", EntryPoint:="RegisterHotKey")>
        Private Shared Function NativeRegisterHotKey(hWnd As IntPtr, id As Integer, fsModifiers As UInteger, vk As UInteger) As Boolean
        End Function

        ''' <summary>Registers a global hot key (WM_HOTKEY to the window); False where the OS has none (e.g. Mono on Linux).</summary>
        Public Shared Function RegisterHotKey(handle As IntPtr, id As Integer, modifiers As Integer, key As Integer) As Boolean
            Try
                Return NativeRegisterHotKey(handle, id, CUInt(modifiers), CUInt(key))
            Catch ex As DllNotFoundException
            Catch ex As EntryPointNotFoundException
            Catch ex As BadImageFormatException
            End Try
            Return False
        End Function
    End Class
End Namespace
