''' <summary>
''' Form51's six-problem sheet: the same window as Form32.
''' </summary>
Public Class Form52
    Inherits Form32
End Class
