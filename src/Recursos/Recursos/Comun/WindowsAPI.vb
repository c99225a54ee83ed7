Imports System.Runtime.InteropServices

Namespace Recursos.Comun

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

        Public Function IsCurrentUserProcessWMI(ByVal p As Process) As Boolean
            Throw New NotImplementedException()
        End Function

    End Module

End Namespace
