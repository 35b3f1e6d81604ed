' Stand-in for the two user32.dll functions the program declared (MessageBoxA and
' GetAsyncKeyState), in the global namespace so the program's calls find it.
Public Module User32

    ''' <summary>Shows text with the MessageBoxA style numbers through MsgBox and returns the
    ''' button pressed (MsgBoxResult has the same numbers as MessageBoxA's result).</summary>
    Public Function MessageBox(ByVal hwnd As Object, ByVal lpText As String, ByVal lpCaption As String, ByVal wType As Integer) As Integer
        Return MsgBox(lpText, CType(wType, MsgBoxStyle), lpCaption)
    End Function

    ''' <summary>The mouse buttons only (1 left, 2 right): the high bit is set while held down.</summary>
    Public Function GetAsyncKeyState(ByVal vKey As Integer) As Short
        If vKey = 1 AndAlso (Control.MouseButtons And MouseButtons.Left) <> 0 Then Return &H8000S
        If vKey = 2 AndAlso (Control.MouseButtons And MouseButtons.Right) <> 0 Then Return &H8000S
        Return 0
    End Function

End Module
