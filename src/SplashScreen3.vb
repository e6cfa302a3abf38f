''' <summary>
''' Shows how far the dictionaries have loaded.
''' </summary>
Public NotInheritable Class SplashScreen3

    ''' <summary>
    ''' Sets the length of the bar and shows the splash.
    ''' </summary>
    Public Sub BarLong(ByVal maximum As Integer)
        ProgressBar1.Maximum = maximum
        ProgressBar1.Value = 0
        Show()
        Refresh()
    End Sub

    ''' <summary>
    ''' Moves the bar to value, never past its maximum.
    ''' </summary>
    Public Sub ShowBar(ByVal value As Integer)
        ProgressBar1.Value = Math.Min(Math.Max(value, 0), ProgressBar1.Maximum)
        Refresh()
    End Sub

End Class
