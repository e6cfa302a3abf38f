''' <summary>
''' Shows the word-class tables that Module1.form3table adds, one per sentence.
''' </summary>
Public Class Form3

End Class
