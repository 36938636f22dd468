''' <summary>
''' Welcome dialog shown modally at start, before Form1; its OK closes it.
''' </summary>
Public Class dlgWelcome

End Class
