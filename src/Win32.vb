''' <summary>
''' Declares user32's SetForegroundWindow, which brings a given window handle forward.
''' </summary>
Friend Class Win32
	Friend Class User32
		Friend Declare Ansi Function SetForegroundWindow Lib "user32" (ByVal hWnd As IntPtr) As Boolean
	End Class
End Class
