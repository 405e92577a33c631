Imports System.Runtime.InteropServices

''' <summary>
''' The user32 calls UIManager makes to change the MDI client's border styles.
''' </summary>
Public Class Win32API
    <DllImport("user32.dll")> _
    Public Shared Function GetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As Integer) As Integer
    End Function

    <DllImport("user32.dll", EntryPoint:="SetWindowLong")> _
    Private Shared Function NativeSetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    End Function

    ''' <summary>
    ''' Mono's user32 has no SetWindowLong; there the style stays as it is and 0 is returned.
    ''' </summary>
    Public Shared Function SetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
        Try
            Return NativeSetWindowLong(hWnd, nIndex, dwNewLong)
        Catch ex As EntryPointNotFoundException
            Return 0
        End Try
    End Function

    <DllImport("user32.dll")> _
    Public Shared Function SetWindowPos(ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As UInteger) As Boolean
    End Function
End Class
