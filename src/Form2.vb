''' <summary>
''' The word list that 言葉確認 shows from Form31, Form41, Form51 and Form61.
''' </summary>
Public Class Form2
End Class
