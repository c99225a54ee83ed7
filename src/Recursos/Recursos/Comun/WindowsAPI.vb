Imports System.Runtime.InteropServices

Namespace Recursos.Comun

    ''' <summary>
    ''' Windows API calls. Under Mono, Recursos.dll.config maps user32.dll, gdi32.dll and hhctrl.ocx to
    ''' the stand-in libwinapi.so.
    ''' </summary>
    Public Module WindowsAPI

        Public Enum ComandoAyuda
            HH_DISPLAY_TOPIC = 0
        End Enum

        <DllImport("user32.dll")>
        Public Function SetWindowRgn(ByVal hWnd As IntPtr, ByVal hRgn As IntPtr, ByVal redraw As Boolean) As Integer
        End Function

        <DllImport("gdi32.dll")>
        Public Function CreateRoundRectRgn(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal w As Integer, ByVal h As Integer) As IntPtr
        End Function

        <DllImport("hhctrl.ocx", CharSet:=CharSet.Auto)>
        Public Function HtmlHelp(ByVal hwnd As IntPtr, ByVal archivo As String, ByVal comando As ComandoAyuda, ByVal datos As Integer) As IntPtr
        End Function

        ''' <summary>
        ''' Whether the process runs under the same user as this program. Windows asks WMI for the
        ''' owner; here the real user ids are read from /proc.
        ''' </summary>
        Public Function IsCurrentUserProcessWMI(ByVal p As Process) As Boolean
            Return CogeUsuarioProceso("/proc/" & p.Id & "/status") = CogeUsuarioProceso("/proc/self/status")
        End Function

        Private Function CogeUsuarioProceso(ByVal rutaEstado As String) As String
            For Each linea As String In IO.File.ReadAllLines(rutaEstado)
                If linea.StartsWith("Uid:") Then Return linea.Split(ControlChars.Tab)(1)
            Next
            Return Nothing
        End Function

    End Module

End Namespace
