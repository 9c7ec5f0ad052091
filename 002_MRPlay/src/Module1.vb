Module Module1

    ''' <summary>
    ''' The global hotkeys of Windows' user32. A registered hotkey sends WM_HOTKEY with its id to
    ''' the window that registered it.
    ''' </summary>
    Public Class Hotkey
        Public Declare Function RegisterHotKey Lib "user32" (ByVal hWnd As IntPtr, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) As Integer
        Public Declare Function UnregisterHotKey Lib "user32" (ByVal hWnd As IntPtr, ByVal id As Integer) As Integer
    End Class

End Module
