Namespace ICRDemo
''' <summary>
''' The Win32 clipboard calls of user32 that Form1 makes to read a DIB from the clipboard.
''' </summary>
Public Class Clipbrd

    'Open the clipboard for examination
    Declare Function OpenClipboard Lib "user32" (ByVal hWnd As Integer) As Integer
    'Close the clipboard
    Declare Function CloseClipboard Lib "user32" () As Integer
    'Get the handle to the clipboard data in the given format
    Declare Function GetClipboardData Lib "user32" (ByVal wFormat As Integer) As Integer
    'Tell whether the clipboard holds data in the given format
    Declare Function IsClipboardFormatAvailable Lib "user32" (ByVal wFormat As Integer) As Integer

End Class

End Namespace
