''' <summary>
''' Form41's six-problem sheet: the same window as Form32.
''' </summary>
Public Class Form42
    Inherits Form32
End Class
