''' <summary>
''' Form that Form1's debug window menu item shows, declaring no members of its own.
''' </summary>
Public Class DebugWindow

End Class
