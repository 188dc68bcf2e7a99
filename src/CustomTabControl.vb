''' <summary>
''' Derives from TabControl without adding or overriding any member.
''' </summary>
Public Class CustomTabControl
    Inherits TabControl
End Class
