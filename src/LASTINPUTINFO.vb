''' <summary>
''' Win32 LASTINPUTINFO layout: size in bytes, then the tick count of the last input.
''' </summary>
Structure LASTINPUTINFO
    Public cbSize As Integer
    Public dwTime As Integer
End Structure
