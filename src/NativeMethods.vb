''' <summary>
''' The project's own user32 calls that MainForm makes by class name.
''' </summary>
Friend NotInheritable Class NativeMethods
    ''' <summary>
    ''' Presses (flags 0) or releases (flags 2, KEYEVENTF_KEYUP) the key vk as if typed.
    ''' </summary>
    Friend Declare Sub keybd_event Lib "user32" (ByVal vk As Byte, ByVal scan As Byte, ByVal flags As Integer, ByVal extra As Integer)
End Class
