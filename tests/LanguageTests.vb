<Collection("program")>
Public Class LanguageTests
    Private ReadOnly program As ProgramFixture

    Public Sub New(ByVal program As ProgramFixture)
        Me.program = program
        program.SetRules()
    End Sub

    Private Sub Choose(ByVal language As Func(Of ToolStripMenuItem))
        ' A first load of a language asks the long-run question, as the first start does.
        program.Run(Sub()
                        App.Settings.qusestionfirsttime = False
                        language().PerformClick()
                    End Sub)
        ' The affix rules of the new language come with Timer1, as at the start.
        program.WaitFor(Function() Not App.Forms.Form1.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub EachLanguageChecksItsTextAndSlovakComesBackFromTheCaches()
        Const Slovak As String = "Povedal som mu že príde. Myslím že je to pravda."
        Dim before = program.Check(Slovak)

        Try
            OtherLanguages()
        Finally
            Choose(Function() App.Forms.Form1.ToolStripMenuItem1)
        End Try
        ' The switch wrote the Slovak word lists; filesdic read them back instead of classifying.
        Assert.True(program.Get(Function() Form1.go))
        Assert.Equal(before, program.Check(Slovak))
        ' The numerals of the other languages went with them.
        program.Run(Sub() Assert.DoesNotContain("one", číslovky))
        ' The lists that uloz wrote come back line by line: the nouns as attributes, the twin words.
        program.Run(Sub() Assert.DoesNotContain(podstprídarray, Function(word) word.Contains(vbLf)))
        Dim twins = File.ReadAllLines(program.Get(Function() path) & "/DIC/EN/wordtwins.dic")
        Assert.Equal(1, twins.Count(Function(line) line = "day" & vbTab & "night"))
    End Sub

    Private Sub OtherLanguages()
        Choose(Function() App.Forms.Form1.ToolStripMenuItem2)
        Assert.Equal("jezyk", program.Get(Function() App.Forms.Form1.Tn2.Text))
        Assert.Equal("vystrihnout", program.Get(Function() App.Forms.Form1.RichTextBox1.ContextMenuStrip.Items(0).Text))
        Assert.Equal("Řekl jsem mu, že přijde.", program.Check("Řekl jsem mu že přijde."))

        Choose(Function() App.Forms.Form1.ToolStripMenuItem3)
        Assert.Equal("language", program.Get(Function() App.Forms.Form1.Tn2.Text))
        Assert.Equal("I wanted to go, but it was raining.", program.Check("I wanted to go but it was raining."))
        ' A comma before a conjunction stays in a comparison of the table, its last pair too. After
        ' a negated verb one is added, and taken off again outside a comparison.
        Assert.Equal("The tree was young, although the house was old.", program.Check("The tree was young, although the house was old."))
        Assert.Equal("It wasn’t young, when it was old.", program.Check("It wasn’t young when it was old."))
        Assert.Equal("It wasn’t late when he left.", program.Check("It wasn’t late when he left."))
        ' The first load writes the dictionary's hyphenated words to the interjections, a line each.
        Assert.DoesNotContain(File.ReadAllLines(program.Get(Function() path) & "/DIC/EN/interjections.txt"), Function(line) line.Contains("128-bit") And line <> "128-bit")

        ' English twin words: the lines of the chosen file that wordtwins.dic lacks are appended once.
        ' A folder of its own: Mono's file dialog can hang while it makes thumbnails of other files.
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "comma-twins-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim twins = IO.Path.Combine(folder, "twins.txt")
        File.WriteAllText(twins, "black" & vbTab & "white" & vbCrLf & "day" & vbTab & "night")
        For i = 1 To 2
            program.Run(Sub() App.Forms.Form1.OpenFileDialog1.FileName = twins)
            program.Answer("Open")
            program.Run(Sub() App.Forms.Form1.InputTwinwodsFileToolStripMenuItem.PerformClick())
        Next
        Dim lines = File.ReadAllLines(program.Get(Function() dicwtpath))
        Assert.Equal(1, lines.Count(Function(line) line = "day" & vbTab & "night"))
    End Sub
End Class
