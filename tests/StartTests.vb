''' <summary>
''' Checks the state the fixture's start leaves behind: Form1 shown with the Slovak item checked,
''' the dictionaries, verb, interjection and affix lists filled, and Form2's list loaded.
''' </summary>
<Collection("program")>
Public Class StartTests
    Private ReadOnly program As ProgramFixture

    Public Sub New(ByVal program As ProgramFixture)
        Me.program = program
    End Sub

    <Fact>
    Public Sub StartLoadsTheSlovakDataAndClosesTheSplash()
        ' The assertions run on the program's thread through Run, so its forms are touched only by
        ' their owner, and a failing assertion still reaches the test.
        program.Run(Sub()
                        Assert.True(App.Forms.Form1.Visible)
                        Assert.True(App.Forms.Form1.ToolStripMenuItem1.Checked)
                        Assert.NotEmpty(dicpodst)
                        Assert.NotEmpty(dicrid)
                        Assert.NotEmpty(dicrverb)
                        Assert.Contains("povedal", slovesa)
                        ' Forms of a listed verb with a prefix of the dictionary's verb "domyslieť".
                        Assert.Contains("domyslel", slovesa)
                        Assert.Contains("ach", citoslovcia)
                        Assert.NotEmpty(affSFXp)
                        Assert.NotEmpty(affSFXv)
                        Assert.True(App.Forms.Form2.ListView3.Items.Count > 0)
                        Assert.Equal("kontrola slovníkov", App.Forms.Form1.slovníkyToolStripMenuItem.Text)
                    End Sub)
    End Sub
End Class
